' Drives the home screen and the step-by-step tab navigation of the form. Back and Next controls
' move between the Pattern, DIC, Map, Sol and Res tabs. A tab page that has been removed is
' inserted again, and each tab is refreshed before it is shown. Each home button picks a fixed
' 15-character mode string and passes it to HR_EBSD___Initialise_GV, then rebuilds the tab strip
' for that mode, or resets the form through BraveVo_HREBSD_Reset when initialisation reports
' failure. The shared EventsOn flag gates the handlers: long actions clear it while they run and
' set it back at the end. Resuming an analysis also restarts one computation process per used
' core, together with a live-update thread.
Imports TORVATRO.Public_Functions
Imports System.Math
Imports System.IO
Imports System.Threading
Imports System.Runtime.InteropServices
Imports TORVATRO.GV_EBSD
Imports TORVATRO.GV_Paths
Imports TORVATRO.Computation
Imports TORVATRO.Computation___HREBSD
Imports TORVATRO.HR_EBSD___PC
Imports TORVATRO.HR_EBSD___PC_Mult
Imports TORVATRO.HR_EBSD___Map
Imports TORVATRO.HR_EBSD___Precision
Imports TORVATRO.HR_EBSD___E_Strain
Imports TORVATRO.HR_EBSD___Grav
Imports TORVATRO.HR_EBSD___Integration
Imports TORVATRO.HR_EBSD___Fit_Grains
Imports TORVATRO.HR_EBSD___Fit_Particules
Imports TORVATRO.HR_EBSD___Slip_Lines
Imports TORVATRO.HR_EBSD___Export
Imports TORVATRO.ModulepublicDeclarations
Imports TORVATRO.MOD_File_and_Directory
Imports TORVATRO.MOD_Interface
Imports TORVATRO.MOD_Maths
Imports TORVATRO.MOD_MTEX

Partial Public Class HR_EBSD
    Inherits System.Windows.Forms.Form

    'PARA parameters

#Region "NextPrevBack"
    ''' <summary>
    ''' Moves from the Pattern tab to the DIC tab, and serves the label, panel and icon of the
    ''' composite Next button. When DIC is not in the tab strip it is inserted at Min(3, TabCount),
    ''' because TabPages.Insert throws for an index above the page count. With Home, Config and
    ''' Pattern present (count 3) DIC lands at 3. With only two pages it is appended at 2 instead of
    ''' failing. The tab is refreshed after selection in both branches.
    ''' </summary>
    Private Sub TAB_Pattern_NextPnl_Click(sender As Object, e As EventArgs) Handles TAB_Pattern_NextLbl.Click, TAB_Pattern_NextPnl.Click, TAB_Pattern_NextIcon.Click
        ' EventsOn is False while another handler is rebuilding the form, so skipping here keeps a
        ' click during that work from changing tabs mid-update.
        If EventsOn = True Then
            If Tab_Control_HR_EBSD.Contains(TAB_DIC) = True Then
                Tab_Control_HR_EBSD.SelectTab(TAB_DIC)
                TAB_DIC___Update_GUI()
            Else
                Tab_Control_HR_EBSD.TabPages.Insert(Min(3, Tab_Control_HR_EBSD.TabCount), TAB_DIC)
                Tab_Control_HR_EBSD.SelectTab(TAB_DIC)
                TAB_DIC___Update_GUI()
            End If
            ' Runs after every tab change so the visible navigation buttons match the new tab set;
            ' every Back/Next handler below ends the same way.
            affiche_les_bons_boutons()
        End If
    End Sub

    ''' <summary>
    ''' Back from DIC to Pattern. Pattern is re-inserted at Min(2, TabCount), after Home and Config
    ''' when both exist, and is refreshed with the "ALL" argument.
    ''' </summary>
    Private Sub TAB_DIC_BackPnl_Click(sender As Object, e As EventArgs) Handles TAB_DIC_BackLbl.Click, TAB_DIC_BackPnl.Click, TAB_DIC_BackIcon.Click
        If EventsOn = True Then
            If Tab_Control_HR_EBSD.Contains(TAB_Pattern) = True Then
                Tab_Control_HR_EBSD.SelectTab(TAB_Pattern)
                TAB_Pattern___Update_GUI("ALL")
            Else
                Tab_Control_HR_EBSD.TabPages.Insert(Min(2, Tab_Control_HR_EBSD.TabCount), TAB_Pattern)
                Tab_Control_HR_EBSD.SelectTab(TAB_Pattern)
                TAB_Pattern___Update_GUI("ALL")
            End If
            affiche_les_bons_boutons()
        End If
    End Sub

    ''' <summary>
    ''' Next from DIC to Map, inserting Map at Min(4, TabCount) when it is absent.
    ''' </summary>
    Private Sub TAB_DIC_NextPnl_Click(sender As Object, e As EventArgs) Handles TAB_DIC_NextLbl.Click, TAB_DIC_NextPnl.Click, TAB_DIC_NextIcon.Click
        If EventsOn = True Then
            If Tab_Control_HR_EBSD.Contains(TAB_Map) = True Then
                Tab_Control_HR_EBSD.SelectTab(TAB_Map)
                TAB_Map___Update_GUI()
            Else
                Tab_Control_HR_EBSD.TabPages.Insert(Min(4, Tab_Control_HR_EBSD.TabCount), TAB_Map)
                Tab_Control_HR_EBSD.SelectTab(TAB_Map)
                TAB_Map___Update_GUI()
            End If
            affiche_les_bons_boutons()
        End If
    End Sub
    ''' <summary>
    ''' Back from Map to DIC. This uses the same index rule as the Pattern Next handler, so DIC
    ''' targets position 3 whichever way it is re-added.
    ''' </summary>
    Private Sub TAB_Map_BackPnl_Click(sender As Object, e As EventArgs) Handles TAB_Map_BackLbl.Click, TAB_Map_BackPnl.Click, TAB_Map_BackIcon.Click
        If EventsOn = True Then
            If Tab_Control_HR_EBSD.Contains(TAB_DIC) = True Then
                Tab_Control_HR_EBSD.SelectTab(TAB_DIC)
                TAB_DIC___Update_GUI()
            Else
                Tab_Control_HR_EBSD.TabPages.Insert(Min(3, Tab_Control_HR_EBSD.TabCount), TAB_DIC)
                Tab_Control_HR_EBSD.SelectTab(TAB_DIC)
                TAB_DIC___Update_GUI()
            End If
            affiche_les_bons_boutons()
        End If
    End Sub

    ''' <summary>
    ''' Next from Map to Sol, inserting Sol at Min(5, TabCount) when it is absent.
    ''' </summary>
    Private Sub TAB_Map_NextPnl_Click(sender As Object, e As EventArgs) Handles TAB_Map_NextLbl.Click, TAB_Map_NextPnl.Click, TAB_Map_NextIcon.Click
        If EventsOn = True Then
            If Tab_Control_HR_EBSD.Contains(TAB_Sol) = True Then
                Tab_Control_HR_EBSD.SelectTab(TAB_Sol)
                TAB_Sol___Update_GUI()
            Else
                Tab_Control_HR_EBSD.TabPages.Insert(Min(5, Tab_Control_HR_EBSD.TabCount), TAB_Sol)
                Tab_Control_HR_EBSD.SelectTab(TAB_Sol)
                TAB_Sol___Update_GUI()
            End If
            affiche_les_bons_boutons()
        End If
    End Sub

    ''' <summary>
    ''' Back from Sol to Map; Map targets index 4, as in the DIC Next handler.
    ''' </summary>
    Private Sub TAB_Sol_BackPnl_Click(sender As Object, e As EventArgs) Handles TAB_Sol_BackPnl.Click, TAB_Sol_BackLbl.Click, TAB_Sol_BackIcon.Click
        If EventsOn = True Then
            If Tab_Control_HR_EBSD.Contains(TAB_Map) = True Then
                Tab_Control_HR_EBSD.SelectTab(TAB_Map)
                TAB_Map___Update_GUI()
            Else
                Tab_Control_HR_EBSD.TabPages.Insert(Min(4, Tab_Control_HR_EBSD.TabCount), TAB_Map)
                Tab_Control_HR_EBSD.SelectTab(TAB_Map)
                TAB_Map___Update_GUI()
            End If
            affiche_les_bons_boutons()
        End If
    End Sub
    ''' <summary>
    ''' Next from Sol to Res, inserting Res at Min(6, TabCount). The home buttons set
    ''' TAB_Sol_NextPnl.Enabled to False for new, previous-based, recomputed and resumed analyses,
    ''' and to True only after loading results.
    ''' </summary>
    Private Sub TAB_Sol_NextPnl_Click(sender As Object, e As EventArgs) Handles TAB_Sol_NextPnl.Click, TAB_Sol_NextLbl.Click, TAB_Sol_NextIcon.Click
        If EventsOn = True Then
            If Tab_Control_HR_EBSD.Contains(TAB_Res) = True Then
                Tab_Control_HR_EBSD.SelectTab(TAB_Res)
                TAB_Res___Update_GUI()
            Else
                Tab_Control_HR_EBSD.TabPages.Insert(Min(6, Tab_Control_HR_EBSD.TabCount), TAB_Res)
                Tab_Control_HR_EBSD.SelectTab(TAB_Res)
                TAB_Res___Update_GUI()
            End If
            affiche_les_bons_boutons()
        End If

    End Sub

#End Region
#Region "TAB_HOME"



    Private Sub TAB_Home___Initialise_GV()
    End Sub

    Private Sub TAB_Home___Update_GUI()
        ' Forces an immediate repaint of the home page rather than waiting for the message loop.
        TAB_Home.Update()
    End Sub

    ''' <summary>
    ''' Entering a home button swaps it to green on dark gray and shows a one-line description under
    ''' the buttons. The matching MouseLeave handler restores the blue and white colours and hides
    ''' the label. Only one description label exists, so its text reflects the last button entered.
    ''' </summary>
    Private Sub Btn_Home_NewAnalysis_MouseEnter(sender As Object, e As EventArgs) Handles Btn_Home_NewAnalysis.MouseEnter
        Btn_Home_NewAnalysis.BackColor = Color_ATEXgreen : Btn_Home_NewAnalysis.ForeColor = Color_ATEXdkgray
        Lbl_Home_ButtonDescription.Text = "Interface loaded with default settings." : Lbl_Home_ButtonDescription.ForeColor = Color_ATEXgreen : Lbl_Home_ButtonDescription.Visible = True
    End Sub

    Private Sub Btn_Home_AnalysisOnPrev_MouseEnter(sender As Object, e As EventArgs) Handles Btn_Home_AnalysisOnPrev.MouseEnter
        Btn_Home_AnalysisOnPrev.BackColor = Color_ATEXgreen : Btn_Home_AnalysisOnPrev.ForeColor = Color_ATEXdkgray
        Lbl_Home_ButtonDescription.Text = "Interface initialised from the settings of an existing analysis." : Lbl_Home_ButtonDescription.ForeColor = Color_ATEXgreen : Lbl_Home_ButtonDescription.Visible = True
    End Sub

    Private Sub Btn_Home_SolRecmp_MouseEnter(sender As Object, e As EventArgs) Handles Btn_Home_SolRecmp.MouseEnter
        Btn_Home_SolRecmp.BackColor = Color_ATEXgreen : Btn_Home_SolRecmp.ForeColor = Color_ATEXdkgray
        Lbl_Home_ButtonDescription.Text = "Solution recomputed given an new projection geometry or material." : Lbl_Home_ButtonDescription.ForeColor = Color_ATEXgreen : Lbl_Home_ButtonDescription.Visible = True
    End Sub

    Private Sub Btn_Home_LoadResults_MouseEnter(sender As Object, e As EventArgs) Handles Btn_Home_LoadResults.MouseEnter
        Btn_Home_LoadResults.BackColor = Color_ATEXgreen : Btn_Home_LoadResults.ForeColor = Color_ATEXdkgray
        Lbl_Home_ButtonDescription.Text = "Load results for data display and post-processing." : Lbl_Home_ButtonDescription.ForeColor = Color_ATEXgreen : Lbl_Home_ButtonDescription.Visible = True
    End Sub

    Private Sub Btn_Home_Reindexing_MouseEnter(sender As Object, e As EventArgs) Handles Btn_Home_Reindexing.MouseEnter
        Btn_Home_Reindexing.BackColor = Color_ATEXgreen : Btn_Home_Reindexing.ForeColor = Color_ATEXdkgray
        Lbl_Home_ButtonDescription.Text = "Map re-indexed knowing the orientation of the reference and lattice relative rotations measured by DIC." : Lbl_Home_ButtonDescription.ForeColor = Color_ATEXgreen : Lbl_Home_ButtonDescription.Visible = True
    End Sub

    Private Sub Btn_Home_Tutorial_MouseEnter(sender As Object, e As EventArgs) Handles Btn_Home_Tutorial.MouseEnter
        Btn_Home_Tutorial.BackColor = Color_ATEXgreen : Btn_Home_Tutorial.ForeColor = Color_ATEXdkgray
        Lbl_Home_ButtonDescription.Text = "Access to help and tutorial. [On-line]" : Lbl_Home_ButtonDescription.ForeColor = Color_ATEXgreen : Lbl_Home_ButtonDescription.Visible = True
    End Sub

    Private Sub Btn_Home_AboutThisModule_MouseEnter(sender As Object, e As EventArgs) Handles Btn_Home_AboutThisModule.MouseEnter
        Btn_Home_AboutThisModule.BackColor = Color_ATEXgreen : Btn_Home_AboutThisModule.ForeColor = Color_ATEXdkgray
        Lbl_Home_ButtonDescription.Text = "Access to related publications. [On-line]" : Lbl_Home_ButtonDescription.ForeColor = Color_ATEXgreen : Lbl_Home_ButtonDescription.Visible = True
    End Sub

    ''' <summary>
    ''' Resume is highlighted in red, in both button and text, to go with its warning not to start a
    ''' new analysis first. Its MouseLeave still restores the same blue as the other buttons.
    ''' </summary>
    Private Sub Btn_Home_ResumeCmp_MouseEnter(sender As Object, e As EventArgs) Handles Btn_Home_ResumeCmp.MouseEnter
        Btn_Home_ResumeCmp.BackColor = Color_ATEXred : Btn_Home_ResumeCmp.ForeColor = Color_ATEXwhite
        Lbl_Home_ButtonDescription.Text = "Try to restart the analysis from the last autosave in case computer was shutdown for instance." + vbNewLine + "Do not start any new analysis before doing this." : Lbl_Home_ButtonDescription.ForeColor = Color_ATEXred : Lbl_Home_ButtonDescription.Visible = True
    End Sub

    Private Sub Btn_Home_NewAnalysis_MouseLeave(sender As Object, e As EventArgs) Handles Btn_Home_NewAnalysis.MouseLeave
        Btn_Home_NewAnalysis.BackColor = Color_ATEXblue : Btn_Home_NewAnalysis.ForeColor = Color_ATEXwhite
        Lbl_Home_ButtonDescription.Visible = False
    End Sub

    Private Sub Btn_Home_AnalysisOnPrev_MouseLeave(sender As Object, e As EventArgs) Handles Btn_Home_AnalysisOnPrev.MouseLeave
        Btn_Home_AnalysisOnPrev.BackColor = Color_ATEXblue : Btn_Home_AnalysisOnPrev.ForeColor = Color_ATEXwhite
        Lbl_Home_ButtonDescription.Visible = False
    End Sub

    Private Sub Btn_Home_SolRecmp_MouseLeave(sender As Object, e As EventArgs) Handles Btn_Home_SolRecmp.MouseLeave
        Btn_Home_SolRecmp.BackColor = Color_ATEXblue : Btn_Home_SolRecmp.ForeColor = Color_ATEXwhite
        Lbl_Home_ButtonDescription.Visible = False
    End Sub

    Private Sub Btn_Home_LoadResults_MouseLeave(sender As Object, e As EventArgs) Handles Btn_Home_LoadResults.MouseLeave
        Btn_Home_LoadResults.BackColor = Color_ATEXblue : Btn_Home_LoadResults.ForeColor = Color_ATEXwhite
        Lbl_Home_ButtonDescription.Visible = False
    End Sub

    Private Sub Btn_Home_Reindexing_MouseLeave(sender As Object, e As EventArgs) Handles Btn_Home_Reindexing.MouseLeave
        Btn_Home_Reindexing.BackColor = Color_ATEXblue : Btn_Home_Reindexing.ForeColor = Color_ATEXwhite
        Lbl_Home_ButtonDescription.Visible = False
    End Sub

    Private Sub Btn_Home_Tutorial_MouseLeave(sender As Object, e As EventArgs) Handles Btn_Home_Tutorial.MouseLeave
        Btn_Home_Tutorial.BackColor = Color_ATEXblue : Btn_Home_Tutorial.ForeColor = Color_ATEXwhite
        Lbl_Home_ButtonDescription.Visible = False
    End Sub

    Private Sub Btn_Home_AboutThisModule_MouseLeave(sender As Object, e As EventArgs) Handles Btn_Home_AboutThisModule.MouseLeave
        Btn_Home_AboutThisModule.BackColor = Color_ATEXblue : Btn_Home_AboutThisModule.ForeColor = Color_ATEXwhite
        Lbl_Home_ButtonDescription.Visible = False
    End Sub

    Private Sub Btn_Home_ResumeCmp_MouseLeave(sender As Object, e As EventArgs) Handles Btn_Home_ResumeCmp.MouseLeave
        Btn_Home_ResumeCmp.BackColor = Color_ATEXblue : Btn_Home_ResumeCmp.ForeColor = Color_ATEXwhite
        Lbl_Home_ButtonDescription.Visible = False
    End Sub

    ''' <summary>
    ''' Starts a fresh analysis. EventsOn and the form are switched off during initialisation so no
    ''' handler runs on half-built state, and both are restored at the end whatever the outcome.
    ''' </summary>
    Private Sub Btn_Home_NewAnalysis_Click(sender As Object, e As EventArgs) Handles Btn_Home_NewAnalysis.Click
        EventsOn = False
        Me.Enabled = False
        ' Each mode string passed to HR_EBSD___Initialise_GV in this region is 15 characters long,
        ' padded with underscores; FROM_SCRATCH___ has 12 letters plus 3.
        Dim ResMode As String = "FROM_SCRATCH___"
        ' A fresh analysis needs the "From reference" option of the grain-internal module. When it
        ' is unchecked on EBSD_Interface, the user is told and it is checked before
        ' initialisation, so the setting is in place when the globals are built.
        If EBSD_Interface.CB_Grav.Checked = False Then
            MsgBox___OK("Grain internal disorientation has to be determined with respect to a reference point. ""From reference"" is consequently changed from unchecked to checked in the ""Grain Int."" module.")
            EBSD_Interface.CB_Grav.Checked = True
        End If
        ' FreshInitIsNOTok starts False and is read back after the call. True means initialisation
        ' failed, in which case the form is only reset.
        Dim FreshInitIsNOTok As Boolean
        HR_EBSD___Initialise_GV(ResMode, FreshInitIsNOTok, Nothing)
        If FreshInitIsNOTok = True Then
            BraveVo_HREBSD_Reset()
        Else
            ' ANAL_Code_Analysis takes 10-character codes: ANALYSIS__ here and in the
            ' previous-based and resumed paths, RECOMPUTE_ for a recomputed solution.
            ANAL_Code_Analysis = "ANALYSIS__"
            BraveVo_HREBSD_Reset()
            ' Only Config is added; later tabs are inserted by the Next handlers as the user
            ' advances. Min(1, TabCount) keeps the index valid even if Home is the only page.
            Tab_Control_HR_EBSD.TabPages.Insert(Min(1, Tab_Control_HR_EBSD.TabCount), TAB_Config)
            Tab_Control_HR_EBSD.SelectTab(TAB_Config)
            TAB_Config___Update_GUI("ALL")
            ' No solution exists yet, so Sol cannot lead on to Res.
            TAB_Sol_NextPnl.Enabled = False
        End If
        affiche_les_bons_boutons()
        Me.Enabled = True
        Me.BringToFront()
        EventsOn = True
    End Sub
    ''' <summary>
    ''' Starts an analysis from the settings stored in an existing result file. The dialog returns a
    ''' Nothing fullpath on cancel, in which case nothing is initialised and only EventsOn is
    ''' restored.
    ''' </summary>
    Private Sub Btn_Home_AnalysisOnPrev_Click(sender As Object, e As EventArgs) Handles Btn_Home_AnalysisOnPrev.Click
        EventsOn = False
        Dim ResMode As String = "FROM_PREVIOUS__"
        Dim HREMInfo As OpenDialogInfo = Directory___OpenFileDialog(Me.OpenFileDialog_HR_EBSD, KIKU_File_Info.folder, "Select your result file (*" & GV_EBSD.Ext_HREM & ")", GV_EBSD.Ext_HREM, Nothing)
        Dim FreshInitIsNOTok As Boolean
        If HREMInfo.fullpath IsNot Nothing Then
            Me.Enabled = False
            HR_EBSD___Initialise_GV(ResMode, FreshInitIsNOTok, HREMInfo)
            If FreshInitIsNOTok = True Then
                BraveVo_HREBSD_Reset()
            Else
                ANAL_Code_Analysis = "ANALYSIS__"
                BraveVo_HREBSD_Reset()
                ' All five analysis tabs are inserted in order. When only Home is present, each
                ' Min(n, TabCount) equals n once the previous insert has run, so the pages end up
                ' at indices 1 to 5.
                Tab_Control_HR_EBSD.TabPages.Insert(Min(1, Tab_Control_HR_EBSD.TabCount), TAB_Config)
                Tab_Control_HR_EBSD.TabPages.Insert(Min(2, Tab_Control_HR_EBSD.TabCount), TAB_Pattern)
                Tab_Control_HR_EBSD.TabPages.Insert(Min(3, Tab_Control_HR_EBSD.TabCount), TAB_DIC)
                Tab_Control_HR_EBSD.TabPages.Insert(Min(4, Tab_Control_HR_EBSD.TabCount), TAB_Map)
                Tab_Control_HR_EBSD.TabPages.Insert(Min(5, Tab_Control_HR_EBSD.TabCount), TAB_Sol)
                Tab_Control_HR_EBSD.SelectTab(TAB_Config)
                TAB_Config___Update_GUI("ALL")
                TAB_Sol_NextPnl.Enabled = False
            End If
            affiche_les_bons_boutons()
            Me.Enabled = True
            Me.BringToFront()
        End If
        Me.Update()

        EventsOn = True
    End Sub

    ''' <summary>
    ''' Recomputes the solution from an existing result file. ANAL_Code_Analysis is cleared before
    ''' initialisation and set to RECOMPUTE_ only on success, so a failed load leaves no stale code
    ''' behind.
    ''' </summary>
    Private Sub Btn_Home_SolRecmp_Click(sender As Object, e As EventArgs) Handles Btn_Home_SolRecmp.Click
        EventsOn = False
        Dim ResMode As String = "RECOMPUTING_SOL"
        Dim HREMInfo As OpenDialogInfo = Directory___OpenFileDialog(Me.OpenFileDialog_HR_EBSD, KIKU_File_Info.folder, "Select your result file (*" & GV_EBSD.Ext_HREM & ")", GV_EBSD.Ext_HREM, Nothing)
        Dim FreshInitIsNOTok As Boolean
        If HREMInfo.fullpath IsNot Nothing Then
            ANAL_Code_Analysis = ""
            Me.Enabled = False
            HR_EBSD___Initialise_GV(ResMode, FreshInitIsNOTok, HREMInfo)
            If FreshInitIsNOTok = True Then
                BraveVo_HREBSD_Reset()
            Else
                ANAL_Code_Analysis = "RECOMPUTE_"
                ' The tab strip is rebuilt from empty with Home first, so the later Min(n,
                ' TabCount) indices resolve to exactly 1 to 5. The user lands directly on Sol.
                Tab_Control_HR_EBSD.TabPages.Clear()
                Tab_Control_HR_EBSD.TabPages.Insert(0, TAB_Home)
                Tab_Control_HR_EBSD.TabPages.Insert(Min(1, Tab_Control_HR_EBSD.TabCount), TAB_Config)
                Tab_Control_HR_EBSD.TabPages.Insert(Min(2, Tab_Control_HR_EBSD.TabCount), TAB_Pattern)
                Tab_Control_HR_EBSD.TabPages.Insert(Min(3, Tab_Control_HR_EBSD.TabCount), TAB_DIC)
                Tab_Control_HR_EBSD.TabPages.Insert(Min(4, Tab_Control_HR_EBSD.TabCount), TAB_Map)
                Tab_Control_HR_EBSD.TabPages.Insert(Min(5, Tab_Control_HR_EBSD.TabCount), TAB_Sol)
                Tab_Control_HR_EBSD.SelectTab(TAB_Sol)
                TAB_Sol___Update_GUI()
                TAB_Sol_NextPnl.Enabled = False
            End If
            affiche_les_bons_boutons()
            Me.Enabled = True
            Me.BringToFront()
        End If
        EventsOn = True
    End Sub

    ''' <summary>
    ''' Loads a finished result for display. The strip is rebuilt with fixed indices 0 to 6, valid
    ''' because each insert raises TabCount to the next index. Next from Sol is enabled because
    ''' results already exist.
    ''' </summary>
    Private Sub Btn_Home_LoadResults_Click(sender As Object, e As EventArgs) Handles Btn_Home_LoadResults.Click
        EventsOn = False
        Dim ResMode As String = "DISPLAY_RESULTS"
        Dim HREMInfo As OpenDialogInfo = Directory___OpenFileDialog(Me.OpenFileDialog_HR_EBSD, KIKU_File_Info.folder, "Select your result file (*" & GV_EBSD.Ext_HREM & ")", GV_EBSD.Ext_HREM, Nothing)
        Dim FreshInitIsNOTok As Boolean
        If HREMInfo.fullpath IsNot Nothing Then
            Me.Enabled = False
            HR_EBSD___Initialise_GV(ResMode, FreshInitIsNOTok, HREMInfo)
            If FreshInitIsNOTok = True Then
                BraveVo_HREBSD_Reset()
            Else
                Tab_Control_HR_EBSD.TabPages.Clear()
                Tab_Control_HR_EBSD.TabPages.Insert(0, TAB_Home)
                Tab_Control_HR_EBSD.TabPages.Insert(1, TAB_Config)
                Tab_Control_HR_EBSD.TabPages.Insert(2, TAB_Pattern)
                Tab_Control_HR_EBSD.TabPages.Insert(3, TAB_DIC)
                Tab_Control_HR_EBSD.TabPages.Insert(4, TAB_Map)
                Tab_Control_HR_EBSD.TabPages.Insert(5, TAB_Sol)
                Tab_Control_HR_EBSD.TabPages.Insert(6, TAB_Res)
                TAB_Sol_NextPnl.Enabled = True
                ' The extra tab is appended at TabCount, after Res, and only when
                ' TAB_Adv_Authorized is set. It is refreshed before Res is selected.
                If TAB_Adv_Authorized = True Then
                    Tab_Control_HR_EBSD.TabPages.Insert(Tab_Control_HR_EBSD.TabCount, TAB_Adv)
                    TAB_Adv___Update_GUI()
                End If
                Tab_Control_HR_EBSD.SelectTab(TAB_Res)
                TAB_Res___Update_GUI()
            End If
            affiche_les_bons_boutons()
            Me.Enabled = True
            Me.BringToFront()
        End If
        EventsOn = True
    End Sub

    ''' <summary>
    ''' Re-indexes a map from an existing result file without touching the tab strip. On successful
    ''' initialisation TAB_Exp___Reindexing_Loaded_Data processes the loaded data, and the form is
    ''' reset afterwards in either case.
    ''' </summary>
    Private Sub Btn_Home_Reindexing_Click(sender As Object, e As EventArgs) Handles Btn_Home_Reindexing.Click
        EventsOn = False
        Dim ResMode As String = "RE_INDEXING____"
        Dim HREMInfo As OpenDialogInfo = Directory___OpenFileDialog(Me.OpenFileDialog_HR_EBSD, KIKU_File_Info.folder, "Select your result file (*" & GV_EBSD.Ext_HREM & ")", GV_EBSD.Ext_HREM, Nothing)
        Dim FreshInitIsNOTok As Boolean
        If HREMInfo.fullpath IsNot Nothing Then
            Me.Enabled = False
            HR_EBSD___Initialise_GV(ResMode, FreshInitIsNOTok, HREMInfo)
            If FreshInitIsNOTok = False Then
                TAB_Exp___Reindexing_Loaded_Data()
            End If
            BraveVo_HREBSD_Reset()
            Me.Enabled = True
            Me.BringToFront()
        End If
        EventsOn = True
    End Sub

    ''' <summary>
    ''' Opens the tutorial file at Path_Folder_Exe &amp; Fich_TUTO. A missing file and a failure of
    ''' Process.Start each end in an error box instead of an exception.
    ''' </summary>
    Private Sub Btn_Home_Tutorial_Click(sender As Object, e As EventArgs) Handles Btn_Home_Tutorial.Click
        EventsOn = False
        Dim ResMode As String = "OPEN_TUTORIAL__"
        Dim FreshInitIsNOTok As Boolean
        HR_EBSD___Initialise_GV(ResMode, FreshInitIsNOTok, Nothing)
        Dim Adress_ToDoOrToDont As String = Path_Folder_Exe & Fich_TUTO
        If Directory___Check_if_File_Exist(Adress_ToDoOrToDont) = True Then
            Try
                System.Diagnostics.Process.Start(Adress_ToDoOrToDont)
            Catch ex As Exception
                MsgBox___Fail_OK("Unable to open the tutorial. File location:" & vbNewLine & Adress_ToDoOrToDont)
            End Try
        Else
            MsgBox___Fail_OK("The tutorial is missing from your TORVATRO files. Please contact support to get it.")
        End If
        EventsOn = True
    End Sub

    ''' <summary>
    ''' Opens the module's web page through Process.Start. Unlike the other home buttons, it does
    ''' nothing while EventsOn is False and does not change EventsOn itself.
    ''' </summary>
    Private Sub Btn_Home_AboutThisModule_Click(sender As Object, e As EventArgs) Handles Btn_Home_AboutThisModule.Click
        If EventsOn = True Then
            System.Diagnostics.Process.Start("http://www.materials-tools.example/hrebsd.html")
        End If
    End Sub

    ''' <summary>
    ''' Restarts an interrupted computation from the last autosave. It shows an indeterminate
    ''' progress indicator, initialises with RESUME_ANALYSIS, rebuilds the tabs onto Sol and asks
    ''' for the output file. It then stops leftover core processes, resets the core bookkeeping and
    ''' relaunches one process per used core, along with a live-update thread. Any exception lands
    ''' in the Catch, which resets the form.
    ''' </summary>
    Private Sub Btn_Home_ResumeCmp_Click(sender As Object, e As EventArgs) Handles Btn_Home_ResumeCmp.Click
        EventsOn = False
        Dim ResMode As String = "RESUME_ANALYSIS"
        Dim FreshInitIsNOTok As Boolean
        ' Tracks whether the progress indicator is open so the Catch closes it only when needed;
        ' it is cleared as soon as fin_PGB_indet runs.
        Dim PGB_IsShown As Boolean = False
        Try
            debut_PGB_indet("Resuming computation")
            PGB_IsShown = True
            HR_EBSD___Initialise_GV(ResMode, FreshInitIsNOTok, Nothing)
            If FreshInitIsNOTok = True Then
                BraveVo_HREBSD_Reset()
            Else
                ANAL_Code_Analysis = "ANALYSIS__"
                BraveVo_HREBSD_Reset()
                ' Fixed indices 1 to 5 require Home to be the only page at this point.
                ' TabPages.Insert throws for an index above TabCount, and the Catch turns that
                ' into the resume-failure message.
                Tab_Control_HR_EBSD.TabPages.Insert(1, TAB_Config)
                Tab_Control_HR_EBSD.TabPages.Insert(2, TAB_Pattern)
                Tab_Control_HR_EBSD.TabPages.Insert(3, TAB_DIC)
                Tab_Control_HR_EBSD.TabPages.Insert(4, TAB_Map)
                Tab_Control_HR_EBSD.TabPages.Insert(5, TAB_Sol)
                Tab_Control_HR_EBSD.SelectTab(TAB_Sol)
                TAB_Sol___Update_GUI()
                TAB_Sol_NextPnl.Enabled = False
            End If
            affiche_les_bons_boutons()
            fin_PGB_indet()
            PGB_IsShown = False
            MsgBox___OK("Please define where the *.hrem.torvatro result file has to be saved.")
            SavedHREM_Info = Nothing
            Dim Skip2next As Boolean = False
            ' Repeats the save dialog until a path is chosen. Cancelling the dialog asks whether
            ' to abort: Yes resets the form and leaves the handler, No shows the dialog again. The
            ' chosen file is kept in SavedHREM_Info.
            Do Until Skip2next = True
                SavedHREM_Info = Directory___SaveFileDialog(Me.SaveFileDialog_HR_EBSD, KIKU_File_Info.folder, "Output file (*" & GV_EBSD.Ext_HREM & "). Save As...", GV_EBSD.Ext_HREM, Nothing)
                If SavedHREM_Info.fullpath Is Nothing Then
                    Dim CancelProcess As Boolean = MsgBox___YesNo("Do you want to cancel?")
                    If CancelProcess = True Then
                        BraveVo_HREBSD_Reset()
                        EventsOn = True
                        Exit Sub
                    End If
                Else
                    Skip2next = True
                End If
            Loop
            If FreshInitIsNOTok = False Then
                ' Stops any core processes still running from the interrupted run, across the
                ' total core count rather than only the used cores, before new ones are started.
                Computation___Try_Killing_all_TORVATRO_CC(TAB_Sol_PC_NbCoresTot)
                ' With N used cores the array has N+1 elements (indices 0 to N), so core IDs 1 to
                ' N can index it directly; 4 cores give 5 elements.
                ReDim PARA_CoreID_IsRunning(TAB_Sol_PC_NbCoresUsed) 'All corres
                For t = 0 To PARA_CoreID_IsRunning.Length - 1 'False for all cores now
                Next
                ' The queue is refilled with core IDs 1 to N in order; N = 3 gives [1, 2, 3].
                PARA_CoreID_Queue.Clear()
                For t = 1 To TAB_Sol_PC_NbCoresUsed Step 1
                    PARA_CoreID_Queue.Add(t)
                Next
                ' Events and the form are re-enabled before the modal message, so the interface is
                ' live when the user confirms and the cores start.
                EventsOn = True
                Me.Update()
                Me.Enabled = True
                Me.BringToFront()
                MsgBox___OK("Ready to relaunch the cores.")
                ' Run state is set and the four-element timing array is recreated before the
                ' stopwatch, the live-update thread and any core are started.
                PARA_IsRunning = True
                PARA_IsAborting = False
                ReDim TAB_Sol_Cmp_Time(3)
                TAB_Sol___Update_GUI___Computation()
                PARA_Watch.Start()
                ' The live update runs on a separate thread, leaving the UI thread free while the
                ' cores run.
                PARA_Thread_Update = New Thread(AddressOf TAB_Sol___Update_GUI___Computation___LiveUpdate)
                PARA_Thread_Update.Start()
                ' Each pass launches the core at the head of the queue and then removes it, so
                ' after N passes the queue is empty. For core 2, the folder is Path_Folder_PARA &
                ' "Core_2\" and the executable name is the base name plus "_Core_2" plus the
                ' extension. A base of "calc" with ".exe" gives "calc_Core_2.exe".
                For i = 1 To TAB_Sol_PC_NbCoresUsed
                    Dim ToRun_IDCore As Integer = PARA_CoreID_Queue(0)
                    Dim ToRun_IDCore_Path As String = Path_Folder_PARA & "Core_" & ToRun_IDCore.ToString & "\"
                    Dim ToRun_IDCore_EXEName_WithExt As String = ATEXCCexe_Info.filename_sans_ext & "_Core_" & ToRun_IDCore.ToString & ATEXCCexe_Info.extension_avec_pt
                    Computation___Launch_Core_EXE(ToRun_IDCore, ToRun_IDCore_Path & ToRun_IDCore_EXEName_WithExt)
                    PARA_CoreID_Queue.RemoveAt(0)
                Next
            Else
                ' Initialisation failed: nothing is launched and the form is only re-enabled.
                Me.Update()
                Me.Enabled = True
                Me.BringToFront()
            End If
            EventsOn = True
        Catch ex As Exception
            ' Closes the progress indicator only if the failure happened before the normal path
            ' had closed it.
            If PGB_IsShown = True Then
                fin_PGB_indet()
            End If
            BraveVo_HREBSD_Reset()
            EventsOn = True
            MsgBox___Fail_OK("Unable to resume the computation...You can restart the analysis using identical settings by importing the *.hrem.torvatro file saved when launching the computation.")
        End Try
    End Sub

#End Region
#Region "PARAMETERS"
#End Region
#Region "CALCULATIONS"


#End Region

End Class
