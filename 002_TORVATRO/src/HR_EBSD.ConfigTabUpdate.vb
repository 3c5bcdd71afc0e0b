' Builds the configuration tab's state (projection geometry, frame Euler angles, camera and vertex
' settings) and keeps the form's controls in step with it. TAB_Config___Initialise_GV fills the
' TAB_Config_* fields from lo_EBSD and Kiku_W/Kiku_H, picks a configuration name from the SEM
' setup code, applies per-configuration Euler defaults, then computes the transition matrices and
' initialises the viewport. TAB_Config___Update_GUI and its helpers push those fields into the
' controls with EventsOn set to False, so the control handlers below do not write values back
' while the code is setting them. The handlers do the reverse for user edits. A unit switch sets
' TAB_Config_AvrgProjGeom_Convert, and the projection-geometry refresh consumes it to rescale the
' stored values once.
Imports PureHDF
Imports PureHDF.Selections
Imports System
Imports System.IO
Imports System.Drawing
Imports System.Drawing.Imaging
Imports System.Runtime.InteropServices
Imports TensileTest.MyGraph
Imports Accord.Video.FFMPEG
Imports System.Windows.Forms.DataVisualization.Charting
Imports Lumenera
Imports System.Timers
Imports Accord
Imports Accord.Video
Imports Accord.Video.DirectShow
Imports Accord.Math.Geometry
Imports Accord.Math
Imports System.Data.SqlClient
Imports LiveCharts
Imports LiveCharts.Wpf
Imports LiveCharts.Configurations
Imports LiveCharts.Defaults
Imports System.Windows.Media
Imports System.Windows.Forms.VisualStyles.VisualStyleElement.Rebar
Imports System.Runtime.Serialization.Formatters.Binary

Partial Public Class HR_EBSD
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Call order matters: the configuration name must be settled before the saved-config lookup,
    ''' and every Euler set must be filled before the transition matrices and the viewport are built
    ''' from them.
    ''' </summary>
    Private Sub TAB_Config___Initialise_GV()
        TAB_Config_AvrgProjGeom_Unit = "Pixel"
        TAB_Config_AvrgProjGeom_Convert = False
        ' The pattern centre starts at the image middle and the detector distance at 0.6 of the
        ' width, all in pixels to match the "Pixel" unit above; with Kiku_W = 640 this gives PCX =
        ' 320 and DD = 384.
        TAB_Config_PCX = CInt(0.5 * Kiku_W)
        TAB_Config_PCY = CInt(0.5 * Kiku_H)
        TAB_Config_DD = CInt(0.6 * Kiku_W)
        TAB_Sol_VaryingProjGeom = True
        TAB_Sol_CaliFile_Loaded = False
        TAB_Sol_CaliFile_Loaded_From_PrevAnalysis = False

        TAB_Config_SEMConfig = lo_EBSD.Configuration_cliches
        TAB_Config_Constructor = lo_EBSD.Constructeur_cliches
        TAB_Config_CS1_TiltAngle = lo_EBSD.TiltAngle

        TAB_Config_Euler_Acq.unit = "deg"
        TAB_Config_Euler_Acq.phi1 = lo_EBSD.DataRotation_EUL1
        TAB_Config_Euler_Acq.phi = lo_EBSD.DataRotation_EUL2
        TAB_Config_Euler_Acq.phi2 = lo_EBSD.DataRotation_EUL3
        TAB_Config_Euler_Det.unit = "deg"
        TAB_Config_Euler_Det.phi1 = lo_EBSD.DetectorOrientationE1
        TAB_Config_Euler_Det.phi = lo_EBSD.DetectorOrientationE2
        TAB_Config_Euler_Det.phi2 = lo_EBSD.DetectorOrientationE3
        TAB_Config_CS1_Euler.unit = "deg"
        TAB_Config_Map_Euler.unit = "deg"
        TAB_Config_CS3_Euler.unit = "deg"
        TAB_Config_CSd_Euler.unit = "deg"
        TAB_Config_CSc_Euler.unit = "deg"
        TAB_Config_SampleTilt_Euler.unit = "deg"
        TAB_Config_DetectorTilt_Euler.unit = "deg"

        ' Select Case True runs only the first case whose condition holds; an unrecognised SEM
        ' code leaves TAB_Config_ConfigurationName unchanged.
        Select Case True
            Case TAB_Config_SEMConfig = "EBSD__"
                'Sample normal direction // EBSD-like SEM ('General' experimental setup): S.N.//CS1 = CSd
                TAB_Config_ConfigurationName = "EBSD-like"
                ' A zero tilt read for an EBSD setup is replaced by 70 degrees; any non-zero value
                ' is kept.
                If TAB_Config_CS1_TiltAngle = 0.0 Then TAB_Config_CS1_TiltAngle = 70

            Case TAB_Config_SEMConfig = "TKDOA_"
                'Sample normal direction CS1 // EBSD-like TKD SEM: S.N.//CS1 and tilt angle = -Det.Sample angle
                TAB_Config_ConfigurationName = "on-axis TKD-like"
                ' Only for Bruker data in on-axis TKD is 90 subtracted, so a read tilt of 20
                ' becomes -70.
                If TAB_Config_Constructor = "BRUKER" Then TAB_Config_CS1_TiltAngle -= 90

            Case TAB_Config_SEMConfig = "TKD___"
                'Tilted Sample Normal direction CS1
                TAB_Config_ConfigurationName = "off-axis TKD-like"

        End Select

        ' The detector tilt is the detector Euler phi minus 90, e.g. phi = 100 gives 10; a zero
        ' phi gives 0 rather than -90.
        If TAB_Config_Euler_Det.phi <> 0 Then
            TAB_Config_CSd_TiltAngle = TAB_Config_Euler_Det.phi - 90
        Else
            TAB_Config_CSd_TiltAngle = 0
        End If

        Select Case True
            Case TAB_Config_Constructor = "OXFORD"
                CB_TAB_Config_CS3_Plot.Text = "Show Oxford's Detector Frame (CS3):"
            Case TAB_Config_Constructor = "BRUKER"
                CB_TAB_Config_CS3_Plot.Text = "Show Bruker's Detector Frame (CS3):"
            Case TAB_Config_Constructor = "EDAX__"
                CB_TAB_Config_CS3_Plot.Text = "Show Edax's Detector Frame (CS3):"
            Case TAB_Config_Constructor = "SELBEVEL__"
                CB_TAB_Config_CS3_Plot.Text = "Show SELBEVEL's Detector Frame (CS3):"
            Case Else
                CB_TAB_Config_CS3_Plot.Text = "Show vendor's Detector Frame (CS3):"
        End Select

        ' The refreshed list is needed first, because the Contains test below checks the combobox
        ' items against the configuration name.
        Dim CheckList As Boolean
        TAB_Config___SEMconfig_File___RefreshList(CheckList, False)

        ' The flag starts True, so when the name is not listed the hard-coded defaults below are
        ' applied; they are applied only while this flag is still True after the read call.
        Dim ConfigSuccessfullyRead As Boolean = True
        If CBox_TAB_Config_ConfigurationName.Items.Contains(TAB_Config_ConfigurationName) Then
            TAB_Config___SEMconfig_File___ReadConfig(ConfigSuccessfullyRead, TAB_Config_ConfigurationName, False)
        End If

        If ConfigSuccessfullyRead Then
            TAB_Config_CS1_TiltAxis = "X1"
            TAB_Config_Map_ScanRot = 0.0
            TAB_Config_Map_ScanRot_Direction = 1.0
            TAB_Config_Map_ScanRot_Offset = 0.0
            TAB_Config_CSd_TiltAxis = "Xd"

            Select Case True
                Case TAB_Config_ConfigurationName = "EBSD-like"
                    TAB_Config_CS1_Euler.phi1 = 0.0
                    TAB_Config_CS1_Euler.phi = 0.0
                    TAB_Config_CS1_Euler.phi2 = 0.0
                    TAB_Config_Map_Euler.phi1 = 90.0
                    TAB_Config_Map_Euler.phi = 180.0
                    TAB_Config_Map_Euler.phi2 = 270.0
                    ' Only results below zero are wrapped by adding 360, e.g. a detector phi1 of
                    ' 200 gives -20, which becomes 340.
                    TAB_Config_CSd_Euler.phi1 = 180 - TAB_Config_Euler_Det.phi1
                    If TAB_Config_CSd_Euler.phi1 < 0.0 Then TAB_Config_CSd_Euler.phi1 += 360.0
                    TAB_Config_CSd_Euler.phi = 90.0
                    TAB_Config_CSd_Euler.phi2 = 180 - TAB_Config_Euler_Det.phi2
                    If TAB_Config_CSd_Euler.phi2 < 0.0 Then TAB_Config_CSd_Euler.phi2 += 360.0

                Case TAB_Config_ConfigurationName = "on-axis TKD-like"
                    'The Z1-axis and the Zd-axis are parallel, thus the bandcenter also stays.
                    TAB_Config_CS1_Euler.phi1 = 0.0
                    TAB_Config_CS1_Euler.phi = 0.0
                    TAB_Config_CS1_Euler.phi2 = 0.0
                    TAB_Config_Map_Euler.phi1 = 90.0
                    TAB_Config_Map_Euler.phi = 180.0
                    TAB_Config_Map_Euler.phi2 = 270.0
                    'TAB_Config_CSd_Euler by default is in the Bruker's frame
                    TAB_Config_CSd_Euler.phi1 = 0 - TAB_Config_Euler_Det.phi1
                    If TAB_Config_CSd_Euler.phi1 < 0.0 Then TAB_Config_CSd_Euler.phi1 += 360.0
                    TAB_Config_CSd_Euler.phi = 0.0
                    TAB_Config_CSd_Euler.phi2 = 0 - TAB_Config_Euler_Det.phi2
                    If TAB_Config_CSd_Euler.phi2 < 0.0 Then TAB_Config_CSd_Euler.phi2 += 360.0

                Case TAB_Config_ConfigurationName = "off-axis TKD-like"
                    'TAB_Config_Euler_det stays buried 
                    TAB_Config_CS1_Euler.phi1 = 0.0
                    TAB_Config_CS1_Euler.phi = 0.0
                    TAB_Config_CS1_Euler.phi2 = 0.0
                    TAB_Config_Map_Euler.phi1 = 90.0
                    TAB_Config_Map_Euler.phi = 180.0
                    TAB_Config_Map_Euler.phi2 = 270.0
                    ' Same detector-frame formula as the EBSD-like case: 180 minus the detector
                    ' angles, with phi = 90.
                    TAB_Config_CSd_Euler.phi1 = 180 - TAB_Config_Euler_Det.phi1
                    If TAB_Config_CSd_Euler.phi1 < 0.0 Then TAB_Config_CSd_Euler.phi1 += 360.0
                    TAB_Config_CSd_Euler.phi = 90.0
                    TAB_Config_CSd_Euler.phi2 = 180 - TAB_Config_Euler_Det.phi2
                    If TAB_Config_CSd_Euler.phi2 < 0.0 Then TAB_Config_CSd_Euler.phi2 += 360.0

            End Select

        End If

        TAB_Config_Output_Frame = "CS1" 'Default
        ' The acquisition Euler angles are turned into a matrix, passed through MatrixTR_Dbl and
        ' converted back to degrees, so CSc starts out tied to the acquisition rotation rather
        ' than to zero.
        TAB_Config_CSc_Euler = RotMat_to_Euler(MatrixTR_Dbl(Euler_to_RotMat(TAB_Config_Euler_Acq)), "deg") 'Default: in the CS1
        TAB_Config_CSc_Euler_Sens = "CS1_to_CSC" 'Default
        ' Runs after every Euler set has its value, because Update_GUI___TransitionMatrix displays
        ' TAB_Config_MatPass_CS1_to_CSd computed here.
        TAB_Config___cmp_Transition_Matrices()

        TAB_Config_CS1_Vertex = 1
        TAB_Config_CS3_Vertex = 4
        TAB_Config_CSc_Vertex = 4
        TAB_Config_CSd_Vertex = 1

        ' These camera values are shown by the trackbars in Update_GUI___Trackbars, with zoom in
        ' percent and the two camera angles in degrees.
        TAB_Config_Camera_Zoom = 65
        TAB_Config_CameraZ = -10
        TAB_Config_CameraY = -15

        Viewport___Initialize_GV_and_Model3DGroup()


        ' This block runs after the viewport setup, and its text is what the checkbox finally
        ' shows; for SELBEVEL__ and unknown vendors it reads "constructor's".
        Select Case True
            Case TAB_Config_Constructor = "OXFORD"
                CB_TAB_Config_CS3_Plot.Text = "Show Oxford's Detector Frame (CS3):"
            Case TAB_Config_Constructor = "BRUKER"
                CB_TAB_Config_CS3_Plot.Text = "Show Bruker's Detector Frame (CS3):"
            Case TAB_Config_Constructor = "EDAX__"
                CB_TAB_Config_CS3_Plot.Text = "Show Edax's Detector Frame (CS3):"
            Case TAB_Config_Constructor = "SELBEVEL__"
                CB_TAB_Config_CS3_Plot.Text = "Show constructor's Detector Frame (CS3):"
            Case Else
                CB_TAB_Config_CS3_Plot.Text = "Show constructor's Detector Frame (CS3):"
        End Select

        ' Placed after the label text is final, the panel sits at the checkbox's right edge (its X
        ' plus its width) at Y = 0.
        Panel_Lbl_CS3_XYZ.Location = New System.Drawing.Point(CB_TAB_Config_CS3_Plot.Location.X +
                                                                             CB_TAB_Config_CS3_Plot.Size.Width, 0)


        ' Panel_Config reads this flag to both tick the CS3 checkbox and enable its orientation
        ' panel, so both start off.
        TAB_Config_CS3_Plot = False

    End Sub
    ''' <summary>
    ''' The code picks which parts to refresh; "ALL" runs all four in the order shown, and an
    ''' unknown code refreshes none but still repaints the tab.
    ''' </summary>
    Private Sub TAB_Config___Update_GUI(Optional ByVal code As String = "ALL")

        If code = "ALL" Or code = "PROJGEOM" Then
            TAB_Config___Update_GUI___Panel_ProjGeom()
        End If
        If code = "ALL" Or code = "CONFIGURATION" Then
            TAB_Config___Update_GUI___Panel_Config()
        End If
        If code = "ALL" Or code = "TRACKBAR" Then
            TAB_Config___Update_GUI___Trackbars()
        End If
        If code = "ALL" Or code = "PLOT3D" Then
            TAB_Config___Update_GUI___Plot3D()
        End If

        TAB_Config.Update()

    End Sub
    Private Sub TAB_Config___Update_GUI___Panel_ProjGeom()

        ' Changing a NumericUpDown's Minimum or Maximum can clamp its Value and raise
        ' ValueChanged; with EventsOn False the PCX/PCY/DD handlers ignore that, so the stored
        ' values are not overwritten mid-refresh.
        EventsOn = False
        ''Update the nums of the TAB_Config_PrjGeom GroupBox
        Select Case TAB_Config_AvrgProjGeom_Unit
            Case Is = "Ratio"
                RB_TAB_Config_Unit_Ratio.Checked = True
                RB_TAB_Config_Unit_Pixel.Checked = False

                ' Ratio ranges: PCX 0 to 1, PCY -1 to 1, DD 0 to 2, matching the pixel ranges
                ' below divided by the image size.
                NUD_TAB_Config_PCX.Minimum = 0
                NUD_TAB_Config_PCX.Maximum = 1
                NUD_TAB_Config_PCX.Increment = 0.1D
                NUD_TAB_Config_PCX.DecimalPlaces = 5

                NUD_TAB_Config_PCY.Minimum = -1
                NUD_TAB_Config_PCY.Maximum = 1
                NUD_TAB_Config_PCY.Increment = 0.1D
                NUD_TAB_Config_PCY.DecimalPlaces = 5

                NUD_TAB_Config_DD.Minimum = 0
                NUD_TAB_Config_DD.Maximum = 2
                NUD_TAB_Config_DD.Increment = 0.1D
                NUD_TAB_Config_DD.DecimalPlaces = 5

                ' Conversion happens before the values are assigned to the controls, since a pixel
                ' value such as 320 would lie outside the 0 to 1 range; 320 / 640 = 0.5 and 384 /
                ' 640 = 0.6.
                If TAB_Config_AvrgProjGeom_Convert Then
                    TAB_Config_PCX /= Kiku_W
                    TAB_Config_PCY /= Kiku_H
                    TAB_Config_DD /= Kiku_W
                    ' Clearing the flag means later refreshes in the same unit do not divide
                    ' again.
                    TAB_Config_AvrgProjGeom_Convert = False
                End If

            Case Is = "Pixel"
                RB_TAB_Config_Unit_Pixel.Checked = True
                RB_TAB_Config_Unit_Ratio.Checked = False

                NUD_TAB_Config_PCX.Minimum = 0.00
                NUD_TAB_Config_PCX.Maximum = Kiku_W
                NUD_TAB_Config_PCX.Increment = 1
                NUD_TAB_Config_PCX.DecimalPlaces = 2

                ' PCY may be negative in both units, so its range is symmetric about zero while
                ' PCX and DD start at zero.
                NUD_TAB_Config_PCY.Minimum = -Kiku_H
                NUD_TAB_Config_PCY.Maximum = Kiku_H
                NUD_TAB_Config_PCY.Increment = 1
                NUD_TAB_Config_PCY.DecimalPlaces = 2

                NUD_TAB_Config_DD.Minimum = 0.00
                NUD_TAB_Config_DD.Maximum = 2 * Kiku_W
                NUD_TAB_Config_DD.Increment = 1
                NUD_TAB_Config_DD.DecimalPlaces = 2

                If TAB_Config_AvrgProjGeom_Convert Then
                    ' The reverse of the ratio conversion: 0.5 * 640 = 320 for PCX, and DD again
                    ' scales by the width, not the height.
                    TAB_Config_PCX *= Kiku_W
                    TAB_Config_PCY *= Kiku_H
                    TAB_Config_DD *= Kiku_W
                    TAB_Config_AvrgProjGeom_Convert = False
                End If

        End Select

        ' NumericUpDown raises an exception if Value falls outside Minimum..Maximum, so a stored
        ' value beyond the ranges set above fails here.
        NUD_TAB_Config_PCX.Value = TAB_Config_PCX
        NUD_TAB_Config_PCY.Value = TAB_Config_PCY
        NUD_TAB_Config_DD.Value = TAB_Config_DD


        If TAB_Sol_CaliFile_Loaded Then
            Btn_TAB_Config_LoadCali.BackColor = Color_ATEXgreen
            Btn_TAB_Config_LoadCali.ForeColor = Color_ATEXdkgray
            Btn_TAB_Config_LoadCali.Text = "Calibration File Loaded" & vbCrLf &
                                               "*.cali.torvatro"

            ' With a calibration file loaded and TAB_Sol_VaryingProjGeom set, the three boxes are
            ' locked; without a file they are always editable.
            If TAB_Sol_VaryingProjGeom Then
                NUD_TAB_Config_PCX.Enabled = False
                NUD_TAB_Config_PCY.Enabled = False
                NUD_TAB_Config_DD.Enabled = False

            Else
                NUD_TAB_Config_PCX.Enabled = True
                NUD_TAB_Config_PCY.Enabled = True
                NUD_TAB_Config_DD.Enabled = True
            End If


        Else
            Btn_TAB_Config_LoadCali.BackColor = Color_ATEXblue
            Btn_TAB_Config_LoadCali.ForeColor = Color_ATEXwhite
            Btn_TAB_Config_LoadCali.Text = "Load Calibration File" & vbCrLf &
                                               "*.cali.torvatro"

            NUD_TAB_Config_PCX.Enabled = True
            NUD_TAB_Config_PCY.Enabled = True
            NUD_TAB_Config_DD.Enabled = True

        End If
        EventsOn = True

    End Sub

    Private Sub TAB_Config___Update_GUI___Panel_Config()
        ' Setting SelectedItem and the numeric values below would otherwise fire the handlers that
        ' write the controls back into the fields.
        EventsOn = False
        ' Refresh "Configuration dropbox, set the combobox and "Save" Button
        If CBox_TAB_Config_ConfigurationName.Items.Contains(TAB_Config_ConfigurationName) Then
            CBox_TAB_Config_ConfigurationName.SelectedItem = TAB_Config_ConfigurationName
            ' A saved, listed name hides the Save button and drops the placeholder entry; if the
            ' current name is the placeholder itself, the list and button are left as they are.
            If TAB_Config_ConfigurationName <> "Unsaved Configuration" Then
                Btn_TAB_Config_SaveConfig.Visible = False
                If CBox_TAB_Config_ConfigurationName.Items.Contains("Unsaved Configuration") Then
                    CBox_TAB_Config_ConfigurationName.Items.Remove("Unsaved Configuration")
                End If
            End If
        Else
            ' A name not found in the list is replaced by the placeholder, which is added and
            ' selected so the user can save it under a real name.
            TAB_Config_ConfigurationName = "Unsaved Configuration"
            CBox_TAB_Config_ConfigurationName.Items.Add("Unsaved Configuration")
            CBox_TAB_Config_ConfigurationName.SelectedItem = "Unsaved Configuration"
            Btn_TAB_Config_SaveConfig.Visible = True
        End If

        ' Only the three known SEM codes change the label; any other code leaves its previous
        ' text.
        Select Case TAB_Config_SEMConfig
            Case Is = "EBSD__"
                Lbl_TAB_Config_SEMConfig.Text = "Configuration: EBSD"
            Case Is = "TKD___"
                Lbl_TAB_Config_SEMConfig.Text = "Configuration: off-axis TKD"
            Case Is = "TKDOA_"
                Lbl_TAB_Config_SEMConfig.Text = "Configuration: on-axis TKD"
        End Select

        NUD_TAB_Config_CS1_Offset_E1.Value = TAB_Config_CS1_Euler.phi1
        NUD_TAB_Config_CS1_Offset_E2.Value = TAB_Config_CS1_Euler.phi
        NUD_TAB_Config_CS1_Offset_E3.Value = TAB_Config_CS1_Euler.phi2

        NUD_TAB_Config_CS1_TiltAngle.Value = TAB_Config_CS1_TiltAngle
        CBox_TAB_Config_CS1_TiltAxis.SelectedItem = TAB_Config_CS1_TiltAxis

        'Update_GUI___Tab_Config___Map
        NUD_TAB_Config_Map_Offset_E1.Value = TAB_Config_Map_Euler.phi1
        NUD_TAB_Config_Map_Offset_E2.Value = TAB_Config_Map_Euler.phi
        NUD_TAB_Config_Map_Offset_E3.Value = TAB_Config_Map_Euler.phi2

        NUD_TAB_Config_Map_ScanRot.Value = TAB_Config_Map_ScanRot

        ' Only exactly 1.0 or -1.0 selects an item; any other direction value leaves the combobox
        ' selection unchanged.
        Select Case TAB_Config_Map_ScanRot_Direction
            Case 1.0
                CBox_TAB_Config_Map_ScanRot_Direction.SelectedItem = "Direct"
            Case -1.0
                CBox_TAB_Config_Map_ScanRot_Direction.SelectedItem = "Indirect"
        End Select

        NUD_TAB_Config_Map_ScanRot_Offset.Value = TAB_Config_Map_ScanRot_Offset


        'Update_GUI___Tab_Config___CSD
        NUD_TAB_Config_CSd_Offset_E1.Value = TAB_Config_CSd_Euler.phi1
        NUD_TAB_Config_CSd_Offset_E2.Value = TAB_Config_CSd_Euler.phi
        NUD_TAB_Config_CSd_Offset_E3.Value = TAB_Config_CSd_Euler.phi2

        NUD_TAB_Config_CSd_TiltAngle.Value = TAB_Config_CSd_TiltAngle
        CBox_TAB_Config_CSd_TiltAxis.SelectedItem = TAB_Config_CSd_TiltAxis


        'Update_GUI___Tab_Config___CSC
        NUD_TAB_Config_CS1_Vertex.Value = TAB_Config_CS1_Vertex
        NUD_TAB_Config_CSc_Vertex.Value = TAB_Config_CSc_Vertex

        ' In "CS1" output mode the CSc panel is disabled, so its Euler boxes are shown but cannot
        ' be edited until "CSC" is chosen.
        Select Case TAB_Config_Output_Frame
            Case Is = "CS1"
                CB_TAB_Config_CSc_Use.Checked = False
                Panel_TAB_Config_CSc.Enabled = False
            Case Is = "CSC"
                CB_TAB_Config_CSc_Use.Checked = True
                Panel_TAB_Config_CSc.Enabled = True
        End Select

        Select Case TAB_Config_CSc_Euler_Sens
            Case Is = "CS1_to_CSC"
                RB_TAB_Config_CSc_Euler_1toC.Checked = True
                RB_TAB_Config_CSc_Euler_Cto1.Checked = False
            Case Is = "CSC_to_CS1"
                RB_TAB_Config_CSc_Euler_1toC.Checked = False
                RB_TAB_Config_CSc_Euler_Cto1.Checked = True
        End Select

        NUD_TAB_Config_CSc_E1.Value = TAB_Config_CSc_Euler.phi1
        NUD_TAB_Config_CSc_E2.Value = TAB_Config_CSc_Euler.phi
        NUD_TAB_Config_CSc_E3.Value = TAB_Config_CSc_Euler.phi2

        'Update_GUI___Tab_Config___CS3
        CB_TAB_Config_CS3_Plot.Checked = TAB_Config_CS3_Plot
        Panel_TAB_Config_PlotCS3_Orientation.Enabled = TAB_Config_CS3_Plot
        NUD_TAB_Config_CS3_Offset_E1.Value = TAB_Config_CS3_Euler.phi1
        NUD_TAB_Config_CS3_Offset_E2.Value = TAB_Config_CS3_Euler.phi
        NUD_TAB_Config_CS3_Offset_E3.Value = TAB_Config_CS3_Euler.phi2

        ' The matrices are recomputed last, after all the values shown above, so the displayed
        ' matrix matches the current fields.
        TAB_Config___cmp_Transition_Matrices()
        TAB_Config___Update_GUI___TransitionMatrix()

        EventsOn = True

    End Sub

    ''' <summary>
    ''' Each flag lets a caller skip a stage; when the matrix is refreshed it happens before the
    ''' view and plot are redrawn.
    ''' </summary>
    Private Sub TAB_Config___Update_GUI___Plot3D(Optional ByVal MAJ_matrix As Boolean = True,
                                                  Optional ByVal MAJ_view As Boolean = True,
                                                  Optional ByVal MAJ_plot As Boolean = True)

        If MAJ_matrix Then
            TAB_Config___cmp_Transition_Matrices()
            TAB_Config___Update_GUI___TransitionMatrix()
        End If
        If MAJ_view Then Viewport___Set_View()
        If MAJ_plot Then Viewport___Plot_Config()

    End Sub

    Private Sub TAB_Config___Update_GUI___Trackbars()
        ' Updates the trackbars of the Viewport 3D projection on the display of Tab_Config
        ' Listed here: CameraZ / CameraY / CameraZoom
        EventsOn = False
        ' TrackBar.Value must lie within its Minimum..Maximum, so camera values outside the
        ' trackbar ranges raise an exception here.
        TrB_TAB_Config_Camera_Zoom.Value = TAB_Config_Camera_Zoom
        TrB_TAB_Config_CameraZ.Value = TAB_Config_CameraZ
        TrB_TAB_Config_CameraY.Value = TAB_Config_CameraY
        Lbl_TAB_Config_Camera_Zoom.Text = TAB_Config_Camera_Zoom.ToString & " %"
        Lbl_TAB_Config_CameraZ.Text = TAB_Config_CameraZ.ToString & " °"
        Lbl_TAB_Config_CameraY.Text = TAB_Config_CameraY.ToString & " °"
        EventsOn = True
    End Sub
    ''' <summary>
    ''' Formats the CS1-to-CSd transition matrix into the nine labels, four decimals each.
    ''' </summary>
    Private Sub TAB_Config___Update_GUI___TransitionMatrix()

        Dim Positif_Mat00 As String = ""
        Dim Positif_Mat01 As String = ""
        Dim Positif_Mat02 As String = ""
        Dim Positif_Mat10 As String = ""
        Dim Positif_Mat11 As String = ""
        Dim Positif_Mat12 As String = ""
        Dim Positif_Mat20 As String = ""
        Dim Positif_Mat21 As String = ""
        Dim Positif_Mat22 As String = ""

        ' A non-negative entry gets a leading space where a negative one has its minus sign, so
        ' the columns line up, e.g. " 0.5000" over "-0.5000".
        If TAB_Config_MatPass_CS1_to_CSd(0, 0) >= 0.0 Then Positif_Mat00 = " "
        If TAB_Config_MatPass_CS1_to_CSd(0, 1) >= 0.0 Then Positif_Mat01 = " "
        If TAB_Config_MatPass_CS1_to_CSd(0, 2) >= 0.0 Then Positif_Mat02 = " "
        If TAB_Config_MatPass_CS1_to_CSd(1, 0) >= 0.0 Then Positif_Mat10 = " "
        If TAB_Config_MatPass_CS1_to_CSd(1, 1) >= 0.0 Then Positif_Mat11 = " "
        If TAB_Config_MatPass_CS1_to_CSd(1, 2) >= 0.0 Then Positif_Mat12 = " "
        If TAB_Config_MatPass_CS1_to_CSd(2, 0) >= 0.0 Then Positif_Mat20 = " "
        If TAB_Config_MatPass_CS1_to_CSd(2, 1) >= 0.0 Then Positif_Mat21 = " "
        If TAB_Config_MatPass_CS1_to_CSd(2, 2) >= 0.0 Then Positif_Mat22 = " "

        Lbl_TAB_Config_Mat00.Text = Positif_Mat00 & Math.Round(TAB_Config_MatPass_CS1_to_CSd(0, 0), 4).ToString("0.0000")
        Lbl_TAB_Config_Mat01.Text = Positif_Mat01 & Math.Round(TAB_Config_MatPass_CS1_to_CSd(0, 1), 4).ToString("0.0000")
        Lbl_TAB_Config_Mat02.Text = Positif_Mat02 & Math.Round(TAB_Config_MatPass_CS1_to_CSd(0, 2), 4).ToString("0.0000")
        Lbl_TAB_Config_Mat10.Text = Positif_Mat10 & Math.Round(TAB_Config_MatPass_CS1_to_CSd(1, 0), 4).ToString("0.0000")
        Lbl_TAB_Config_Mat11.Text = Positif_Mat11 & Math.Round(TAB_Config_MatPass_CS1_to_CSd(1, 1), 4).ToString("0.0000")
        Lbl_TAB_Config_Mat12.Text = Positif_Mat12 & Math.Round(TAB_Config_MatPass_CS1_to_CSd(1, 2), 4).ToString("0.0000")
        Lbl_TAB_Config_Mat20.Text = Positif_Mat20 & Math.Round(TAB_Config_MatPass_CS1_to_CSd(2, 0), 4).ToString("0.0000")
        Lbl_TAB_Config_Mat21.Text = Positif_Mat21 & Math.Round(TAB_Config_MatPass_CS1_to_CSd(2, 1), 4).ToString("0.0000")
        Lbl_TAB_Config_Mat22.Text = Positif_Mat22 & Math.Round(TAB_Config_MatPass_CS1_to_CSd(2, 2), 4).ToString("0.0000")

    End Sub
    Private Sub RB_TAB_Config_Unit_Ratio_Click(sender As Object, e As EventArgs) Handles RB_TAB_Config_Unit_Ratio.Click

        ' Clicks that come from code-driven changes, made while a refresh holds EventsOn False,
        ' are ignored.
        If EventsOn = False Then Exit Sub

        ' Only a real change of unit sets the conversion flag; clicking the already-active unit
        ' does nothing, so values are never rescaled twice.
        If RB_TAB_Config_Unit_Ratio.Checked = True And
           TAB_Config_AvrgProjGeom_Unit <> "Ratio" Then
            TAB_Config_AvrgProjGeom_Unit = "Ratio"
            TAB_Config_AvrgProjGeom_Convert = True
            ' Only the projection-geometry panel is refreshed, which converts the stored PCX, PCY
            ' and DD and resets the ranges.
            TAB_Config___Update_GUI___Panel_ProjGeom()
        End If


    End Sub

    Private Sub RB_TAB_Config_Unit_Pixel_Click(sender As Object, e As EventArgs) Handles RB_TAB_Config_Unit_Pixel.Click

        If EventsOn = False Then Exit Sub

        If RB_TAB_Config_Unit_Pixel.Checked = True And
           TAB_Config_AvrgProjGeom_Unit <> "Pixel" Then
            TAB_Config_AvrgProjGeom_Unit = "Pixel"
            TAB_Config_AvrgProjGeom_Convert = True
            TAB_Config___Update_GUI___Panel_ProjGeom()
        End If


    End Sub

    Private Sub NUD_TAB_Config_PCX_ValueChanged(sender As Object, e As EventArgs) Handles NUD_TAB_Config_PCX.ValueChanged
        If EventsOn = True Then
            ' The control's Decimal value is stored straight into the field, in whichever unit is
            ' currently active.
            TAB_Config_PCX = NUD_TAB_Config_PCX.Value
        End If
    End Sub

    Private Sub NUD_TAB_Config_PCY_ValueChanged(sender As Object, e As EventArgs) Handles NUD_TAB_Config_PCY.ValueChanged
        If EventsOn = True Then
            TAB_Config_PCY = NUD_TAB_Config_PCY.Value
        End If
    End Sub

    Private Sub NUD_TAB_Config_DD_ValueChanged(sender As Object, e As EventArgs) Handles NUD_TAB_Config_DD.ValueChanged
        If EventsOn = True Then
            TAB_Config_DD = NUD_TAB_Config_DD.Value
        End If
    End Sub

    Private Sub Btn_TAB_Config_LoadCali_Click(sender As Object, e As EventArgs) Handles Btn_TAB_Config_LoadCali.Click
        If EventsOn = True Then
            ' Passes the same sender with a new EventArgs, so loading works the same from this tab
            ' as from the solution tab's own button.
            Call Btn_TAB_Sol_LoadCali_Click(sender, New EventArgs())
        End If
    End Sub


End Class
