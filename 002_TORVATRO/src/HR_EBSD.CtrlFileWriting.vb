' Writes one run's settings to a tab-separated text control file, one value group per line, each
' followed by a tab and an apostrophe-prefixed label. Every value is read from fields of the
' HR_EBSD form, and nothing on a line names its key, so a line's meaning comes only from its
' position and from the option keys written before it. Several blocks are present only for certain
' options, such as the output frame, the initial-guess method, the registration algorithm, the
' distortion model and the region method, so the line count varies. The pattern filtering and mask
' section is written by a helper given the same writer, and its lines sit between the CS1-to-CSd
' matrix and the interpolation line.
Imports TORVATRO.EBSD_MOD_Convert
Imports TORVATRO.MTEX_MOD_Convert
Imports PureHDF
Imports Accord.Video_Extensions
Imports System.IO

Partial Public Class HR_EBSD
    Inherits Form

#Region "CONTROL FILES --- Write"

    ''' <summary>
    ''' Creates the file at fullpath, replacing any existing file (StreamWriter's default), writes
    ''' every section in a fixed order and closes the writer at the end.
    ''' </summary>
    Private Sub HR_EBSD___Write_CTRL(fullpath As String)

        Dim avecinfo As Boolean = True
        Dim ligne As String = ""
        Dim Txt As String = ""
        ' The valint variables are reused throughout to turn Boolean fields into 0/1 text before
        ' they are written.
        Dim valint0, valint1, valint2, valint3, valint4 As Integer

        ' controle parameters 
        Dim SW_CTRL As New System.IO.StreamWriter(fullpath)
        ' The first two lines are fixed markers, followed by the version formatted with no
        ' decimals ("F0" rounds, so 2.6 is written as "3").
        SW_CTRL.WriteLine("HREBSD")
        SW_CTRL.WriteLine("CONTROL_FILE____")
        SW_CTRL.WriteLine(HREBSD_Version.ToString("F0"))
        ' "R" is the round-trip format, so the value reads back exactly.
        SW_CTRL.WriteLine(KIKU_CodeID.ToString("R") & vbTab & "'Code fichier")
        SW_CTRL.WriteLine(ANAL_Code_Analysis)

        SW_CTRL.WriteLine(TAB_Sol_PC_Name & vbTab & "'PC Name")
        SW_CTRL.WriteLine(TAB_Sol_PC_Config & vbTab & "'PC Config")
        ' Used and available core counts share one line, used first.
        SW_CTRL.WriteLine(TAB_Sol_PC_NbCoresUsed.ToString() & vbTab & TAB_Sol_PC_NbCoresTot.ToString() & vbTab & "'Used Cores, Available cores")

        SW_CTRL.WriteLine(TAB_Sol_Cmp_AutoSave.ToString() & vbTab & "'Autosave frequency in minutes")


        ' IIf returns Object, so CInt is needed to get 1 or 0 from each flag.
        valint0 = CInt(IIf(TAB_Adv_Cmp_Randomize, 1, 0))
        valint1 = CInt(IIf(TAB_Adv_Cmp_HideConsole, 1, 0))
        Txt = valint0.ToString & vbTab & valint1.ToString & vbTab & TAB_Adv_Cmp_MinTaskSize.ToString
        SW_CTRL.WriteLine(Txt & vbTab & "'Randomize (0/1), Hide Console (0/1), MinTaskSize")

        ' Pixel counts are written as plain integers and steps with three decimals, so a step of
        ' 0.05 becomes "0.050".
        Txt = Map_NbpixX.ToString & vbTab & Map_NbpixY.ToString & vbTab & Map_StepX.ToString("F3") & vbTab & Map_StepY.ToString("F3")
        SW_CTRL.WriteLine(Txt & vbTab & "'Map_NbpixX, Map_NbpixY, Map_StepX, Map_StepY")

        ' Folder, base name and extension are joined with no separator added, so the folder value
        ' has to end with a path separator already.
        Txt = TORVATRO_File_Info.folder & TORVATRO_File_Info.filename_sans_ext & Ext_KIKU
        SW_CTRL.WriteLine(Txt)
        SW_CTRL.WriteLine(lo_EBSD.KIKU_Shift.ToString & vbTab & "'Shift dans le *" & Ext_KIKU & " pour accéder au premier cliché")

        ' Height is written before width, the same row-then-column order used for PC and the
        ' homography centre below.
        Txt = Kiku_H.ToString & vbTab & Kiku_W.ToString & vbTab & Kiku_PixOct.ToString
        SW_CTRL.WriteLine(Txt & vbTab & "'Kiku_H, Kiku_W, Kiku_PixOct")

        ' Projection centre values start as the configured values and are scaled to pixels below
        ' only when the unit is "Ratio".
        Dim PCy As Single = TAB_Config_PCY
        Dim PCx As Single = TAB_Config_PCX

        Dim LaDist As Single = TAB_Config_DD
        ' The detector distance takes its sign from one element of the CSm-to-CSd matrix: row 1
        ' for "EBSD__" and "TKD___", row 2 for "TKDOA_", column 2 in each case. With an element of
        ' -0.9, Math.Sign gives -1 and the distance keeps its sign; with +0.9 it is negated; with
        ' exactly 0 it becomes 0. Any other configuration keeps the configured sign.
        If TAB_Config_SEMConfig = "EBSD__" Then
            LaDist *= -Math.Sign(TAB_Config_MatPass_CSm_to_CSd(1, 2))
        End If
        If TAB_Config_SEMConfig = "TKD___" Then
            LaDist *= -Math.Sign(TAB_Config_MatPass_CSm_to_CSd(1, 2))
        End If
        If TAB_Config_SEMConfig = "TKDOA_" Then
            LaDist *= -Math.Sign(TAB_Config_MatPass_CSm_to_CSd(2, 2))
        End If

        ' In "Ratio" units PCx scales by width, PCy by height, and the distance also by width.
        ' With W=640, H=480, PCX=0.5, PCY=0.3 and DD=0.7, the values become 320, 144 and 448, the
        ' last one signed as set above.
        If TAB_Config_AvrgProjGeom_Unit = "Ratio" Then
            PCx = TAB_Config_PCX * Kiku_W
            PCy = TAB_Config_PCY * Kiku_H
            LaDist *= Kiku_W
        End If

        ' PCy comes first on this line, then PCx, then the signed distance.
        Txt = PCy.ToString("F3") & vbTab & PCx.ToString("F3") & vbTab & LaDist.ToString("F3")

        SW_CTRL.WriteLine(Txt & vbTab & "'PCy, PCx, DD in pixels")
        ' The calibration file path is written on its own line only when the geometry varies, so
        ' the fixed case has one line fewer.
        If TAB_Sol_VaryingProjGeom Then
            SW_CTRL.WriteLine("1" & vbTab & "'Varying projection geometry (1: yes / 0: fixed)")
            SW_CTRL.WriteLine(Fich_CALI)
        Else
            SW_CTRL.WriteLine("0" & vbTab & "'Varying projection geometry (1: yes / 0: fixed)")
        End If

        SW_CTRL.WriteLine(TAB_Config_ConfigurationName)
        SW_CTRL.WriteLine(TAB_Config_SEMConfig & vbTab & "'Configuration: " & Chr(34) & "EBSD__" & Chr(34) & " / " & Chr(34) & "TKDOA_" & Chr(34) & " / " & Chr(34) & "TKD___" & Chr(34))
        SW_CTRL.WriteLine(TAB_Config_Constructor & vbTab & "'Constructor: " & Chr(34) & "OXFORD" & Chr(34) & " / " & Chr(34) & "BRUKER" & Chr(34) & " / " & Chr(34) & "EDAX__" & Chr(34) & " / " & Chr(34) & "SELBEVEL__" & Chr(34) & " / " & Chr(34) & "OTHER_" & Chr(34))

        ' Each of these lines holds three Euler angles with four decimals plus the tilt or
        ' scan-rotation values that belong to that frame.
        Txt = TAB_Config_CS1_Euler.phi1.ToString("F4") & vbTab & TAB_Config_CS1_Euler.phi.ToString("F4") & vbTab & TAB_Config_CS1_Euler.phi2.ToString("F4") & vbTab & TAB_Config_CS1_TiltAngle.ToString("F4") & vbTab & TAB_Config_CS1_TiltAxis
        SW_CTRL.WriteLine(Txt & vbTab & "'Euler CS1 wrt CSm, Sample tilt angle, Tilt axis [degrees]")
        ' Scan rotation direction is written without decimals, while rotation and offset keep
        ' four.
        Txt = TAB_Config_Map_Euler.phi1.ToString("F4") & vbTab & TAB_Config_Map_Euler.phi.ToString("F4") & vbTab & TAB_Config_Map_Euler.phi2.ToString("F4") & vbTab & TAB_Config_Map_ScanRot.ToString("F4") & vbTab & TAB_Config_Map_ScanRot_Direction.ToString("F0") & vbTab & TAB_Config_Map_ScanRot_Offset.ToString("F4")
        SW_CTRL.WriteLine(Txt & vbTab & "'Euler map wrt CS1, scan rotation, direction, offset [degrees]")
        Txt = TAB_Config_CSd_Euler.phi1.ToString("F4") & vbTab & TAB_Config_CSd_Euler.phi.ToString("F4") & vbTab & TAB_Config_CSd_Euler.phi2.ToString("F4") & vbTab & TAB_Config_CSd_TiltAngle.ToString("F4") & vbTab & TAB_Config_CSd_TiltAxis
        SW_CTRL.WriteLine(Txt & vbTab & "'Euler CSd wrt CSm, Detector tilt angle, Tilt axis [degrees]")

        SW_CTRL.WriteLine(TAB_Config_Output_Frame & vbTab & "'Output frame")
        ' "CS1" adds nothing after the frame line, and any other value except "CSC" adds nothing
        ' either. "CSC" adds a sense-and-angles line and then a 3x3 matrix.
        Select Case TAB_Config_Output_Frame
            Case "CS1"
            Case "CSC"
                Txt = TAB_Config_CSc_Euler_Sens & vbTab & TAB_Config_CSc_Euler.phi1.ToString("F4") & vbTab & TAB_Config_CSc_Euler.phi.ToString("F4") & vbTab & TAB_Config_CSc_Euler.phi2.ToString("F4")
                SW_CTRL.WriteLine(Txt & vbTab & "'CS1 to CSc or CSc to CS1, Euler angles [degrees]")

                ' Matrices are written one row per line with 15 fixed decimals, from m11 m12 m13
                ' down to m31 m32 m33.
                Txt = TAB_Config_MatPass_CS1_to_CSc(0, 0).ToString("F15") & vbTab & TAB_Config_MatPass_CS1_to_CSc(0, 1).ToString("F15") & vbTab & TAB_Config_MatPass_CS1_to_CSc(0, 2).ToString("F15")
                SW_CTRL.WriteLine(Txt & vbTab & "'Transition Matrix: CS1 to CSc / m11 m12 m13")

                Txt = TAB_Config_MatPass_CS1_to_CSc(1, 0).ToString("F15") & vbTab & TAB_Config_MatPass_CS1_to_CSc(1, 1).ToString("F15") & vbTab & TAB_Config_MatPass_CS1_to_CSc(1, 2).ToString("F15")
                SW_CTRL.WriteLine(Txt & vbTab & "'Transition Matrix: CS1 to CSc / m21 m22 m23")

                Txt = TAB_Config_MatPass_CS1_to_CSc(2, 0).ToString("F15") & vbTab & TAB_Config_MatPass_CS1_to_CSc(2, 1).ToString("F15") & vbTab & TAB_Config_MatPass_CS1_to_CSc(2, 2).ToString("F15")
                SW_CTRL.WriteLine(Txt & vbTab & "'Transition Matrix: CS1 to CSc / m31 m32 m33")

        End Select


        Txt = TAB_Config_CS3_Euler.phi1.ToString("F4") & vbTab & TAB_Config_CS3_Euler.phi.ToString("F4") & vbTab & TAB_Config_CS3_Euler.phi2.ToString("F4")
        SW_CTRL.WriteLine(Txt & vbTab & "'Euler CS3 wrt CSd [degrees]")

        ' This matrix is written whatever the output frame, again one row per line with 15
        ' decimals.
        Txt = TAB_Config_MatPass_CS1_to_CSd(0, 0).ToString("F15") & vbTab & TAB_Config_MatPass_CS1_to_CSd(0, 1).ToString("F15") & vbTab & TAB_Config_MatPass_CS1_to_CSd(0, 2).ToString("F15")
        SW_CTRL.WriteLine(Txt & vbTab & "'Transition Matrix: CS1 to CSd / m11 m12 m13")

        Txt = TAB_Config_MatPass_CS1_to_CSd(1, 0).ToString("F15") & vbTab & TAB_Config_MatPass_CS1_to_CSd(1, 1).ToString("F15") & vbTab & TAB_Config_MatPass_CS1_to_CSd(1, 2).ToString("F15")
        SW_CTRL.WriteLine(Txt & vbTab & "'Transition Matrix: CS1 to CSd / m21 m22 m23")

        Txt = TAB_Config_MatPass_CS1_to_CSd(2, 0).ToString("F15") & vbTab & TAB_Config_MatPass_CS1_to_CSd(2, 1).ToString("F15") & vbTab & TAB_Config_MatPass_CS1_to_CSd(2, 2).ToString("F15")
        SW_CTRL.WriteLine(Txt & vbTab & "'Transition Matrix: CS1 to CSd / m31 m32 m33")

        ' The helper writes to the same open writer, so its lines land exactly here in the
        ' sequence.
        HR_EBSD___Write_CTRL___Pattern_Filtering_and_Mask(SW_CTRL)

        SW_CTRL.WriteLine(TAB_DIC_SR_Interp & vbTab & "'Interpolation scheme")

        Txt = TAB_DIC_SR_X0_Y.ToString("F3") & vbTab & TAB_DIC_SR_X0_X.ToString("F3")
        SW_CTRL.WriteLine(Txt & vbTab & "'Homography centre: Y (row), X (col)")

        ' Each known method writes its key with a descriptive label; an unrecognised key writes no
        ' line at all.
        Select Case TAB_DIC_IG_Method
            Case "NONE______"
                SW_CTRL.WriteLine(TAB_DIC_IG_Method & vbTab & "'No initial guess")

            Case "INDEXATION"
                SW_CTRL.WriteLine(TAB_DIC_IG_Method & vbTab & "'Initial guess from Euler angles")

            Case "FFT_FMT_CC"
                SW_CTRL.WriteLine(TAB_DIC_IG_Method & vbTab & "'Cross-correlation based initial guess: FMT+FT")

            Case "FFTCC_ONLY"
                SW_CTRL.WriteLine(TAB_DIC_IG_Method & vbTab & "'Cross-correlation based initial guess: FT only")
        End Select
        ' Only the two cross-correlation methods add this parameter block, which runs through the
        ' fit-threshold line; the other methods go straight to the registration section.
        If TAB_DIC_IG_Method = "FFT_FMT_CC" Or TAB_DIC_IG_Method = "FFTCC_ONLY" Then
            SW_CTRL.WriteLine(TAB_DIC_IGCC_HomoInit & vbTab & "'Homography initialisation: PARTIAL_ or COMPLETE")
            Txt = TAB_DIC_IGCC_Size.ToString & vbTab & TAB_DIC_IGCC_SizeMin.ToString
            SW_CTRL.WriteLine(Txt & vbTab & "'Subset size and minimum (resize if smaller)")
            valint0 = CInt(IIf(TAB_DIC_IGCC_BP_Apply, 1, 0))
            ' The bandpass line starts with the on/off flag and then gives the high and low
            ' cutoffs and their half-widths, three decimals each.
            Txt = valint0.ToString & vbTab & TAB_DIC_IGCC_BP_FHigh.ToString("F3") & vbTab & TAB_DIC_IGCC_BP_F_Low.ToString("F3") & vbTab & TAB_DIC_IGCC_BP_WHigh.ToString("F3") & vbTab & TAB_DIC_IGCC_BP_W_Low.ToString("F3")
            SW_CTRL.WriteLine(Txt & vbTab & "'FT Bandpass filter (0/1), fc high, fc low, HWHM high, HWHM low")
            valint0 = CInt(IIf(TAB_DIC_IGCC_FMT_XCFfit, 1, 0))
            valint1 = CInt(IIf(TAB_DIC_IGCC_FMT_XCFpo, 1, 0))
            valint2 = CInt(IIf(TAB_DIC_IGCC_FMT_LogPol, 1, 0))
            valint3 = CInt(IIf(TAB_DIC_IGCC_FMT_RowAvg, 1, 0))
            valint4 = CInt(IIf(TAB_DIC_IGCC_FMT_Mask, 1, 0))
            ' Five 0/1 flags are followed by the angular range, in the order given in the label.
            Txt = valint0.ToString & vbTab & valint1.ToString & vbTab & valint2.ToString & vbTab & valint3.ToString & vbTab & valint4.ToString & vbTab & TAB_DIC_IGCC_FMT_AngRange.ToString
            SW_CTRL.WriteLine(Txt & vbTab & "'FMT-CC: fit XCF, phase only, logpolar, row averaging, mask, angular range in degrees")
            SW_CTRL.WriteLine(TAB_DIC_IGCC_FMT_WindowType & vbTab & "'FMT-CC: window type")
            SW_CTRL.WriteLine(TAB_DIC_IGCC_FMT_WindowDim & vbTab & "'FMT-CC: window dimensions")
            ' The FT-only cross-correlation has its own fit and phase-only flags, separate from
            ' the FMT ones above.
            valint0 = CInt(IIf(TAB_DIC_IGCC_FT_XCFfit, 1, 0))
            valint1 = CInt(IIf(TAB_DIC_IGCC_FT_XCFpo, 1, 0))
            SW_CTRL.WriteLine(valint0.ToString & vbTab & valint1.ToString & vbTab & "'FT-CC: fit XCF, phase only")
            SW_CTRL.WriteLine(TAB_DIC_IGCC_FT_WindowType & vbTab & "'FT-CC: window type")
            SW_CTRL.WriteLine(TAB_DIC_IGCC_FT_WindowDim & vbTab & "'FT-CC: window dimensions")
            Txt = TAB_DIC_IGCC_FitXCF_Thr.ToString("F3") & vbTab & TAB_DIC_IGCC_FitXCF_Inc.ToString("F3")
            SW_CTRL.WriteLine(Txt & vbTab & "'Fit XCF: threshold, increase detected")

        End If

        ' "IC-GN" writes the iteration limits, gradient method, error function, shape key and one
        ' size line; "NONE_" writes only its key; any other value writes nothing.
        Select Case TAB_DIC_SR_Algo
            Case "IC-GN"
                SW_CTRL.WriteLine(TAB_DIC_SR_Algo & vbTab & "'Algorithm for the subpixel registration")

                ' The convergence criterion keeps eight decimals, so a small value like 0.00001 is
                ' written as "0.00001000".
                Txt = TAB_DIC_SR_NbItMaxi.ToString & vbTab & TAB_DIC_SR_ConvCrit.ToString("F8")
                SW_CTRL.WriteLine(Txt & vbTab & "'Max iterations, convergence criterion")

                SW_CTRL.WriteLine(TAB_DIC_SR_GradMeth & vbTab & "'Intensity gradient method")
                SW_CTRL.WriteLine(TAB_DIC_SR_ErrorFct & vbTab & "'Error function")
                SW_CTRL.WriteLine(TAB_DIC_SR_Shape)

                valint0 = CInt(IIf(TAB_DIC_SR_ExcludeMask, 1, 0))
                ' Each shape writes two sizes and then the exclude-mask flag: height and width for
                ' rectangle and ellipse, inner and outer radius for the donut.
                Select Case TAB_DIC_SR_Shape
                    Case "RECTANGLE"
                        Txt = TAB_DIC_SR_Rect_H.ToString & vbTab & TAB_DIC_SR_Rect_W.ToString & vbTab & valint0.ToString

                    Case "ELLIPSE__"
                        Txt = TAB_DIC_SR_Ellipse_H.ToString & vbTab & TAB_DIC_SR_Ellipse_W.ToString & vbTab & valint0.ToString

                    Case "DONUT____"
                        Txt = TAB_DIC_SR_Donut_Rint.ToString & vbTab & TAB_DIC_SR_Donut_Rext.ToString & vbTab & valint0.ToString

                End Select

                SW_CTRL.WriteLine(Txt & vbTab & "'Subset shape, H (ou Rint), W (ou Rext), exclude mask (0/1)")

            Case "NONE_"
                SW_CTRL.WriteLine(TAB_DIC_SR_Algo & vbTab & "'No subpixel registration")
        End Select

        ' Only "BROWN_CONRADY_" adds lines, giving the optical centre (Y first) and then two
        ' coefficient lines.
        Select Case TAB_DIC_OptDist_Model
            Case "NO_CORRECTION_"
                SW_CTRL.WriteLine(TAB_DIC_OptDist_Model & vbTab & "'No correction of optical distortions")
            Case "BROWN_CONRADY_"
                SW_CTRL.WriteLine(TAB_DIC_OptDist_Model & vbTab & "'Correction of optical distortions: Brown-Conrady")
                Txt = TAB_DIC_OptDist_Xopt_Y.ToString("F3") & vbTab & TAB_DIC_OptDist_Xopt_X.ToString("F3")
                SW_CTRL.WriteLine(Txt & vbTab & "'Optical centre Y, X")
                ' Each coefficient line starts with its order and then always holds three
                ' coefficients in scientific format with six decimals, whatever the order is.
                Txt = TAB_DIC_OptDist_BC_OrderRd.ToString()
                For i = 0 To 2
                    Txt = Txt & vbTab & TAB_DIC_OptDist_BC_Ki(i).ToString("E6")
                Next
                SW_CTRL.WriteLine(Txt & vbTab & "'Radial disortion order, K1, K2, K3")
                Txt = TAB_DIC_OptDist_BC_OrderTg.ToString()
                For i = 0 To 2
                    Txt = Txt & vbTab & TAB_DIC_OptDist_BC_Pi(i).ToString("E6")
                Next
                SW_CTRL.WriteLine(Txt & vbTab & "'Radial disortion order, P1, P2, P3")
        End Select


        ' The region method decides the lines that follow. "LIST" writes a count and then one ID
        ' per line, "CRIT" writes a criterion key and its thresholds, "RECT" writes the top,
        ' bottom, left and right bounds, and "FREE" writes a count and then one X, Y pair per
        ' line.
        Select Case TAB_Map_Area_Method
            Case "ALL_"
                SW_CTRL.WriteLine(TAB_Map_Area_Method & vbTab & "'Analysed region: whole map")

            Case "LIST"
                SW_CTRL.WriteLine(TAB_Map_Area_Method & vbTab & "'Analysed region: list of grain")
                ' Writing the count before the items lets a reader know how many of the following
                ' lines belong to the list.
                valint0 = TAB_Map_Area_GrainList.Count
                SW_CTRL.WriteLine(valint0.ToString & vbTab & "'Number of grains in the list")
                For i = 0 To valint0 - 1
                    SW_CTRL.WriteLine(TAB_Map_Area_GrainList(i).ToString & vbTab & "'Grain IDs")
                Next

            Case "CRIT"
                SW_CTRL.WriteLine(TAB_Map_Area_Method & vbTab & "'Analysed region: grain selection based on criterion")
                Select Case TAB_Map_Area_Crit
                    Case "SMALLER"
                        SW_CTRL.WriteLine(TAB_Map_Area_Crit & vbTab & "'Grains bigger than")
                        Txt = TAB_Map_Area_Crit_Thr.ToString("F4")
                        SW_CTRL.WriteLine(Txt & vbTab & "'threshold")

                    Case "BIGGER_"
                        SW_CTRL.WriteLine(TAB_Map_Area_Crit & vbTab & "'Grains smaller than")
                        Txt = TAB_Map_Area_Crit_Thr.ToString("F4")
                        SW_CTRL.WriteLine(Txt & vbTab & "'threshold")

                    Case "BETWEEN"
                        SW_CTRL.WriteLine(TAB_Map_Area_Crit & vbTab & "'Grains between")
                        ' "BETWEEN" puts both bounds on one line, minimum first; the other two
                        ' criteria write a single threshold.
                        Txt = TAB_Map_Area_Crit_Min.ToString("F4") & vbTab & TAB_Map_Area_Crit_Max.ToString("F4")
                        SW_CTRL.WriteLine(Txt & vbTab & "'min, max")

                End Select

            Case "RECT"
                SW_CTRL.WriteLine(TAB_Map_Area_Method & vbTab & "'Analysed region: rectangle")
                Txt = TAB_Map_Area_Rect_Y1.ToString & vbTab & TAB_Map_Area_Rect_Y2.ToString & vbTab & TAB_Map_Area_Rect_X1.ToString & vbTab & TAB_Map_Area_Rect_X2.ToString
                SW_CTRL.WriteLine(Txt & vbTab & "'Rectangle Top, Bottom, Left, Right")
            Case "FREE"
                SW_CTRL.WriteLine(TAB_Map_Area_Method & vbTab & "'Analysed region: free shape")
                valint0 = TAB_Map_Area_FreeShape_Vertices.Count
                SW_CTRL.WriteLine(valint0.ToString & vbTab & "'Number of vertices with positions (X,Y) below")
                For i = 0 To valint0 - 1
                    Txt = TAB_Map_Area_FreeShape_Vertices(i).X.ToString & vbTab & TAB_Map_Area_FreeShape_Vertices(i).Y.ToString
                    SW_CTRL.WriteLine(Txt)
                Next
        End Select

        ' The label text depends on the reference method, and an unrecognised method leaves the
        ' label empty after the key.
        SW_CTRL.WriteLine(Map_NbGrain.ToString & vbTab & "'Number of grains within the map")
        Txt = ""
        Select Case TAB_Map_Refs_Method
            Case "AUTO"
                Txt = "'Default grain references (set by grain interior), list (X,Y) below, start index 0"
            Case "CUST"
                Txt = "'Custom grain references, list (X,Y) below, start index 0"
            Case "UNIQ"
                Txt = "'Unique reference, (X,Y) below, start index 0"
        End Select
        SW_CTRL.WriteLine(TAB_Map_Refs_Method & vbTab & Txt)

        ' The loop starts at index 1, so element 0 is never written and Length - 1 lines follow;
        ' an array of length 5 gives 4 lines (indices 1 to 4).
        For i = 1 To Grain_Ref_HREBSD.Length - 1
            Txt = Grain_Ref_HREBSD(i).X.ToString & vbTab & Grain_Ref_HREBSD(i).Y.ToString
            SW_CTRL.WriteLine(Txt)
        Next

        ' The inclusion flag is written only for the unique-reference method.
        If TAB_Map_Refs_Method = "UNIQ" Then
            Select Case TAB_Map_Refs_Uniq_IncludeUnindexed
                Case True
                    SW_CTRL.WriteLine("1" & vbTab & "'Unindexed pixels included in the analyzed region (Freeshape or rectangular methods only)")
                Case False
                    SW_CTRL.WriteLine("0" & vbTab & "'Unindexed pixels not included in the analyzed region (Freeshape or rectangular methods only)")
            End Select
        End If

        ' The framework key is written with a label giving its formula; any other key writes no
        ' line.
        Select Case TAB_Sol_Cmp_Framework
            Case "FINITE_ROTATIONS"
                SW_CTRL.WriteLine(TAB_Sol_Cmp_Framework & vbTab & "'Solution computation: F = (I + e).R")
            Case "INFINITESIMAL___"
                SW_CTRL.WriteLine(TAB_Sol_Cmp_Framework & vbTab & "'Solution computation: F= I + e + w")
        End Select

        ' The traction-free option is always written, as 1 or 0.
        If TAB_Sol_Material_TractionFree Then
            SW_CTRL.WriteLine("1" & vbTab & "'Apply traction free condition in the sample frame")
        Else
            SW_CTRL.WriteLine("0" & vbTab & "'Do not apply the traction free condition")
        End If

        ' Phases are indexed from 1 to Map_NbPhase. Each phase writes its phase name, its material
        ' name and then six lines of stiffness values.
        SW_CTRL.WriteLine(Map_NbPhase.ToString & vbTab & "'Number of phases")
        For i = 1 To Map_NbPhase
            SW_CTRL.WriteLine(TAB_Sol_Material_PhaseNames(i))
            Dim name As String = TAB_Sol_Material_List_Names(i)
            ' When the helper's result equals "_(Loaded)", the name is cut to its first Len(name)
            ' - 1 - Len(ext) characters before it is written.
            Dim ext As String = String___Extrait_Partie_Avant_ou_Apres_un_Caractere(name, "_", "APRES_CHR", "AVEC_CHR", "DEPUIS_FIN")
            If ext = "_(Loaded)" Then
                name = name.Substring(0, Len(name) - 1 - Len(ext))
            End If
            SW_CTRL.WriteLine(name)
            ' Cij is read as a 6x6 array. Cstr(n) holds Cij(n \ 6, n Mod 6) with six decimals, so
            ' Cstr14 is Cij(2, 2), and each WriteLine below writes one row of the matrix.
            Dim Cij As Single(,) = TAB_Sol_Material_List_Propert(i).Cijkl
            Dim Cijkl(35) As Single
            Dim Cstr0, Cstr1, Cstr2, Cstr3, Cstr4, Cstr5 As String
            Dim Cstr6, Cstr7, Cstr8, Cstr9, Cstr10, Cstr11 As String
            Dim Cstr12, Cstr13, Cstr14, Cstr15, Cstr16, Cstr17 As String
            Dim Cstr18, Cstr19, Cstr20, Cstr21, Cstr22, Cstr23 As String
            Dim Cstr24, Cstr25, Cstr26, Cstr27, Cstr28, Cstr29 As String
            Dim Cstr30, Cstr31, Cstr32, Cstr33, Cstr34, Cstr35 As String
            Cstr0 = Cij(0, 0).ToString("F6")
            Cstr1 = Cij(0, 1).ToString("F6")
            Cstr2 = Cij(0, 2).ToString("F6")
            Cstr3 = Cij(0, 3).ToString("F6")
            Cstr4 = Cij(0, 4).ToString("F6")
            Cstr5 = Cij(0, 5).ToString("F6")
            Cstr6 = Cij(1, 0).ToString("F6")
            Cstr7 = Cij(1, 1).ToString("F6")
            Cstr8 = Cij(1, 2).ToString("F6")
            Cstr9 = Cij(1, 3).ToString("F6")
            Cstr10 = Cij(1, 4).ToString("F6")
            Cstr11 = Cij(1, 5).ToString("F6")
            Cstr12 = Cij(2, 0).ToString("F6")
            Cstr13 = Cij(2, 1).ToString("F6")
            Cstr14 = Cij(2, 2).ToString("F6")
            Cstr15 = Cij(2, 3).ToString("F6")
            Cstr16 = Cij(2, 4).ToString("F6")
            Cstr17 = Cij(2, 5).ToString("F6")
            Cstr18 = Cij(3, 0).ToString("F6")
            Cstr19 = Cij(3, 1).ToString("F6")
            Cstr20 = Cij(3, 2).ToString("F6")
            Cstr21 = Cij(3, 3).ToString("F6")
            Cstr22 = Cij(3, 4).ToString("F6")
            Cstr23 = Cij(3, 5).ToString("F6")
            Cstr24 = Cij(4, 0).ToString("F6")
            Cstr25 = Cij(4, 1).ToString("F6")
            Cstr26 = Cij(4, 2).ToString("F6")
            Cstr27 = Cij(4, 3).ToString("F6")
            Cstr28 = Cij(4, 4).ToString("F6")
            Cstr29 = Cij(4, 5).ToString("F6")
            Cstr30 = Cij(5, 0).ToString("F6")
            Cstr31 = Cij(5, 1).ToString("F6")
            Cstr32 = Cij(5, 2).ToString("F6")
            Cstr33 = Cij(5, 3).ToString("F6")
            Cstr34 = Cij(5, 4).ToString("F6")
            Cstr35 = Cij(5, 5).ToString("F6")
            SW_CTRL.WriteLine(Cstr0 & vbTab & Cstr1 & vbTab & Cstr2 & vbTab & Cstr3 & vbTab & Cstr4 & vbTab & Cstr5)
            SW_CTRL.WriteLine(Cstr6 & vbTab & Cstr7 & vbTab & Cstr8 & vbTab & Cstr9 & vbTab & Cstr10 & vbTab & Cstr11)
            SW_CTRL.WriteLine(Cstr12 & vbTab & Cstr13 & vbTab & Cstr14 & vbTab & Cstr15 & vbTab & Cstr16 & vbTab & Cstr17)
            SW_CTRL.WriteLine(Cstr18 & vbTab & Cstr19 & vbTab & Cstr20 & vbTab & Cstr21 & vbTab & Cstr22 & vbTab & Cstr23)
            SW_CTRL.WriteLine(Cstr24 & vbTab & Cstr25 & vbTab & Cstr26 & vbTab & Cstr27 & vbTab & Cstr28 & vbTab & Cstr29)
            SW_CTRL.WriteLine(Cstr30 & vbTab & Cstr31 & vbTab & Cstr32 & vbTab & Cstr33 & vbTab & Cstr34 & vbTab & Cstr35)
        Next


        ' Close flushes the buffered text to disk and releases the file; lines still in the buffer
        ' would otherwise not reach the file.
        SW_CTRL.Close()


    End Sub


#End Region


End Class
