' Sets up and refreshes the solve tab: the list of phases and each phase's material properties,
' the projection-geometry panel, the computation options and the progress display of a running
' analysis. TAB_Sol___Initialise_GV fills the shared fields (phase names, per-phase material
' arrays, core counts, machine description, progress counters, chart style), and
' TAB_Sol___Update_GUI then copies those fields into the controls through one routine per panel.
' Each panel routine sets EventsOn to False while it changes controls, so handlers that check
' EventsOn, such as the two radio-button click handlers at the end, ignore changes made from code.
' The live-update loop sleeps between passes and reaches labels and chart only through Invoke, so
' it can run away from the UI thread while PARA_IsRunning stays True.
Imports System.Math
Imports System.IO
Imports System.Xml.Serialization
Imports System.Threading
Imports Accord.Math
Imports System.Windows.Forms
Imports System.Drawing


Partial Public Class HR_EBSD
    Inherits Form


#Region "SOLVE - Initialise GUI and variables"
    ''' <summary>
    ''' err starts True and is set to False only as the last step, so when the material list cannot
    ''' be built the early Exit Sub leaves err True for the caller. The same variable is passed on
    ''' to the combo-box refresh, which sets it itself.
    ''' </summary>
    Private Sub TAB_Sol___Initialise_GV(Optional ByRef err As Boolean = True)
        'TAB SOL - INITIALISE GUI AND GLOBAL VARIABLES

        TAB_Sol_Cmp_Framework = "FINITE_ROTATIONS"

        '************* Panel Cmp before DISPLACEMENTS - Initilisation - MATERIAL PROPERTIES ***********************
        Map_NbPhase = lo_EBSD.Nbphase
        TAB_Sol_Material_Current_PhaseID = 1
        ' With no phase in the dataset, the count falls back to 1 so that the phase selector
        ' (minimum 1) and the per-phase arrays still have a valid range.
        If Map_NbPhase = 0 Then
            MsgBox___Fail_OK("Error: There is no phase in your dataset.")
            Map_NbPhase = 1
        End If
        NUD_TAB_Sol_Material_PhaseID.Minimum = 1
        NUD_TAB_Sol_Material_PhaseID.Maximum = Map_NbPhase
        NUD_TAB_Sol_Material_PhaseID.Increment = 1

        'Read pahse names from EBSD
        ReDim TAB_Sol_Material_PhaseNames(Map_NbPhase)
        ' Per-phase arrays are indexed by phase ID from 1. ReDim(Map_NbPhase) gives indices 0 to
        ' Map_NbPhase, and slot 0 is not filled. Phase k reads les_phases(k - 1); with 3 phases
        ' the loop reads les_phases(0) to les_phases(2) into slots 1 to 3.
        For k = 1 To Map_NbPhase
            Dim str As String = lo_EBSD.les_phases(k - 1).Nom
            str = str.Replace(Chr(9), "") 'remove all tab
            ' A name that is empty once tabs are removed gets a generated label, for example
            ' "Unnammed Phase 2" for phase 2.
            If str = "" Then str = "Unnammed Phase " + k.ToString
            TAB_Sol_Material_PhaseNames(k) = str
        Next

        ' These three arrays must be sized before the refresh on the next lines, because that
        ' refresh writes every phase slot from 1 to Map_NbPhase.
        ReDim TAB_Sol_Material_List_Names(Map_NbPhase)
        ReDim TAB_Sol_Material_List_Propert(Map_NbPhase)
        ReDim TAB_Sol_Material_List_Filename_with_Ext(Map_NbPhase)
        ' Fills the material combo box from the material folder and sets err. err stays True when
        ' no usable material file is left after the example file is filtered out.
        TAB_Sol___Update_GUI___Material___Refresh_List_ComboBox(err)  'Refresh CMBox 
        If err Then
            MsgBox___Fail_OK("Error when reading your material files. No correct file found.")
            Exit Sub
        End If

        'Initialise all phases to property of first file of list if exists
        Dim Name As String = CBox_TAB_Sol_Material_Name.Items(0)
        ' Every phase starts with the first material in the combo box. Its file name is resolved
        ' once, the file is read once, and the same name, file name and properties are then stored
        ' for each phase.
        Dim filename As String = Material___Get_Filename_from_Material_Name(Name, True)
        Dim propert As Structure_properties = Material___Read_File(Path_Folder_Material & filename, False)
        For k = 1 To Map_NbPhase
            TAB_Sol_Material_List_Names(k) = Name
            TAB_Sol_Material_List_Filename_with_Ext(k) = filename
            TAB_Sol_Material_List_Propert(k) = propert
        Next

        'Disable all TB_Cijkl textbox 
        TB_Cijkl_00.Enabled = False
        ' The whole 6x6 grid of stiffness boxes is disabled, so the constants can only be
        ' displayed here. Their text comes from the selected material's Cijkl through
        ' TAB_Sol___Update_GUI___Material___TB_Cijkl.
        TB_Cijkl_10.Enabled = False
        TB_Cijkl_20.Enabled = False
        TB_Cijkl_01.Enabled = False
        TB_Cijkl_11.Enabled = False
        TB_Cijkl_21.Enabled = False
        TB_Cijkl_02.Enabled = False
        TB_Cijkl_12.Enabled = False
        TB_Cijkl_22.Enabled = False
        TB_Cijkl_03.Enabled = False
        TB_Cijkl_04.Enabled = False
        TB_Cijkl_05.Enabled = False
        TB_Cijkl_13.Enabled = False
        TB_Cijkl_14.Enabled = False
        TB_Cijkl_15.Enabled = False
        TB_Cijkl_23.Enabled = False
        TB_Cijkl_24.Enabled = False
        TB_Cijkl_25.Enabled = False
        TB_Cijkl_30.Enabled = False
        TB_Cijkl_40.Enabled = False
        TB_Cijkl_50.Enabled = False
        TB_Cijkl_31.Enabled = False
        TB_Cijkl_41.Enabled = False
        TB_Cijkl_51.Enabled = False
        TB_Cijkl_32.Enabled = False
        TB_Cijkl_42.Enabled = False
        TB_Cijkl_52.Enabled = False
        TB_Cijkl_33.Enabled = False
        TB_Cijkl_43.Enabled = False
        TB_Cijkl_53.Enabled = False
        TB_Cijkl_34.Enabled = False
        TB_Cijkl_44.Enabled = False
        TB_Cijkl_54.Enabled = False
        TB_Cijkl_35.Enabled = False
        TB_Cijkl_45.Enabled = False
        TB_Cijkl_55.Enabled = False

        '************************ Panel Computation Options - Initilisation ***********************************
        'Computer Configuration
        TAB_Sol_PC_NbCoresTot = Environment.ProcessorCount
        ' All logical processors are used by default. The panel update later caps the core
        ' selector at this same total.
        TAB_Sol_PC_NbCoresUsed = TAB_Sol_PC_NbCoresTot
        ' Physical memory in bytes is divided by 1024 three times and rounded to one decimal. For
        ' example, 17179869184 bytes gives "RAM 16 Go".
        Dim Ram_Str As String = ("RAM " + (Math.Round((My.Computer.Info.TotalPhysicalMemory / 1024 / 1024 / 1024), 1)).ToString + " Go")
        ' A WMI query on Win32_processor returns one object per processor, and each one's name is
        ' collected. The configuration text built below reads CPUname(0), so it needs at least one
        ' result.
        Dim mos As New Management.ManagementObjectSearcher("Select * from win32_processor")
        Dim CPUname As New List(Of String)
        For Each mj As Management.ManagementObject In mos.Get
            CPUname.Add(mj("Name"))
        Next
        TAB_Sol_PC_Name = Trim(System.Environment.MachineName)
        ' The result looks like "<count> x <CPU name> / <logical cores> Cores / RAM <n> Go". For
        ' example, one processor with 16 logical cores gives "1 x <name> / 16 Cores / RAM 16 Go".
        TAB_Sol_PC_Config = CPUname.Count.ToString + " x " + Trim(CPUname(0).ToString) + " / " + TAB_Sol_PC_NbCoresTot.ToString + " Cores / " + Ram_Str

        'variables that will not be changed manually
        TAB_Adv_Cmp_Randomize = True
        TAB_Adv_Cmp_HideConsole = True
        ' The autosave interval is in minutes. The live-update loop multiplies it by 60 and
        ' compares the result with elapsed seconds. The selector minimum is set to 0.5 minute.
        TAB_Sol_Cmp_AutoSave = 3
        NUD_TAB_Sol_Cmp_AutoSave.Minimum = 0.5
        TAB_Adv_Cmp_MinTaskSize = 40 'number of pixel in each direction for the minimum size a task can run

        'Time of computation
        TAB_Sol_Cmp_Time(0) = 0
        ' The four slots are days, hours, minutes and seconds. While all four are zero, the time
        ' label shows "Computation time: -".
        TAB_Sol_Cmp_Time(1) = 0
        TAB_Sol_Cmp_Time(2) = 0
        TAB_Sol_Cmp_Time(3) = 0

        'Initialise the height of the Panel_TAB_Sol_CmpOptions to hide QUALITY and GUESS
        If TAB_Adv_Authorized = False Then
            Panel_TAB_Sol_CmpOptions.Height = 88 'height when ADVANCED tab has not been activated
        Else
            Panel_TAB_Sol_CmpOptions.Height = 165 'when ADVANCED tab has been activated
        End If

        'Compute Variables
        ReDim PARA_CoreID_IsRunning(TAB_Sol_PC_NbCoresTot)
        ' PARA_CoreID_IsRunning is sized NbCoresTot + 1 so cores can be indexed from 1. The
        ' running-task count in UpdateLbl skips slot 0 for the same reason.
        PARA_IsRunning = False
        PARA_IsAborting = False
        PARA_IsCompleted = False
        PARA_NbPts_To_Analyze = 0
        PARA_PRG_Avrg_Speed = 0
        PARA_PRG_Total_Prct = 0
        PARA_PRG_NbTasksCompleted = 0

        'initialise X axis on chart
        Chart_TAB_Sol_PRG.Series.Clear()
        ' A single bar series draws one bar per task in progress. The Y axis is fixed at 0 to 100
        ' because each bar is a percentage, and X steps by 1 so every bar gets its own label.
        Chart_TAB_Sol_PRG.Series.Add(0)
        Chart_TAB_Sol_PRG.Series(0).ChartType = DataVisualization.Charting.SeriesChartType.Bar
        Chart_TAB_Sol_PRG.Series(0).CustomProperties = "DrawingStyle=Cylinder"
        Chart_TAB_Sol_PRG.Series(0).Color = Color.GreenYellow
        Chart_TAB_Sol_PRG.Series(0).IsValueShownAsLabel = True
        Chart_TAB_Sol_PRG.Series(0).LabelForeColor = Color.GreenYellow
        Chart_TAB_Sol_PRG.ChartAreas(0).AxisX.Interval = 1
        Chart_TAB_Sol_PRG.ChartAreas(0).AxisX.Minimum = 0
        Chart_TAB_Sol_PRG.ChartAreas(0).AxisY.Minimum = 0
        Chart_TAB_Sol_PRG.ChartAreas(0).AxisY.Maximum = 100

        err = False


    End Sub

    ''' <summary>
    ''' Panels are refreshed from the current field values. The computation panel comes last because
    ''' it also repaints the whole tab.
    ''' </summary>
    Private Sub TAB_Sol___Update_GUI()

        TAB_Sol___Update_GUI___Panel_Framework()
        TAB_Sol___Update_GUI___Panel_Probe_Displacement()
        TAB_Sol___Update_GUI___Panel_Material()
        TAB_Sol___Update_GUI___Panel_CmpOptions()
        TAB_Sol___Update_GUI___Computation()

    End Sub

    Private Sub TAB_Sol___Update_GUI___Panel_Framework()

        ' The framework strings must match exactly, including the trailing underscores of
        ' "INFINITESIMAL___". Any other value leaves both radio buttons as they were.
        EventsOn = False
        Select Case TAB_Sol_Cmp_Framework
            Case "FINITE_ROTATIONS"
                RB_TAB_Sol_Cmp_FiniteRot.Checked = True
                RB_TAB_Sol_Cmp_Infinitesimal.Checked = False
            Case "INFINITESIMAL___"
                RB_TAB_Sol_Cmp_FiniteRot.Checked = False
                RB_TAB_Sol_Cmp_Infinitesimal.Checked = True
        End Select
        EventsOn = True

    End Sub

    Private Sub TAB_Sol___Update_GUI___Panel_Probe_Displacement()


        EventsOn = False
        ' Only the sub-panel for the chosen geometry mode is shown. The outer panel height is then
        ' 45 for the header, plus the visible sub-panel's height, plus a margin of 10; a 120-pixel
        ' sub-panel gives 175. In varying mode the load button turns green once a calibration file
        ' is loaded and red until then.
        If TAB_Sol_VaryingProjGeom = True Then
            'radiobuttons
            RB_TAB_Sol_ProjGeo_Fixed.Checked = False
            Pnl_TAB_Sol_FixedGeom.Visible = False
            RB_TAB_Sol_ProjGeo_Varying.Checked = True
            Panel_TAB_Sol_VaryingGeom.Visible = True

            'Checkcalifile
            If TAB_Sol_CaliFile_Loaded = True Then
                '********** Load Cali File if not alreday done - change GUI - Update TAB_Sol_CaliFile variables *******
                'already loaded so update GUI
                Btn_TAB_Sol_LoadCali.BackColor = Color_ATEXgreen
                Btn_TAB_Sol_LoadCali.ForeColor = Color_ATEXdkgray
                If TAB_Sol_CaliFile_Loaded_From_PrevAnalysis = True Then
                    Lbl_TAB_Sol_LoadCali.Text = "File loaded from previsous analysis"
                Else
                    Lbl_TAB_Sol_LoadCali.Text = "File loaded"
                End If
                Lbl_TAB_Sol_LoadCali.ForeColor = Color_ATEXgreen
                Lbl_TAB_Sol_LoadCali.Visible = True
            Else
                'Not loaded yet so update GUI
                Btn_TAB_Sol_LoadCali.BackColor = Color_ATEXred
                Btn_TAB_Sol_LoadCali.ForeColor = Color_ATEXwhite
                Lbl_TAB_Sol_LoadCali.Visible = False
            End If

            'Update height of panel
            Panel_TAB_Sol_ProbeDisp.Height = 45 + Panel_TAB_Sol_VaryingGeom.Height + 10
        Else
            'radiobuttons
            RB_TAB_Sol_ProjGeo_Varying.Checked = False
            Panel_TAB_Sol_VaryingGeom.Visible = False
            RB_TAB_Sol_ProjGeo_Fixed.Checked = True
            Pnl_TAB_Sol_FixedGeom.Visible = True

            'Update height of panel
            Panel_TAB_Sol_ProbeDisp.Height = 45 + Pnl_TAB_Sol_FixedGeom.Height + 10


        End If


        EventsOn = True


    End Sub

    Private Sub TAB_Sol___Update_GUI___Panel_Material()

        EventsOn = False
        ' The traction-free check box drives whether the material options panel can be used.
        If TAB_Sol_Material_TractionFree Then
            CB_TAB_Sol_Material_TractionFree.Checked = True
            Panel_TAB_Sol_Material_Opt.Enabled = True
        Else
            CB_TAB_Sol_Material_TractionFree.Checked = False
            Panel_TAB_Sol_Material_Opt.Enabled = False
        End If
        ' The current phase ID indexes the 1-based per-phase arrays. It has to stay within 1 to
        ' Map_NbPhase, which is also the selector's range.
        NUD_TAB_Sol_Material_PhaseID.Value = TAB_Sol_Material_Current_PhaseID
        Lbl_TAB_Sol_Material_PhaseName.Text = TAB_Sol_Material_PhaseNames(TAB_Sol_Material_Current_PhaseID)
        CBox_TAB_Sol_Material_Name.SelectedItem = TAB_Sol_Material_List_Names(TAB_Sol_Material_Current_PhaseID)
        ' The Cijkl routine sets EventsOn back to True on return, so any line placed after this
        ' call would already run with events on.
        TAB_Sol___Update_GUI___Material___TB_Cijkl(TAB_Sol_Material_List_Propert(TAB_Sol_Material_Current_PhaseID).Cijkl)
        EventsOn = True

    End Sub

    ''' <summary>
    ''' err stays True unless at least one material name remains. In that case the combo box is left
    ''' empty and the per-phase arrays are not touched.
    ''' </summary>
    Private Sub TAB_Sol___Update_GUI___Material___Refresh_List_ComboBox(ByRef err As Boolean)
        err = True
        Dim list = Material___Get_List(Path_Folder_Material)
        Dim NbMat = list.Length
        'remove Fichier exemple
        Dim FichExp = "0000_MATERIAL_FILE_EXAMPLE"
        Dim k0 As Integer = -1
        If list.Contains(FichExp) Then
            For k = 0 To NbMat - 1
                If list(k) <> FichExp Then
                    k0 += 1
                    list(k0) = list(k)
                End If
            Next
            NbMat -= 1
            ReDim Preserve list(NbMat - 1)
        End If

        'update ComboBox
        CBox_TAB_Sol_Material_Name.Items.Clear()
        If NbMat > 0 Then
            For k = 0 To NbMat - 1
                CBox_TAB_Sol_Material_Name.Items.Add(list(k))
            Next
            'Update variable properties
            Dim Name As String = CBox_TAB_Sol_Material_Name.Items(0)
            ' Every phase is reset to the first listed material, so a refresh replaces any
            ' material chosen earlier for a phase.
            For k = 1 To Map_NbPhase
                TAB_Sol_Material_List_Names(k) = Name
                TAB_Sol_Material_List_Filename_with_Ext(k) = Material___Get_Filename_from_Material_Name(Name, True)
                TAB_Sol_Material_List_Propert(k) = Material___Read_File(Path_Folder_Material & TAB_Sol_Material_List_Filename_with_Ext(k), False)
            Next
            err = False
        End If

    End Sub

    ''' <summary>
    ''' Cijkl(i, j) is shown in box TB_Cijkl_ij, so the array must be at least 6x6. Each Single is
    ''' turned into text by implicit conversion. EventsOn is False while writing and is set to True
    ''' again at the end.
    ''' </summary>
    Private Sub TAB_Sol___Update_GUI___Material___TB_Cijkl(Cijkl As Single(,))
        EventsOn = False
        TB_Cijkl_00.Text = Cijkl(0, 0)
        TB_Cijkl_10.Text = Cijkl(1, 0)
        TB_Cijkl_20.Text = Cijkl(2, 0)
        TB_Cijkl_01.Text = Cijkl(0, 1)
        TB_Cijkl_11.Text = Cijkl(1, 1)
        TB_Cijkl_21.Text = Cijkl(2, 1)
        TB_Cijkl_02.Text = Cijkl(0, 2)
        TB_Cijkl_12.Text = Cijkl(1, 2)
        TB_Cijkl_22.Text = Cijkl(2, 2)
        TB_Cijkl_03.Text = Cijkl(0, 3)
        TB_Cijkl_04.Text = Cijkl(0, 4)
        TB_Cijkl_05.Text = Cijkl(0, 5)
        TB_Cijkl_13.Text = Cijkl(1, 3)
        TB_Cijkl_14.Text = Cijkl(1, 4)
        TB_Cijkl_15.Text = Cijkl(1, 5)
        TB_Cijkl_23.Text = Cijkl(2, 3)
        TB_Cijkl_24.Text = Cijkl(2, 4)
        TB_Cijkl_25.Text = Cijkl(2, 5)
        TB_Cijkl_30.Text = Cijkl(3, 0)
        TB_Cijkl_40.Text = Cijkl(4, 0)
        TB_Cijkl_50.Text = Cijkl(5, 0)
        TB_Cijkl_31.Text = Cijkl(3, 1)
        TB_Cijkl_41.Text = Cijkl(4, 1)
        TB_Cijkl_51.Text = Cijkl(5, 1)
        TB_Cijkl_32.Text = Cijkl(3, 2)
        TB_Cijkl_42.Text = Cijkl(4, 2)
        TB_Cijkl_52.Text = Cijkl(5, 2)
        TB_Cijkl_33.Text = Cijkl(3, 3)
        TB_Cijkl_43.Text = Cijkl(4, 3)
        TB_Cijkl_53.Text = Cijkl(5, 3)
        TB_Cijkl_34.Text = Cijkl(3, 4)
        TB_Cijkl_44.Text = Cijkl(4, 4)
        TB_Cijkl_54.Text = Cijkl(5, 4)
        TB_Cijkl_35.Text = Cijkl(3, 5)
        TB_Cijkl_45.Text = Cijkl(4, 5)
        TB_Cijkl_55.Text = Cijkl(5, 5)
        EventsOn = True
    End Sub

    ''' <summary>
    ''' Minimum and Maximum are set before Value because NumericUpDown throws when Value is outside
    ''' its range. For the same reason, TAB_Sol_Cmp_AutoSave must be at least the 0.5 minimum.
    ''' </summary>
    Private Sub TAB_Sol___Update_GUI___Panel_CmpOptions()

        EventsOn = False
        'Update Number of Core GUI
        NUD_TAB_Sol_Cmp_NbCoresUsed.Minimum = 1
        NUD_TAB_Sol_Cmp_NbCoresUsed.Maximum = TAB_Sol_PC_NbCoresTot
        NUD_TAB_Sol_Cmp_NbCoresUsed.Value = TAB_Sol_PC_NbCoresUsed
        Lbl_TAB_Sol_NbCoreTot.Text = "(Maximum:  " + TAB_Sol_PC_NbCoresTot.ToString + ")"

        'Update Autosave GUI 
        NUD_TAB_Sol_Cmp_AutoSave.Value = TAB_Sol_Cmp_AutoSave

        'Update TAB ADV only
        NUD_TAB_Adv_Cmp_MinTaskSize.Value = TAB_Adv_Cmp_MinTaskSize
        If TAB_Adv_Cmp_Randomize Then
            CB_TAB_Adv_Cmp_Randomize.Checked = True
        Else
            CB_TAB_Adv_Cmp_Randomize.Checked = False
        End If
        If TAB_Adv_Cmp_HideConsole Then
            CB_TAB_Adv_Cmp_HideConsole.Checked = True
        Else
            CB_TAB_Adv_Cmp_HideConsole.Checked = False
        End If

        EventsOn = True
    End Sub

    Private Sub TAB_Sol___Update_GUI___Computation()


        Lbl_TAB_Sol_PC_Name.Text = "PC Name: " + TAB_Sol_PC_Name
        Lbl_TAB_Sol_PC_Config.Text = TAB_Sol_PC_Config

        ' The buttons take one of three states: running (Abort and Refresh on, Start off),
        ' completed (Start off and green), or idle (Start on and blue).
        If PARA_IsRunning Then
            Btn_TAB_Sol_Cmp_Abort.Enabled = True
            Btn_TAB_Sol_Cmp_Abort.BackColor = Color_ATEXred
            Btn_TAB_Sol_Cmp_Refresh.Enabled = True
            Btn_TAB_Sol_Cmp_Start.Enabled = False
            Btn_TAB_Sol_Cmp_Start.Text = "Analysis Running"
            Btn_TAB_Sol_Cmp_Start.BackColor = Color_ATEXgreen
        Else
            Btn_TAB_Sol_Cmp_Abort.Enabled = False
            Btn_TAB_Sol_Cmp_Abort.BackColor = Color_ATEXblue
            Btn_TAB_Sol_Cmp_Refresh.Enabled = False
            If PARA_IsCompleted Then
                Btn_TAB_Sol_Cmp_Start.Enabled = False
                Btn_TAB_Sol_Cmp_Start.Text = "Analysis Completed"
                Btn_TAB_Sol_Cmp_Start.BackColor = Color_ATEXgreen
                Btn_TAB_Sol_Cmp_Start.ForeColor = Color_ATEXdkgray
            Else
                Btn_TAB_Sol_Cmp_Start.Enabled = True
                Btn_TAB_Sol_Cmp_Start.Text = "Start Analysis"
                Btn_TAB_Sol_Cmp_Start.BackColor = Color_ATEXblue
                Btn_TAB_Sol_Cmp_Start.ForeColor = Color_ATEXwhite
            End If
        End If

        TAB_Sol___Update_GUI___Computation___UpdateLbl()
        TAB_Sol___Update_GUI___Computation___Update_Chart()


        TAB_Sol.Refresh()

    End Sub

    ''' <summary>
    ''' The time slots are read from the stopwatch only while it runs. After it stops, the last
    ''' stored values are still shown. The leading zero units are dropped, so 0 d 1 h 0 min 7 s
    ''' shows "1 h 0 min 7 s".
    ''' </summary>
    Private Sub TAB_Sol___Update_GUI___Computation___UpdateLbl()
        'update label number of task running and completed'

        If PARA_Watch.IsRunning = True Then
            Dim ts = PARA_Watch.Elapsed
            TAB_Sol_Cmp_Time(0) = ts.Days
            TAB_Sol_Cmp_Time(1) = ts.Hours
            TAB_Sol_Cmp_Time(2) = ts.Minutes
            TAB_Sol_Cmp_Time(3) = ts.Seconds
        End If

        Dim Str_Time As String
        If TAB_Sol_Cmp_Time(0) = 0 And TAB_Sol_Cmp_Time(1) = 0 And TAB_Sol_Cmp_Time(2) = 0 And TAB_Sol_Cmp_Time(3) = 0 Then
            Str_Time = "Computation time: -"
        Else
            If TAB_Sol_Cmp_Time(0) > 0 Then
                Str_Time = "Computation Time: " + TAB_Sol_Cmp_Time(0).ToString + " d " + TAB_Sol_Cmp_Time(1).ToString + " h " + TAB_Sol_Cmp_Time(2).ToString + " min " + TAB_Sol_Cmp_Time(3).ToString + " s"
            ElseIf TAB_Sol_Cmp_Time(1) > 0 Then
                Str_Time = "Computation Time: " + TAB_Sol_Cmp_Time(1).ToString + " h " + TAB_Sol_Cmp_Time(2).ToString + " min " + TAB_Sol_Cmp_Time(3).ToString + " s"
            ElseIf TAB_Sol_Cmp_Time(2) > 0 Then
                Str_Time = "Computation Time: " + TAB_Sol_Cmp_Time(2).ToString + " min " + TAB_Sol_Cmp_Time(3).ToString + " s"
            Else
                Str_Time = "Computation Time: " + TAB_Sol_Cmp_Time(3).ToString + " s"
            End If
        End If

        'how many tasks are still running? 
        Dim NbCoreUsed As Integer = 0
        ' Counts the cores flagged as running, starting at slot 1 to match how the array was
        ' sized.
        For k = 1 To PARA_CoreID_IsRunning.Length - 1
            If PARA_CoreID_IsRunning(k) Then NbCoreUsed += 1
        Next
        Dim Str_Running As String = "Tasks Running: " + NbCoreUsed.ToString
        Dim Str_Completed As String = "Tasks Completed: " + PARA_PRG_NbTasksCompleted.ToString + " / " + PARA_Tasks_Nb.ToString
        ' Each label is written through Invoke, so this routine can be called from the live-update
        ' loop as well as from the UI thread.
        Lbl_TAB_Sol_Cmp_Time.Invoke(Sub() Lbl_TAB_Sol_Cmp_Time.Text = Str_Time)
        Lbl_Tab_Sol_Cmp_NbTaskRunning.Invoke(Sub() Lbl_Tab_Sol_Cmp_NbTaskRunning.Text = Str_Running)
        Lbl_Tab_Sol_Cmp_NbTasksCompleted.Invoke(Sub() Lbl_Tab_Sol_Cmp_NbTasksCompleted.Text = Str_Completed)
        Lbl_Tab_Sol_Cmp_Progress.Invoke(Sub()
                                            Lbl_Tab_Sol_Cmp_Progress.Text = "Progress " + Math.Round(PARA_PRG_Total_Prct, 1).ToString + "%"
                                            Lbl_Tab_Sol_Cmp_Progress.Refresh()
                                        End Sub)

    End Sub

    ''' <summary>
    ''' WaitTime is the autosave interval in seconds, so 3 minutes gives 180. TimeWait1 is the pause
    ''' of each pass in milliseconds (900). The loop runs until PARA_IsRunning becomes False.
    ''' </summary>
    Private Sub TAB_Sol___Update_GUI___Computation___LiveUpdate()

        'constantly update progress in progress bar
        Dim WaitTime As Integer = TAB_Sol_Cmp_AutoSave * 60
        Dim TimeWait1 As Single = 15 * 60
        Dim cpt As Integer = 0
        While PARA_IsRunning
            Thread.Sleep(TimeWait1) 'wait time to update process on GUI in ms
            Select Case ANAL_Code_Analysis
                Case "ANALYSIS__"
                    ' Elapsed seconds minus 20, divided by WaitTime and floored, is the number of
                    ' update points reached; cpt counts the ones already done. With 180 s, a first
                    ' update happens once 200 s have elapsed and the next at 380 s. Because cpt
                    ' grows by one per pass, a jump of several points is caught up one pass at a
                    ' time. The time slots read here are refreshed by UpdateLbl at the end of each
                    ' pass.
                    Dim Time = TAB_Sol_Cmp_Time(0) * 24 * 3600 + TAB_Sol_Cmp_Time(1) * 3600 + TAB_Sol_Cmp_Time(2) * 60 + TAB_Sol_Cmp_Time(3) - 20
                    Dim k As Double = Floor(Time / WaitTime)
                    If k > cpt Then
                        cpt += 1
                        PARA_PRG_UpdateNeeded = True
                    End If
                Case "RECOMPUTE_"
                    'No time constrains because recomputation is just few minutes
                    PARA_PRG_UpdateNeeded = True
            End Select
            ' In the order used here, the total progress is recomputed, the time slots are written
            ' to the time file in the temporary folder, and the chart is redrawn, before the flag
            ' is cleared. For modes other than the two cases above, this runs only if the flag was
            ' already set elsewhere.
            If PARA_PRG_UpdateNeeded Then
                Dim g As Boolean
                Computation___Update_Progress_GV(g) 'udpate total progress of tasks
                HR_EBSD___Write_TIME(Path_Folder_HREMtmp & Fich_TIME, TAB_Sol_Cmp_Time)
                TAB_Sol___Update_GUI___Computation___Update_Chart()
                PARA_PRG_UpdateNeeded = False
            End If
            TAB_Sol___Update_GUI___Computation___UpdateLbl()

        End While


    End Sub


    ''' <summary>
    ''' The X-axis maximum is the number of cores used plus 2. The label font is 10 points at most
    ''' and shrinks with chart height: a height of 60 with 8 cores gives 60 / 10 = 6. The inner
    ''' Invoke is issued from the UI thread, where it runs at once.
    ''' </summary>
    Private Sub TAB_Sol___Update_GUI___Computation___Update_Chart()

        'Update Bar Graph
        If PARA_IsRunning Then
            Chart_TAB_Sol_PRG.Invoke(Sub()
                                         Chart_TAB_Sol_PRG.Series(0).Points.Clear()
                                         Chart_TAB_Sol_PRG.Invoke(Sub()
                                                                      Chart_TAB_Sol_PRG.ChartAreas(0).AxisX.Maximum = TAB_Sol_PC_NbCoresUsed + 2
                                                                  End Sub)

                                         Dim sy As Single = Min(10, Chart_TAB_Sol_PRG.Height / (TAB_Sol_PC_NbCoresUsed + 2))
                                         Chart_TAB_Sol_PRG.Series(0).Font = New Font("Arial", sy, FontStyle.Bold)
                                     End Sub)

            Dim k0 As Integer = -1 'variable in order to read the progress of all task running
            Dim Progress As Single

            For k = 1 To PARA_Tasks_Nb 'PARA_PRG_AllTasks_Prct.Length will give the completed tasks as well (100%)
                ' Only tasks strictly between 0 and 100 percent get a bar, and bars are numbered
                ' in the order they are found, not by task index. With percentages 100, 40, 0 and
                ' 75, the bars are "Task 0" at 40 and "Task 1" at 75. PARA_PRG_AllTasks_Prct needs
                ' slots 1 to PARA_Tasks_Nb.
                If PARA_PRG_AllTasks_Prct(k) > 0 AndAlso PARA_PRG_AllTasks_Prct(k) < 100 Then ' no need of completed or not started tasks, no info for the user
                    k0 += 1
                    Progress = PARA_PRG_AllTasks_Prct(k)
                    Chart_TAB_Sol_PRG.Invoke(Sub()
                                                 Chart_TAB_Sol_PRG.Series(0).Points.AddXY("Task " + k0.ToString, Progress)
                                             End Sub)
                End If
            Next k


        Else
            ' When no analysis is running, all bars are removed.
            Chart_TAB_Sol_PRG.Invoke(Sub()
                                         Chart_TAB_Sol_PRG.Series(0).Points.Clear()
                                     End Sub)
        End If
    End Sub

#End Region


    ''' <summary>
    ''' Clicks are ignored while EventsOn is False. Otherwise the chosen mode is stored, and the
    ''' panel is rebuilt to show the matching sub-panel and height.
    ''' </summary>
    Private Sub RB_TAB_Sol_ProjGeo_Varying_Click(sender As Object, e As EventArgs) Handles RB_TAB_Sol_ProjGeo_Varying.Click
        If EventsOn = True Then
            If RB_TAB_Sol_ProjGeo_Varying.Checked = True Then
                TAB_Sol_VaryingProjGeom = True
                TAB_Sol___Update_GUI___Panel_Probe_Displacement()
            End If
        End If
    End Sub

    ''' <summary>
    ''' This mirrors the varying-geometry handler, storing fixed mode before the panel is rebuilt.
    ''' </summary>
    Private Sub RB_TAB_Sol_ProjGeo_Fixed_Click(sender As Object, e As EventArgs) Handles RB_TAB_Sol_ProjGeo_Fixed.Click
        If EventsOn = True Then
            If RB_TAB_Sol_ProjGeo_Fixed.Checked = True Then
                TAB_Sol_VaryingProjGeom = False

                TAB_Sol___Update_GUI___Panel_Probe_Displacement()
            End If
        End If
    End Sub
End Class
