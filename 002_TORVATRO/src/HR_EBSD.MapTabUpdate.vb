' Places the numbered reference label of each grain on the map, picks a readable text color for
' it, and writes the map tab's stored settings back into its controls.
' TAB_Map___PlotRefs___Set_Parameters sizes one font per grain. It then calls
' TAB_Map___PlotRefs___Set_Parameters___TxtPos_and_Color for every default reference and every
' custom reference that differs from its default. That routine returns a corner code and a color
' through ByRef array elements. TAB_Map___Update_GUI runs the panel routines in turn, and each one
' writes controls from form fields while EventsOn is False, so code that checks that flag, like
' the position label routine, does nothing meanwhile.
Partial Public Class HR_EBSD
    Inherits Form

    ''' <summary>
    ''' Computes, for each grain, the corner where its ID label goes and the label color, storing
    ''' them in the default and custom display and color arrays. Arrays are indexed 1 to
    ''' Map_NbGrain, and index 0 is unused. With initialization, fonts and offsets are rebuilt
    ''' first; otherwise the previously built fonts and offsets are reused, so the first call must
    ''' pass initialization. update_custom_only skips the defaults, and set_color_only keeps the
    ''' stored corners and only recomputes colors.
    ''' </summary>
    Private Sub TAB_Map___PlotRefs___Set_Parameters(Optional ByVal initialization As Boolean = False, Optional ByVal update_custom_only As Boolean = False, Optional ByVal set_color_only As Boolean = False)
        Dim dx, dy As Single
        Dim g As Graphics

        If initialization Then
            'Initialization of the REF Auto Parameters
            TAB_Map_PlotRef_Cross = Graphics___Cross_EstiParam_fct_ImgSize(Map_NbpixX, Map_NbpixY, 0.01, True)
            ' The cross estimate is made from the map pixel size with a 0.01 factor.
            TAB_Map_PlotRef_Cross.thicknessS = Math.Min(3, TAB_Map_PlotRef_Cross.thicknessS) 'Cap the thickness to 3 pixels
            ' The label sits half a cross size away from the reference point on both axes, so the
            ' text clears the drawn cross.
            TAB_Map_PlotRef_Text.decalageX = TAB_Map_PlotRef_Cross.sizeL / 2
            TAB_Map_PlotRef_Text.decalageY = TAB_Map_PlotRef_Cross.sizeL / 2

            ' Fonts hold GDI resources, so the previous set is disposed before the array is
            ' reallocated and refilled.
            If TAB_Map_PlotRef_Text_Font IsNot Nothing Then
                For Each oldFont As Font In TAB_Map_PlotRef_Text_Font
                    If oldFont IsNot Nothing Then oldFont.Dispose()
                Next
            End If
            ReDim TAB_Map_PlotRef_Text_Font(Map_NbGrain)
            Dim CrossSize(Map_NbGrain), FontSize As Single
            ' A uniform size is used when there is no size spread or only one grain. For example,
            ' Grain_SizeMax 30 and Grain_SizeAvg 15 give 9*2 = 18, which is clamped to 12. Because
            ' this is a non-short-circuit Or, both conditions are always evaluated.
            If Grain_SizeAmp <= 0 Or Map_NbGrain = 1 Then
                FontSize = Math.Max(3, Math.Min(12, 9 * Grain_SizeMax / Grain_SizeAvg))
                For i = 1 To Map_NbGrain
                    CrossSize(i) = FontSize
                Next
            Else
                For i = 1 To Map_NbGrain
                    ' Grain size is scaled by how many deviations it sits from the mean, around a
                    ' base of 6, then clamped to 3..12. A grain one deviation above average gives
                    ' 6*1.5 = 9, an average grain gives 6, and a grain two deviations below gives
                    ' 0, which is raised to 3.
                    FontSize = Math.Max(3, Math.Min(12, 6 * (1 + 0.5 * (Grain_Size(i) - Grain_SizeAvg) / Grain_SizeDev)))
                    CrossSize(i) = FontSize
                Next
            End If
            ' Scales point size to the picture box. For a 600x400 box with PB_TAB_Map_Ratio 1,
            ' max(8, 4)/3 ≈ 2.67, so a size-6 grain gets a font of about 16 points.
            Dim zooFact As Single = Math.Max(8, Math.Min(PB_TAB_Map.Width, PB_TAB_Map.Height) * 0.01) / (3 * PB_TAB_Map_Ratio)
            For i = 1 To Map_NbGrain
                TAB_Map_PlotRef_Text_Font(i) = New Font("Arial", CrossSize(i) * zooFact, FontStyle.Bold)
            Next
        End If
        dx = TAB_Map_PlotRef_Text.decalageX
        dy = TAB_Map_PlotRef_Text.decalageY
        ' This Graphics object is only used to measure label strings, and it is disposed at the
        ' end of the routine.
        g = PB_TAB_Map.CreateGraphics

        If Not update_custom_only Then
            'Optimize the DEFAULT
            For i = 1 To Map_NbGrain
                Call TAB_Map___PlotRefs___Set_Parameters___TxtPos_and_Color(g,
                                                                            TAB_Map_PlotRef_Default_Disp(i),
                                                                            TAB_Map_PlotRef_Default_Color(i),
                                                                            Grain_Ref_Default(i).X, Grain_Ref_Default(i).Y,
                                                                            dx, dy,
                                                                            CInt(i.ToString),
                                                                            TAB_Map_PlotRef_Text_Font(i),
                                                                            set_color_only)
            Next
        End If

        ' Custom references are positioned only when moved. Otherwise they copy the default corner
        ' and color, which are the values from this call, or from an earlier call when
        ' update_custom_only is set.
        For i = 1 To Map_NbGrain
            If Not (Grain_Ref_Custom(i).X = Grain_Ref_Default(i).X) Or Not (Grain_Ref_Custom(i).Y = Grain_Ref_Default(i).Y) Then
                Call TAB_Map___PlotRefs___Set_Parameters___TxtPos_and_Color(g,
                                                                            TAB_Map_PlotRef_Custom_Disp(i),
                                                                            TAB_Map_PlotRef_Custom_Color(i),
                                                                            Grain_Ref_Custom(i).X, Grain_Ref_Custom(i).Y,
                                                                            dx, dy,
                                                                            CInt(i.ToString),
                                                                            TAB_Map_PlotRef_Text_Font(i),
                                                                            set_color_only)
            Else
                TAB_Map_PlotRef_Custom_Disp(i) = TAB_Map_PlotRef_Default_Disp(i)
                TAB_Map_PlotRef_Custom_Color(i) = TAB_Map_PlotRef_Default_Color(i)
            End If
        Next
        g.Dispose()
    End Sub

    ''' <summary>
    ''' Chooses one of four label corners (ULC, URC, BLC, BRC) around reference point (X, Y) and
    ''' sets the text color from the brightness of the map under that corner. X and Y must be valid
    ''' pixel indices of Pix_GrainID and CurrentMap.lescouleurdelamap. disposition is read as input
    ''' when set_color_only is True.
    ''' </summary>
    Private Sub TAB_Map___PlotRefs___Set_Parameters___TxtPos_and_Color(ByRef g As Graphics, ByRef disposition As String, ByRef couleur As Color,
                                                                       ByVal X As Integer, ByVal Y As Integer,
                                                                       ByVal decX As Single, ByVal decY As Single,
                                                                       ByVal grainID As Integer, ByVal my_font As Font,
                                                                       ByVal set_color_only As Boolean)
        Dim sz As Size = Graphics___get_String_Size(g, CStr(grainID), my_font)
        ' Text size is truncated to whole pixels. Each candidate corner box is tw+1 by th+1 pixels
        ' because the loops include both ends.
        Dim tw As Integer = Int(sz.Width)
        Dim th As Integer = Int(sz.Height)

        Dim vpy1, vpy2, vpx1, vpx2 As Integer
        Dim Disp_UL, Disp_UR, Disp_BL, Disp_BR, Disp_max As Integer

        Dim moy As Single
        Dim moyNb As Integer
        Dim couleur2 As Color

        If Not set_color_only Then
            disposition = "BRC"
            ' The box spans one text size plus the offset on each side of the point, so each
            ' corner of it can hold a label.
            vpx1 = Int(X - sz.Width - decX)
            vpx2 = Int(X + sz.Width + decX)
            vpy1 = Int(Y - sz.Height - decY)
            vpy2 = Int(Y + sz.Height + decY)

            ' The four corner boxes are only scored when the whole box lies inside the map, so the
            ' Pix_GrainID reads stay in range.
            If vpy1 >= 0 And vpy2 <= Map_NbpixY - 1 And vpx1 >= 0 And vpx2 <= Map_NbpixX - 1 Then
                'Check UPPER/LOWER Orientation
                '-----------------------------
                For i = vpx1 To vpx1 + tw
                    For j = vpy1 To vpy1 + th
                        ' Counts pixels belonging to this grain in each corner box. The label is
                        ' put where it overlaps its own grain most, which keeps it clear of
                        ' neighbouring grains.
                        If Pix_GrainID(i, j) = grainID Then Disp_UL = Disp_UL + 1
                    Next
                Next
                For i = vpx2 - tw To vpx2
                    For j = vpy1 To vpy1 + th
                        If Pix_GrainID(i, j) = grainID Then Disp_UR = Disp_UR + 1
                    Next
                Next
                For i = vpx1 To vpx1 + tw
                    For j = vpy2 - th To vpy2
                        If Pix_GrainID(i, j) = grainID Then Disp_BL = Disp_BL + 1
                    Next
                Next
                For i = vpx2 - tw To vpx2
                    For j = vpy2 - th To vpy2
                        If Pix_GrainID(i, j) = grainID Then Disp_BR = Disp_BR + 1
                    Next
                Next

                Disp_max = Math.Max(Disp_UL, Math.Max(Disp_UR, Math.Max(Disp_BL, Disp_BR)))
                ' On ties, corners are preferred in the order BR, UR, BL, UL. For example, counts
                ' UL 5, UR 8, BL 2, BR 8 give "BRC".
                If Disp_max = Disp_BR Then
                    disposition = "BRC"
                ElseIf Disp_max = Disp_UR Then
                    disposition = "URC"
                ElseIf Disp_max = Disp_BL Then
                    disposition = "BLC"
                ElseIf Disp_max = Disp_UL Then
                    disposition = "ULC"
                End If

                'Corners
            ElseIf vpy2 > Map_NbpixY - 1 Then
                If vpx2 > Map_NbpixX - 1 Then
                    disposition = "ULC"
                Else
                    disposition = "URC"
                End If
            ElseIf vpx2 > Map_NbpixX - 1 Then
                disposition = "BLC"
            Else
                disposition = "BRC"
            End If
        End If
        ' An unrecognized disposition leaves moy at 0, so 0 divided by -1 is not above 128 and the
        ' text stays white.
        moyNb = -1
        Select Case disposition
            Case "ULC"
                ' ULC averages the rectangle from the clamped top-left of the box down to the
                ' reference point itself.
                vpx1 = Math.Max(0, Int(X - sz.Width - decX))
                vpy1 = Math.Max(0, Int(Y - sz.Height - decY))
                ' The count is floored at 1 so the brightness division below can never divide by
                ' zero.
                moyNb = Math.Max(1, (X - vpx1 + 1) * (Y - vpy1 + 1))
                For i = vpx1 To X
                    For j = vpy1 To Y
                        couleur2 = CurrentMap.lescouleurdelamap(i, j)
                        ' Brightness uses the standard luma weights, 0.3, 0.59 and 0.11 for R, G
                        ' and B, giving a range of 0 to 255.
                        moy = moy + (0.3 * couleur2.R + 0.59 * couleur2.G + 0.11 * couleur2.B)
                    Next
                Next
            Case "URC"
                ' URC averages from the reference point right to the clamped box edge, and from
                ' the clamped top down to the point.
                vpx2 = Math.Min(Int(X + sz.Width + decX), Map_NbpixX - 1)
                vpy1 = Math.Max(0, Int(Y - sz.Height - decY))
                moyNb = Math.Max(1, (vpx2 - X + 1) * (Y - vpy1 + 1))
                For i = X To vpx2
                    For j = vpy1 To Y
                        couleur2 = CurrentMap.lescouleurdelamap(i, j)
                        moy = moy + (0.3 * couleur2.R + 0.59 * couleur2.G + 0.11 * couleur2.B)
                    Next
                Next
            Case "BLC"
                vpx1 = Math.Max(0, Int(X - sz.Width - decX))
                vpy2 = Math.Min(Int(Y + sz.Height + decY), Map_NbpixY - 1)
                ' BLC averages a text-sized box at the bottom-left, with its right edge clipped to
                ' the map width.
                moyNb = Math.Max(1, (Math.Min(vpx1 + tw, Map_NbpixX - 1) - vpx1 + 1) * (th + 1))
                For i = Math.Max(vpx1, 0) To Math.Min(vpx1 + tw, Map_NbpixX - 1)
                    For j = vpy2 - th To vpy2
                        couleur2 = CurrentMap.lescouleurdelamap(i, j)
                        moy = moy + (0.3 * couleur2.R + 0.59 * couleur2.G + 0.11 * couleur2.B)
                    Next
                Next
            Case "BRC"
                vpx2 = Math.Min(Int(X + sz.Width + decX), Map_NbpixX - 1)
                vpy2 = Math.Min(Int(Y + sz.Height + decY), Map_NbpixY - 1)
                ' BRC averages a text-sized box anchored at the clamped bottom-right corner of the
                ' box.
                moyNb = Math.Max(1, (tw + 1) * (th + 1))
                For i = vpx2 - tw To vpx2
                    For j = vpy2 - th To vpy2
                        couleur2 = CurrentMap.lescouleurdelamap(i, j)
                        moy = moy + (0.3 * couleur2.R + 0.59 * couleur2.G + 0.11 * couleur2.B)
                    Next
                Next
        End Select


        ' Bright backgrounds get dark gray text and dark ones get white. An average of 200 gives
        ' dark gray, and 100 gives white.
        If moy / moyNb > 128 Then
            couleur = Color_ATEXdkgray
        Else
            couleur = Color_ATEXwhite
        End If
    End Sub

    ''' <summary>
    ''' Refreshes every panel of the map tab, then the header, the map picture and the list view,
    ''' all from stored fields. Each panel routine sets EventsOn back to True on exit, so the last
    ''' line is what leaves the flag True once the whole refresh is done.
    ''' </summary>
    Private Sub TAB_Map___Update_GUI()
        EventsOn = False

        Call TAB_Map___Update_GUI___Panel_Area()
        Call TAB_Map___Update_GUI___Panel_Refs()
        Call TAB_Map___Update_GUI___Panel_ShowKiku()
        Call TAB_Map___Update_GUI___Panel_ExportPatt()
        Call TAB_Map___Update_GUI___Panel_ShowKiku___PictureBox(Kiku_LePix)

        Call TAB_Map___Update_GUI___Header()
        Call TAB_Map___Update_GUI___PB_Map(False)

        Call TAB_Map___Update_GUI___ListView()

        EventsOn = True
    End Sub

    Private Sub TAB_Map___Update_GUI___Panel_Area()
        EventsOn = False

        ' Showing an area panel turns area plotting on, and the header is redrawn so its checkbox
        ' matches.
        If Not TAB_Map_PlotArea Then
            TAB_Map_PlotArea = True
            Call TAB_Map___Update_GUI___Header()
        End If

        'Grain List during Analysis MONITORING
        If TAB_Map_Area_GrainList_SelectionEnCours Or TAB_Map_Area_FreeShape_SelectionEnCours Then
            RB_TAB_Map_Area_AllGr.Enabled = False
            RB_TAB_Map_Area_List.Enabled = False
            RB_TAB_Map_Area_Crit.Enabled = False
            RB_TAB_Map_Area_Rect.Enabled = False
            RB_TAB_Map_Area_Free.Enabled = False
            Panel_TAB_Map_Refs.Enabled = False
        Else
            RB_TAB_Map_Area_AllGr.Enabled = True
            RB_TAB_Map_Area_List.Enabled = True
            RB_TAB_Map_Area_Crit.Enabled = True
            RB_TAB_Map_Area_Rect.Enabled = True
            RB_TAB_Map_Area_Free.Enabled = True
            Panel_TAB_Map_Refs.Enabled = True
        End If


        ' All choices are cleared first so only the case matching TAB_Map_Area_Method ends up
        ' checked and showing its options.
        RB_TAB_Map_Area_AllGr.Checked = False
        RB_TAB_Map_Area_List.Checked = False
        Panel_TAB_Map_Area_List_Opt.Visible = False
        RB_TAB_Map_Area_Crit.Checked = False
        Panel_TAB_Map_Area_Crit_Opt.Visible = False
        RB_TAB_Map_Area_Rect.Checked = False
        Panel_TAB_Map_Area_Rect_Opt.Visible = False
        RB_TAB_Map_Area_Free.Checked = False
        Panel_TAB_Map_Area_Free_Opt.Visible = False

        Select Case TAB_Map_Area_Method
            Case "ALL_"
                RB_TAB_Map_Area_AllGr.Checked = True
                ' H_repli and H_depli are the collapsed and expanded panel heights. The expanded
                ' height is the base 150 plus the visible options panel plus a 3-pixel gap.
                Taille_Panel_TAB_Map_Area.H_repli = 150
                Taille_Panel_TAB_Map_Area.H_depli = 150
                Taille_Panel_TAB_Map_Area.EstReplie = False
            Case "LIST"
                RB_TAB_Map_Area_List.Checked = True
                Panel_TAB_Map_Area_List_Opt.Visible = True
                Taille_Panel_TAB_Map_Area.H_repli = 75
                Taille_Panel_TAB_Map_Area.H_depli = 150 + Panel_TAB_Map_Area_List_Opt.Height + 3
                Taille_Panel_TAB_Map_Area.EstReplie = False
                Call TAB_Map___Update_GUI___Panel_Area_GrainList(False)
            Case "CRIT"
                RB_TAB_Map_Area_Crit.Checked = True
                Panel_TAB_Map_Area_Crit_Opt.Visible = True
                Call TAB_Map___Update_GUI___Panel_Area_Crit_Opt()
                Call TAB_Map___AnalyzedArea___Liste_des_Grains_CRITERION() 'Useless but add time in case Global_Map_Baseline_Resolution is high leading to a lot of crystal present
                Taille_Panel_TAB_Map_Area.H_repli = 100
                Taille_Panel_TAB_Map_Area.H_depli = 150 + Panel_TAB_Map_Area_Crit_Opt.Height + 3
                Taille_Panel_TAB_Map_Area.EstReplie = False
            Case "RECT"
                RB_TAB_Map_Area_Rect.Checked = True
                Panel_TAB_Map_Area_Rect_Opt.Visible = True
                Taille_Panel_TAB_Map_Area.H_repli = 125
                Taille_Panel_TAB_Map_Area.H_depli = 150 + Panel_TAB_Map_Area_Rect_Opt.Height + 3
                Taille_Panel_TAB_Map_Area.EstReplie = False

                NUD_TAB_Map_Area_Rect_X1.Value = TAB_Map_Area_Rect_X1
                NUD_TAB_Map_Area_Rect_X2.Value = TAB_Map_Area_Rect_X2
                NUD_TAB_Map_Area_Rect_Y1.Value = TAB_Map_Area_Rect_Y1
                NUD_TAB_Map_Area_Rect_Y2.Value = TAB_Map_Area_Rect_Y2
            Case "FREE"
                RB_TAB_Map_Area_Free.Checked = True
                Panel_TAB_Map_Area_Free_Opt.Visible = True
                Taille_Panel_TAB_Map_Area.H_repli = 150
                Taille_Panel_TAB_Map_Area.H_depli = 150 + Panel_TAB_Map_Area_Free_Opt.Height + 3
                Taille_Panel_TAB_Map_Area.EstReplie = False
                Call TAB_Map___Update_GUI___Panel_Area_Free_Opt()
        End Select

        ' Each recognized method sets EstReplie to False, so the expanded height is applied. An
        ' unknown method keeps whatever collapsed state was stored before.
        If Not Taille_Panel_TAB_Map_Area.EstReplie Then
            Panel_TAB_Map_Area.Height = Taille_Panel_TAB_Map_Area.H_depli
        End If

        ' Including unindexed pixels is only offered for geometric areas. For the other methods
        ' the option is disabled and its stored flag is cleared, so a stale True can't carry over.
        Select Case TAB_Map_Area_Method
            Case "RECT", "FREE"
                CB_TAB_Map_Refs_Uniq_IncludeUnindexed.Enabled = True
            Case Else
                CB_TAB_Map_Refs_Uniq_IncludeUnindexed.Enabled = False
                TAB_Map_Refs_Uniq_IncludeUnindexed = False
        End Select

        EventsOn = True
    End Sub

    ''' <summary>
    ''' Checks the radio button for TAB_Map_Refs_Method, shows its options panel, sets the panel
    ''' heights, and sets whether reference crosses are plotted and whether moving the mouse updates
    ''' the pattern display.
    ''' </summary>
    Private Sub TAB_Map___Update_GUI___Panel_Refs()
        EventsOn = False

        Panel_TAB_Map_Refs_Cust_Opt.Visible = False
        Panel_TAB_Map_Refs_Unique_Opt.Visible = False
        RB_TAB_Map_Refs_Auto.Checked = False
        RB_TAB_Map_Refs_Cust.Checked = False
        RB_TAB_Map_Refs_Uniq.Checked = False
        Select Case TAB_Map_Refs_Method
            Case "AUTO"
                RB_TAB_Map_Refs_Auto.Checked = True
                Taille_Panel_TAB_Map_Refs.H_repli = 100
                Taille_Panel_TAB_Map_Refs.H_depli = 100
                Taille_Panel_TAB_Map_Refs.EstReplie = False

                ' Automatic references are plotted, and hovering the map drives the pattern
                ' preview.
                TAB_Map_PlotRef = True
                TAB_Map_Refs_ShowKiku_MouseMoveOn = True
            Case "CUST"
                RB_TAB_Map_Refs_Cust.Checked = True
                Panel_TAB_Map_Refs_Cust_Opt.Visible = True
                Taille_Panel_TAB_Map_Refs.H_repli = 75
                Taille_Panel_TAB_Map_Refs.H_depli = 100 + Panel_TAB_Map_Refs_Cust_Opt.Height + 3
                Taille_Panel_TAB_Map_Refs.EstReplie = False
                Call TAB_Map___Update_GUI___Panel_Refs_Cust_Opt()

                TAB_Map_PlotRef = True
                ' Custom references are plotted, but the mouse is left free for placing them, so
                ' hover preview is off.
                TAB_Map_Refs_ShowKiku_MouseMoveOn = False
            Case "UNIQ"
                RB_TAB_Map_Refs_Uniq.Checked = True
                Panel_TAB_Map_Refs_Unique_Opt.Visible = True
                Taille_Panel_TAB_Map_Refs.H_repli = 100
                Taille_Panel_TAB_Map_Refs.H_depli = 100 + Panel_TAB_Map_Refs_Unique_Opt.Height
                Taille_Panel_TAB_Map_Refs.EstReplie = False
                Call TAB_Map___Update_GUI___Panel_Refs_Uniq_Opt()

                ' A single unique reference hides the per-grain reference plot and the hover
                ' preview.
                TAB_Map_PlotRef = False
                TAB_Map_Refs_ShowKiku_MouseMoveOn = False
        End Select
        If Not Taille_Panel_TAB_Map_Refs.EstReplie Then
            Panel_TAB_Map_Refs.Height = Taille_Panel_TAB_Map_Refs.H_depli
        End If

        EventsOn = True
    End Sub

    ''' <summary>
    ''' Mirrors TAB_Map_ShowKiku_Apply into the checkbox and the raw/filtered radios. The panel
    ''' grows by the picture box height plus 10 pixels and is redrawn only when the display is
    ''' applied.
    ''' </summary>
    Private Sub TAB_Map___Update_GUI___Panel_ShowKiku()
        EventsOn = False

        If TAB_Map_ShowKiku_Apply Then
            CB_TAB_Map_SK.Checked = True
            RB_TAB_Map_ShowKiku_Raw.Enabled = True
            RB_TAB_Map_ShowKiku_Filt.Enabled = True
            Panel_TAB_Map_ShowKiku.Height = 55 + PB_TAB_Map_ShowKiku.Height + 10
            Call TAB_Map___Update_GUI___Panel_ShowKiku___PictureBox(Kiku_LePix)
        Else
            CB_TAB_Map_SK.Checked = False
            RB_TAB_Map_ShowKiku_Raw.Enabled = False
            RB_TAB_Map_ShowKiku_Filt.Enabled = False
            Panel_TAB_Map_ShowKiku.Height = 55
        End If

        If TAB_Map_ShowKiku_Filter Then
            RB_TAB_Map_ShowKiku_Raw.Checked = False
            RB_TAB_Map_ShowKiku_Filt.Checked = True
        Else
            RB_TAB_Map_ShowKiku_Raw.Checked = True
            RB_TAB_Map_ShowKiku_Filt.Checked = False
        End If

        EventsOn = True
    End Sub

    ''' <summary>
    ''' Draws the pattern of pixel lepix into the small picture box. Update forces an immediate
    ''' repaint, so the image and label follow mouse moves without waiting for the message loop.
    ''' </summary>
    Private Sub TAB_Map___Update_GUI___Panel_ShowKiku___PictureBox(ByVal lepix As Integer)
        Call HR_EBSD___Pattern_ShowKiku(PB_TAB_Map_ShowKiku, lepix, TAB_Map_ShowKiku_Filter)
        PB_TAB_Map_ShowKiku.Update()

        ' Pixel indices are linear over rows of Map_NbpixX. With Map_NbpixX 200, index 4305 shows
        ' "105-21", that is column 105 and row 21. The label is taken from Kiku_LePix, not from
        ' the lepix parameter.
        Lbl_TAB_Map_ShowKiku_XY.Text = (Kiku_LePix Mod Map_NbpixX).ToString("0") & "-" & (Kiku_LePix \ Map_NbpixX).ToString("0")
        Lbl_TAB_Map_ShowKiku_XY.Update()
    End Sub

    Private Sub TAB_Map___Update_GUI___Panel_ExportPatt()
        EventsOn = False

        ' Grain-based file names only make sense when exporting reference patterns. "GrainID"
        ' alone is checked as the marker for all three entries, so they are added or removed
        ' together.
        Select Case TAB_Map_ExportPatt_Selection
            Case "REF"
                RB_TAB_Map_ExportPatt_Ref.Checked = True
                RB_TAB_Map_ExportPatt_All.Checked = False
                If Not CBox_TAB_Map_ExportPatt_Name.Items.Contains("GrainID") Then
                    CBox_TAB_Map_ExportPatt_Name.Items.Add("GrainID")
                    CBox_TAB_Map_ExportPatt_Name.Items.Add("GrainID_X_Y")
                    CBox_TAB_Map_ExportPatt_Name.Items.Add("GrainID_Y_X")
                End If
            Case "ALL"
                RB_TAB_Map_ExportPatt_Ref.Checked = False
                RB_TAB_Map_ExportPatt_All.Checked = True
                If CBox_TAB_Map_ExportPatt_Name.Items.Contains("GrainID") Then
                    CBox_TAB_Map_ExportPatt_Name.Items.Remove("GrainID")
                    CBox_TAB_Map_ExportPatt_Name.Items.Remove("GrainID_X_Y")
                    CBox_TAB_Map_ExportPatt_Name.Items.Remove("GrainID_Y_X")
                    ' If the stored name was a grain-based entry just removed, it falls back to
                    ' "X_Y" so the selection below matches an existing item.
                    If TAB_Map_ExportPatt_Name = "GrainID" Or TAB_Map_ExportPatt_Name = "GrainID_X_Y" Or TAB_Map_ExportPatt_Name = "GrainID_Y_X" Then
                        TAB_Map_ExportPatt_Name = "X_Y"
                    End If
                End If
        End Select
        CBox_TAB_Map_ExportPatt_Name.SelectedItem = TAB_Map_ExportPatt_Name

        ' Internal codes are turned into the combo box display strings. An unknown code leaves the
        ' current selection unchanged.
        Select Case TAB_Map_ExportPatt_Format
            Case "TIFF"
                CBox_TAB_Map_ExportPatt_Format.SelectedItem = "*.tiff"
            Case "RAW"
                CBox_TAB_Map_ExportPatt_Format.SelectedItem = "*.raw"
        End Select

        Select Case TAB_Map_ExportPatt_Filtering
            Case "NONE"
                CBox_TAB_Map_ExportPatt_Filtering.SelectedItem = "None"
            Case "WITH_MASK"
                CBox_TAB_Map_ExportPatt_Filtering.SelectedItem = "With mask"
            Case "WITHOUT_MASK"
                CBox_TAB_Map_ExportPatt_Filtering.SelectedItem = "Without mask"
            Case "BKGD_ONLY"
                CBox_TAB_Map_ExportPatt_Filtering.SelectedItem = "Background removal only"
        End Select


        EventsOn = True
    End Sub

    ''' <summary>
    ''' Syncs the plot-reference and plot-area checkboxes and the color-mode radios with the stored
    ''' fields. The options panel is enabled only when references are plotted.
    ''' </summary>
    Private Sub TAB_Map___Update_GUI___Header()
        EventsOn = False

        If TAB_Map_PlotRef Then
            CB_TAB_Map_PlotRef.Checked = True
            Panel_TAB_Map_PlotRef_Opt.Enabled = True
        Else
            CB_TAB_Map_PlotRef.Checked = False
            Panel_TAB_Map_PlotRef_Opt.Enabled = False
        End If
        Select Case TAB_Map_PlotRef_ColorMode
            Case "AUTO"
                RB_TAB_Map_PlotRef_Auto.Checked = True
                RB_TAB_Map_PlotRef_Cust.Checked = False
            Case "CUST"
                RB_TAB_Map_PlotRef_Auto.Checked = False
                RB_TAB_Map_PlotRef_Cust.Checked = True
        End Select
        ' This assignment runs the other way from the rest, with the custom color read from the
        ' button's back color into the field.
        TAB_Map_PlotRef_ColorCust = Btn_TAB_Map_PlotRef_ColorCust.BackColor

        If TAB_Map_PlotArea Then
            CB_TAB_Map_PlotArea.Checked = True
        Else
            CB_TAB_Map_PlotArea.Checked = False
        End If


        EventsOn = True
    End Sub

    ''' <summary>
    ''' Shows the map value and physical position under pixel (pixX, pixY). It returns at once while
    ''' controls are being filled, and both indices must lie inside the map data array.
    ''' </summary>
    Private Sub TAB_Map___Udate_GUI___Lbl_Position(ByVal pixX As Integer, ByVal pixY As Integer)
        If Not EventsOn Then Exit Sub

        Dim x, y As Single
        ' The physical position is the pixel index times the step size. With pixX 12 and Map_StepX
        ' 0.05, x is 0.6, shown as "600" in nm or "0.60" with two decimals, which means steps are
        ' in micrometres.
        x = pixX * Map_StepX
        y = pixY * Map_StepY

        Lbl_TAB_Map_CurrentValue.Text = CurrentMap.lesdonneesdelamap(pixX, pixY).ToString("0.00E0")
        ' An unrecognized TAB_Map_LengthUnit leaves the position label text unchanged.
        Select Case TAB_Map_LengthUnit
            Case "nm_0dec" : Lbl_TAB_Map_CurrentPosit.Text = "( " & (1000 * x).ToString("0") & " ; " & (1000 * y).ToString("0") & " )" & "   [nm]"
            Case "µm_2dec" : Lbl_TAB_Map_CurrentPosit.Text = "( " & (x).ToString("0.00") & " ; " & (y).ToString("0.00") & " )" & "   [µm]"
            Case "µm_1dec" : Lbl_TAB_Map_CurrentPosit.Text = "( " & (x).ToString("0.0") & " ; " & (y).ToString("0.0") & " )" & "   [µm]"
            Case "µm_0dec" : Lbl_TAB_Map_CurrentPosit.Text = "( " & (x).ToString("0") & " ; " & (y).ToString("0.") & " )" & "   [µm]"
        End Select
        Lbl_TAB_Map_CurrentValue.Update()
        Lbl_TAB_Map_CurrentPosit.Update()
    End Sub


End Class
