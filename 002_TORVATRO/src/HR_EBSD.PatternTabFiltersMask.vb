' Drives the pattern tab of the HR_EBSD form. Event handlers copy each filter, mask and display
' control into a TAB_Pattern_* field, and the Update_GUI routines shown here push those fields
' back into the controls and redraw the pattern picture box. The shared EventsOn flag ties them
' together: every handler does nothing while it is False, and code that sets control values itself
' turns it off first so the change is not read back as user input. Redraws go through
' TAB_Pattern___Update_GUI___PictureBox, whose code argument picks how much is drawn: the full
' pattern with its projection centre and map cross, down to the reflector-band regions alone.
' Loading a background image also writes a converted copy to the temporary and
' background-correction folders.
Imports System.IO
Imports System.Math
Imports System.Runtime.InteropServices.Marshal
Imports HDF.PInvoke
Imports HDF5DotNet
Imports NationalInstruments.DAQmx
Imports Accord
Imports Accord.Math
Imports Accord.Math.Decompositions
Imports Accord.Video.FFMPEG

Partial Public Class HR_EBSD
    Inherits Form

#Region "TAB_Pattern"

#Region "UPDATE GUI"

    ''' <summary>
    ''' Redraws the pattern tab according to code. "pattern_and_pc" (the default) redraws the
    ''' pattern, the optional projection centre and the cross on the map. "pc_and_mask" draws the
    ''' optional mask overlay and centre without redrawing the pattern. "mask_RB_only" draws only
    ''' the reflector-band regions, and "pc_only" draws only the centre. Any other code just
    ''' refreshes the picture box.
    ''' </summary>
    Sub TAB_Pattern___Update_GUI___PictureBox(Optional ByVal code As String = "pattern_and_pc")

        ' Computed once per call and shared by every branch that plots the centre or updates the
        ' geometry labels.
        Dim PCx_in_pix As Single, PCy_in_pix As Single, DD_in_pix As Single

        ' Refreshing forces a repaint, which wipes anything drawn earlier through CreateGraphics,
        ' so each branch draws onto a freshly painted box.
        PB_TAB_Pattern_Kiku.Refresh()

        ' The projection geometry is converted to pixels for the current pattern size Kiku_LePix
        ' even when the centre is not plotted; the three values come back in the variables passed
        ' here.
        Call HR_EBSD___Get_ProjGeomy_in_Pixels(Kiku_LePix, PCx_in_pix, PCy_in_pix, DD_in_pix)

        Select Case code

            Case "pattern_and_pc"

                Call TAB_Pattern___Draw_Pattern()
                ' The centre marker and the geometry labels are drawn only while the Plot PC
                ' option is on.
                If TAB_Pattern_PlotPC Then
                    Call HR_EBSD___Pattern_Plot_PC(PB_TAB_Pattern_Kiku, PB_TAB_Pattern_Kiku_Ratio, TAB_Pattern_PlotPC_Color, PCx_in_pix, PCy_in_pix)
                    Call TAB_Pattern___Update_GUI___Lbl_ProjGeom(PCx_in_pix, PCy_in_pix, DD_in_pix)
                End If
                ' The map gets its own refresh before the selected pixel is marked. The +0.5 moves
                ' the cross from the pixel corner to its middle, e.g. pixel (10, 4) is marked at
                ' (10.5, 4.5).
                PB_TAB_Pattern_Map.Refresh()
                ' Using disposes the temporary Graphics object; the cross is not stored anywhere
                ' and vanishes at the map's next repaint.
                Using map_graphics As Graphics = PB_TAB_Pattern_Map.CreateGraphics
                    Call Graphics___draw_Cross(map_graphics, PB_TAB_Pattern_Map_Ratio, TAB_Pattern_Display_PixX + 0.5, TAB_Pattern_Display_PixY + 0.5, PB_TAB_Pattern_Map_Cross)
                End Using
            Case "pc_and_mask"

                ' The full mask overlay is drawn only when its option is on; this branch does not
                ' redraw the pattern itself.
                If TAB_Pattern_Draw_Mask_All Then
                    Call TAB_Pattern___Draw_Mask_All()
                End If
                If TAB_Pattern_PlotPC Then
                    Call HR_EBSD___Pattern_Plot_PC(PB_TAB_Pattern_Kiku, PB_TAB_Pattern_Kiku_Ratio, TAB_Pattern_PlotPC_Color, PCx_in_pix, PCy_in_pix)
                    Call TAB_Pattern___Update_GUI___Lbl_ProjGeom(PCx_in_pix, PCy_in_pix, DD_in_pix)
                End If

            Case "mask_RB_only"

                ' Used after a region-table edit, so only the reflector-band regions are drawn.
                Call TAB_Pattern___Draw_Mask_RB()

            Case "pc_only"

                If TAB_Pattern_PlotPC Then
                    Call HR_EBSD___Pattern_Plot_PC(PB_TAB_Pattern_Kiku, PB_TAB_Pattern_Kiku_Ratio, TAB_Pattern_PlotPC_Color, PCx_in_pix, PCy_in_pix)
                    Call TAB_Pattern___Update_GUI___Lbl_ProjGeom(PCx_in_pix, PCy_in_pix, DD_in_pix)
                End If

            ' Unknown codes leave only the refresh done above.
            Case Else

        End Select

    End Sub

    ''' <summary>
    ''' Copies the plot and mask-overlay state into the header controls. EventsOn is turned off so
    ''' that setting Checked or other values here is ignored by any handler that checks the flag.
    ''' </summary>
    Private Sub TAB_Pattern___Update_GUI___Header_PB_Kiku()

        EventsOn = False

        If TAB_Pattern_PlotPC Then
            CB_TAB_Pattern_PlotPC.Checked = True
        Else
            CB_TAB_Pattern_PlotPC.Checked = False
        End If
        Btn_TAB_Pattern_PlotPC_Color.BackColor = TAB_Pattern_PlotPC_Color

        If TAB_Pattern_Draw_Mask_All Then
            CB_TAB_Pattern_Draw_Mask_All.Checked = True
        Else
            CB_TAB_Pattern_Draw_Mask_All.Checked = False
        End If
        Btn_TAB_Pattern_Mask_All_Color.BackColor = TAB_Pattern_Mask_All_Color

        'Plot Button
        If TAB_Pattern_PlotPC Or TAB_Pattern_Draw_Mask_All Then
            Btn_TAB_Pattern_Mask_Plot.Enabled = True
            Btn_TAB_Pattern_Mask_Plot.BackColor = Color_ATEXblue
        Else
            Btn_TAB_Pattern_Mask_Plot.Enabled = False
            Btn_TAB_Pattern_Mask_Plot.BackColor = Color_ATEXltgray
        End If

        'Projection Geometry
        Dim PCx_in_pix As Single, PCy_in_pix As Single, DD_in_pix As Single
        ' The four geometry labels are visible only while the centre is plotted.
        If TAB_Pattern_PlotPC Then
            Lbl_TAB_Pattern_ProjGeom.Visible = True
            Lbl_TAB_Pattern_ProjGeom_PCx.Visible = True
            Lbl_TAB_Pattern_ProjGeom_PCy.Visible = True
            Lbl_TAB_Pattern_ProjGeom_PCz.Visible = True
            Call HR_EBSD___Get_ProjGeomy_in_Pixels(Kiku_LePix, PCx_in_pix, PCy_in_pix, DD_in_pix)
            Call TAB_Pattern___Update_GUI___Lbl_ProjGeom(PCx_in_pix, PCy_in_pix, DD_in_pix)
        Else
            Lbl_TAB_Pattern_ProjGeom.Visible = False
            Lbl_TAB_Pattern_ProjGeom_PCx.Visible = False
            Lbl_TAB_Pattern_ProjGeom_PCy.Visible = False
            Lbl_TAB_Pattern_ProjGeom_PCz.Visible = False
        End If

        ' Handlers are re-enabled on the single exit path of this routine.
        EventsOn = True

    End Sub

    ''' <summary>
    ''' Shows the background image state on the load button. It is green with "Image Loaded" once an
    ''' image is loaded, red when applying is switched on but no image is loaded, and blue
    ''' otherwise. The note label appears only for an image taken from a previous analysis.
    ''' </summary>
    Private Sub TAB_Pattern___Update_GUI___Btn_ImgBkgd()

        If TAB_Pattern_ImgBkgd_Loaded Then
            Btn_TAB_Pattern_ImgBkgd_Load.BackColor = Color_ATEXgreen
            Btn_TAB_Pattern_ImgBkgd_Load.ForeColor = Color_ATEXdkgray
            Btn_TAB_Pattern_ImgBkgd_Load.Text = "Image Loaded"
            If TAB_Pattern_ImgBkgd_Loaded_From_PrevAnalyis Then
                Lbl_TAB_Pattern_ImgBkgd.Text = "*From prev. analysis"
                Lbl_TAB_Pattern_ImgBkgd.Visible = True
                Btn_TAB_Pattern_ImgBkgd_Load.Text = "Image Loaded"
            Else
                Lbl_TAB_Pattern_ImgBkgd.Visible = False
            End If
        Else
            Btn_TAB_Pattern_ImgBkgd_Load.Text = "Load Image"
            Lbl_TAB_Pattern_ImgBkgd.Visible = False
            If TAB_Pattern_ImgBkgd_Apply Then
                Btn_TAB_Pattern_ImgBkgd_Load.BackColor = Color_ATEXred
                Btn_TAB_Pattern_ImgBkgd_Load.ForeColor = Color_ATEXwhite
            Else
                Btn_TAB_Pattern_ImgBkgd_Load.BackColor = Color_ATEXblue
                Btn_TAB_Pattern_ImgBkgd_Load.ForeColor = Color_ATEXwhite
            End If

        End If

    End Sub

    ''' <summary>
    ''' Writes the projection centre and detector distance into the labels, either in pixels or as
    ''' fractions of the pattern size, as chosen by TAB_Config_AvrgProjGeom_Unit. Nothing is written
    ''' while EventsOn is False.
    ''' </summary>
    Private Sub TAB_Pattern___Update_GUI___Lbl_ProjGeom(ByVal pcx_in_pix As Single, ByVal pcy_in_pix As Single, ByVal dd_in_pix As Single)

        If EventsOn Then

            Select Case TAB_Config_AvrgProjGeom_Unit

                Case "Pixel"

                    Lbl_TAB_Pattern_ProjGeom.Text = "Projection geometry [Pixels]:"
                    Lbl_TAB_Pattern_ProjGeom_PCx.Text = "PCx " + pcx_in_pix.ToString("0.00")
                    Lbl_TAB_Pattern_ProjGeom_PCy.Text = "PCy " + pcy_in_pix.ToString("0.00")
                    Lbl_TAB_Pattern_ProjGeom_PCz.Text = "DD  " + dd_in_pix.ToString("0.00")

                Case "Ratio"

                    Lbl_TAB_Pattern_ProjGeom.Text = "Projection geometry [-]:"
                    ' Ratios divide PCx and DD by the pattern width and PCy by its height, e.g.
                    ' Kiku_W = 400 and PCx = 200 pixels gives "PCx 0.50000". The arguments are
                    ' ByVal, so the caller's pixel values are not altered.
                    pcx_in_pix = pcx_in_pix / Kiku_W
                    pcy_in_pix = pcy_in_pix / Kiku_H
                    dd_in_pix = dd_in_pix / Kiku_W
                    Lbl_TAB_Pattern_ProjGeom_PCx.Text = "PCx " + pcx_in_pix.ToString("0.00000")
                    Lbl_TAB_Pattern_ProjGeom_PCy.Text = "PCy " + pcy_in_pix.ToString("0.00000")
                    Lbl_TAB_Pattern_ProjGeom_PCz.Text = "DD  " + dd_in_pix.ToString("0.00000")

            End Select

            ' Each label repaints immediately instead of waiting for the next paint cycle; an
            ' unknown unit leaves the text as it was but still repaints.
            Lbl_TAB_Pattern_ProjGeom_PCx.Refresh()
            Lbl_TAB_Pattern_ProjGeom_PCy.Refresh()
            Lbl_TAB_Pattern_ProjGeom_PCz.Refresh()

        End If

    End Sub

#End Region

#Region "FILTER"

    Private Sub CB_TAB_Pattern_Filter_Apply_CheckedChanged(sender As Object, e As EventArgs) Handles CB_TAB_Pattern_Filter_Apply.CheckedChanged

        If EventsOn Then
            If CB_TAB_Pattern_Filter_Apply.Checked Then
                TAB_Pattern_Filter_Apply = True
            Else
                TAB_Pattern_Filter_Apply = False
            End If
            ' Turning the filter on expands its panel if it is collapsed; turning it off leaves
            ' the panel size alone. The filter panel is rebuilt in both cases.
            If TAB_Pattern_Filter_Apply And Taille_Panel_TAB_Pattern_Filter.EstReplie Then
                Call Panel_Repli_ou_Depli(Taille_Panel_TAB_Pattern_Filter)
            End If
            Call TAB_Pattern___Update_GUI___Panel_Filter()
        End If

    End Sub

    ''' <summary>
    ''' Clicking the panel title toggles the filter panel between collapsed and expanded.
    ''' </summary>
    Private Sub Lbl_Panel_FILTER_Click(sender As Object, e As EventArgs) Handles Lbl_Panel_FILTER.Click
        If EventsOn Then
            Call Panel_Repli_ou_Depli(Taille_Panel_TAB_Pattern_Filter)
        End If
    End Sub

    ''' <summary>
    ''' Redraws the pattern, the centre and the map cross with the current settings.
    ''' </summary>
    Private Sub btn_TAB_Pattern_Refresh1_Click(sender As Object, e As EventArgs) Handles btn_TAB_Pattern_Refresh1.Click

        If EventsOn Then
            Call TAB_Pattern___Update_GUI___PictureBox("pattern_and_pc")
        End If

    End Sub

#Region "Bkgd"

    ''' <summary>
    ''' Only the flag and the load button change here; the pattern is not redrawn.
    ''' </summary>
    Private Sub CB_TAB_Pattern_ImgBkgd_Apply_CheckedChanged(sender As Object, e As EventArgs) Handles CB_TAB_Pattern_ImgBkgd_Apply.CheckedChanged

        If EventsOn Then
            If CB_TAB_Pattern_ImgBkgd_Apply.Checked Then
                TAB_Pattern_ImgBkgd_Apply = True
            Else
                TAB_Pattern_ImgBkgd_Apply = False
            End If
            Call TAB_Pattern___Update_GUI___Btn_ImgBkgd()
        End If

    End Sub

    ''' <summary>
    ''' Loads a user-chosen background, either an ordinary image or a file with the Ext_BKGD
    ''' extension, into TAB_Pattern_ImgBkgd_Sng1D. On success it copies the source file into the
    ''' temporary folder and writes a background file there, then copies that file to the
    ''' background-correction folder. It then switches applying on and redraws the tab.
    ''' </summary>
    Private Sub Btn_TAB_Pattern_ImgBkgd_Load_Click(sender As Object, e As EventArgs) Handles Btn_TAB_Pattern_ImgBkgd_Load.Click

        Dim img_W As Integer, img_H As Integer, img_PixOct As Integer
        If EventsOn Then
            Dim My_OpenFileDialog_Info = Directory___OpenFileDialog(OpenFileDialog_HR_EBSD, KIKU_File_Info.folder, "Select a background image", Nothing, BkgdImg_Allowed_Extensions)
            ' With no file chosen (a null path), nothing changes.
            If My_OpenFileDialog_Info.fullpath IsNot Nothing Then
                ' Keeps the current array so it can be put back if the new one is rejected.
                Dim prev_ImgBkgd_Sng1D = TAB_Pattern_ImgBkgd_Sng1D
                If My_OpenFileDialog_Info.extension_avec_pt <> Ext_BKGD Then
                    Call Img___Read_File_to_Sng1D(My_OpenFileDialog_Info, TAB_Pattern_ImgBkgd_Sng1D, img_W, img_H, img_PixOct)
                    ' The image must match the patterns in width, height and bit depth
                    ' (Kiku_PixOct). Any single mismatch, e.g. a 640x480 image for 480x480
                    ' patterns, restores the previous background and aborts with a message.
                    If Not img_W = Kiku_W Or Not img_H = Kiku_H Or Not img_PixOct = Kiku_PixOct Then
                        TAB_Pattern_ImgBkgd_Sng1D = prev_ImgBkgd_Sng1D
                        Call MsgBox___Fail_OK("The loaded image has not the same size or bit-depth than the patterns.")
                        Exit Sub
                    End If
                Else
                    ' Background files are read directly; a Nothing result restores the previous
                    ' array and leaves without a message from this routine.
                    TAB_Pattern_ImgBkgd_Sng1D = BKGD___Read_and_Return_Sng1D(My_OpenFileDialog_Info.fullpath, 0, 0)
                    If TAB_Pattern_ImgBkgd_Sng1D Is Nothing Then
                        TAB_Pattern_ImgBkgd_Sng1D = prev_ImgBkgd_Sng1D
                        Exit Sub
                    End If
                End If
                Dim fichier_bkgd_full As String = Path_Folder_HREMtmp + Fich_BKGD
                ' Any old background file in the temporary folder is deleted before the new one is
                ' written.
                If Directory___Check_if_File_Exist(fichier_bkgd_full) Then
                    File.Delete(fichier_bkgd_full)
                End If
                ' name_remain is the part of Fich_BKGD before the dot, so the copied source file
                ' gets that name with its own extension.
                Dim name_remain = String___Extrait_Partie_Avant_ou_Apres_un_Caractere(Fich_BKGD, ".", "AVANT_CHR", "SANS_CHR", "DEPUIS_DEBUT")
                Call Directory___File_Copy_and_Rename(My_OpenFileDialog_Info.folder, My_OpenFileDialog_Info.filename_avec_ext, Path_Folder_HREMtmp, name_remain + My_OpenFileDialog_Info.extension_avec_pt, True)
                ' The array is written at the pattern size Kiku_W x Kiku_H, and the resulting file
                ' is then copied to the background-correction folder.
                Call BKGD___Write(fichier_bkgd_full, Kiku_W, Kiku_H, TAB_Pattern_ImgBkgd_Sng1D)
                Call Directory___File_Copy_and_Rename(Path_Folder_HREMtmp, Fich_BKGD, Path_Folder_BkgdCorr, "", True)
                ' The image now counts as loaded from file rather than from a previous analysis,
                ' and applying is switched on automatically.
                TAB_Pattern_ImgBkgd_Loaded = True
                TAB_Pattern_ImgBkgd_Loaded_From_PrevAnalyis = False
                TAB_Pattern_ImgBkgd_Apply = True
                Call TAB_Pattern___Update_GUI___Panel_Filter()
                Call TAB_Pattern___Update_GUI___PictureBox("pattern_and_pc")
            End If
        End If

    End Sub

#End Region

#Region "Filter BKGD"


    ''' <summary>
    ''' The type selector and both option panels are enabled or disabled together with the checkbox;
    ''' their stored values are kept either way.
    ''' </summary>
    Private Sub CB_TAB_Pattern_FilterBkgd_Apply_CheckedChanged(sender As Object, e As EventArgs) Handles CB_TAB_Pattern_FilterBkgd_Apply.CheckedChanged

        If EventsOn Then
            If CB_TAB_Pattern_FilterBkgd_Apply.Checked Then
                TAB_Pattern_FilterBkgd_Apply = True
                CBox_TAB_Pattern_FilterBkgd_Type.Enabled = True
                Panel_TAB_Pattern_HPL.Enabled = True
                Panel_TAB_Pattern_FFT.Enabled = True
            Else
                TAB_Pattern_FilterBkgd_Apply = False
                CBox_TAB_Pattern_FilterBkgd_Type.Enabled = False
                Panel_TAB_Pattern_HPL.Enabled = False
                Panel_TAB_Pattern_FFT.Enabled = False
            End If
        End If

    End Sub

    ''' <summary>
    ''' Maps the displayed filter name to its internal code and shows only the matching option
    ''' panel. The filter panel's expanded height becomes its base height plus that panel's height,
    ''' e.g. a base of 120 and an option panel of 60 give 180.
    ''' </summary>
    Private Sub CB_Filter_FilterType_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CBox_TAB_Pattern_FilterBkgd_Type.SelectedIndexChanged

        If EventsOn Then

            Select Case CBox_TAB_Pattern_FilterBkgd_Type.SelectedItem.ToString

                Case "High Pass Log"

                    TAB_Pattern_FilterBkgd_Type = "HIGHPASSLOG_"
                    Panel_TAB_Pattern_HPL.Visible = True
                    Panel_TAB_Pattern_FFT.Visible = False
                    Taille_Panel_TAB_Pattern_Filter.H_depli = Panel_TAB_Pattern_Filter_H_sans_opt + Panel_TAB_Pattern_HPL.Height
                Case "Band Pass FFT"

                    TAB_Pattern_FilterBkgd_Type = "FFT_BANDPASS"
                    Panel_TAB_Pattern_HPL.Visible = False
                    Panel_TAB_Pattern_FFT.Visible = True
                    Taille_Panel_TAB_Pattern_Filter.H_depli = Panel_TAB_Pattern_Filter_H_sans_opt + Panel_TAB_Pattern_FFT.Height

            End Select
            ' Only an expanded panel is resized now; a collapsed one keeps its current height.
            If Not Taille_Panel_TAB_Pattern_Filter.EstReplie Then
                Panel_TAB_Pattern_Filter.Height = Taille_Panel_TAB_Pattern_Filter.H_depli
            End If


        End If

    End Sub

    ''' <summary>
    ''' The high-pass log size must be odd, so an even entry is raised by one, e.g. 4 becomes 5.
    ''' Writing 5 back into the control raises this event again, which then finds an odd value and
    ''' stops.
    ''' </summary>
    Private Sub NUD_TAB_Pattern_HPL_Size_ValueChanged(sender As Object, e As EventArgs) Handles NUD_TAB_Pattern_HPL_Size.ValueChanged

        If EventsOn Then
            TAB_Pattern_HPL_Size = NUD_TAB_Pattern_HPL_Size.Value
            If TAB_Pattern_HPL_Size Mod 2 = 0 Then
                TAB_Pattern_HPL_Size += 1
                NUD_TAB_Pattern_HPL_Size.Value = TAB_Pattern_HPL_Size
                EventsOn = True
            End If
        End If

    End Sub

    ''' <summary>
    ''' Stores the upper band-pass frequency; nothing is redrawn here.
    ''' </summary>
    Private Sub NUD_TAB_Pattern_FFT_Freq_High_ValueChanged(sender As Object, e As EventArgs) Handles NUD_TAB_Pattern_FFT_Freq_High.ValueChanged

        If EventsOn Then
            TAB_Pattern_FFT_Freq_High = NUD_TAB_Pattern_FFT_Freq_High.Value
        End If

    End Sub

    ''' <summary>
    ''' Opens the advanced mask settings as a modal dialog, blocking this form until it is closed.
    ''' </summary>
    Private Sub Btn_Mask_ShowAdvParam_Click(sender As Object, e As EventArgs) Handles Btn_TAB_Pattern_Mask_AdvParam.Click

        If EventsOn Then
            HR_EBSD_Advanced_Mask.ShowDialog()
        End If

    End Sub

    ''' <summary>
    ''' Stores the lower band-pass frequency taken from its control.
    ''' </summary>
    Private Sub NUD_TAB_Pattern_FFT_Freq_Low_ValueChanged(sender As Object, e As EventArgs) Handles NUD_TAB_Pattern_FFT_Freq_Low.ValueChanged

        If EventsOn Then
            TAB_Pattern_FFT_Freq_Low = NUD_TAB_Pattern_FFT_Freq_Low.Value
        End If

    End Sub

    ''' <summary>
    ''' Stores the high-side HWHM value from its control.
    ''' </summary>
    Private Sub NUD_TAB_Pattern_FFT_HWHM_High_ValueChanged(sender As Object, e As EventArgs) Handles NUD_TAB_Pattern_FFT_HWHM_High.ValueChanged

        If EventsOn Then
            TAB_Pattern_FFT_HWHM_High = NUD_TAB_Pattern_FFT_HWHM_High.Value
        End If

    End Sub

    ''' <summary>
    ''' Stores the low-side HWHM value from its control.
    ''' </summary>
    Private Sub NUD_TAB_Pattern_FFT_HWHM_Low_ValueChanged(sender As Object, e As EventArgs) Handles NUD_TAB_Pattern_FFT_HWHM_Low.ValueChanged

        If EventsOn Then
            TAB_Pattern_FFT_HWHM_Low = NUD_TAB_Pattern_FFT_HWHM_Low.Value
        End If

    End Sub

#End Region

#Region "Removal Dead Pix"

    ''' <summary>
    ''' Only the flag changes; no other control depends on it here.
    ''' </summary>
    Private Sub CB_TAB_Pattern_RemoveDeadPix_CheckedChanged(sender As Object, e As EventArgs) Handles CB_TAB_Pattern_RemoveDeadPix.CheckedChanged

        If EventsOn Then
            If CB_TAB_Pattern_RemoveDeadPix.Checked Then
                TAB_Pattern_RemoveDeadPix = True
            Else
                TAB_Pattern_RemoveDeadPix = False
            End If
        End If

    End Sub

#End Region

#Region "Median"

    ''' <summary>
    ''' The Nb and Rd controls are enabled only while the median filter is on; their stored values
    ''' survive while they are disabled.
    ''' </summary>
    Private Sub CB_TAB_Pattern_Median_Apply_CheckedChanged(sender As Object, e As EventArgs) Handles CB_TAB_Pattern_Median_Apply.CheckedChanged

        If EventsOn Then
            If CB_TAB_Pattern_Median_Apply.Checked Then
                TAB_Pattern_Median_Apply = True
                NUD_TAB_Pattern_Median_Nb.Enabled = True
                NUD_TAB_Pattern_Median_Rd.Enabled = True
            Else
                TAB_Pattern_Median_Apply = False
                NUD_TAB_Pattern_Median_Nb.Enabled = False
                NUD_TAB_Pattern_Median_Rd.Enabled = False
            End If
        End If

    End Sub

    ''' <summary>
    ''' Stores the median Nb value as entered.
    ''' </summary>
    Private Sub NUD_TAB_Pattern_Median_Nb_ValueChanged(sender As Object, e As EventArgs) Handles NUD_TAB_Pattern_Median_Nb.ValueChanged

        If EventsOn Then
            TAB_Pattern_Median_Nb = NUD_TAB_Pattern_Median_Nb.Value
        End If

    End Sub

    ''' <summary>
    ''' Stores the median Rd value as entered.
    ''' </summary>
    Private Sub NUD_TAB_Pattern_Median_Rd_ValueChanged(sender As Object, e As EventArgs) Handles NUD_TAB_Pattern_Median_Rd.ValueChanged

        If EventsOn Then
            TAB_Pattern_Median_Rd = NUD_TAB_Pattern_Median_Rd.Value
        End If

    End Sub
#End Region

#Region "Gaussian"

    ''' <summary>
    ''' As with the median filter, the Nb and Rd controls follow the checkbox and keep their values
    ''' when disabled.
    ''' </summary>
    Private Sub CB_TAB_Pattern_Gaussian_Apply_CheckedChanged(sender As Object, e As EventArgs) Handles CB_TAB_Pattern_Gaussian_Apply.CheckedChanged

        If EventsOn Then
            If CB_TAB_Pattern_Gaussian_Apply.Checked Then
                TAB_Pattern_Gaussian_Apply = True
                NUD_TAB_Pattern_Gaussian_Nb.Enabled = True
                NUD_TAB_Pattern_Gaussian_Rd.Enabled = True
            Else
                TAB_Pattern_Gaussian_Apply = False
                NUD_TAB_Pattern_Gaussian_Nb.Enabled = False
                NUD_TAB_Pattern_Gaussian_Rd.Enabled = False
            End If
        End If

    End Sub

    ''' <summary>
    ''' Stores the Gaussian Nb value as entered.
    ''' </summary>
    Private Sub NUD_TAB_Pattern_Gaussian_Nb_ValueChanged(sender As Object, e As EventArgs) Handles NUD_TAB_Pattern_Gaussian_Nb.ValueChanged

        If EventsOn Then
            TAB_Pattern_Gaussian_Nb = NUD_TAB_Pattern_Gaussian_Nb.Value
        End If

    End Sub

    ''' <summary>
    ''' Stores the Gaussian Rd value as entered.
    ''' </summary>
    Private Sub NUD_TAB_Pattern_Gaussian_Rd_ValueChanged(sender As Object, e As EventArgs) Handles NUD_TAB_Pattern_Gaussian_Rd.ValueChanged

        If EventsOn Then
            TAB_Pattern_Gaussian_Rd = NUD_TAB_Pattern_Gaussian_Rd.Value
        End If

    End Sub

#End Region

#Region "NORMALIZE"


    ''' <summary>
    ''' Stores the normalisation threshold; the display is not redrawn.
    ''' </summary>
    Private Sub NUD_TAB_Pattern_NormThreshold_ValueChanged(sender As Object, e As EventArgs) Handles NUD_TAB_Pattern_NormThreshold.ValueChanged

        If EventsOn Then
            TAB_Pattern_NormThreshold = NUD_TAB_Pattern_NormThreshold.Value
        End If

    End Sub

#End Region

#End Region

#Region "MASK"

    Private Sub CB_TAB_Pattern_Mask_Apply_CheckedChanged(sender As Object, e As EventArgs) Handles CB_TAB_Pattern_Mask_Apply.CheckedChanged

        If EventsOn Then
            If CB_TAB_Pattern_Mask_Apply.Checked Then
                TAB_Pattern_Mask_Apply = True
            Else
                TAB_Pattern_Mask_Apply = False
            End If
            ' Like the filter switch, turning the mask on expands its collapsed panel, and the
            ' mask panel is rebuilt either way.
            If TAB_Pattern_Mask_Apply And Taille_Panel_TAB_Pattern_Mask.EstReplie Then
                Call Panel_Repli_ou_Depli(Taille_Panel_TAB_Pattern_Mask)
            End If
            Call TAB_Pattern___Update_GUI___Panel_Mask()
        End If

    End Sub

    ''' <summary>
    ''' Clicking the panel title toggles the mask panel between collapsed and expanded.
    ''' </summary>
    Private Sub Lbl_Panel_MASK_Click(sender As Object, e As EventArgs) Handles Lbl_Panel_MASK.Click
        If EventsOn Then
            Call Panel_Repli_ou_Depli(Taille_Panel_TAB_Pattern_Mask)
        End If
    End Sub

    ''' <summary>
    ''' Redraws the pattern, the centre and the map cross with the current mask settings.
    ''' </summary>
    Private Sub btn_TAB_Pattern_Refresh2_Click(sender As Object, e As EventArgs) Handles btn_TAB_Pattern_Refresh2.Click

        If EventsOn Then
            Call TAB_Pattern___Update_GUI___PictureBox("pattern_and_pc")
        End If

    End Sub

#Region "Intensity Band"

    ''' <summary>
    ''' Switching the intensity-band mask also rebuilds the mask panel.
    ''' </summary>
    Private Sub CB_TAB_Pattern_Mask_IB_CheckedChanged(sender As Object, e As EventArgs) Handles CB_TAB_Pattern_Mask_IB.CheckedChanged

        If EventsOn Then
            If CB_TAB_Pattern_Mask_IB.Checked Then
                TAB_Pattern_Mask_IB = True
            Else
                TAB_Pattern_Mask_IB = False
            End If
            Call TAB_Pattern___Update_GUI___Panel_Mask()
        End If

    End Sub

    ''' <summary>
    ''' Handled on Click rather than CheckedChanged, so setting Checked in code does not change the
    ''' method; only a click while checked selects "MASK_TKDOA".
    ''' </summary>
    Private Sub RB_TAB_Pattern_Mask_IB_TKDonaxis_Click(sender As Object, e As EventArgs) Handles RB_TAB_Pattern_Mask_IB_TKDonaxis.Click

        If EventsOn Then
            If RB_TAB_Pattern_Mask_IB_TKDonaxis.Checked Then
                TAB_Pattern_Mask_IB_Method = "MASK_TKDOA"
            End If
            Call TAB_Pattern___Update_GUI___Panel_Mask()
        End If

    End Sub

    ''' <summary>
    ''' Same pattern as the on-axis button: a click while checked selects "MASK_THRES", and the mask
    ''' panel is rebuilt.
    ''' </summary>
    Private Sub RB_TAB_Pattern_Mask_IB_Threshold_Click(sender As Object, e As EventArgs) Handles RB_TAB_Pattern_Mask_IB_Threshold.Click

        If EventsOn Then
            If RB_TAB_Pattern_Mask_IB_Threshold.Checked Then
                TAB_Pattern_Mask_IB_Method = "MASK_THRES"
            End If
            Call TAB_Pattern___Update_GUI___Panel_Mask()
        End If

    End Sub


#End Region

#Region "Reflector-Reg"

    ''' <summary>
    ''' Switching the reflector-band mask also rebuilds the mask panel.
    ''' </summary>
    Private Sub CB_TAB_Pattern_Mask_RB_CheckedChanged(sender As Object, e As EventArgs) Handles CB_TAB_Pattern_Mask_RB.CheckedChanged

        If EventsOn Then
            If CB_TAB_Pattern_Mask_RB.Checked Then
                TAB_Pattern_Mask_RB = True
            Else
                TAB_Pattern_Mask_RB = False
            End If
            Call TAB_Pattern___Update_GUI___Panel_Mask()
        End If


    End Sub

#End Region

#Region "Regions"

    ''' <summary>
    ''' Raising the region count is accepted only when every existing column of the region table has
    ''' its five rows filled, e.g. going from 3 to 4 regions needs all 15 cells of the first three
    ''' columns. Lowering it is always accepted. A refused change puts the control back to the
    ''' current column count with events off.
    ''' </summary>
    Private Sub NUD_TAB_Pattern_Mask_RB_RegNb_ValueChanged(sender As Object, e As EventArgs) Handles NUD_TAB_Pattern_Mask_RB_RegNb.ValueChanged

        If EventsOn Then
            Dim nb_col As Integer = DataGrid_TAB_Pattern_Mask_RB.ColumnCount
            Dim ecrire_in_tab_bool As Boolean = True
            If NUD_TAB_Pattern_Mask_RB_RegNb.Value > nb_col Then
                ' Exit For leaves only the inner loop, so the outer loop keeps scanning rows, but
                ' the flag stays False once set.
                For ii = 0 To 4
                    For jj = 0 To nb_col - 1
                        If DataGrid_TAB_Pattern_Mask_RB.Rows(ii).Cells(jj).Value Is Nothing Then
                            ecrire_in_tab_bool = False
                            Exit For
                        End If
                    Next
                Next
            End If
            If ecrire_in_tab_bool Then
                TAB_Pattern_Mask_RB_RegNb = NUD_TAB_Pattern_Mask_RB_RegNb.Value
                Call TAB_Pattern___Update_GUI___Panel_Mask()
            Else
                EventsOn = False
                NUD_TAB_Pattern_Mask_RB_RegNb.Value = nb_col
                EventsOn = True
            End If
        End If

    End Sub

    ''' <summary>
    ''' Validates an edited region cell. Row 0 takes one of the letters e, r or d in either case,
    ''' and every other row takes a number, stored back as an integer. Rows from index 3 on must
    ''' hold at least 1. A rejected value is cleared and explained, and the regions are redrawn
    ''' afterwards.
    ''' </summary>
    Private Sub DataGrid_TAB_Pattern_Mask_RB_CellValueChanged(sender As Object, e As DataGridViewCellEventArgs) Handles DataGrid_TAB_Pattern_Mask_RB.CellValueChanged

        If EventsOn Then
            ' Events stay off while this handler writes to cells, so storing Nothing or the
            ' converted integer does not run it again.
            EventsOn = False
            Dim row_ind As Integer = DataGrid_TAB_Pattern_Mask_RB.CurrentCellAddress.Y
            Dim valtst As String
            If row_ind = 0 Then
                If DataGrid_TAB_Pattern_Mask_RB.CurrentCell.Value Is Nothing Then
                    Call MsgBox___OK("Enter ""e""/""E"", ""r""/""R"" or ""d""/""D"" in this cell.")
                Else
                    valtst = DataGrid_TAB_Pattern_Mask_RB.CurrentCell.Value.ToString
                    If valtst <> "e" And valtst <> "E" And valtst <> "r" And valtst <> "R" And valtst <> "d" And valtst <> "D" Then
                        DataGrid_TAB_Pattern_Mask_RB.CurrentCell.Value = Nothing
                        Call MsgBox___OK("You can only enter ""e""/""E"", ""r""/""R"" or ""d""/""D"" in this cell.")
                    End If
                End If
            Else
                valtst = DataGrid_TAB_Pattern_Mask_RB.CurrentCell.Value
                If IsNumeric(valtst) Then
                    ' CInt rounds rather than truncates, e.g. "2.6" is stored as 3, and halves go
                    ' to the even integer, so "2.5" gives 2.
                    DataGrid_TAB_Pattern_Mask_RB.CurrentCell.Value = CInt(valtst)
                    ' Rows 1 and 2 accept zero and negative integers; only rows from index 3 on
                    ' require 1 or more.
                    If DataGrid_TAB_Pattern_Mask_RB.CurrentCell.RowIndex >= 3 Then
                        If DataGrid_TAB_Pattern_Mask_RB.CurrentCell.Value <= 0 Then
                            DataGrid_TAB_Pattern_Mask_RB.CurrentCell.Value = Nothing
                            Call MsgBox___OK("You can only enter an integer value greater than or equal to 1 in this cell.")
                        End If
                    End If

                Else
                    DataGrid_TAB_Pattern_Mask_RB.CurrentCell.Value = Nothing
                    Call MsgBox___OK("Only integer values are allowed.")
                End If
            End If
            ' Events are restored before the redraw, which draws only the region overlay and not
            ' the pattern.
            EventsOn = True
            Call TAB_Pattern___Update_GUI___PictureBox("mask_RB_only")
        End If


    End Sub

    ''' <summary>
    ''' Redraws the reflector-band regions without touching the pattern.
    ''' </summary>
    Private Sub Btn_TAB_Pattern_Mask_RB_PlotRegions_Click(sender As Object, e As EventArgs) Handles Btn_TAB_Pattern_Mask_RB_PlotRegions.Click

        If EventsOn Then
            Call TAB_Pattern___Draw_Mask_RB()
        End If

    End Sub

#End Region

#End Region

#Region "Display Pattern"

    ''' <summary>
    ''' Ignored while the map follows the mouse. Grain 0 is raised to 1, and the displayed pixel
    ''' then comes from that grain's reference point in the default or the custom list, as chosen by
    ''' TAB_Map_Refs_Method. "UNIQ" uses one fixed point for every grain number, and an unknown
    ''' method leaves the pixel unchanged.
    ''' </summary>
    Private Sub NUD_TAB_Pattern_Display_GrNb_ValueChanged(sender As Object, e As EventArgs) Handles NUD_TAB_Pattern_Display_GrNb.ValueChanged

        If EventsOn And Not TAB_Pattern_Map_MouseMoveOn Then
            ' Events are off so that writing 1 back into the control does not re-enter this
            ' handler.
            EventsOn = False
            If NUD_TAB_Pattern_Display_GrNb.Value = 0 Then
                NUD_TAB_Pattern_Display_GrNb.Value = 1
            End If
            TAB_Pattern_Display_GrNb = NUD_TAB_Pattern_Display_GrNb.Value
            Select Case TAB_Map_Refs_Method
                Case "AUTO"

                    TAB_Pattern_Display_PixX = Grain_Ref_Default(TAB_Pattern_Display_GrNb).X
                    TAB_Pattern_Display_PixY = Grain_Ref_Default(TAB_Pattern_Display_GrNb).Y

                Case "CUST"

                    TAB_Pattern_Display_PixX = Grain_Ref_Custom(TAB_Pattern_Display_GrNb).X
                    TAB_Pattern_Display_PixY = Grain_Ref_Custom(TAB_Pattern_Display_GrNb).Y

                Case "UNIQ"

                    TAB_Pattern_Display_PixX = TAB_Map_Refs_Uniq_X
                    TAB_Pattern_Display_PixY = TAB_Map_Refs_Uniq_Y

            End Select
            EventsOn = True
            Call TAB_Pattern___Update_GUI___PictureBox("pattern_and_pc")

        End If

    End Sub

    ''' <summary>
    ''' Only the display panel is rebuilt; unlike the reference-only switch below, nothing is
    ''' redrawn.
    ''' </summary>
    Private Sub CB_TAB_Pattern_Display_QckFilt_CheckedChanged(sender As Object, e As EventArgs) Handles CB_TAB_Pattern_Display_QckFilt.CheckedChanged

        If EventsOn Then
            If CB_TAB_Pattern_Display_QckFilt.Checked Then
                TAB_Pattern_Display_QckFilt = True
            Else
                TAB_Pattern_Display_QckFilt = False
            End If
            Call TAB_Pattern___Update_GUI___Panel_DisplayPattern()
        End If

    End Sub

    ''' <summary>
    ''' Changing this option rebuilds the display panel and then redraws the pattern view.
    ''' </summary>
    Private Sub CB_TAB_Pattern_Display_RefOnly_CheckedChanged(sender As Object, e As EventArgs) Handles CB_TAB_Pattern_Display_RefOnly.CheckedChanged

        If EventsOn Then
            If CB_TAB_Pattern_Display_RefOnly.Checked Then
                TAB_Pattern_Display_RefOnly = True
            Else
                TAB_Pattern_Display_RefOnly = False
            End If
            Call TAB_Pattern___Update_GUI___Panel_DisplayPattern()
            Call TAB_Pattern___Update_GUI___PictureBox("pattern_and_pc")

        End If

    End Sub

    Private Sub NUD_TAB_Pattern_Display_PixX_ValueChanged(sender As Object, e As EventArgs) Handles NUD_TAB_Pattern_Display_PixX.ValueChanged

        ' Typed coordinates are ignored while the map follows the mouse; otherwise the view is
        ' redrawn at the new X.
        If EventsOn And Not TAB_Pattern_Map_MouseMoveOn Then
            TAB_Pattern_Display_PixX = NUD_TAB_Pattern_Display_PixX.Value
            Call TAB_Pattern___Update_GUI___PictureBox("pattern_and_pc")

        End If

    End Sub

    Private Sub NUD_TAB_Pattern_Display_PixY_ValueChanged(sender As Object, e As EventArgs) Handles NUD_TAB_Pattern_Display_PixY.ValueChanged

        ' Same rule as for X: ignored during mouse tracking, otherwise the view is redrawn at the
        ' new Y.
        If EventsOn And Not TAB_Pattern_Map_MouseMoveOn Then
            TAB_Pattern_Display_PixY = NUD_TAB_Pattern_Display_PixY.Value
            Call TAB_Pattern___Update_GUI___PictureBox("pattern_and_pc")

        End If

    End Sub

    ''' <summary>
    ''' Each click on the map toggles mouse tracking. While tracking is on, the grain and pixel
    ''' controls above ignore their changes and a label shows the mode. The view is redrawn in both
    ''' cases.
    ''' </summary>
    Private Sub PB_TAB_Pattern_Map_Click(sender As Object, e As EventArgs) Handles PB_TAB_Pattern_Map.Click

        If EventsOn Then
            If TAB_Pattern_Map_MouseMoveOn Then
                TAB_Pattern_Map_MouseMoveOn = False
                Lbl_TAB_Pattern_Display_MouseMoveOn.Visible = False
            Else
                TAB_Pattern_Map_MouseMoveOn = True
                Lbl_TAB_Pattern_Display_MouseMoveOn.Visible = True
            End If
            Call TAB_Pattern___Update_GUI___PictureBox("pattern_and_pc")

        End If

    End Sub

#End Region

#End Region

End Class
