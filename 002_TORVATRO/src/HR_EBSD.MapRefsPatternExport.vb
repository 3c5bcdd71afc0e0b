' Handlers for the map tab's reference, pattern-display and pattern-export panels, plus the map's
' mouse-move handling. Every handler returns at once while EventsOn is False, so code that sets
' controls itself can turn EventsOn off to avoid re-entering them. Pixels are addressed as
' row-major indices (y * Map_NbpixX + x) into Kiku_ID, and a Kiku_ID value of zero or less means
' no pattern at that pixel. The export button checks its preconditions, then hands the chosen
' folder to TAB_Map_ExportPatt___Save_Ref or TAB_Map_ExportPatt___Save_All. The two save routines
' read the panel settings these handlers store (selection, format, name scheme, filtering). The
' mouse-move handler keeps the free-shape editor, the position label and the live reference
' preview in step with the cursor.
Partial Public Class HR_EBSD
    Inherits System.Windows.Forms.Form

    '''#TAB_MAP REFERENCES AND MISORIENTATION CUSTOMIZATION

    Private Sub Btn_TAB_Map_Refs_Cust_SetRef_Click(sender As Object, e As EventArgs) Handles Btn_TAB_Map_Refs_Cust_SetRef.Click
        If EventsOn = False Then Exit Sub
        ' Rejects a pixel without a pattern. With Map_NbpixX = 200, a reference at (5, 3) reads
        ' Kiku_ID(605).
        If Kiku_ID(TAB_Map_Refs_Cust_RefY * Map_NbpixX + TAB_Map_Refs_Cust_RefX) <= 0 Then
            Call MsgBox___OK("Impossible to set this reference. There is no pattern at this location.")
            Exit Sub
        Else
            Dim ok As Boolean = True
            ' A pixel from another grain is allowed, but only after the user confirms it.
            ' Declining leaves the stored reference unchanged.
            If Pix_GrainID(TAB_Map_Refs_Cust_RefX, TAB_Map_Refs_Cust_RefY) <> TAB_Map_Refs_Cust_GrID Then
                ok = MsgBox___Warning_YesNo("You are about to select a point out of the grain. Please, confirm this choice.")
            End If
            If ok Then
                ' Grain_Ref_Custom is the value the CUST export reads. The cursor-tracked
                ' TAB_Map_Refs_Cust_RefX/Y only become the grain's reference here or in the
                ' Default handler.
                Grain_Ref_Custom(TAB_Map_Refs_Cust_GrID).X = TAB_Map_Refs_Cust_RefX
                Grain_Ref_Custom(TAB_Map_Refs_Cust_GrID).Y = TAB_Map_Refs_Cust_RefY
                ' Refreshes the option panel first, then the reference plot parameters, then the
                ' map picture.
                Call TAB_Map___Update_GUI___Panel_Refs_Cust_Opt()
                Call TAB_Map___PlotRefs___Set_Parameters(False, True, False)
                Call TAB_Map___Update_GUI___PB_Map(False)
                Exit Sub
            End If
        End If
    End Sub

    Private Sub Btn_TAB_Map_Refs_Cust_Color_Click(sender As Object, e As EventArgs) Handles Btn_TAB_Map_Refs_Cust_Color.Click
        Dim R As System.Windows.Forms.DialogResult

        If EventsOn = False Then Exit Sub
        ' Only an OK result changes the colour. A cancelled dialog leaves both the stored colour
        ' and the button untouched.
        R = ColorDialog_HR_EBSD.ShowDialog()
        If R = Windows.Forms.DialogResult.OK Then
            TAB_Map_Refs_Cust_Color = ColorDialog_HR_EBSD.Color
            Btn_TAB_Map_Refs_Cust_Color.BackColor = TAB_Map_Refs_Cust_Color

            ' The map is redrawn here only while the mouse-move preview is off.
            If TAB_Map_Refs_ShowKiku_MouseMoveOn = False Then Call TAB_Map___Update_GUI___PB_Map(False)
        End If
    End Sub

    Private Sub Btn_TAB_Map_Refs_Cust_Default_Click(sender As Object, e As EventArgs) Handles Btn_TAB_Map_Refs_Cust_Default.Click
        If EventsOn = False Then Exit Sub
        ' Resets both the cursor reference and the stored custom reference of the current grain to
        ' that grain's default.
        TAB_Map_Refs_Cust_RefX = Grain_Ref_Default(TAB_Map_Refs_Cust_GrID).X
        TAB_Map_Refs_Cust_RefY = Grain_Ref_Default(TAB_Map_Refs_Cust_GrID).Y
        Grain_Ref_Custom(TAB_Map_Refs_Cust_GrID).X = TAB_Map_Refs_Cust_RefX
        Grain_Ref_Custom(TAB_Map_Refs_Cust_GrID).Y = TAB_Map_Refs_Cust_RefY
        Call TAB_Map___Update_GUI___Panel_Refs_Cust_Opt()
    End Sub

    Private Sub CB_TAB_Map_Refs_Uniq_IncludeUnindexed_CheckedChanged(sender As Object, e As EventArgs) Handles CB_TAB_Map_Refs_Uniq_IncludeUnindexed.CheckedChanged
        If EventsOn = False Then Exit Sub
        ' Mirrors the checkbox into the flag that the rest of the tab reads.
        If CB_TAB_Map_Refs_Uniq_IncludeUnindexed.Checked Then
            TAB_Map_Refs_Uniq_IncludeUnindexed = True
        Else
            TAB_Map_Refs_Uniq_IncludeUnindexed = False
        End If
    End Sub
    Private Sub NUD_TAB_Map_Refs_Uniq_X_ValueChanged(sender As Object, e As EventArgs) Handles NUD_TAB_Map_Refs_Uniq_X.ValueChanged
        Dim previous As Integer
        If EventsOn = False Then Exit Sub
        previous = TAB_Map_Refs_Uniq_X
        ' Tests the new X against the current Y before accepting it. Only a Kiku_ID of exactly
        ' zero counts as no pattern here.
        If Kiku_ID(TAB_Map_Refs_Uniq_Y * Map_NbpixX + CInt(NUD_TAB_Map_Refs_Uniq_X.Value)) = 0 Then
            Call MsgBox___OK("Impossible to set this reference. There is no pattern at this location.")

            ' EventsOn is turned off so that putting back the previous value does not fire this
            ' handler again and repeat the message.
            EventsOn = False
            NUD_TAB_Map_Refs_Uniq_X.Value = previous
            EventsOn = True
            Exit Sub
        Else
            ' The accepted value is stored first, so the panel refresh and the map redraw both use
            ' the new X.
            TAB_Map_Refs_Uniq_X = NUD_TAB_Map_Refs_Uniq_X.Value
            Call TAB_Map___Update_GUI___Panel_Refs_Uniq_Opt()

            If TAB_Map_Refs_ShowKiku_MouseMoveOn = False Then Call TAB_Map___Update_GUI___PB_Map(False)
        End If
    End Sub
    Private Sub NUD_TAB_Map_Refs_Uniq_Y_ValueChanged(sender As Object, e As EventArgs) Handles NUD_TAB_Map_Refs_Uniq_Y.ValueChanged
        Dim previous As Integer
        If EventsOn = False Then Exit Sub
        previous = TAB_Map_Refs_Uniq_Y
        ' Same check as for X, this time combining the new Y with the current X.
        If Kiku_ID(CInt(NUD_TAB_Map_Refs_Uniq_Y.Value) * Map_NbpixX + TAB_Map_Refs_Uniq_X) = 0 Then
            Call MsgBox___OK("Impossible to set this reference. There is no pattern at this location.")

            ' Restores the previous Y without re-entering this handler.
            EventsOn = False
            NUD_TAB_Map_Refs_Uniq_Y.Value = previous
            EventsOn = True
            Exit Sub
        Else
            TAB_Map_Refs_Uniq_Y = NUD_TAB_Map_Refs_Uniq_Y.Value
            Call TAB_Map___Update_GUI___Panel_Refs_Uniq_Opt()

            If TAB_Map_Refs_ShowKiku_MouseMoveOn = False Then Call TAB_Map___Update_GUI___PB_Map(False)
        End If
    End Sub

    Private Sub Btn_TAB_Map_Refs_Uniq_Color_Click(sender As Object, e As EventArgs) Handles Btn_TAB_Map_Refs_Uniq_Color.Click
        Dim R As System.Windows.Forms.DialogResult

        If EventsOn = False Then Exit Sub
        R = ColorDialog_HR_EBSD.ShowDialog()
        If R = Windows.Forms.DialogResult.OK Then
            TAB_Map_Refs_Uniq_Color = ColorDialog_HR_EBSD.Color
            Btn_TAB_Map_Refs_Uniq_Color.BackColor = TAB_Map_Refs_Uniq_Color
            If TAB_Map_Refs_ShowKiku_MouseMoveOn = False Then Call TAB_Map___Update_GUI___PB_Map(False)
        End If
    End Sub
    '''#TAB_MAP SHOW_KIKU

    Private Sub CB_TAB_Map_SK_CheckedChanged(sender As Object, e As EventArgs) Handles CB_TAB_Map_SK.CheckedChanged
        If EventsOn = False Then Exit Sub
        ' Stores the checkbox state, then refreshes the panel that depends on it.
        If CB_TAB_Map_SK.Checked = True Then TAB_Map_ShowKiku_Apply = True Else TAB_Map_ShowKiku_Apply = False
        Call TAB_Map___Update_GUI___Panel_ShowKiku()
    End Sub


    Private Sub RB_TAB_Map_ShowKiku_Raw_Click(sender As Object, e As EventArgs) Handles RB_TAB_Map_ShowKiku_Raw.Click
        If EventsOn = False Then Exit Sub
        ' Click fires on both radio buttons, so the flag is set only when this button ends up
        ' checked. The panel is refreshed either way.
        If RB_TAB_Map_ShowKiku_Raw.Checked = True Then TAB_Map_ShowKiku_Filter = False
        Call TAB_Map___Update_GUI___Panel_ShowKiku()
    End Sub

    Private Sub RB_TAB_Map_ShowKiku_Filt_Click(sender As Object, e As EventArgs) Handles RB_TAB_Map_ShowKiku_Filt.Click
        If EventsOn = False Then Exit Sub
        If RB_TAB_Map_ShowKiku_Filt.Checked = True Then TAB_Map_ShowKiku_Filter = True
        Call TAB_Map___Update_GUI___Panel_ShowKiku()
    End Sub

    '''#TAB_MAP ExportPatt


    Private Sub RB_TAB_Map_ExportPatt_Ref_Click(sender As Object, e As EventArgs) Handles RB_TAB_Map_ExportPatt_Ref.Click
        If EventsOn = False Then Exit Sub
        If RB_TAB_Map_ExportPatt_Ref.Checked = True Then
            ' Selection tokens REF and ALL pick the save routine in the export button handler.
            TAB_Map_ExportPatt_Selection = "REF"
            Call TAB_Map___Update_GUI___Panel_ExportPatt()
        End If
    End Sub

    Private Sub RB_TAB_Map_ExportPatt_All_Click(sender As Object, e As EventArgs) Handles RB_TAB_Map_ExportPatt_All.Click
        If EventsOn = False Then Exit Sub
        If RB_TAB_Map_ExportPatt_All.Checked = True Then
            TAB_Map_ExportPatt_Selection = "ALL"
            Call TAB_Map___Update_GUI___Panel_ExportPatt()
        End If
    End Sub

    Private Sub Lbl_Panel_TAB_Map_ExportPatt_Click(sender As Object, e As EventArgs) Handles Lbl_Panel_TAB_Map_ExportPatt.Click
        If EventsOn = False Then Exit Sub
        ' Passes the panel's stored size to Panel_Repli_ou_Depli.
        Call Panel_Repli_ou_Depli(Taille_Panel_TAB_Map_ExportPatt)
    End Sub
    Private Sub CBox_TAB_Map_ExportPatt_Format_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CBox_TAB_Map_ExportPatt_Format.SelectedIndexChanged
        If EventsOn = False Then Exit Sub
        ' Maps the displayed item to the internal format token. Any other item leaves the previous
        ' token in place.
        Select Case CBox_TAB_Map_ExportPatt_Format.SelectedItem
            Case "*.tiff"
                TAB_Map_ExportPatt_Format = "TIFF"
            Case "*.raw"
                TAB_Map_ExportPatt_Format = "RAW"
        End Select
    End Sub
    Private Sub CBox_TAB_Map_ExportPatt_Name_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CBox_TAB_Map_ExportPatt_Name.SelectedIndexChanged
        If EventsOn = False Then Exit Sub
        ' Stores the displayed text as it is. The save routines compare it with X_Y, Y_X, GrainID,
        ' GrainID_X_Y and GrainID_Y_X.
        TAB_Map_ExportPatt_Name = CBox_TAB_Map_ExportPatt_Name.SelectedItem
    End Sub

    Private Sub CBox_TAB_Map_ExportPatt_Filtering_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CBox_TAB_Map_ExportPatt_Filtering.SelectedIndexChanged
        If EventsOn = False Then Exit Sub
        ' Maps each displayed filtering option to the token the save routines switch on.
        Select Case CBox_TAB_Map_ExportPatt_Filtering.SelectedItem
            Case "None"
                TAB_Map_ExportPatt_Filtering = "NONE"
            Case "With mask"
                TAB_Map_ExportPatt_Filtering = "WITH_MASK"
            Case "Without mask"
                TAB_Map_ExportPatt_Filtering = "WITHOUT_MASK"
            Case "Background removal only"
                TAB_Map_ExportPatt_Filtering = "BKGD_ONLY"
        End Select
    End Sub

    Private Sub Btn_TAB_Map_ExportPatt_Click(sender As Object, e As EventArgs) Handles Btn_TAB_Map_ExportPatt.Click
        Dim save_folder As String
        If EventsOn = False Then Exit Sub
        ' Export is refused while a grain list or a free-shape region is still being selected.
        If TAB_Map_Area_GrainList_SelectionEnCours Then
            Call MsgBox___OK("Please, stop selecting grains first.")
            Exit Sub
        End If
        If TAB_Map_Area_FreeShape_SelectionEnCours Then
            Call MsgBox___OK("Please, stop selecting a free shape region first.")
            Exit Sub
        End If
        ' The dialog opens on the folder held in TORVATRO_File_Info. An empty result means the
        ' dialog was cancelled and nothing is exported.
        save_folder = Directory___FolderBrowserDialog(FolderBrowserDialog_HREBSD, "Select the folder where images must be saved", TORVATRO_File_Info.folder)
        If save_folder = "" Then Exit Sub
        Select Case TAB_Map_ExportPatt_Selection
            Case "REF"
                Call TAB_Map_ExportPatt___Save_Ref(save_folder)
            Case "ALL"
                ''Check enough space on hard disk before exporting (including potential raw image)
                ' A folder on no listed drive (a share without a drive letter) is not checked.
                Dim drive As System.IO.DriveInfo = Directory___Drive_of(save_folder)
                ' A folder with no matching drive gets Double.MaxValue as its free space, so the
                ' space check always passes for it.
                Dim FAS As Double = If(drive Is Nothing, Double.MaxValue, drive.AvailableFreeSpace)
                ' Estimate: largest Kiku_ID times (7 + Kiku_W * Kiku_H * Kiku_PixOct), with a 5 %
                ' margin. For max ID 1000, a 100 x 100 pattern and Kiku_PixOct 2: 1000 * 20007 *
                ' 1.05 = 21,007,350.
                Dim needed_space As Double = Max_from_Int1D(Kiku_ID) * (7.0 + Kiku_W * Kiku_H * Kiku_PixOct) * 1.05
                If needed_space > FAS Then
                    Call MsgBox___Fail_OK("There is not enough place on your hard disk.")
                    Exit Sub
                End If
                If TAB_Map_ExportPatt_Selection = "ALL" Then
                    ' Answering No stops the export before any file is written.
                    If MsgBox___YesNo("Exporting all patterns may take a long time. Are you sure to continue?") = False Then Exit Sub
                End If
                Call TAB_Map_ExportPatt___Save_All(save_folder)
        End Select
    End Sub
    Private Sub TAB_Map_ExportPatt___Save_Ref(save_folder As String)
        Dim cx, cy As Integer
        Dim exp_patt_liste As New List(Of Integer)
        Dim exp_patt_name As String
        ' Builds the list of IDs to export. For UNIQ, the single entry 0 only makes the loop below
        ' run once, because the unique reference ignores the ID.
        Select Case TAB_Map_Refs_Method
            Case "UNIQ"
                exp_patt_liste.Add(0)
            Case "AUTO", "CUST"
                Select Case TAB_Map_Area_Method
                    Case "ALL_"
                        ' Grain IDs are taken as running from 1 to Map_NbGrain.
                        For gid As Integer = 1 To Map_NbGrain
                            exp_patt_liste.Add(gid)
                        Next
                    Case "LIST"
                        ' LIST and CRIT use the existing grain lists directly rather than building
                        ' new ones.
                        exp_patt_liste = TAB_Map_Area_GrainList
                    Case "CRIT"
                        exp_patt_liste = TAB_Map_Area_Crit_GrainList
                    Case "RECT"
                        Dim p, pp As Integer
                        ' Both rectangle bounds are inclusive. Each grain is added once, however
                        ' many of its pixels lie inside the rectangle.
                        For i = TAB_Map_Area_Rect_X1 To TAB_Map_Area_Rect_X2
                            For j = TAB_Map_Area_Rect_Y1 To TAB_Map_Area_Rect_Y2
                                p = j * Map_NbpixX + i
                                If Kiku_ID(p) = 0 Then Continue For
                                pp = Pix_GrainID(i, j)
                                ' Pixels with no grain (ID zero or less) are skipped, as are
                                ' pixels without a pattern.
                                If pp <= 0 Then Continue For
                                If exp_patt_liste.Contains(pp) = False Then exp_patt_liste.Add(pp)
                            Next
                        Next
                    Case "FREE"
                        Dim pts As New List(Of Point)
                        Dim p, pp As Integer
                        ' Same rule as the rectangle, applied to the pixels returned for the free
                        ' shape.
                        pts = TAB_Map___AnalyzedArea___Liste_des_Points_du_Freeshape()
                        For Each pt As Point In pts
                            p = pt.Y * Map_NbpixX + pt.X

                            If Kiku_ID(p) = 0 Then Continue For
                            pp = Pix_GrainID(pt.X, pt.Y)
                            If pp <= 0 Then Continue For
                            If exp_patt_liste.Contains(pp) = False Then exp_patt_liste.Add(pp)
                        Next
                End Select
        End Select
        exp_patt_name = ""
        For Each gid As Integer In exp_patt_liste
            ' Chooses the pixel to export for each entry. UNIQ uses the unique reference, AUTO the
            ' grain's default, and CUST the grain's stored custom reference.
            Select Case TAB_Map_Refs_Method
                Case "UNIQ"
                    cx = TAB_Map_Refs_Uniq_X
                    cy = TAB_Map_Refs_Uniq_Y
                    exp_patt_name = "Unique_Ref"
                Case "AUTO"
                    cx = Grain_Ref_Default(gid).X
                    cy = Grain_Ref_Default(gid).Y
                    exp_patt_name = "Grain" & gid.ToString
                Case "CUST"
                    cx = Grain_Ref_Custom(gid).X
                    cy = Grain_Ref_Custom(gid).Y
                    exp_patt_name = "Grain" & gid.ToString
            End Select
            ' Row-major index of the chosen pixel. It is used both to read the pattern and to look
            ' up local projection values.
            Dim pos As Integer = cy * Map_NbpixX + cx

            '''' First get binary pattern
            Dim bin_kiku() As Byte

            Select Case TAB_Map_ExportPatt_Filtering
                Case "NONE"
                    ' NONE reads the stored pattern directly, with no correction.
                    bin_kiku = Pattern___Xbits_from_BinaryFile(lo_EBSD.KIKU_Shift, lo_EBSD.KIKU_coormap(pos), Kiku_PixOct, Kiku_W, Kiku_H)
                Case Else
                    Dim kiku_flt_1D(0) As Single
                    Dim kiku_mask_1D(0) As Integer
                    ' The three pattern-tab flags are shared state. They are saved here,
                    ' overridden for this pattern only, and restored right after the correction.
                    Dim path_as_bkgd As String = Path_Folder_BkgdCorr & Fich_BkgdCorr
                    Dim pattern_wmask_sav As Boolean = TAB_Pattern_Mask_Apply
                    Dim pattern_wmedianfilt_sav As Boolean = TAB_Pattern_Median_Apply
                    Dim pattern_wgauss_sav As Boolean = TAB_Pattern_Gaussian_Apply
                    ' WITH_MASK keeps the current flags. WITHOUT_MASK clears only the mask.
                    ' BKGD_ONLY also clears the median and Gaussian flags.
                    Select Case TAB_Map_ExportPatt_Filtering
                        Case "WITH_MASK"
                        Case "WITHOUT_MASK"
                            TAB_Pattern_Mask_Apply = False
                        Case "BKGD_ONLY"
                            TAB_Pattern_Mask_Apply = False
                            TAB_Pattern_Median_Apply = False
                            TAB_Pattern_Gaussian_Apply = False
                    End Select
                    Dim WB As Boolean
                    Dim PCx_loc As Single, PCy_loc As Single
                    ' The corrected pattern comes back in kiku_flt_1D as Single values. It is
                    ' converted back to Kiku_PixOct bytes per pixel before it is saved.
                    Call HR_EBSD____Do_Pattern_Correction(path_as_bkgd, pos, Kiku_W, Kiku_H, kiku_flt_1D, kiku_mask_1D, PCx_loc, PCy_loc, WB)
                    bin_kiku = Pattern___Convert_Sng1D_to_Xbits(kiku_flt_1D, Kiku_PixOct)
                    TAB_Pattern_Mask_Apply = pattern_wmask_sav
                    TAB_Pattern_Median_Apply = pattern_wmedianfilt_sav
                    TAB_Pattern_Gaussian_Apply = pattern_wgauss_sav
            End Select
            '''' Then save it to file
            Dim file As String
            ' Names are appended directly to save_folder, with no separator added here. For X_Y, a
            ' pixel at (12, 7) gives save_folder & "12_7".
            Select Case TAB_Map_ExportPatt_Name
                Case "X_Y"
                    file = save_folder & cx.ToString & "_" & cy.ToString
                Case "Y_X"
                    file = save_folder & cy.ToString & "_" & cx.ToString
                Case "GrainID"
                    file = save_folder & exp_patt_name
                Case "GrainID_X_Y"
                    file = save_folder & exp_patt_name & "_" & cx.ToString & "_" & cy.ToString
                Case "GrainID_Y_X"
                    file = save_folder & exp_patt_name & "_" & cy.ToString & "_" & cx.ToString
            End Select
            ' The extension is added here, after the name scheme.
            Select Case TAB_Map_ExportPatt_Format
                Case "TIFF"
                    Call Img___Save_Bytes1D_to_TIFF(file & ".tiff", bin_kiku, Kiku_PixOct, Kiku_W, Kiku_H)
                Case "RAW"
                    Dim Xstar, Ystar, Zstar As Single
                    ' Local projection values are used only when both flags are set. Otherwise the
                    ' averaged configuration values are used.
                    If TAB_Sol_VaryingProjGeom And TAB_Sol_CaliFile_Loaded Then
                        Xstar = TAB_Config_PCx_Local(pos)
                        Ystar = TAB_Config_PCy_Local(pos)
                        Zstar = TAB_Config_DD__Local(pos)
                    Else
                        Xstar = TAB_Config_PCX
                        Ystar = TAB_Config_PCY
                        Zstar = TAB_Config_DD
                        ' Ratio values are scaled to pixels: PCX by width, PCY by height and DD by
                        ' width. With PCX 0.5 and Kiku_W 640, Xstar becomes 320.
                        If TAB_Config_AvrgProjGeom_Unit = "Ratio" Then
                            Xstar *= Kiku_W
                            Ystar *= Kiku_H
                            Zstar *= Kiku_W
                        End If
                    End If
                    Call Img___RAW_Write___EXPLICIT(file & ".raw", bin_kiku, Xstar, Ystar, Zstar)
            End Select
        Next
    End Sub
    Private Sub TAB_Map_ExportPatt___Save_All(save_folder As String)
        Dim file As String

        ' Starts at -1 because it is incremented before use, so the first pixel reads index 0 and
        ' the index stays row-major.
        Dim ipt As Integer = -1

        Dim done As Integer = 0
        ' The progress total is the largest Kiku_ID, while done counts the pixels actually
        ' exported.
        Dim total As Integer = Max_from_Int1D(Kiku_ID)
        Dim Xstar, Ystar, Zstar As Single
        ' The averaged projection values are computed once, outside the loop. The Ratio scaling is
        ' the same as in the reference export.
        Xstar = TAB_Config_PCX
        Ystar = TAB_Config_PCY
        Zstar = TAB_Config_DD
        If TAB_Config_AvrgProjGeom_Unit = "Ratio" Then
            Xstar *= Kiku_W
            Ystar *= Kiku_H
            Zstar *= Kiku_W
        End If

        Dim kiku_flt_1D(0) As Single
        Dim kiku_mask_1D(0) As Integer
        Dim path_as_bkgd As String = Path_Folder_BkgdCorr & Fich_BkgdCorr
        Dim pattern_wmask_sav As Boolean = TAB_Pattern_Mask_Apply
        Dim pattern_wmedianfilt_sav As Boolean = TAB_Pattern_Median_Apply
        Dim pattern_wgauss_sav As Boolean = TAB_Pattern_Gaussian_Apply
        ' Unlike the reference export, the flag overrides stay in place for the whole loop and are
        ' restored only after it ends.
        If TAB_Map_ExportPatt_Filtering <> "NONE" Then
            Select Case TAB_Map_ExportPatt_Filtering
                Case "WITH_MASK"
                Case "WITHOUT_MASK"
                    TAB_Pattern_Mask_Apply = False
                Case "BKGD_ONLY"
                    TAB_Pattern_Mask_Apply = False
                    TAB_Pattern_Median_Apply = False
                    TAB_Pattern_Gaussian_Apply = False
            End Select
        End If
        Dim WB As Boolean
        Dim PCx_loc, PCy_loc As Single
        ' Progress bar calls follow the order debut_PGB, then active_PGB after each pattern, then
        ' fin_PGB.
        debut_PGB("Exporting patterns", 0, 0)
        For j = 0 To Map_NbpixY - 1
            For i = 0 To Map_NbpixX - 1
                ipt += 1
                ' Pixels without a pattern are skipped and do not count toward progress.
                If Kiku_ID(ipt) <= 0 Then Continue For
                done += 1
                ' Only the coordinate name schemes are handled in this routine.
                Select Case TAB_Map_ExportPatt_Name
                    Case "X_Y"
                        file = save_folder & i.ToString & "_" & j.ToString
                    Case "Y_X"
                        file = save_folder & j.ToString & "_" & i.ToString
                End Select
                '''' First get binary pattern
                Dim bin_kiku() As Byte
                ' Uses the same two routes as the reference export, indexed by the running pixel
                ' index ipt.
                If TAB_Map_ExportPatt_Filtering = "NONE" Then
                    bin_kiku = Pattern___Xbits_from_BinaryFile(lo_EBSD.KIKU_Shift, lo_EBSD.KIKU_coormap(ipt), Kiku_PixOct, Kiku_W, Kiku_H)
                Else
                    Call HR_EBSD____Do_Pattern_Correction(path_as_bkgd, ipt, Kiku_W, Kiku_H, kiku_flt_1D, kiku_mask_1D, PCx_loc, PCy_loc, WB)
                    bin_kiku = Pattern___Convert_Sng1D_to_Xbits(kiku_flt_1D, Kiku_PixOct)
                End If
                '''' Then save it to file

                Select Case TAB_Map_ExportPatt_Format
                    Case "TIFF"
                        Call Img___Save_Bytes1D_to_TIFF(file & ".tiff", bin_kiku, Kiku_PixOct, Kiku_W, Kiku_H)
                    Case "RAW"
                        ' The condition stays the same through the loop, so when it holds, every
                        ' pixel writes its own local values over the averaged ones.
                        If TAB_Sol_VaryingProjGeom And TAB_Sol_CaliFile_Loaded Then
                            Xstar = TAB_Config_PCx_Local(ipt)
                            Ystar = TAB_Config_PCy_Local(ipt)
                            Zstar = TAB_Config_DD__Local(ipt)
                        End If
                        Call Img___RAW_Write___EXPLICIT(file & ".raw", bin_kiku, Xstar, Ystar, Zstar)
                End Select
                ' Updated after each exported pattern, using the count of exported pixels and the
                ' largest Kiku_ID.
                Call active_PGB(done, total, 0, 0)
            Next
        Next
        Call fin_PGB()
        ' The user's pattern-tab flags are restored only after the whole loop has finished.
        TAB_Pattern_Mask_Apply = pattern_wmask_sav
        TAB_Pattern_Median_Apply = pattern_wmedianfilt_sav
        TAB_Pattern_Gaussian_Apply = pattern_wgauss_sav
    End Sub

    Private Sub PB_TAB_Map_MouseMove(sender As Object, e As MouseEventArgs) Handles PB_TAB_Map.MouseMove
        If EventsOn = False Then Exit Sub
        '--Get the position of the current pixel
        Dim raw_x As Single = e.X / PB_TAB_Map_Ratio
        ' Screen coordinates are divided by the display ratio to get map coordinates. With a ratio
        ' of 2.5, e.X = 101 gives 40.4, and Int gives column 40.
        Dim raw_y As Single = e.Y / PB_TAB_Map_Ratio
        Dim ix As Integer = Int(raw_x)
        Dim iy As Integer = Int(raw_y)
        Dim ptf As PointF = Nothing
        '----Control on the image boundaries
        If ix < 0 Then ix = 0 : raw_x = 0.0!
        If iy < 0 Then iy = 0
        If ix > (Map_NbpixX - 1) Then ix = Map_NbpixX - 1 : raw_x = ix
        If iy > (Map_NbpixY - 1) Then iy = Map_NbpixY - 1
        ' The free-shape editing below works with the clamped integer pixel, not the fractional
        ' position.
        ptf.X = ix
        ptf.Y = iy
        Call TAB_Map___Udate_GUI___Lbl_Position(ix, iy)

        ' While a vertex is being dragged, it follows the cursor and the region is redrawn from
        ' that vertex.
        If TAB_Map_Area_FreeShape_SelectionEnCours Then
            If TAB_Map_Area_Free_IsMoving Then
                TAB_Map_Area_FreeShape_Vertices(TAB_Map_Area_Free_IsMoving_Index) = ptf
                PB_TAB_Map.Refresh()
                Call TAB_Map___AnalyzedArea___Trace_la_Region_Freeshape(TAB_Map_Area_Free_IsMoving_Index, False)
            Else
                ' Otherwise, hit-tests each vertex with a square of half-side
                ' TAB_Map_Area_Free_DotRadius, using strict bounds. The first vertex that matches
                ' wins, and -1 means no vertex is under the cursor.
                Dim index As Integer = -1
                For i As Integer = 0 To TAB_Map_Area_FreeShape_Vertices.Count - 1
                    If (ptf.X > TAB_Map_Area_FreeShape_Vertices(i).X - TAB_Map_Area_Free_DotRadius And ptf.X < TAB_Map_Area_FreeShape_Vertices(i).X + TAB_Map_Area_Free_DotRadius And ptf.Y > TAB_Map_Area_FreeShape_Vertices(i).Y - TAB_Map_Area_Free_DotRadius And ptf.Y < TAB_Map_Area_FreeShape_Vertices(i).Y + TAB_Map_Area_Free_DotRadius) Then
                        index = i
                        Exit For
                    End If
                Next
                Call TAB_Map___AnalyzedArea___Trace_la_Region_Freeshape(index, True)
            End If
        End If
        '''#Cursor over few pixel => show Kiku
        If (TAB_Map_Area_GrainList_SelectionEnCours = False) And (TAB_Map_Area_FreeShape_SelectionEnCours = False) And (TAB_Map_Refs_ShowKiku_MouseMoveOn = True) Then
            ' Row-major index of the pixel under the cursor, passed to the AUTO preview.
            Kiku_LePix = iy * Map_NbpixX + ix

            Select Case TAB_Map_Refs_Method
                Case "AUTO"
                    Call TAB_Map___Update_GUI___Panel_ShowKiku___PictureBox(Kiku_LePix)
                Case "CUST"
                    ' In CUST mode, the cursor moves the candidate reference only. The grain's
                    ' stored reference changes when the Set button is pressed.
                    TAB_Map_Refs_Cust_RefX = ix
                    TAB_Map_Refs_Cust_RefY = iy
                    Call TAB_Map___Update_GUI___Panel_Refs_Cust_Opt()
                    PB_TAB_Map.Refresh()
                    Call TAB_Map___PlotRefs___CUST_or_UNIQ()
                    Call TAB_Map___AnalyzedArea___Hachure_les_Grains_de_la_Liste(Nothing, TAB_Map_Refs_Cust_GrID)
                Case "UNIQ"
                    ' In UNIQ mode, the cursor writes the unique reference itself, which is the
                    ' position the reference export reads.
                    TAB_Map_Refs_Uniq_X = ix
                    TAB_Map_Refs_Uniq_Y = iy
                    Call TAB_Map___Update_GUI___Panel_Refs_Uniq_Opt()
                    PB_TAB_Map.Refresh()
                    Call TAB_Map___PlotRefs___CUST_or_UNIQ()
            End Select
        End If
    End Sub


End Class
