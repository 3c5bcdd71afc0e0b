' Draws inverse pole figures as bitmap thumbnails inside the form's flow layout panel.
' Taille_Initiale works out a thumbnail size from the panel area and the figure count and stores
' it in la_Size_initiale, which Trace_Figure then scales by Xray_Zoom_Factor and clamps. For each
' figure, Trace_Figure first copies the form's plot settings into the figure object through
' Read_Plot_Param_IPF, then calls Fixe_les_Limites for the angular limits and axis labels of the
' phase symmetry; because of this order, the monoclinic case can override the direct-projection
' settings. Fixe_les_Limites reports an unsupported symmetry through the shared Texturex_Succes
' flag, and Trace_Figure then closes the form. Each figure is drawn into a fresh bitmap through
' its Le_graphics, and the bitmap then goes to the picture box at the same index.
Partial Public Class IPF
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Panel controls are matched to figures by index, so control il shows figure il and the panel
    ''' must hold at least as many controls as there are figures.
    ''' </summary>
    Private Sub Trace_Figure()    'plots the inverse pole figures into the controls of the flow layout panel

        Dim w_Picture, h_picture As Integer

        Dim la_size As Size


        If (Init_Inv_Pole_Figure = True) Then            'the controls are only created after the initialisation that needs the pixels of the image.

            Try

                Cursor = Cursors.WaitCursor

                ' Example: with a stored width of 300, a zoom of 1.5 and a panel 400 wide, 450 is
                ' capped to 370 and then kept, since it is above 100.
                w_Picture = CInt(la_Size_initiale.Width * Xray_Zoom_Factor)                 'chaque imagette tient compte du facteur d'echelle
                w_Picture = Math.Min(w_Picture, Me.FlowLayoutPanel1.Width - 30)             '-30 permet de laisser la place a LBL pour le vscroll
                ' The floor is applied after the panel cap, so a panel narrower than 130 pixels
                ' still gets 100-pixel thumbnails and the cap is not honoured.
                w_Picture = Math.Max(w_Picture, 100)

                h_picture = CInt(la_Size_initiale.Height * Xray_Zoom_Factor)
                h_picture = Math.Min(h_picture, Me.FlowLayoutPanel1.Height - 30)
                h_picture = Math.Max(h_picture, 100)

                la_size = New Size(w_Picture, h_picture)

                ' Every control is hidden first and only the ones matching a figure are shown
                ' again, so controls left over from a larger earlier set stay hidden.
                For Each ctr As Control In Me.FlowLayoutPanel1.Controls
                    ctr.Visible = False
                Next

                ' I_Step_G counts this plotting pass as one step of the global progress sequence
                ' of N_Step_G steps.
                I_Step_G = I_Step_G + 1
                debut_PGB("Inv. Pole Figures plotting in progress", I_Step_G, N_Step_G)

                For il As Integer = 0 To Lo_xipf_trace.Les_figure_pole_inverse.Count - 1

                    active_PGB(il + 1, Lo_xipf_trace.Les_figure_pole_inverse.Count, I_Step_G, N_Step_G)           'barre de progression

                    ' Settings are read before the limits are fixed, so the C1 case in
                    ' Fixe_les_Limites overwrites the direct-projection values read here.
                    Read_Plot_Param_IPF(il)
                    Fixe_les_Limites(il)

                    ' A failed symmetry check aborts the whole pass at the first figure, resets
                    ' the cursor, ends the progress bar and closes the form.
                    If (Texturex_Succes = False) Then
                        Cursor = Cursors.Default
                        fin_PGB()         'barre de progression
                        Me.Close()
                        Exit Sub
                    End If

                    Me.FlowLayoutPanel1.Controls(il).Visible = True
                    Me.FlowLayoutPanel1.Controls(il).Size = la_size

                    ' Each pass builds a new 32-bit ARGB bitmap of the control's current size, so
                    ' the drawing follows the clamped thumbnail size set just above.
                    Dim m_b As New Bitmap(CType(Me.FlowLayoutPanel1.Controls(il).Width * 1, Integer), CType(Me.FlowLayoutPanel1.Controls(il).Height * 1, Integer), System.Drawing.Imaging.PixelFormat.Format32bppArgb)

                    Lo_xipf_trace.Les_figure_pole_inverse(il).Le_graphics = Graphics.FromImage(m_b)

                    ' The bitmap starts fully transparent, so it is painted with the control's
                    ' back colour before plot_Graphics draws on top of it.
                    Using le_brush As New SolidBrush(Me.FlowLayoutPanel1.Controls(il).BackColor)
                        Lo_xipf_trace.Les_figure_pole_inverse(il).Le_graphics.FillRectangle(le_brush, Lo_xipf_trace.Les_figure_pole_inverse(il).Le_graphics.VisibleClipBounds)
                    End Using
                    Lo_xipf_trace.Les_figure_pole_inverse(il).plot_Graphics()

                    ' AutosizeImagePF hands the finished bitmap to the picture box in Normal size
                    ' mode, so the image is not stretched.
                    AutosizeImagePF(m_b, CType(Me.FlowLayoutPanel1.Controls(il), PictureBox), PictureBoxSizeMode.Normal)

                Next

                Cursor = Cursors.Default
                ' The progress bar is closed only when this pass is the last step of the sequence,
                ' or when no sequence was set up; otherwise a later step keeps it open.
                If N_Step_G = I_Step_G Or N_Step_G = 0 Then fin_PGB()         'barre de progression

            Catch ex As Exception
                ' Any exception in the loop ends up here, for example a level text that does not
                ' convert in Read_Plot_Param_IPF; the figures already drawn stay visible.
                Cursor = Cursors.Default
                fin_PGB()         'barre de progression
                Dim le_message As New MessageBox(ex.Message, False, False, "echec")
                le_message.ShowDialog()
            End Try

        End If

    End Sub
    ''' <summary>
    ''' Example with a panel of 1030 by 600, four figures and a zoom of 1: the loop settles on two
    ''' columns of 500 by 370, which is too tall, so the width drops to 356 and the stored size
    ''' becomes 356 by 255.
    ''' </summary>
    Private Sub Taille_Initiale()   'defines the default size of the figure thumbnail (size control by the number of pole figures to be drawn)

        ' Any exception is swallowed and la_Size_initiale keeps its previous value, for example
        ' the overflow raised when the figure count or the panel height is zero.
        Try

            ' This width-to-height guess is replaced as soon as one candidate in the loop passes
            ' the area test.
            Dim nb_columns As Integer = CInt(Me.FlowLayoutPanel1.Width / Me.FlowLayoutPanel1.Height)

            Dim W_Imagette As Integer = Int((Me.FlowLayoutPanel1.Width - 30) / Lo_xipf_trace.Les_figure_pole_inverse.Count * Xray_Zoom_Factor)
            ' Thumbnails keep a 0.8 height-to-width ratio minus 30 pixels, and 30 pixels of width
            ' are kept free for the vertical scroll bar.
            Dim la_size_local As Size = New Size(W_Imagette, CInt(W_Imagette * 0.8 - 30))

            ' The large starting value lets the first candidate pass the test.
            Dim la_taille_Max As Single = 200000000
            ' Column counts are tried from one per figure down to a single column; a later passing
            ' candidate replaces an earlier one.
            For il = Lo_xipf_trace.Les_figure_pole_inverse.Count To 1 Step -1        'teste les combinaisons en largeur d'imagette pour 
                W_Imagette = Int((Me.FlowLayoutPanel1.Width - 30) / il * Xray_Zoom_Factor)

                la_size_local = New Size(W_Imagette, CInt(W_Imagette * 0.8 - 30))
                ' A candidate passes when the absolute gap between the panel area and the total
                ' thumbnail area is below the stored value; the stored value then becomes the
                ' signed gap. In the example, four columns give a gap of 448000, three give
                ' 303648, two give -122000, and one column fails.
                If Math.Abs((Me.FlowLayoutPanel1.Width * Me.FlowLayoutPanel1.Height) - (la_size_local.Width * la_size_local.Height * Lo_xipf_trace.Les_figure_pole_inverse.Count)) < la_taille_Max Then
                    la_taille_Max = (Me.FlowLayoutPanel1.Width * Me.FlowLayoutPanel1.Height) - (la_size_local.Width * la_size_local.Height * Lo_xipf_trace.Les_figure_pole_inverse.Count)
                    nb_columns = il
                End If

            Next

            W_Imagette = Int((Me.FlowLayoutPanel1.Width - 30) / nb_columns * Xray_Zoom_Factor)
            la_size_local = New Size(W_Imagette, CInt(W_Imagette * 0.8 - 30))

            ' The rows needed are the figure count divided by the column count; if that many
            ' thumbnails are taller than the panel, the width is recomputed so that the rows fill
            ' the height.
            If la_size_local.Height * Lo_xipf_trace.Les_figure_pole_inverse.Count / nb_columns > (Me.FlowLayoutPanel1.Height - 30) Then
                ' 570 / 0.8 / 2 gives 356.25, which becomes 356 when it is stored in the Integer.
                W_Imagette = (Me.FlowLayoutPanel1.Height - 30) / 0.8 / nb_columns   'la largeur de la figure qui remplie la hauteur
            End If

            Me.la_Size_initiale = New Size(W_Imagette, CInt(W_Imagette * 0.8 - 30))



        Catch ex As Exception
        End Try

    End Sub


    ' EBSD3D hosts WPF, which Mono lacks: its a-axis choice is read apart, so that the routines
    ' naming it still load there for the other data types.
    Private Function EBSD3D_RB(ByVal y_in_a As Boolean) As RadioButton
        Return If(y_in_a, EBSD3D.RB_y_in_a, EBSD3D.RB_x_in_a)
    End Function

    ''' <summary>
    ''' Copies the form's controls into figure lafig; nothing is drawn here, and plot_Graphics later
    ''' uses these values.
    ''' </summary>
    Private Sub Read_Plot_Param_IPF(ByVal lafig As Integer)     'read the settings to the plot object


        ' The colour channel is also set on the shared plotting object, not only on the figure.
        Lo_xipf_trace.Color_Channel = Me.CB_colorchannel.SelectedItem.ToString

        With Lo_xipf_trace.Les_figure_pole_inverse(lafig)

            .Repere_Pen = New Pen(Color.GhostWhite, 1)
            .Contour_Pen = New Pen(Color.Blue, 1)
            .Ecriture_Brush = New SolidBrush(Color.GhostWhite)

            .Couleur_Fond = Me.FlowLayoutPanel1.BackColor

            ' The label comes from the grid column at the figure's index, so the grid needs one
            ' column per figure; when the reference system is off, the previous label stays.
            If Me.ToolStripBtn_RefSys.Checked Then
                .Label_IPF = Me.DataGridView_IPF.Columns(lafig).HeaderText
                .Affiche_Repere = True
            Else
                .Affiche_Repere = False
            End If

            .Affiche_Colorbar = Me.ToolStripBtn_colorbar.Checked

            .Affiche_Axes = True

            .Affiche_Max_Min = Me.ToolStrip_MinMax.Checked

            .Affiche_Stereo = Me.RBtn_Stereo.Checked
            .Plot_Contour = Me.CB_Isolines.Checked
            .Plot_Fill = Me.CB_Filled.Checked
            .Plot_Points = Me.CB_circle.Checked


            ' Color_Fill is set to 1 on both branches; the step size and projection size are read
            ' only for direct projection.
            If Me.RB_DirProj.Checked = True Then
                .Plot_Direct = True
                .Color_Channel = Me.CB_colorchannel.SelectedItem.ToString
                .Color_Fill = 1

                .Taille_Projection_Directe = CSng(Me.NUD_directSize.Value)

                .nbpointstep = CInt(Me.NUD_DirtProj_StepSize.Value)
            Else
                .Plot_Direct = False
                .Color_Fill = 1
            End If


            Dim nbmax As Integer = CInt(Me.NUD_nblevel.Value)
            ' Both arrays are sized to the chosen number of levels before the nested tests fill
            ' them.
            ReDim .Levels(nbmax - 1)
            ReDim .Couleurs(nbmax - 1)
            .Nb_Niveaux = nbmax
            ' The nested tests fill entries from the highest down: for three levels the test
            ' against 3 fails, so entries 2, 1 and 0 come from TextBox3 to TextBox1 and Button3 to
            ' Button1. The fields cover at most twelve levels.
            If Me.NUD_nblevel.Value <> 1 Then

                If Me.NUD_nblevel.Value <> 2 Then

                    If Me.NUD_nblevel.Value <> 3 Then

                        If Me.NUD_nblevel.Value <> 4 Then

                            If Me.NUD_nblevel.Value <> 5 Then

                                If Me.NUD_nblevel.Value <> 6 Then

                                    If Me.NUD_nblevel.Value <> 7 Then

                                        If Me.NUD_nblevel.Value <> 8 Then

                                            If Me.NUD_nblevel.Value <> 9 Then
                                                If Me.NUD_nblevel.Value <> 10 Then
                                                    If Me.NUD_nblevel.Value <> 11 Then
                                                        ' A level text that does not convert to Single
                                                        ' throws, and Trace_Figure's handler reports it.
                                                        .Levels(11) = CSng((TextBox12.Text))
                                                        .Couleurs(11) = Button12.BackColor
                                                    End If
                                                    .Levels(10) = CSng((TextBox11.Text))
                                                    .Couleurs(10) = Button11.BackColor
                                                End If
                                                .Levels(9) = CSng((TextBox10.Text))
                                                .Couleurs(9) = Button10.BackColor
                                            End If
                                            .Levels(8) = CSng((TextBox9.Text))
                                            .Couleurs(8) = Button9.BackColor

                                        End If
                                        .Levels(7) = CSng((TextBox8.Text))
                                        .Couleurs(7) = Button8.BackColor
                                    End If
                                    .Levels(6) = CSng((TextBox7.Text))
                                    .Couleurs(6) = Button7.BackColor
                                End If
                                .Levels(5) = CSng((TextBox6.Text))
                                .Couleurs(5) = Button6.BackColor
                            End If
                            .Levels(4) = CSng((TextBox5.Text))
                            .Couleurs(4) = Button5.BackColor
                        End If
                        .Levels(3) = CSng((TextBox4.Text))
                        .Couleurs(3) = Button4.BackColor
                    End If
                    .Levels(2) = CSng((TextBox3.Text))
                    .Couleurs(2) = Button3.BackColor

                End If
                .Levels(1) = CSng((TextBox2.Text))
                .Couleurs(1) = Button2.BackColor
            End If
            .Levels(0) = CSng((TextBox1.Text))
            .Couleurs(0) = Button1.BackColor


            ' The typed level values are then replaced by levels computed from the figure's
            ' intensity range, the increment and the chosen progression, while the button colours
            ' are kept.
            If Me.CB_All_Same_Level.Checked Then
                '// computes the contour values
                .Levels = actualiselevel(CInt(Me.NUD_nblevel.Value), .Intens_Max, .Intens_Min, CSng(Me.NUD_Increment.Value), Me.CB_evol.SelectedItem.ToString)

            End If

            ' A single thickness value overrides the width of 1 given to both pens above.
            .Epaisseur_traits = CSng(Me.NUD_LineThick.Value)
            .Contour_Pen.Width = CSng(Me.NUD_LineThick.Value)
            .Repere_Pen.Width = CSng(Me.NUD_LineThick.Value)
            .Ecriture_FontSize = CInt(Me.NUD_Font_Size.Value)

            ' Sets the figure's phase to the sample's phase before hexa_conv is updated through
            ' it.
            .la_phase = Lo_xipf_trace.Lo_Sample.la_Phase

            ' hexa_conv changes only when one of the two radio buttons is checked. Otherwise, and
            ' for any other TORVATRO_TYPE, the phase keeps its previous value.
            Select Case TORVATRO_TYPE
                Case "EBSD"
                    If EBSD_Interface.RB_x_in_a.Checked Then
                        .la_phase.hexa_conv = "X_in_A"   'x // a
                    ElseIf EBSD_Interface.RB_y_in_a.Checked Then
                        .la_phase.hexa_conv = "Y_in_A"   'y // a
                    End If

                Case "E_3D"
                    If EBSD3D_RB(False).Checked Then
                        .la_phase.hexa_conv = "X_in_A"   'x // a
                    ElseIf EBSD3D_RB(True).Checked Then
                        .la_phase.hexa_conv = "Y_in_A"   'y // a
                    End If

                Case "ORLI", "VPSC"
                    If ORIENTATION_LIST.RB_x_in_a.Checked Then
                        .la_phase.hexa_conv = "X_in_A"   'x // a
                    ElseIf ORIENTATION_LIST.RB_y_in_a.Checked Then
                        .la_phase.hexa_conv = "Y_in_A"   'y // a
                    End If
            End Select


            ' Component markers: the symbol option shows symbols, the points option shows points,
            ' and otherwise both names and points are shown.
            If Me.ToolStrip_Compo.Checked Then
                .Plot_Composantes = True
                .Composantes_Taille = CSng(Me.NUD_compsize.Value)
                .Affiche_Composantes_Nom = False
                .Affiche_Composantes_Symbol = False
                .Affiche_Composantes_Points = False

                If Me.RB_symbol.Checked Then
                    .Affiche_Composantes_Symbol = True
                ElseIf Me.RB_Points.Checked Then
                    .Affiche_Composantes_Points = True
                Else
                    .Affiche_Composantes_Nom = True
                    .Affiche_Composantes_Points = True
                End If

                ' Show-only turns off every field plot, including Plot_Fill_Contour, which is not
                ' otherwise set in this routine.
                If Me.CB_ShowCompo_Only.Checked Then
                    .Plot_Contour = False
                    .Plot_Fill = False
                    .Plot_Fill_Contour = False
                    .Plot_Points = False
                End If


                ' The figure's component list is rebuilt from lo_Components only when that list
                ' exists; otherwise the earlier list is kept.
                If lo_Components IsNot Nothing Then
                    .Les_Composantes.Clear()
                    For Each lacomp As Texture_Component In lo_Components
                        .Les_Composantes.Add(lacomp)
                    Next
                End If
            Else
                .Plot_Composantes = False
            End If
        End With

    End Sub

    ''' <summary>
    ''' Sets the angular limits and axis labels from the symmetry of the sample phase. Each call
    ''' first sets Texturex_Succes; unsupported symmetries clear it, which makes Trace_Figure close
    ''' the form.
    ''' </summary>
    Private Sub Fixe_les_Limites(ByVal lafig As Integer)    'defines the pole coordinate limits and the lables of the axes. based on axis rotation for symmetry from cubi and strandard orientations.
        ' The flag is set first, so a success left over from an earlier call cannot hide a failure
        ' here.
        Texturex_Succes = True
        With Lo_xipf_trace.Les_figure_pole_inverse(lafig)

            Try
                ' The space-group table is reloaded when it is empty or when the phase's entry has
                ' no symmetry code; Spatial_Grp is 1-based. Any exception from this test, for
                ' example an index out of range, also triggers a reload.
                If les_spaces_groupes.Length < 1 Or les_spaces_groupes(Lo_xipf_trace.Lo_Sample.la_Phase.Spatial_Grp - 1).SYM.Length < 1 Then read_space_groupe()
            Catch ex As Exception
                read_space_groupe()
            End Try

            ' Limits are in degrees; for each D code the matching C code doubles Phi_Limit: D6 30
            ' to C6 60, D3 60 to C3 120, D4 45 to C4 90, D2 90 to C2 180.
            Select Case les_spaces_groupes(Lo_xipf_trace.Lo_Sample.la_Phase.Spatial_Grp - 1).SYM
                Case "O"    'cube
                    ' 54.73561 degrees is the angle between the cube's 001 and 111 directions,
                    ' which are the corners labelled below.
                    .Khi_Limit = 54.73561
                    .Phi_Limit = 45.0
                    .Label_Axe_X = "(101)"
                    .Label_Axe_Y = "(111)"
                    .Label_Axe_Z = "(001)"


                Case "T"    'triclinic
                    ' The message is shown only for the first figure; because the phase is the
                    ' same for every figure and Trace_Figure stops at the first failure, the user
                    ' sees it once.
                    If lafig = 0 Then
                        Dim le_message As New MessageBox("This crystal symmetry ""T"" is not yet implemented in the TORVATRO inverse " &
                            "pole figure calculation.", False, False, "echec")
                        le_message.ShowDialog()
                    End If
                    Texturex_Succes = False
                    Exit Sub

                ' For this symmetry the axis labels are set only for the four listed data types.
                Case "D6"   'hexagonal (x//a1)
                    .Khi_Limit = 90
                    .Phi_Limit = 30.0

                    ' For any other TORVATRO_TYPE the labels are left as they were.
                    Select Case TORVATRO_TYPE
                        Case "EBSD"

                            .Label_Axe_X = "(10.0)"
                            .Label_Axe_Y = "(2-1.0)"
                            .Label_Axe_Z = "(00.1)"

                        Case "E_3D"
                            .Label_Axe_X = "(10.0)"
                            .Label_Axe_Y = "(2-1.0)"
                            .Label_Axe_Z = "(00.1)"

                        Case "ORLI", "VPSC"
                            .Label_Axe_X = "(10.0)"
                            .Label_Axe_Y = "(2-1.0)"
                            .Label_Axe_Z = "(00.1)"

                        Case "CLMN"
                            .Label_Axe_X = "(10.0)"
                            .Label_Axe_Y = "(2-1.0)"
                            .Label_Axe_Z = "(00.1)"

                    End Select

                Case "C6"   'hexagonal double
                    .Khi_Limit = 90
                    .Phi_Limit = 60.0
                    .Label_Axe_X = "(10.0)"
                    .Label_Axe_Y = "(2-1.0)"
                    .Label_Axe_Z = "(00.1)"

                Case "D3"   'hexagonal (x//a2)
                    .Khi_Limit = 90.0
                    .Phi_Limit = 60.0
                    .Label_Axe_X = "(2-1.0)"
                    .Label_Axe_Y = "(-12.0)"
                    .Label_Axe_Z = "(00.1)"


                Case "C3"   'hexagonal (x//a2) double
                    .Khi_Limit = 90.0
                    .Phi_Limit = 120.0
                    .Label_Axe_X = "(10.0)"
                    .Label_Axe_Y = "(2-1.0)"
                    .Label_Axe_Z = "(00.1)"

                Case "D4"   '4/mmm, tetragonal
                    .Khi_Limit = 90.0
                    .Phi_Limit = 45.0
                    .Label_Axe_X = "(100)"
                    .Label_Axe_Y = "(110)"
                    .Label_Axe_Z = "(001)"


                Case "C4"   'D4h double
                    .Khi_Limit = 90.0
                    .Phi_Limit = 90.0
                    .Label_Axe_X = "(100)"
                    .Label_Axe_Y = "(010)"
                    .Label_Axe_Z = "(001)"

                Case "D2"   'orthorhombic
                    .Khi_Limit = 90.0
                    .Phi_Limit = 90.0
                    .Label_Axe_X = "(100)" 'x en premier car x //a'
                    .Label_Axe_Y = "(010)"
                    .Label_Axe_Z = "(001)"


                Case "C2"   'Orthohombic double
                    .Khi_Limit = 90.0
                    .Phi_Limit = 180.0
                    .Label_Axe_X = "(100)" 'x en premier car x //a'
                    .Label_Axe_Y = "(010)"
                    .Label_Axe_Z = "(001)"

                Case "C1"   'monoclinic classe 2 centered

                    ' Direct projection is forced on.
                    Texturex_Succes = True
                    ' The form's radio button is checked too, so direct projection stays selected
                    ' for later passes, and the settings read by Read_Plot_Param_IPF are
                    ' overwritten.
                    Me.RB_DirProj.Checked = True
                    .Plot_Direct = True
                    .Color_Channel = Me.CB_colorchannel.SelectedItem.ToString
                    .Taille_Projection_Directe = CSng(Me.NUD_directSize.Value)
                    .nbpointstep = CInt(Me.NUD_DirtProj_StepSize.Value)

                    .Khi_Limit = 90.0
                    ' Monoclinic figures cover the whole 360-degree azimuth range.
                    .Phi_Limit = 360.0
                    .Label_Axe_X = "(100)"
                    .Label_Axe_Y = "(010)"
                    .Label_Axe_Z = "(001)"

                Case Else
                    'quitter toute la fonction
                    Dim le_message As New MessageBox("The symmetry is not supported by this Torvatro version", False, False,
                           "echec")
                    ' Any unlisted symmetry code ends up here; clearing the flag makes
                    ' Trace_Figure close the form.
                    le_message.ShowDialog()
                    Texturex_Succes = False
                    Exit Sub

            End Select
        End With
    End Sub

End Class
