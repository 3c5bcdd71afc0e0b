Imports System.Diagnostics
Imports System.IO
Imports System.Windows.Forms.VisualStyles.VisualStyleElement
Imports System.Windows.Forms.VisualStyles.VisualStyleElement.ProgressBar
Imports System.Windows.Threading
Imports Accord.Imaging
Imports Accord.Imaging.Filters
Imports Accord.Math

Partial Public Class HR_EBSD
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Fills the per-pixel grain and phase maps and the per-grain reference pixel, size statistics
    ''' and pixel counts, either from the indexed map or by treating the whole map as one grain.
    ''' </summary>
    Private Sub HR_EBSD___Initialise_GV___DetectGrain()

        'Calcule le nbgrain et igrain, le cas échéant:
        Call EBSD_Interface.calcul_internal()

        ' A positive grain count means the map was indexed. Zero or a negative count falls through
        ' to the one-grain branch, where every pixel gets grain 1 and phase 1.
        If (nbgrain > 0) Then
            Map_IsIndexed = True
            Map_NbGrain = nbgrain
            ' ReDim drops any earlier contents. igrain and lo_EBSD.Phase must span at least
            ' Map_NbpixX by Map_NbpixY, or the copy loop goes out of range.
            ReDim Pix_GrainID(0 To Map_NbpixX - 1, 0 To Map_NbpixY - 1)
            ReDim Pix_PhaseID(0 To Map_NbpixX - 1, 0 To Map_NbpixY - 1)
            For ix As Integer = 0 To Map_NbpixX - 1
                For iy As Integer = 0 To Map_NbpixY - 1
                    Pix_GrainID(ix, iy) = igrain(ix, iy)
                    Pix_PhaseID(ix, iy) = lo_EBSD.Phase(ix, iy)
                Next iy
            Next ix
            ' Grain IDs run from 1 to Map_NbGrain, so each per-grain array gets one extra slot and
            ' slot 0 is never filled by these loops.
            ReDim Grain_Ref_Default(0 To Map_NbGrain)
            ReDim Grain_Ref_Custom(0 To Map_NbGrain)
            ReDim Grain_Size(0 To Map_NbGrain)
            For K_Grain As Integer = 1 To Map_NbGrain
                ' XG and YG are in map units, so dividing by the step size gives a pixel index,
                ' and Int rounds down. For example, XG = 12.7 with a step of 0.5 gives pixel 25.
                Grain_Ref_Default(K_Grain).X = Int(XG(K_Grain) / Map_StepX)
                Grain_Ref_Default(K_Grain).Y = Int(YG(K_Grain) / Map_StepY)
                ' The custom reference starts equal to the default one and can diverge from it
                ' later.
                Grain_Ref_Custom(K_Grain).X = Grain_Ref_Default(K_Grain).X
                Grain_Ref_Custom(K_Grain).Y = Grain_Ref_Default(K_Grain).Y
                Grain_Size(K_Grain) = GrSize(K_Grain)
            Next K_Grain
        Else
            Map_IsIndexed = False
            Map_NbGrain = 1
            ' Map_NbPhase is set only in this branch. The indexed branch leaves its current value
            ' unchanged.
            Map_NbPhase = 1
            ReDim Pix_GrainID(0 To Map_NbpixX - 1, 0 To Map_NbpixY - 1)
            ReDim Pix_PhaseID(0 To Map_NbpixX - 1, 0 To Map_NbpixY - 1)
            For ix As Integer = 0 To Map_NbpixX - 1
                For iy As Integer = 0 To Map_NbpixY - 1
                    Pix_GrainID(ix, iy) = 1
                    Pix_PhaseID(ix, iy) = 1
                Next iy
            Next ix
            ReDim Grain_Ref_Default(0 To Map_NbGrain)
            ReDim Grain_Ref_Custom(0 To Map_NbGrain)
            ' The reference is the centre pixel, rounded down. A map 101 pixels wide gives
            ' Int(50.5) = 50, and one 100 pixels wide gives 50.
            Grain_Ref_Default(1).X = Int(Map_NbpixX / 2)
            Grain_Ref_Default(1).Y = Int(Map_NbpixY / 2)
            Grain_Ref_Custom(1).X = Int(Map_NbpixX / 2)
            Grain_Ref_Custom(1).Y = Int(Map_NbpixY / 2)
            ReDim Grain_Size(0 To Map_NbGrain)
            ' The single grain's size is the whole scanned area. For example, 200 × 0.5 × 100 ×
            ' 0.5 = 5000 in the step units squared.
            Grain_Size(1) = Map_NbpixX * Map_StepX * Map_NbpixY * Map_StepY
        End If

        ' With one grain, min, max, average and median all equal its size and the spread is zero,
        ' so the helpers are not called.
        If (Map_NbGrain = 1) Then
            Grain_SizeMin = Grain_Size(1)
            Grain_SizeMax = Grain_Size(1)
            Grain_SizeAvg = Grain_Size(1)
            Grain_SizeMed = Grain_Size(1)
            Grain_SizeDev = 0
            Grain_SizeAmp = 0
        Else
            Grain_SizeMin = Minifromarray1D(Grain_Size)
            Grain_SizeMax = Maxifromarray1D(Grain_Size)
            ' The helper returns the average at index 0 and the standard deviation at index 1.
            Dim avg_and_dev_tmp As Single() = Stat___Avrg_and_StdDev_sng1D(Grain_Size)
            Grain_SizeAvg = avg_and_dev_tmp(0)
            Grain_SizeDev = avg_and_dev_tmp(1)
            Grain_SizeAmp = Grain_SizeMax - Grain_SizeMin
            ' Middle value of the grain sizes sorted in slots 1 to Map_NbGrain (mean of the two
            ' middle values for an even count).
            Dim sorted_size As Single() = Grain_Size.Clone()
            Array.Sort(sorted_size, 1, Map_NbGrain)
            Grain_SizeMed = (sorted_size((Map_NbGrain + 1) \ 2) + sorted_size(Map_NbGrain \ 2 + 1)) / 2
        End If


        ReDim Grain_NbPix(0 To Map_NbGrain)
        For K_Grain As Integer = 1 To Map_NbGrain
            Dim cpt As Integer = 0
            For ix As Integer = 0 To Map_NbpixX - 1
                For iy As Integer = 0 To Map_NbpixY - 1
                    ' Every grain rescans the full map, so the cost grows as the number of grains
                    ' times the number of pixels. Pixels whose ID lies outside 1 to Map_NbGrain
                    ' are counted for no grain.
                    If (Pix_GrainID(ix, iy) = K_Grain) Then cpt += 1
                Next iy
            Next ix
            Grain_NbPix(K_Grain) = cpt
        Next K_Grain

    End Sub

#Region "HR_EBSD___Initialise_GV___Enable_GUI"

    ''' <summary>
    ''' Sets which settings can be edited for the given analysis state. A state string that matches
    ''' no case leaves every control as it is.
    ''' </summary>
    Private Sub HR_EBSD___Initialise_GV___Enable_GUI(ByVal analysis_type As String)

        ' States are matched by exact string, underscores included, so a caller must pass the
        ' padded names as written here.
        Select Case analysis_type

            ' New, resumed or aborted analyses unlock every setting.
            ' Btn_TAB_Sol_Material_RefreshList is enabled in this case as well.
            Case Is = "FROM_SCRATCH___", "FROM_PREVIOUS__", "RESUME_ANALYSIS", "ABORTEDANALYSIS"

                'Configuration->General ParColor (3 ElementPanel) :
                NUD_TAB_Config_PCX.Enabled = True 'VB.NET
                NUD_TAB_Config_PCY.Enabled = True 'VB.NET
                NUD_TAB_Config_DD.Enabled = True 'VB.NET

                'Configuration->General Buttons:
                Btn_TAB_Config_LoadCali.Enabled = True 'VB.NET
                Btn_TAB_Config_GenerateCali.Enabled = True 'VB.NET
                CB_TAB_Config_CS3_Plot.Enabled = True 'VB.NET

                'Configuration->CS3:
                NUD_TAB_Config_CS3_Offset_E1.Enabled = True 'VB.NET
                NUD_TAB_Config_CS3_Offset_E2.Enabled = True 'VB.NET
                NUD_TAB_Config_CS3_Offset_E3.Enabled = True 'VB.NET

                'Configuration->CS4: (don’t touch anything, disabled if not a valid .cali file is loaded)

                'Configuration->CS2:
                CBox_TAB_Config_ConfigurationName.Enabled = True 'VB.NET
                Btn_TAB_Config_RefreshList.Enabled = True

                'Configuration->CS1:
                NUD_TAB_Config_CS1_Offset_E1.Enabled = True 'VB.NET
                NUD_TAB_Config_CS1_Offset_E2.Enabled = True 'VB.NET
                NUD_TAB_Config_CS1_Offset_E3.Enabled = True 'VB.NET
                NUD_TAB_Config_CS1_TiltAngle.Enabled = True 'VB.NET
                CBox_TAB_Config_CS1_TiltAxis.Enabled = True 'VB.NET

                'Configuration->CSm:
                NUD_TAB_Config_Map_Offset_E1.Enabled = True 'VB.NET
                NUD_TAB_Config_Map_Offset_E2.Enabled = True 'VB.NET
                NUD_TAB_Config_Map_Offset_E3.Enabled = True 'VB.NET
                NUD_TAB_Config_Map_ScanRot.Enabled = True 'VB.NET
                CBox_TAB_Config_Map_ScanRot_Direction.Enabled = True 'VB.NET
                NUD_TAB_Config_Map_ScanRot_Offset.Enabled = True 'VB.NET

                'Configuration->CSd:
                NUD_TAB_Config_CSd_Offset_E1.Enabled = True 'VB.NET
                NUD_TAB_Config_CSd_Offset_E2.Enabled = True 'VB.NET
                NUD_TAB_Config_CSd_Offset_E3.Enabled = True 'VB.NET
                NUD_TAB_Config_CSd_TiltAngle.Enabled = True 'VB.NET
                CBox_TAB_Config_CSd_TiltAxis.Enabled = True 'VB.NET

                'Configuration->CSc:
                CB_TAB_Config_CSc_Use.Enabled = True 'VB.NET
                Panel_TAB_Config_CSc.Enabled = True 'VB.NET

                'Pattern->Filter
                CB_TAB_Pattern_Filter_Apply.Enabled = True 'VB.NET

                'Pattern->ImgBkgd
                CB_TAB_Pattern_ImgBkgd_Apply.Enabled = True 'VB.NET
                Btn_TAB_Pattern_ImgBkgd_Load.Enabled = True 'VB.NET

                'Pattern->FilterBkgd:
                CB_TAB_Pattern_RemoveDeadPix.Enabled = True 'VB.NET
                CB_TAB_Pattern_FilterBkgd_Apply.Enabled = True 'VB.NET
                CBox_TAB_Pattern_FilterBkgd_Type.Enabled = True 'VB.NET

                'Pattern->SplitFilter:
                NUD_TAB_Pattern_HPL_Size.Enabled = True 'VB.NET
                NUD_TAB_Pattern_FFT_Freq_High.Enabled = True 'VB.NET
                NUD_TAB_Pattern_FFT_Freq_Low.Enabled = True 'VB.NET
                NUD_TAB_Pattern_FFT_HWHM_High.Enabled = True 'VB.NET
                NUD_TAB_Pattern_FFT_HWHM_Low.Enabled = True 'VB.NET

                'Pattern->Median
                CB_TAB_Pattern_Median_Apply.Enabled = True 'VB.NET
                NUD_TAB_Pattern_Median_Nb.Enabled = True 'VB.NET
                NUD_TAB_Pattern_Median_Rd.Enabled = True 'VB.NET

                'Pattern->Gaussian
                CB_TAB_Pattern_Gaussian_Apply.Enabled = True 'VB.NET
                NUD_TAB_Pattern_Gaussian_Nb.Enabled = True 'VB.NET
                NUD_TAB_Pattern_Gaussian_Rd.Enabled = True 'VB.NET

                'Pattern->Normalization:
                NUD_TAB_Pattern_NormThreshold.Enabled = True 'VB.NET

                'Pattern->Mask:
                CB_TAB_Pattern_Mask_Apply.Enabled = True 'VB.NET
                Panel_TAB_Pattern_Mask_Sub.Enabled = True 'VB.NET

                'DIC->Initial Guess
                CBox_TAB_DIC_IG_Method.Enabled = True 'VB.NET
                FlowPanel_TAB_DIC_IG.Enabled = True 'VB.NET

                'DIC->Sub pixel registration:
                NUD_TAB_DIC_SR_X0_X.Enabled = True 'VB.NET
                NUD_TAB_DIC_SR_X0_Y.Enabled = True 'VB.NET
                CBox_TAB_DIC_SR_Interp.Enabled = True 'VB.NET
                CBox_TAB_DIC_SR_Algo.Enabled = True 'VB.NET
                Panel_TAB_DIC_SR_Options.Enabled = True 'VB.NET

                'DIC->Optical distortions:
                CBox_TAB_DIC_OptDist_Model.Enabled = True 'VB.NET
                FlowPanel_TAB_DIC_OptDist.Enabled = True 'VB.NET

                'Map->Zones of interest and significant grains:
                FlowPanel_TAB_Map_Area.Enabled = True 'VB.NET
                FlowPanel_TAB_Map_Refs.Enabled = True 'VB.NET

                'Solution->Type of computation:
                RB_TAB_Sol_Cmp_FiniteRot.Enabled = True 'VB.NET
                RB_TAB_Sol_Cmp_Infinitesimal.Enabled = True 'VB.NET

                'Solution->Projective geometry:
                RB_TAB_Sol_ProjGeo_Fixed.Enabled = True 'VB.NET
                RB_TAB_Sol_ProjGeo_Varying.Enabled = True 'VB.NET

                'Solution->Probe displacement:
                Lbl_TAB_Sol_ProbeDsp.Enabled = True 'VB.NET
                FlowPnl_TAB_Sol_ProbeDisp.Enabled = True 'VB.NET

                'Solution->Material:
                CB_TAB_Sol_Material_TractionFree.Enabled = True 'VB.NET
                NUD_TAB_Sol_Material_PhaseID.Enabled = True 'VB.NET
                CBox_TAB_Sol_Material_Name.Enabled = True 'VB.NET
                Btn_TAB_Sol_Material_RefreshList.Enabled = True

                'Solution->Computation:
                NUD_TAB_Sol_Cmp_NbCoresUsed.Enabled = True 'VB.NET
                NUD_TAB_Sol_Cmp_AutoSave.Enabled = True 'VB.NET

                'Advanced->Computation:
                CB_TAB_Adv_Cmp_Randomize.Enabled = True 'VB.NET
                CB_TAB_Adv_Cmp_HideConsole.Enabled = True 'VB.NET
                NUD_TAB_Adv_Cmp_MinTaskSize.Enabled = True 'VB.NET

                'Solution->Start:
                Btn_TAB_Sol_Cmp_Start.Enabled = True 'VB.NET

            ' While an analysis runs or results are shown, the inputs are locked and Start is
            ' disabled.
            Case Is = "RUNNINGANALYSIS", "DISPLAY_RESULTS"

                'Configuration->General ParColor (3 ElementPanel) :
                NUD_TAB_Config_PCX.Enabled = False 'VB.NET
                NUD_TAB_Config_PCY.Enabled = False 'VB.NET
                NUD_TAB_Config_DD.Enabled = False 'VB.NET

                'Configuration->General Buttons:
                Btn_TAB_Config_LoadCali.Enabled = False 'VB.NET
                Btn_TAB_Config_GenerateCali.Enabled = False 'VB.NET
                ' The CS3 plot toggle stays enabled in every state, including this locked one.
                CB_TAB_Config_CS3_Plot.Enabled = True 'VB.NET

                'Configuration->CS3:
                NUD_TAB_Config_CS3_Offset_E1.Enabled = False 'VB.NET
                NUD_TAB_Config_CS3_Offset_E2.Enabled = False 'VB.NET
                NUD_TAB_Config_CS3_Offset_E3.Enabled = False 'VB.NET

                'Configuration->CS4: (don’t touch anything, disabled if not a valid .cali file is loaded)

                'Configuration->CS2:
                CBox_TAB_Config_ConfigurationName.Enabled = False 'VB.NET
                Btn_TAB_Config_RefreshList.Enabled = False

                'Configuration->CS1:
                NUD_TAB_Config_CS1_Offset_E1.Enabled = False 'VB.NET
                NUD_TAB_Config_CS1_Offset_E2.Enabled = False 'VB.NET
                NUD_TAB_Config_CS1_Offset_E3.Enabled = False 'VB.NET
                NUD_TAB_Config_CS1_TiltAngle.Enabled = False 'VB.NET
                CBox_TAB_Config_CS1_TiltAxis.Enabled = False 'VB.NET

                'Configuration->CSm:
                NUD_TAB_Config_Map_Offset_E1.Enabled = False 'VB.NET
                NUD_TAB_Config_Map_Offset_E2.Enabled = False 'VB.NET
                NUD_TAB_Config_Map_Offset_E3.Enabled = False 'VB.NET
                NUD_TAB_Config_Map_ScanRot.Enabled = False 'VB.NET
                CBox_TAB_Config_Map_ScanRot_Direction.Enabled = False 'VB.NET
                NUD_TAB_Config_Map_ScanRot_Offset.Enabled = False 'VB.NET

                'Configuration->CSd:
                NUD_TAB_Config_CSd_Offset_E1.Enabled = False 'VB.NET
                NUD_TAB_Config_CSd_Offset_E2.Enabled = False 'VB.NET
                NUD_TAB_Config_CSd_Offset_E3.Enabled = False 'VB.NET
                NUD_TAB_Config_CSd_TiltAngle.Enabled = False 'VB.NET
                CBox_TAB_Config_CSd_TiltAxis.Enabled = False 'VB.NET

                'Configuration->CSc:
                CB_TAB_Config_CSc_Use.Enabled = False 'VB.NET
                Panel_TAB_Config_CSc.Enabled = False 'VB.NET

                'Pattern->Filter
                CB_TAB_Pattern_Filter_Apply.Enabled = False 'VB.NET

                'Pattern->ImgBkgd
                CB_TAB_Pattern_ImgBkgd_Apply.Enabled = False 'VB.NET
                Btn_TAB_Pattern_ImgBkgd_Load.Enabled = False 'VB.NET

                'Pattern->FilterBkgd:
                CB_TAB_Pattern_RemoveDeadPix.Enabled = False 'VB.NET
                CB_TAB_Pattern_FilterBkgd_Apply.Enabled = False 'VB.NET
                CBox_TAB_Pattern_FilterBkgd_Type.Enabled = False 'VB.NET

                'Pattern->SplitFilter:
                NUD_TAB_Pattern_HPL_Size.Enabled = False 'VB.NET
                NUD_TAB_Pattern_FFT_Freq_High.Enabled = False 'VB.NET
                NUD_TAB_Pattern_FFT_Freq_Low.Enabled = False 'VB.NET
                NUD_TAB_Pattern_FFT_HWHM_High.Enabled = False 'VB.NET
                NUD_TAB_Pattern_FFT_HWHM_Low.Enabled = False 'VB.NET

                'Pattern->Median
                CB_TAB_Pattern_Median_Apply.Enabled = False 'VB.NET
                NUD_TAB_Pattern_Median_Nb.Enabled = False 'VB.NET
                NUD_TAB_Pattern_Median_Rd.Enabled = False 'VB.NET

                'Pattern->Gaussian
                CB_TAB_Pattern_Gaussian_Apply.Enabled = False 'VB.NET
                NUD_TAB_Pattern_Gaussian_Nb.Enabled = False 'VB.NET
                NUD_TAB_Pattern_Gaussian_Rd.Enabled = False 'VB.NET

                'Pattern->Normalization:
                NUD_TAB_Pattern_NormThreshold.Enabled = False 'VB.NET

                'Pattern->Mask:
                CB_TAB_Pattern_Mask_Apply.Enabled = False 'VB.NET
                Panel_TAB_Pattern_Mask_Sub.Enabled = False 'VB.NET

                'DIC->Initial Guess
                CBox_TAB_DIC_IG_Method.Enabled = False 'VB.NET
                FlowPanel_TAB_DIC_IG.Enabled = False 'VB.NET

                'DIC->Sub pixel registration:
                NUD_TAB_DIC_SR_X0_X.Enabled = False 'VB.NET
                NUD_TAB_DIC_SR_X0_Y.Enabled = False 'VB.NET
                CBox_TAB_DIC_SR_Interp.Enabled = False 'VB.NET
                CBox_TAB_DIC_SR_Algo.Enabled = False 'VB.NET
                Panel_TAB_DIC_SR_Options.Enabled = False 'VB.NET

                'DIC->Optical distortions:
                CBox_TAB_DIC_OptDist_Model.Enabled = False 'VB.NET
                FlowPanel_TAB_DIC_OptDist.Enabled = False 'VB.NET

                'Map->Zones of interest and significant grains:
                FlowPanel_TAB_Map_Area.Enabled = False 'VB.NET
                FlowPanel_TAB_Map_Refs.Enabled = False 'VB.NET

                'Solution->Type of computation:
                RB_TAB_Sol_Cmp_FiniteRot.Enabled = False 'VB.NET
                RB_TAB_Sol_Cmp_Infinitesimal.Enabled = False 'VB.NET

                'Solution->Projective geometry:
                RB_TAB_Sol_ProjGeo_Fixed.Enabled = False 'VB.NET
                RB_TAB_Sol_ProjGeo_Varying.Enabled = False 'VB.NET

                'Solution->Probe displacement:
                Lbl_TAB_Sol_ProbeDsp.Enabled = False 'VB.NET
                FlowPnl_TAB_Sol_ProbeDisp.Enabled = False 'VB.NET

                'Solution->Material:
                CB_TAB_Sol_Material_TractionFree.Enabled = False 'VB.NET
                ' The phase ID selector stays enabled here, while the rest of the material
                ' settings are locked.
                NUD_TAB_Sol_Material_PhaseID.Enabled = True 'VB.NET
                CBox_TAB_Sol_Material_Name.Enabled = False 'VB.NET
                Btn_TAB_Sol_Material_RefreshList.Enabled = False

                'Solution->Computation:
                NUD_TAB_Sol_Cmp_NbCoresUsed.Enabled = False 'VB.NET
                NUD_TAB_Sol_Cmp_AutoSave.Enabled = False 'VB.NET

                'Advanced->Computation:
                CB_TAB_Adv_Cmp_Randomize.Enabled = False 'VB.NET
                CB_TAB_Adv_Cmp_HideConsole.Enabled = False 'VB.NET
                NUD_TAB_Adv_Cmp_MinTaskSize.Enabled = False 'VB.NET

                'Solution->Start:
                Btn_TAB_Sol_Cmp_Start.Enabled = False 'VB.NET

            ' Recomputing the solution reopens the configuration, solution and advanced settings.
            ' The pattern, DIC and map settings stay locked.
            Case Is = "RECOMPUTING_SOL"

                'Configuration->General ParColor (3 ElementPanel) :
                NUD_TAB_Config_PCX.Enabled = True 'VB.NET
                NUD_TAB_Config_PCY.Enabled = True 'VB.NET
                NUD_TAB_Config_DD.Enabled = True 'VB.NET

                'Configuration->General Buttons:
                Btn_TAB_Config_LoadCali.Enabled = True 'VB.NET
                Btn_TAB_Config_GenerateCali.Enabled = True 'VB.NET
                CB_TAB_Config_CS3_Plot.Enabled = True 'VB.NET

                'Configuration->CS3:
                NUD_TAB_Config_CS3_Offset_E1.Enabled = True 'VB.NET
                NUD_TAB_Config_CS3_Offset_E2.Enabled = True 'VB.NET
                NUD_TAB_Config_CS3_Offset_E3.Enabled = True 'VB.NET

                'Configuration->CS4: (don’t touch anything, disabled if not a valid .cali file is loaded)

                'Configuration->CS2:
                CBox_TAB_Config_ConfigurationName.Enabled = True 'VB.NET
                Btn_TAB_Config_RefreshList.Enabled = True

                'Configuration->CS1:
                NUD_TAB_Config_CS1_Offset_E1.Enabled = True 'VB.NET
                NUD_TAB_Config_CS1_Offset_E2.Enabled = True 'VB.NET
                NUD_TAB_Config_CS1_Offset_E3.Enabled = True 'VB.NET
                NUD_TAB_Config_CS1_TiltAngle.Enabled = True 'VB.NET
                CBox_TAB_Config_CS1_TiltAxis.Enabled = True 'VB.NET

                'Configuration->CSm:
                NUD_TAB_Config_Map_Offset_E1.Enabled = True 'VB.NET
                NUD_TAB_Config_Map_Offset_E2.Enabled = True 'VB.NET
                NUD_TAB_Config_Map_Offset_E3.Enabled = True 'VB.NET
                NUD_TAB_Config_Map_ScanRot.Enabled = True 'VB.NET
                CBox_TAB_Config_Map_ScanRot_Direction.Enabled = True 'VB.NET
                NUD_TAB_Config_Map_ScanRot_Offset.Enabled = True 'VB.NET

                'Configuration->CSd:
                NUD_TAB_Config_CSd_Offset_E1.Enabled = True 'VB.NET
                NUD_TAB_Config_CSd_Offset_E2.Enabled = True 'VB.NET
                NUD_TAB_Config_CSd_Offset_E3.Enabled = True 'VB.NET
                NUD_TAB_Config_CSd_TiltAngle.Enabled = True 'VB.NET
                CBox_TAB_Config_CSd_TiltAxis.Enabled = True 'VB.NET

                'Configuration->CSc:
                CB_TAB_Config_CSc_Use.Enabled = True 'VB.NET
                Panel_TAB_Config_CSc.Enabled = True 'VB.NET

                'Pattern->Filter
                CB_TAB_Pattern_Filter_Apply.Enabled = False 'VB.NET

                'Pattern->ImgBkgd
                CB_TAB_Pattern_ImgBkgd_Apply.Enabled = False 'VB.NET
                Btn_TAB_Pattern_ImgBkgd_Load.Enabled = False 'VB.NET

                'Pattern->FilterBkgd:
                CB_TAB_Pattern_RemoveDeadPix.Enabled = False 'VB.NET
                CB_TAB_Pattern_FilterBkgd_Apply.Enabled = False 'VB.NET
                CBox_TAB_Pattern_FilterBkgd_Type.Enabled = False 'VB.NET

                'Pattern->SplitFilter:
                NUD_TAB_Pattern_HPL_Size.Enabled = False 'VB.NET
                NUD_TAB_Pattern_FFT_Freq_High.Enabled = False 'VB.NET
                NUD_TAB_Pattern_FFT_Freq_Low.Enabled = False 'VB.NET
                NUD_TAB_Pattern_FFT_HWHM_High.Enabled = False 'VB.NET
                NUD_TAB_Pattern_FFT_HWHM_Low.Enabled = False 'VB.NET

                'Pattern->Median
                CB_TAB_Pattern_Median_Apply.Enabled = False 'VB.NET
                NUD_TAB_Pattern_Median_Nb.Enabled = False 'VB.NET
                NUD_TAB_Pattern_Median_Rd.Enabled = False 'VB.NET

                'Pattern->Gaussian
                CB_TAB_Pattern_Gaussian_Apply.Enabled = False 'VB.NET
                NUD_TAB_Pattern_Gaussian_Nb.Enabled = False 'VB.NET
                NUD_TAB_Pattern_Gaussian_Rd.Enabled = False 'VB.NET

                'Pattern->Normalization:
                NUD_TAB_Pattern_NormThreshold.Enabled = False 'VB.NET

                'Pattern->Mask:
                CB_TAB_Pattern_Mask_Apply.Enabled = False 'VB.NET
                Panel_TAB_Pattern_Mask_Sub.Enabled = False 'VB.NET

                'DIC->Initial Guess
                CBox_TAB_DIC_IG_Method.Enabled = False 'VB.NET
                FlowPanel_TAB_DIC_IG.Enabled = False 'VB.NET

                'DIC->Sub pixel registration:
                NUD_TAB_DIC_SR_X0_X.Enabled = False 'VB.NET
                NUD_TAB_DIC_SR_X0_Y.Enabled = False 'VB.NET
                CBox_TAB_DIC_SR_Interp.Enabled = False 'VB.NET
                CBox_TAB_DIC_SR_Algo.Enabled = False 'VB.NET
                Panel_TAB_DIC_SR_Options.Enabled = False 'VB.NET

                'DIC->Optical distortions:
                CBox_TAB_DIC_OptDist_Model.Enabled = False 'VB.NET
                FlowPanel_TAB_DIC_OptDist.Enabled = False 'VB.NET

                'Map->Zones of interest and significant grains:
                FlowPanel_TAB_Map_Area.Enabled = False 'VB.NET
                FlowPanel_TAB_Map_Refs.Enabled = False 'VB.NET

                'Solution->Type of computation:
                RB_TAB_Sol_Cmp_FiniteRot.Enabled = True 'VB.NET
                RB_TAB_Sol_Cmp_Infinitesimal.Enabled = True 'VB.NET

                'Solution->Projective geometry:
                RB_TAB_Sol_ProjGeo_Fixed.Enabled = True 'VB.NET
                RB_TAB_Sol_ProjGeo_Varying.Enabled = True 'VB.NET

                'Solution->Probe displacement:
                Lbl_TAB_Sol_ProbeDsp.Enabled = True 'VB.NET
                FlowPnl_TAB_Sol_ProbeDisp.Enabled = True 'VB.NET

                'Solution->Material:
                CB_TAB_Sol_Material_TractionFree.Enabled = True 'VB.NET
                NUD_TAB_Sol_Material_PhaseID.Enabled = True 'VB.NET
                CBox_TAB_Sol_Material_Name.Enabled = True 'VB.NET
                Btn_TAB_Sol_Material_RefreshList.Enabled = True

                'Solution->Computation:
                NUD_TAB_Sol_Cmp_NbCoresUsed.Enabled = True 'VB.NET
                ' AutoSave stays locked during a recompute, although the other computation
                ' settings are reopened.
                NUD_TAB_Sol_Cmp_AutoSave.Enabled = False 'VB.NET

                'Advanced->Computation:
                CB_TAB_Adv_Cmp_Randomize.Enabled = True 'VB.NET
                CB_TAB_Adv_Cmp_HideConsole.Enabled = True 'VB.NET
                NUD_TAB_Adv_Cmp_MinTaskSize.Enabled = True 'VB.NET

                'Solution->Start:
                Btn_TAB_Sol_Cmp_Start.Enabled = True 'VB.NET

        End Select

    End Sub
#End Region

#Region "HR_EBSD___Initialise_GV___Disable_GUI"


#End Region

#Region "Lancement et fermeture de la Sous-Application"
    '##################################################################################################################################################
    '###################################### Lancement et fermeture de la Command Prompt et communication avec Matlab  #################################
    '##################################################################################################################################################

    ' Here we want to redirect specified events so that we need to set the WithEvents Keyword to true.

    ' Here the event handler for the Error Data Received
    Private Sub HR_EBSD_Process_ErrorDataReceived(sender As Object, e As DataReceivedEventArgs) Handles HR_EBSD_Process.ErrorDataReceived
        ' Add the Error log text to the Log, or do what you want with it
        AppendOutputText(vbNewLine + "Error: " + e.Data)
    End Sub

    ' Here the event handler for the Output Data Received
    Private Sub HR_EBSD_Process_OutputDataReceived(sender As Object, e As DataReceivedEventArgs) Handles HR_EBSD_Process.OutputDataReceived
        ' Add the Output log text to the Log, or do what you want with it, like parsing the Output messages etc.
        AppendOutputText(vbNewLine + e.Data)
    End Sub

    ' If you need to use a text box to show the Output lines
    Private Sub AppendOutputText(text As String)
        ' If you need to update the UI from a non-UI thread, you need to call the Invoke mechanism, for Appending some text for instance
        ' otherwise the appending from a non-UI thread will fail.
    End Sub

    ' Some safety measures
    Private Sub HR_EBSD_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        'we need to close all open processes
        Try
            ' Asks the child process to exit through its standard input. If the process was never
            ' started, or was started without redirected input, this throws, and the empty Catch
            ' lets the form close anyway.
            HR_EBSD_Process.StandardInput.WriteLine("EXIT")
            ' Flush before Close so the EXIT line is not left sitting in the write buffer.
            HR_EBSD_Process.StandardInput.Flush()
            ' Close only releases this Process object's resources. It does not kill the child, so
            ' the child ends only if it acts on the EXIT line.
            HR_EBSD_Process.Close()
        Catch ex As Exception
        End Try
    End Sub
#End Region

#Region "Les éléments GUI Génériques au BraveVo"
    '##################################################################################################################################################
    '################################################# Propriété Génériques au BraveVo #############################################################
    '##################################################################################################################################################

    Private Sub BraveVo_HREBSD_SelectedIndexChanged(sender As Object, e As EventArgs)
        ' Nothing refreshes while EventsOn is False. TAB_Exp and TAB_Rsd have no update call here.
        If EventsOn Then
            If Tab_Control_HR_EBSD.SelectedTab Is TAB_Home Then Call TAB_Home___Update_GUI()
            If Tab_Control_HR_EBSD.SelectedTab Is TAB_Config Then Call TAB_Config___Update_GUI("ALL")
            If Tab_Control_HR_EBSD.SelectedTab Is TAB_Pattern Then Call TAB_Pattern___Update_GUI("ALL")
            If Tab_Control_HR_EBSD.SelectedTab Is TAB_DIC Then Call TAB_DIC___Update_GUI()
            If Tab_Control_HR_EBSD.SelectedTab Is TAB_Map Then Call TAB_Map___Update_GUI()
            If Tab_Control_HR_EBSD.SelectedTab Is TAB_Sol Then Call TAB_Sol___Update_GUI()
            If Tab_Control_HR_EBSD.SelectedTab Is TAB_Res Then Call TAB_Res___Update_GUI()
            If Tab_Control_HR_EBSD.SelectedTab Is TAB_Adv Then Call TAB_Adv___Update_GUI()
        End If
    End Sub
#End Region

#Region "Les élément de GUI du BraveVo GENERIQUE"
    '##################################################################################################################################################
    '################################################# Les élément de GUI du BraveVo GENERIQUE #####################################################
    '##################################################################################################################################################

    Private Sub affiche_les_bons_boutons()

        ' Each menu button is shown only while its tab page is currently in the tab control, and
        ' hidden otherwise.
        If Tab_Control_HR_EBSD.Contains(TAB_Home) Then
            Btn_menu_Home.Visible = True
        Else
            Btn_menu_Home.Visible = False
        End If
        If Tab_Control_HR_EBSD.Contains(TAB_Config) Then
            Btn_menu_Config.Visible = True
        Else
            Btn_menu_Config.Visible = False
        End If
        If Tab_Control_HR_EBSD.Contains(TAB_Pattern) Then
            Btn_menu_Pattern.Visible = True
        Else
            Btn_menu_Pattern.Visible = False
        End If
        If Tab_Control_HR_EBSD.Contains(TAB_DIC) Then
            Btn_menu_DIC.Visible = True
        Else
            Btn_menu_DIC.Visible = False
        End If
        If Tab_Control_HR_EBSD.Contains(TAB_Map) Then
            Btn_menu_Map.Visible = True
        Else
            Btn_menu_Map.Visible = False
        End If
        If Tab_Control_HR_EBSD.Contains(TAB_Sol) Then
            Btn_menu_Sol.Visible = True
        Else
            Btn_menu_Sol.Visible = False
        End If
        If Tab_Control_HR_EBSD.Contains(TAB_Res) Then
            Btn_menu_Res.Visible = True
        Else
            Btn_menu_Res.Visible = False
        End If
        If Tab_Control_HR_EBSD.Contains(TAB_Exp) Then
            Btn_menu_Exp.Visible = True
        Else
            Btn_menu_Exp.Visible = False
        End If
        If Tab_Control_HR_EBSD.Contains(TAB_Rsd) Then
            Btn_menu_Rsd.Visible = True
        Else
            Btn_menu_Rsd.Visible = False
        End If
        If Tab_Control_HR_EBSD.Contains(TAB_Adv) Then
            Btn_menu_Adv.Visible = True
        Else
            Btn_menu_Adv.Visible = False
        End If

        ' These are called last, so they run on the final visibility of every menu button.
        Call resize_bouton_menu(FlowLayoutPanel10, 0, 3000)
        Call color_bouton_menu(FlowLayoutPanel10, 0)
        Call select_le_bon_bouton()

    End Sub

    ''' <summary>
    ''' Returns the tab control to a single Home page and brings the menu buttons into line with it.
    ''' </summary>
    Private Sub BraveVo_HREBSD_Reset()

        'Assure la suppréssion de tout les onglets chiant:
        Tab_Control_HR_EBSD.TabPages.Clear()

        'Ajoute la page d’acceuil:
        Tab_Control_HR_EBSD.TabPages.Insert(0, TAB_Home)
        ' Home is always at index 0 after a reset.
        Tab_Control_HR_EBSD.SelectTab(TAB_Home)

        'Mise a jour de la GUI:
        Call TAB_Home___Update_GUI()

        'Affiche les bons boutons:
        Call affiche_les_bons_boutons()

    End Sub


    '#################
    '### Home Panel:
    '#################

    Private Sub TAB_Config_BackPnl_Click(sender As Object, e As EventArgs) Handles TAB_Config_BackPnl.Click, TAB_Config_BackLbl.Click, TAB_Config_BackIcon.Click
        If EventsOn Then
            ' If Home was removed, it is put back at the front before it is selected.
            If Tab_Control_HR_EBSD.Contains(TAB_Home) Then
                Tab_Control_HR_EBSD.SelectTab(TAB_Home)
            Else
                Tab_Control_HR_EBSD.TabPages.Insert(0, TAB_Home)
                Tab_Control_HR_EBSD.SelectTab(TAB_Home)
            End If
            Call affiche_les_bons_boutons()
        End If
    End Sub

    Private Sub TAB_Config_NextPnl_Click(sender As Object, e As EventArgs) Handles TAB_Config_NextPnl.Click, TAB_Config_NextLbl.Click, TAB_Config_NextIcon.Click
        If EventsOn Then
            If Tab_Control_HR_EBSD.Contains(TAB_Pattern) Then
                Tab_Control_HR_EBSD.SelectTab(TAB_Pattern)
                ' The Pattern page is refreshed in both branches, whether it was already open or
                ' has just been inserted.
                Call TAB_Pattern___Update_GUI("ALL")
            Else
                ' Index 2 keeps the order Home, Config, Pattern. Math.Min stops Insert from going
                ' past the end, which would throw. For example, with only one page open, TabCount
                ' is 1 and Pattern goes at index 1.
                Tab_Control_HR_EBSD.TabPages.Insert(Math.Min(2, Tab_Control_HR_EBSD.TabCount), TAB_Pattern)
                Tab_Control_HR_EBSD.SelectTab(TAB_Pattern)
                Call TAB_Pattern___Update_GUI("ALL")
            End If
            Call affiche_les_bons_boutons()
        End If
    End Sub

    '####################################################################################################################################################################
    '##################################################### PATTERN ######################################################################################################
    '####################################################################################################################################################################

    Private Sub TAB_Pattern_BackPnl_Click(sender As Object, e As EventArgs) Handles TAB_Pattern_BackPnl.Click, TAB_Pattern_BackLbl.Click, Tab_Pattern_BackIcon.Click
        If EventsOn Then
            If Tab_Control_HR_EBSD.Contains(TAB_Config) Then
                Tab_Control_HR_EBSD.SelectTab(TAB_Config)
                Call TAB_Config___Update_GUI("ALL")
            Else
                ' Index 1 places Config right after Home. With Home and Pattern open, TabCount is
                ' 2, so Config lands between them. With only Pattern open, it lands after Pattern.
                Tab_Control_HR_EBSD.TabPages.Insert(Math.Min(1, Tab_Control_HR_EBSD.TabCount), TAB_Config)
                Tab_Control_HR_EBSD.SelectTab(TAB_Config)
                Call TAB_Config___Update_GUI("ALL")
            End If
            Call affiche_les_bons_boutons()
        End If
    End Sub

#End Region

End Class
