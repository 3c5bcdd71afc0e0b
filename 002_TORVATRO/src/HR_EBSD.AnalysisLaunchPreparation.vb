' Turns the current EBSD map settings into the input files for a parallel analysis run by an
' external executable. Preliminary_Checks validates the settings. Initialise_Folders then clears
' the working folder, deletes old matrix files and calls Write_PNTS_and_TASK_Files, which uses
' Set_List_of_Pts_to_Analyze to group the selected map points. Write_PNTS_and_TASK_Files can lower
' the shared TAB_Sol_PC_NbCoresUsed before Initialise_Folders creates one Core_k folder per
' remaining core. Errors are reported through a Boolean that is True while a step has not
' finished.
Imports System.IO

Partial Public Class HR_EBSD
    Inherits Form


#Region "COMPUTATION"

    ''' <summary>
    ''' Returns True when the launch must be blocked and False only when every check passes; each
    ''' failing check shows its own message and stops the remaining checks.
    ''' </summary>
    Private Function Computation___Launch_Analysis___Preliminary_Checks() As Boolean
        ' Starts as True so that every early Return, and the case where the user declines to run
        ' with an unsaved configuration, reports a blocked launch.
        Dim Err As Boolean = True
        'CHECKS
        If TAB_Sol_VaryingProjGeom And Not TAB_Sol_CaliFile_Loaded Then
            Call MsgBox___OK("PROJECTION GEOMETRY Please Load a calibration file *" + GV_EBSD.Ext_CALI + " Or set a fixed projection geometry before launching the computation.")
        ElseIf TAB_Config_ConfigurationName <> "Unsaved Configuration" OrElse MsgBox___YesNo("SEM CONFIGURATION: the current configuration is not saved in your configuration file. It Is recommanded to save it so that it can be reloaded later. Do you want to start the calculation anyway?") Then
            ' Reached only when the configuration has a saved name or the user agreed to continue
            ' without saving it.
            If TAB_Pattern_ImgBkgd_Apply And Not TAB_Pattern_ImgBkgd_Loaded Then
                Call MsgBox___OK("PATTERN FILTERING: Please Load a background image Or uncheck ""Substract"" before launching the computation.")
            Else
                ' Region definitions are checked only when the mask is region-based and
                ' TAB_Map_ShowKiku_Apply is set; one bad region blocks the launch.
                If TAB_Map_ShowKiku_Apply And TAB_Pattern_Mask_RB Then
                    'Si une region est incompetement défini, le calcul est bloqué - sinon, le masque est enregistré.
                    For k = 0 To TAB_Pattern_Mask_RB_RegNb - 1
                        If Not TAB_Pattern___Draw_Mask_RB___Check_Definition(k) Then
                            Call MsgBox___OK("MASK (REGION-BASED): At least one region is uncorrectly defined (missing parameter).")
                            Return Err
                        End If
                    Next
                End If

                ' Only LIST, CRIT and FREE areas need something defined first; ALL_, RECT and any
                ' other value pass this block unchecked.
                Select Case TAB_Map_Area_Method
                    Case "LIST"
                        If Not TAB_Map_Area_GrainList_IsDefined Then
                            Call MsgBox___OK("AREA TO ANALYSE The grain list Is Not defined.")
                            Return Err
                        End If
                    Case "CRIT"
                        If TAB_Map_Area_Crit_GrainList.Count < 1 Then
                            Call MsgBox___OK("AREA TO ANALYSE: unsuitable criterion.No grain selected.")
                            Return Err
                        End If
                    Case "FREE"
                        If Not TAB_Map_Area_Free_IsDefined Then
                            Call MsgBox___OK("AREA TO ANALYSE: The free shape Is Not defined.")
                            Return Err
                        End If
                End Select
                ' Cleared only after all checks have passed.
                Err = False
            End If
        End If
        Return Err
    End Function

    ''' <summary>
    ''' Sets err to True on entry and back to False only at the end, so each early Exit Sub leaves
    ''' it True for the caller.
    ''' </summary>
    Private Sub Computation___Launch_Analysis___Initialise_Folders(ByRef err As Boolean)
        Dim path_folder_grain As String
        Dim filenoext, fullpath As String
        err = True
        ' Nothing is touched on disk if the executable is absent.
        If Not Directory___Check_if_File_Exist(ATEXCCexe_Info.fullpath) Then
            MsgBox___Fail_OK("COMPUTATION: Fortran excecutable missing. ")
            Exit Sub
        End If
        'CLEAR COMPUTATION FOLDER
        Directory___Clear_Folder_including_Child(Path_Folder_PARA, err)
        ' err is set here by Directory___Clear_Folder_including_Child, not by this routine.
        If err Then
            MsgBox___Fail_OK("Unable to clear the folder. Some files are probably used by other processes...")
            Exit Sub
        End If

        'DELETE ALL MTRX FILES (TO SAVE SPACE)
        For Each fullpath In Directory.GetFiles(Path_Folder_HREMtmp)
            filenoext = Directory___Get_Filename_from_Fullpath(fullpath, True)
            ' Extensions are compared in upper case, so files are removed whatever the case of
            ' their extension.
            If UCase(Directory___Get_Extension_from_Fullpath(fullpath, True)) = UCase(GV_EBSD.Ext_MTRX) Then
                File.Delete(fullpath)
            End If
        Next

        ' The tasks folder must exist before Write_PNTS_and_TASK_Files writes one file per task
        ' into it. That call may also lower TAB_Sol_PC_NbCoresUsed, so the per-core loop below
        ' uses the reduced count.
        Directory.CreateDirectory(Path_Folder_PARA_Tasks)

        'CREATE TEMPLATE PNTS FILE
        Call Computation___Launch_Analysis___Write_PNTS_and_TASK_Files(err)
        If err Then
            Call MsgBox___Fail_OK("COMPUTATION: An error occured while generating PNTS files. Please contact TORVATRO-support.")
            Exit Sub
        End If

        Directory.CreateDirectory(Path_Folder_PARA_Merge)
        ' Each core k in 1..TAB_Sol_PC_NbCoresUsed gets its own folder Core_k under
        ' Path_Folder_PARA, holding a renamed copy of the executable, the DLL list and any
        ' optional input files.
        For k = 1 To TAB_Sol_PC_NbCoresUsed
            path_folder_grain = Path_Folder_PARA + "Core_" + k.ToString + "\"
            Directory.CreateDirectory(path_folder_grain)
            ' For example, with core 3 the copy is named <exe name>_Core_3<extension>, so each
            ' core runs its own executable file.
            filenoext = ATEXCCexe_Info.filename_sans_ext + "_Core_" + k.ToString + ATEXCCexe_Info.extension_avec_pt
            Call Directory___File_Copy_and_Rename(ATEXCCexe_Info.folder, ATEXCCexe_Info.filename_avec_ext, path_folder_grain, filenoext, True)
            For Each fullpath In Fich_DLL_List
                Call Directory___File_Copy_and_Rename(Path_Folder_ATEXexe, fullpath, path_folder_grain, "", True)
            Next

            ' CALI, BKGD and CTRL files are optional: each is copied only if it exists in the
            ' temporary folder.
            If File.Exists(Path_Folder_HREMtmp + Fich_CALI) Then Call Directory___File_Copy_and_Rename(Path_Folder_HREMtmp, Fich_CALI, path_folder_grain, "", True)
            If File.Exists(Path_Folder_HREMtmp + Fich_BKGD) Then Call Directory___File_Copy_and_Rename(Path_Folder_HREMtmp, Fich_BKGD, path_folder_grain, "", True)
            If File.Exists(Path_Folder_HREMtmp + Fich_CTRL) Then Call Directory___File_Copy_and_Rename(Path_Folder_HREMtmp, Fich_CTRL, path_folder_grain, "", True)
            ' Only a RECOMPUTE_ run copies the DICM file, and it gives the copy the per-core DICM
            ' name.
            If ANAL_Code_Analysis = "RECOMPUTE_" Then
                If File.Exists(Path_Folder_HREMtmp + Fich_DICM) Then Call Directory___File_Copy_and_Rename(Path_Folder_HREMtmp, Fich_DICM, path_folder_grain, Fich_Core_DICM_sans_ext + Fich_Core_DICM_Ext, True)
            End If

        Next

        ' Reached only when every step above succeeded.
        err = False

    End Sub

    ''' <summary>
    ''' Fills three outputs: a True mask of the chosen pixels, a list of grain IDs, and one point
    ''' list per reference. The k-th point list belongs to the k-th grain ID, and
    ''' Write_PNTS_and_TASK_Files pairs them with its references by that index. A pixel is
    ''' considered only when its Kiku_ID entry is nonzero.
    ''' </summary>
    Private Sub Computation___Lauch_Analysis___Set_List_of_Pts_to_Analyze(ByRef pix_is_to_analyze(,) As Boolean, ByRef list_of_grain_ID As List(Of Integer), ByRef list_of_list_of_points_per_ref As List(Of List(Of Point)))
        ' The mask is allocated here only when the caller passes Nothing.
        ' Write_PNTS_and_TASK_Files passes a freshly sized array.
        If pix_is_to_analyze Is Nothing Then ReDim pix_is_to_analyze(Map_NbpixX - 1, Map_NbpixY - 1)
        Dim pt As Point
        Dim list_pts_by_par_ref As List(Of Point)
        Dim str As String
        Dim jj, kk As Integer

        'S'il n'y pas qu'une seule référence par grains, c'est qu'il y a un calcul
        If TAB_Map_Refs_Method = "UNIQ" Then
            'Creation of a single entry index (grainID=0)
            list_of_grain_ID.Add(0)
            ' With a single reference, every selected point goes into one list filed under grain
            ' ID 0.
            list_pts_by_par_ref = New List(Of Point)
            str = TAB_Map_Area_Method
            Select Case str
                'COMPUTE THE WHOLE MAP, DISPARDING THE NON INDEXED POINTS
                Case "ALL_"
                    ' The scan runs x outer and y inner, so points are stored column by column
                    ' unless they are randomized later.
                    For x = 0 To Map_NbpixX - 1
                        For y = 0 To Map_NbpixY - 1
                            ' Kiku_ID is a flat row-major array: pixel (x, y) sits at y*Map_NbpixX
                            ' + x, e.g. (2, 1) on a 100-wide map is entry 102.
                            If (Kiku_ID(y * Map_NbpixX + x) <> 0) Then
                                If (Pix_GrainID(x, y) > 0) Then
                                    pt.X = x
                                    pt.Y = y
                                    list_pts_by_par_ref.Add(pt)
                                    pix_is_to_analyze(x, y) = True
                                End If
                            End If
                        Next
                    Next
                'USER GRAIN LIST:ANALYSIS OF GRAINS IN THE LIST
                Case "LIST"
                    For x = 0 To Map_NbpixX - 1
                        For y = 0 To Map_NbpixY - 1
                            If (Kiku_ID(y * Map_NbpixX + x) <> 0) Then
                                If (TAB_Map_Area_GrainList.Contains(Pix_GrainID(x, y))) Then
                                    pt.X = x
                                    pt.Y = y
                                    list_pts_by_par_ref.Add(pt)
                                    pix_is_to_analyze(x, y) = True
                                End If
                            End If
                        Next
                    Next
                'CRITERIA-BASED LIST:ANALYSIS OF GRAINS IN THE LIST
                Case "CRIT"
                    For x = 0 To Map_NbpixX - 1
                        For y = 0 To Map_NbpixY - 1
                            If (Kiku_ID(y * Map_NbpixX + x) <> 0) Then
                                If (TAB_Map_Area_Crit_GrainList.Contains(Pix_GrainID(x, y))) Then
                                    pt.X = x
                                    pt.Y = y
                                    list_pts_by_par_ref.Add(pt)
                                    pix_is_to_analyze(x, y) = True
                                End If
                            End If
                        Next
                    Next
                'ANALYSIS OF POINTS IN A RECTANGULAR SELECTION
                Case "RECT"
                    ' Rectangle bounds are inclusive on both ends. Pixels with a grain ID that is
                    ' not positive are kept only when TAB_Map_Refs_Uniq_IncludeUnindexed is set.
                    For x = TAB_Map_Area_Rect_X1 To TAB_Map_Area_Rect_X2
                        For y = TAB_Map_Area_Rect_Y1 To TAB_Map_Area_Rect_Y2
                            If (Kiku_ID(y * Map_NbpixX + x) <> 0) Then
                                If TAB_Map_Refs_Uniq_IncludeUnindexed Then
                                    pt.X = x
                                    pt.Y = y
                                    list_pts_by_par_ref.Add(pt)
                                    pix_is_to_analyze(x, y) = True
                                Else
                                    If (Pix_GrainID(x, y) > 0) Then
                                        pt.X = x
                                        pt.Y = y
                                        list_pts_by_par_ref.Add(pt)
                                        pix_is_to_analyze(x, y) = True
                                    End If
                                End If
                            End If
                        Next
                    Next
                'FREE SPACE DEFINED BY AN USER
                Case "FREE"
                    Dim nb = TAB_Map_Area_FreeShape_Vertices.Count
                    Dim pt_centered As New List(Of Point)
                    ' Takes the points inside the free shape from
                    ' TAB_Map___AnalyzedArea___Liste_des_Points_du_Freeshape and applies the same
                    ' Kiku_ID and IncludeUnindexed filters as the rectangle.
                    pt_centered = TAB_Map___AnalyzedArea___Liste_des_Points_du_Freeshape()
                    For Each pt In pt_centered
                        If (Kiku_ID(pt.Y * Map_NbpixX + pt.X) <> 0) Then
                            If TAB_Map_Refs_Uniq_IncludeUnindexed Then
                                list_pts_by_par_ref.Add(pt)
                                pix_is_to_analyze(pt.X, pt.Y) = True
                            Else
                                If (Pix_GrainID(pt.X, pt.Y) > 0) Then
                                    list_pts_by_par_ref.Add(pt)
                                    pix_is_to_analyze(pt.X, pt.Y) = True
                                End If
                            End If
                        End If
                    Next
            End Select
            ' Randomizing only reorders points inside the list, which changes the order in which
            ' they are cut into tasks.
            If TAB_Adv_Cmp_Randomize Then Call Stat___RandomizeList(list_pts_by_par_ref)
            list_of_list_of_points_per_ref.Add(list_pts_by_par_ref)
        Else
            ' One reference per grain: each grain ID gets its own point list in the same order as
            ' list_of_grain_ID.
            Dim list_pts_par_grain As List(Of Point)
            Select Case TAB_Map_Area_Method
                Case "ALL_"
                    ' Every grain 1..Map_NbGrain gets an entry, even one with no selected points,
                    ' which then adds an empty list. The whole map is scanned once per grain.
                    For z = 1 To Map_NbGrain
                        list_of_grain_ID.Add(z)
                        list_pts_par_grain = New List(Of Point)
                        For x = 0 To Map_NbpixX - 1
                            For y = 0 To Map_NbpixY - 1
                                If (Kiku_ID(y * Map_NbpixX + x) <> 0 AndAlso Pix_GrainID(x, y) = z) Then
                                    pt.X = x
                                    pt.Y = y
                                    list_pts_par_grain.Add(pt)
                                    pix_is_to_analyze(x, y) = True
                                End If
                            Next
                        Next
                        If TAB_Adv_Cmp_Randomize Then Call Stat___RandomizeList(list_pts_par_grain)
                        list_of_list_of_points_per_ref.Add(list_pts_par_grain)
                    Next
                Case "LIST"
                    ' The user grain list is handed back through the ByRef parameter, so the
                    ' caller's list_of_grain_ID is that same list and its order sets the order of
                    ' the point lists.
                    list_of_grain_ID = TAB_Map_Area_GrainList
                    For Each kk In list_of_grain_ID
                        list_pts_par_grain = New List(Of Point)
                        For x = 0 To Map_NbpixX - 1
                            For y = 0 To Map_NbpixY - 1
                                If (Kiku_ID(y * Map_NbpixX + x) <> 0 AndAlso Pix_GrainID(x, y) = kk) Then
                                    pt.X = x
                                    pt.Y = y
                                    list_pts_par_grain.Add(pt)
                                    pix_is_to_analyze(x, y) = True
                                End If
                            Next
                        Next
                        If TAB_Adv_Cmp_Randomize Then Call Stat___RandomizeList(list_pts_par_grain)
                        list_of_list_of_points_per_ref.Add(list_pts_par_grain)
                    Next
                Case "CRIT"
                    'CRITERIA-BASED LIST:ANALYSIS OF GRAINS IN THE LIST
                    list_of_grain_ID = TAB_Map_Area_Crit_GrainList
                    ' The criterion grain list is handed back the same way as the LIST case above.
                    For Each kk In list_of_grain_ID
                        list_pts_par_grain = New List(Of Point)
                        For x = 0 To Map_NbpixX - 1
                            For y = 0 To Map_NbpixY - 1
                                If (Kiku_ID(y * Map_NbpixX + x) <> 0 AndAlso Pix_GrainID(x, y) = kk) Then
                                    pt.X = x
                                    pt.Y = y
                                    list_pts_par_grain.Add(pt)
                                    pix_is_to_analyze(x, y) = True
                                End If
                            Next
                        Next
                        If TAB_Adv_Cmp_Randomize Then Call Stat___RandomizeList(list_pts_par_grain)
                        list_of_list_of_points_per_ref.Add(list_pts_par_grain)
                    Next
                ' First pass collects each distinct positive grain ID inside the rectangle in the
                ' order met; second pass builds one list per grain. Pixels whose grain ID is not
                ' positive are left out here whatever IncludeUnindexed says.
                Case "RECT"
                    'ANALYSIS OF POINTS IN A RECTANGULAR SELECTION
                    For x = TAB_Map_Area_Rect_X1 To TAB_Map_Area_Rect_X2
                        For y = TAB_Map_Area_Rect_Y1 To TAB_Map_Area_Rect_Y2
                            If (Kiku_ID(y * Map_NbpixX + x) <> 0) Then
                                If (Pix_GrainID(x, y) > 0) Then
                                    If Not list_of_grain_ID.Contains(Pix_GrainID(x, y)) Then
                                        list_of_grain_ID.Add(Pix_GrainID(x, y))
                                    End If
                                End If
                            End If
                        Next
                    Next
                    ' Each rectangle scan keeps only pixels of grain jj, so each pixel lands in at
                    ' most one list.
                    For Each jj In list_of_grain_ID
                        list_pts_par_grain = New List(Of Point)
                        For x = TAB_Map_Area_Rect_X1 To TAB_Map_Area_Rect_X2
                            For y = TAB_Map_Area_Rect_Y1 To TAB_Map_Area_Rect_Y2
                                If (Kiku_ID(y * Map_NbpixX + x) <> 0) Then
                                    If (Pix_GrainID(x, y) = jj) Then
                                        pt.X = x
                                        pt.Y = y
                                        list_pts_par_grain.Add(pt)
                                        pix_is_to_analyze(x, y) = True
                                    End If
                                End If
                            Next
                        Next
                        If TAB_Adv_Cmp_Randomize Then Call Stat___RandomizeList(list_pts_par_grain)
                        list_of_list_of_points_per_ref.Add(list_pts_par_grain)
                    Next
                Case "FREE"
                    Dim list_pt_ROI_all, list_pt_ROI_labeled As List(Of Point)
                    list_pt_ROI_all = New List(Of Point)
                    list_pt_ROI_labeled = New List(Of Point)
                    ' Every free-shape point with a nonzero Kiku_ID is marked in the mask,
                    ' including points whose grain ID is not positive. Only points of positive
                    ' grains go into the per-grain lists below.
                    list_pt_ROI_all = TAB_Map___AnalyzedArea___Liste_des_Points_du_Freeshape()
                    'CREATION DE LA LISTE EN TENANT COMPTE DES POINTS NON INDEXES
                    For Each pt In list_pt_ROI_all
                        If (Kiku_ID(pt.Y * Map_NbpixX + pt.X) <> 0) Then
                            list_pt_ROI_labeled.Add(pt)
                            pix_is_to_analyze(pt.X, pt.Y) = True
                        End If
                    Next
                    'CREATION DE LA LISTE DES GRAINS
                    For Each pt In list_pt_ROI_labeled
                        ' Grain IDs are gathered in the order their first point appears in the
                        ' free shape.
                        If (Pix_GrainID(pt.X, pt.Y) > 0) Then
                            If Not list_of_grain_ID.Contains(Pix_GrainID(pt.X, pt.Y)) Then
                                list_of_grain_ID.Add(Pix_GrainID(pt.X, pt.Y))
                            End If
                        End If
                    Next
                    'CREATION DE LA LISTE DES POINTS
                    For Each kk In list_of_grain_ID
                        ' Each grain's list is filtered from the labelled free-shape points,
                        ' keeping their order.
                        list_pts_par_grain = New List(Of Point)
                        For Each pt In list_pt_ROI_labeled
                            If (Pix_GrainID(pt.X, pt.Y) = kk) Then
                                list_pts_par_grain.Add(pt)
                                pix_is_to_analyze(pt.X, pt.Y) = True
                            End If
                        Next
                        If TAB_Adv_Cmp_Randomize Then Call Stat___RandomizeList(list_pts_par_grain)
                        list_of_list_of_points_per_ref.Add(list_pts_par_grain)
                    Next

            End Select
        End If

    End Sub
    ''' <summary>
    ''' Builds the point groups, picks one reference point per group, sizes the tasks (possibly
    ''' lowering the shared core count), writes one TASK file per task, and finally writes the PNTS
    ''' summary. err stays True unless the whole sequence completes.
    ''' </summary>
    Private Sub Computation___Launch_Analysis___Write_PNTS_and_TASK_Files(ByRef err As Boolean)
        err = True
        Dim pt As Point
        Dim list_of_list_of_points_per_ref As New List(Of List(Of Point))
        Dim list_of_grains_ID As New List(Of Integer)
        ' Pix_BelongToAnalysis is resized and reset to all False on each call, so the selection
        ' from an earlier launch is discarded.
        ReDim Pix_BelongToAnalysis(Map_NbpixX - 1, Map_NbpixY - 1)

        ' The selection mask is filled in place through the ByRef argument.
        Call Computation___Lauch_Analysis___Set_List_of_Pts_to_Analyze(Pix_BelongToAnalysis, list_of_grains_ID, list_of_list_of_points_per_ref)

        Dim list_pts_to_analyze As New List(Of Point)
        'INITIALISATION de la liste des références pour le cas "FIXED POSITIONS"
        If TAB_Map_Refs_Method = "UNIQ" Then
            ' UNIQ uses a single fixed reference, which matches the single point list built for
            ' that method.
            pt.X = TAB_Map_Refs_Uniq_X
            pt.Y = TAB_Map_Refs_Uniq_Y
            list_pts_to_analyze.Add(pt)
        Else
            Select Case TAB_Map_Refs_Method
                Case "AUTO"
                    ' AUTO and CUST look up one reference point per grain ID, indexed by the grain
                    ' ID itself. With any other method the reference list stays empty and no task
                    ' file is written.
                    For Each i As Integer In list_of_grains_ID
                        pt = Grain_Ref_Default(i)
                        list_pts_to_analyze.Add(pt)
                    Next
                Case "CUST"
                    For Each i As Integer In list_of_grains_ID
                        pt = Grain_Ref_Custom(i)
                        list_pts_to_analyze.Add(pt)
                    Next
            End Select
        End If

        'RESET potential GUISSETS coming from previous scans.
        If Not IndexingDerived_IsInitialized Then
            ' The per-point W32, W13 and W21 values below come from these maps, so the maps are
            ' prepared before any task file is written.
            Call Mappings___Initialize_GV___GrainID_and_IndexingDerived()
        Else
            ' Already initialised maps are reprocessed by Mappings___convert_angles instead of
            ' being rebuilt.
            Call Mappings___convert_angles(Map___W32_Index_CS1, "")
            Call Mappings___convert_angles(Map___W13_Index_CS1, "")
            Call Mappings___convert_angles(Map___W21_Index_CS1, "")

        End If

        Dim local_nb_core As Integer
        Dim local_taskSizeMin, local_taskSize As Integer
        local_nb_core = TAB_Sol_PC_NbCoresUsed

        ' The total over all point lists drives the task sizing and is passed on to the PNTS file.
        PARA_NbPts_To_Analyze = 0

        For Each Sublist As List(Of Point) In list_of_list_of_points_per_ref
            PARA_NbPts_To_Analyze += Sublist.Count
        Next

        ' The minimum task size is TAB_Adv_Cmp_MinTaskSize or 0.25% of the points, whichever is
        ' larger. For 1000 points and a minimum of 200, CInt(2.5) rounds to 2, so 200 is used.
        local_taskSizeMin = Math.Max(TAB_Adv_Cmp_MinTaskSize, CInt(0.0025 * PARA_NbPts_To_Analyze))
        local_taskSize = CInt(PARA_NbPts_To_Analyze / TAB_Sol_PC_NbCoresUsed)

        'IF tasks are tool small, reduced the number of cores (or set local_ to 1 if already one core) to avoid being slowed down by initialisation processes
        If local_taskSize < local_taskSizeMin Then
            ' Cores are removed one at a time until an even share reaches the minimum. For 1000
            ' points, 8 cores and minimum 200: 125, 143 and 167 are too small, and 5 cores give
            ' 200. At one core the minimum becomes the point count, so the loop always ends.
            ' TAB_Sol_PC_NbCoresUsed is changed permanently.
            Dim flag As Boolean = False
            While Not flag
                If local_taskSize >= local_taskSizeMin Then
                    flag = True
                Else
                    If TAB_Sol_PC_NbCoresUsed > 1 Then
                        TAB_Sol_PC_NbCoresUsed -= 1
                        local_taskSize = CInt(PARA_NbPts_To_Analyze / TAB_Sol_PC_NbCoresUsed)
                    Else
                        TAB_Sol_PC_NbCoresUsed = 1
                        local_taskSizeMin = PARA_NbPts_To_Analyze
                        local_taskSize = local_taskSizeMin
                        flag = True
                    End If
                End If
            End While

        End If

        ' The user is told about the lower core count, and the options panel is refreshed to show
        ' it.
        If local_nb_core <> TAB_Sol_PC_NbCoresUsed Then
            Call MsgBox___OK("The number of core reduced from " + local_nb_core.ToString + " to " + TAB_Sol_PC_NbCoresUsed.ToString + " to avoid too small tasks.")
            Call TAB_Sol___Update_GUI___Panel_CmpOptions()
        End If

        Select Case ANAL_Code_Analysis
            Case "RECOMPUTE_"
                ' A recomputation splits the points evenly across the cores with no upper cap.
                local_taskSize = CInt(PARA_NbPts_To_Analyze / TAB_Sol_PC_NbCoresUsed)
            Case "ANALYSIS__"
                Dim k As Integer = 1
                local_taskSize = CInt(PARA_NbPts_To_Analyze / TAB_Sol_PC_NbCoresUsed)
                'IF IT IS THE FIRST ANALYSIS, WE TRY TO MAXIMISE PROGRESSBAR UP DATE
                'To avoid the first progressbar update lasting for ages, we start the computation with 6*nbcore tasks of lower size
                Dim nb_task_0_init As Integer
                ' nb_task_0_init is the core count, or 6 when only one core is used.
                nb_task_0_init = TAB_Sol_PC_NbCoresUsed
                If nb_task_0_init = 1 Then nb_task_0_init = 6

                ' The task size shrinks to N/(k*nb_task_0_init) for k = 1, 2, ... until it is at
                ' most nb_task_0_init times the minimum. For N=100000, 4 cores and minimum 250 it
                ' stops at k=25 with 1000.
                While local_taskSize > nb_task_0_init * local_taskSizeMin
                    local_taskSize = CInt(PARA_NbPts_To_Analyze / (k * nb_task_0_init))
                    k += 1
                End While
                ' The result is kept between the minimum and 800, so the example above ends at
                ' 800.
                local_taskSize = Math.Min(Math.Max(local_taskSize, local_taskSizeMin), 800)
        End Select

        Dim fullpath As String
        'Création de la liste des taches à analyser
        PARA_Tasks_List.Clear()
        ' Task IDs start at 1 and run on across all references; PARA_Tasks_List holds them in
        ' order.
        Dim taskID As Integer = 0
        Dim pt_to_analyse As Point
        Dim list_pts_by_par_ref As List(Of Point)
        Dim nb As Integer
        Dim nb_used As Integer
        Dim nb_task As Integer
        Dim nb_refs As Integer
        Dim strout, strobs As String
        Dim objWriter As StreamWriter

        Dim x, y As Single
        Dim phase As Single
        Dim Phi1, Phi, Phi2 As Single
        Dim w32, w13, w21 As Single

        ' Reference k-1 is paired with point list k-1, so a task never mixes points from different
        ' references.
        nb_refs = list_pts_to_analyze.Count
        list_pts_by_par_ref = New List(Of Point)
        ' The working list is emptied by the inner loop before the next reference, so no points
        ' carry over between references.
        For k = 1 To nb_refs
            pt_to_analyse = list_pts_to_analyze.Item(k - 1)
            For Each subList In list_of_list_of_points_per_ref(k - 1)
                list_pts_by_par_ref.Add(subList)
            Next
            While list_pts_by_par_ref.Count > 0
                ' When at most two tasks' worth of points remain, a rest of at least 1.5 task
                ' sizes is split into two halves, and a smaller rest becomes one task. With a size
                ' of 100: 250 gives 100 then 75 and 75, 180 gives 90 and 90, and 140 gives one
                ' task of 140.
                If list_pts_by_par_ref.Count <= 2 * local_taskSize Then
                    If list_pts_by_par_ref.Count >= CInt(1.5 * local_taskSize) Then
                        nb_task = Int(list_pts_by_par_ref.Count / 2)
                    Else
                        nb_task = list_pts_by_par_ref.Count
                    End If
                Else
                    nb_task = local_taskSize
                End If
                'REDUCING size of the last task
                Dim str_bloc As New List(Of Point)
                ' Exactly nb_task points are taken from the front of the list and removed, so each
                ' point goes into exactly one task.
                nb_used = 0
                While Not nb_used = nb_task
                    pt = list_pts_by_par_ref(0)
                    str_bloc.Add(pt)
                    list_pts_by_par_ref.RemoveAt(0)
                    nb_used += 1
                End While
                taskID += 1
                PARA_Tasks_List.Add(taskID)

                fullpath = Path_Folder_PARA_Tasks + Fich_TASK_Prefix + taskID.ToString + Fich_TASK_Ext
                objWriter = New StreamWriter(fullpath)

                ' Each TASK file holds: task ID, point count, reference count, one reference line,
                ' the point count again, then one tab-separated line per point. Each line carries
                ' a trailing comment field after a tab.
                strout = taskID.ToString + vbTab + "'Task ID"
                objWriter.WriteLine(strout)
                nb = nb_used
                strout = nb.ToString + vbTab + "'Task: total number of points"
                objWriter.WriteLine(strout)
                nb = 1
                strout = nb.ToString + vbTab + "'Task: number of references"
                objWriter.WriteLine(strout)
                Dim ptt As Point
                ' nb is set to 1 just above, so each task file always describes exactly one
                ' reference.
                For loop_ref = 1 To nb
                    x = pt_to_analyse.X
                    y = pt_to_analyse.Y
                    phase = Pix_PhaseID(x, y)

                    ' The three Euler angles come from lo_EBSD's Phi0, Phi1 and Phi2 arrays and
                    ' are written under the names Phi1, Phi, Phi2.
                    Phi1 = lo_EBSD.Phi0(x, y)
                    Phi = lo_EBSD.Phi1(x, y)
                    Phi2 = lo_EBSD.Phi2(x, y)
                    ' The reference line always carries zeros in the W32, W13 and W21 columns,
                    ' unlike the point lines below.
                    w32 = 0
                    w13 = 0
                    w21 = 0

                    strout = x.ToString + vbTab + y.ToString + vbTab + phase.ToString
                    strout = strout + vbTab + Phi1.ToString + vbTab + Phi.ToString + vbTab + Phi2.ToString
                    strout = strout + vbTab + w32.ToString + vbTab + w13.ToString + vbTab + w21.ToString
                    strobs = "'Reference X,Y (start 0) and Phi1, Phi, Phi2, 0, 0, 0 [rad]"
                    objWriter.WriteLine(strout + vbTab + strobs)
                    strobs = "'Number of points, then X, Y, Phi1, Phi, Phi2, W1, W2, W3 in CS1 according to indexing  [rad]"

                    ' nb_task equals nb_used here, because the taking loop above stops only when
                    ' nb_used reaches nb_task.
                    objWriter.WriteLine(nb_task.ToString + vbTab + strobs)
                    For i = 0 To nb_used - 1
                        ptt = str_bloc(i)
                        x = ptt.X

                        ptt = str_bloc(i)
                        y = ptt.Y

                        Phi1 = lo_EBSD.Phi0(x, y)
                        Phi = lo_EBSD.Phi1(x, y)
                        Phi2 = lo_EBSD.Phi2(x, y)
                        ' Each point's W32, W13 and W21 values are read from the index maps
                        ' prepared earlier in this routine.
                        w32 = Map___W32_Index_CS1.lesdonneesdelamap(x, y)
                        w13 = Map___W13_Index_CS1.lesdonneesdelamap(x, y)
                        w21 = Map___W21_Index_CS1.lesdonneesdelamap(x, y)

                        strout = x.ToString + vbTab + y.ToString
                        strout = strout + vbTab + Phi1.ToString + vbTab + Phi.ToString + vbTab + Phi2.ToString
                        strout = strout + vbTab + w32.ToString + vbTab + w13.ToString + vbTab + w21.ToString
                        objWriter.WriteLine(strout)
                    Next
                Next
                ' Each task file is closed before the next task is cut, so one writer is open at a
                ' time.
                objWriter.Close()

            End While
        Next
        ' PARA_Tasks_Nb is the total task count over all references; it is zero when there are no
        ' references or no points.
        PARA_Tasks_Nb = PARA_Tasks_List.Count

        fullpath = Path_Folder_HREMtmp + Fich_PNTS

        ' Any old PNTS file is removed first so that HR_EBSD___Write_PNTS starts from a new file.
        If Directory___Check_if_File_Exist(fullpath) Then
            File.Delete(fullpath)
        End If

        ' The PNTS file receives the grain IDs, references, point lists, total point count and
        ' task count computed above.
        HR_EBSD___Write_PNTS(fullpath, list_of_grains_ID, list_pts_to_analyze, list_of_list_of_points_per_ref, PARA_NbPts_To_Analyze, PARA_Tasks_Nb)


        ' Set only after every task file and the PNTS file have been written.
        err = False

    End Sub

#End Region

End Class
