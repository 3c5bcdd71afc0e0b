Imports System.Drawing.Drawing2D
Imports TORVATRO.MOD_Interface
Imports TORVATRO.MOD_Graphics

Partial Public Class HR_EBSD
    Inherits System.Windows.Forms.Form

#Region "Grain Information"
    'Region used to save the information to the grain

#End Region

#Region "AutoCrop of Kiku to get rid of numerous 0 pixels"

#End Region

#Region "TAB_Map"
    'Region used to save choices in TAB_Map interface 

#Region "Map Area Panel"
    'Parameters used to define the area of the map with which data will be plotted on the map

#End Region

#Region "Map Ref Panel"
    'Parameters used to define the reference used in grain disorientation calculations

#End Region

#Region "Map Export Patterns"
#End Region

#Region "Text Unit and Decimal"
#End Region

#Region "PlotRefs Parameters"

#End Region

#Region "PlotArea Parameters"
#End Region

#End Region 'Variables locales à la partie active de la fenêtre

#Region "Map Refs---------------------------"

    ''' <summary>
    ''' Sets the start-up state of the map tab. Pixel counts, steps, grain sizes, grain reference
    ''' arrays, Kiku_W/Kiku_H and CurrentMap must already be loaded, and TAB_Map_Area_GrainList must
    ''' already exist for Clear.
    ''' </summary>
    Private Sub TAB_Map___Initialise_GV()

        'Set up first position of Map_Area panel
        Taille_Panel_TAB_Map_Area.panel = Panel_TAB_Map_Area
        Taille_Panel_TAB_Map_Area.EstReplie = False
        Taille_Panel_TAB_Map_Area.H_repli = 155
        Taille_Panel_TAB_Map_Area.H_depli = 155
        Panel_TAB_Map_Area.Height = Taille_Panel_TAB_Map_Area.H_depli
        TAB_Map_Area_Method = "ALL_"
        TAB_Map_Area_GrainList_Text = ""
        TAB_Map_Area_GrainList.Clear()
        TAB_Map_Area_GrainList_IsDefined = False
        TAB_Map___Initialize_GV___Grain_PolygonList(Grain_PolygonList, Pix_GrainID, Map_NbGrain, Map_NbpixX, Map_NbpixY, False)
        TAB_Map_Area_Crit = "BIGGER_"
        ' The min and max criteria start 20% inside the size range. For sizes 10..110 (amplitude
        ' 100), the criteria are 30 and 90.
        TAB_Map_Area_Crit_Min = Grain_SizeMin + (0.2 * Grain_SizeAmp)
        TAB_Map_Area_Crit_Max = Grain_SizeMax - (0.2 * Grain_SizeAmp)
        TAB_Map_Area_Crit_Thr = Grain_SizeAvg

        'Grain Size NumericUPdown definition with other parameters
        Dim Increment_value As Single = Grain_SizeAmp / 20
        ' A zero or negative amplitude, such as when all grains are the same size, would give a
        ' zero step and an undefined logarithm, so the step falls back to 1.
        If Increment_value <= 0 Then Increment_value = 1
        ' Decimal places follow the step size. An amplitude of 40 gives a step of 2 and log10(0.2)
        ' ≈ -0.70, which floors to -1, so 1 decimal. An amplitude of 2000 gives a step of 100 and
        ' log10(10) = 1, so 0 decimals.
        Dim Nb_dec As Integer = Math.Floor(Math.Log(Increment_value / 10) / Math.Log(10))
        If Nb_dec >= 0 Then Nb_dec = 0 Else Nb_dec = -Nb_dec
        NUD_TAB_Map_Area_Crit_Thr.Minimum = Grain_SizeMin
        NUD_TAB_Map_Area_Crit_Thr.Maximum = Grain_SizeMax
        NUD_TAB_Map_Area_Crit_Thr.Increment = Increment_value
        NUD_TAB_Map_Area_Crit_Thr.DecimalPlaces = Nb_dec
        NUD_TAB_Map_Area_Crit_Max.Minimum = Grain_SizeMin
        NUD_TAB_Map_Area_Crit_Max.Maximum = Grain_SizeMax
        NUD_TAB_Map_Area_Crit_Max.Increment = Increment_value
        NUD_TAB_Map_Area_Crit_Max.DecimalPlaces = Nb_dec
        NUD_TAB_Map_Area_Crit_Min.Minimum = Grain_SizeMin
        NUD_TAB_Map_Area_Crit_Min.Maximum = Grain_SizeMax
        NUD_TAB_Map_Area_Crit_Min.Increment = Increment_value
        NUD_TAB_Map_Area_Crit_Min.DecimalPlaces = Nb_dec

        'Parameters for the definition of Limited Rectangular ROI
        NUD_TAB_Map_Area_Rect_X1.Minimum = 0
        ' Map coordinates are zero-based pixel indices, so the last valid index is the count minus
        ' one.
        NUD_TAB_Map_Area_Rect_X1.Maximum = Map_NbpixX - 1
        NUD_TAB_Map_Area_Rect_X2.Minimum = 0
        NUD_TAB_Map_Area_Rect_X2.Maximum = Map_NbpixX - 1
        NUD_TAB_Map_Area_Rect_Y1.Minimum = 0
        NUD_TAB_Map_Area_Rect_Y1.Maximum = Map_NbpixY - 1
        NUD_TAB_Map_Area_Rect_Y2.Minimum = 0
        NUD_TAB_Map_Area_Rect_Y2.Maximum = Map_NbpixY - 1
        ' The default rectangle covers 10%..90% of each axis. A 200-pixel width gives X1 = 20 and
        ' X2 = 180.
        TAB_Map_Area_Rect_X1 = Int(0.1 * Map_NbpixX)
        TAB_Map_Area_Rect_X2 = Int(0.9 * Map_NbpixX)
        TAB_Map_Area_Rect_Y1 = Int(0.1 * Map_NbpixY)
        TAB_Map_Area_Rect_Y2 = Int(0.9 * Map_NbpixY)

        'Parameters for the definition of WoI by Polygon
        TAB_Map_Area_Free_IsDefined = False
        TAB_Map_Area_FreeShape_SelectionEnCours = False
        TAB_Map_Area_Free_IsMoving = False
        TAB_Map_Area_Free_IsMoving_Index = -1

        'Set up first position of Map_Refs panel
        Taille_Panel_TAB_Map_Refs.panel = Panel_TAB_Map_Refs
        ' The collapsed and expanded heights are equal, so folding this panel does not change its
        ' height.
        Taille_Panel_TAB_Map_Refs.EstReplie = True
        Taille_Panel_TAB_Map_Refs.H_repli = 105
        Taille_Panel_TAB_Map_Refs.H_depli = 105
        Panel_TAB_Map_Refs.Height = Taille_Panel_TAB_Map_Refs.H_repli

        'Set default parameters for variables founded under the panel
        TAB_Map_Refs_Method = "AUTO" 'at start up, we apply a default selection on mean position ref
        TAB_Map_Refs_Cust_GrID = NUD_TAB_Map_Refs_Cust_GrID.Value
        TAB_Map_Refs_Cust_GrID = 1
        NUD_TAB_Map_Refs_Cust_GrID.Minimum = 1
        NUD_TAB_Map_Refs_Cust_GrID.Maximum = Map_NbGrain
        ' Custom references are indexed by grain ID starting at 1. Grain_Ref_Custom must already
        ' hold an entry for grain 1.
        TAB_Map_Refs_Cust_RefX = Grain_Ref_Custom(TAB_Map_Refs_Cust_GrID).X
        NUD_TAB_Map_Refs_Cust_RefX.Minimum = 0
        NUD_TAB_Map_Refs_Cust_RefX.Maximum = Map_NbpixX - 1
        TAB_Map_Refs_Cust_RefY = Grain_Ref_Custom(TAB_Map_Refs_Cust_GrID).Y
        NUD_TAB_Map_Refs_Cust_RefY.Minimum = 0
        NUD_TAB_Map_Refs_Cust_RefY.Maximum = Map_NbpixY - 1
        TAB_Map_Refs_Cust_Color = Btn_TAB_Map_Refs_Cust_Color.BackColor

        TAB_Map_Refs_Uniq_X = Int(0.5 * Map_NbpixX)
        NUD_TAB_Map_Refs_Uniq_X.Minimum = 0
        NUD_TAB_Map_Refs_Uniq_X.Maximum = Map_NbpixX - 1
        TAB_Map_Refs_Uniq_Y = Int(0.5 * Map_NbpixY)
        NUD_TAB_Map_Refs_Uniq_Y.Minimum = 0
        NUD_TAB_Map_Refs_Uniq_Y.Maximum = Map_NbpixY - 1
        TAB_Map_Refs_Uniq_Color = Btn_TAB_Map_Refs_Uniq_Color.BackColor
        TAB_Map_Refs_Uniq_IncludeUnindexed = False

        TAB_Map_Refs_ShowKiku_MouseMoveOn = True


        ' Runs only after TAB_Map_Refs_Method and the unique X/Y have been set above, because it
        ' reads them to build Grain_Ref_HREBSD.
        HREBSD___Update_GV___Grain_Ref_HREBSD()

        TAB_Map_ShowKiku_Apply = True
        TAB_Map_ShowKiku_Filter = True

        'This part is used to reduce the size of PB_TAB_Map_ShowKiku to better fit the shape of the Kiku pattern
        PB_TAB_Map_ShowKiku_Ratio = Math.Min(PB_TAB_Map_ShowKiku.Size.Width / Kiku_W, PB_TAB_Map_ShowKiku.Size.Height / Kiku_H)
        PB_TAB_Map_ShowKiku.Width = PB_TAB_Map_ShowKiku_Ratio * Kiku_W
        PB_TAB_Map_ShowKiku.Height = PB_TAB_Map_ShowKiku_Ratio * Kiku_H

        ' Making the label a child of the picture box places the (3,3) location relative to the
        ' box's top-left corner and draws the label over the image.
        Lbl_TAB_Map_ShowKiku_XY.Parent = PB_TAB_Map_ShowKiku
        Lbl_TAB_Map_ShowKiku_XY.Location = New Point(3, 3)

        'Set up first position of Map_ExportPatt panel
        Taille_Panel_TAB_Map_ExportPatt.panel = Panel_TAB_Map_ExportPatt
        Taille_Panel_TAB_Map_ExportPatt.EstReplie = False
        Taille_Panel_TAB_Map_ExportPatt.H_repli = 120
        Taille_Panel_TAB_Map_ExportPatt.H_depli = 120
        Panel_TAB_Map_ExportPatt.Height = Taille_Panel_TAB_Map_ExportPatt.H_depli

        'Set default parameters of Export Pattern Available format
        CBox_TAB_Map_ExportPatt_Format.Items.Clear()
        CBox_TAB_Map_ExportPatt_Format.Items.Add("*.tiff")
        CBox_TAB_Map_ExportPatt_Format.Items.Add("*.raw")
        ' Format, filtering and naming are stored as codes, separate from the combo box item text.
        ' No item is selected in the combo boxes here.
        TAB_Map_ExportPatt_Format = "RAW"

        CBox_TAB_Map_ExportPatt_Filtering.Items.Clear()
        CBox_TAB_Map_ExportPatt_Filtering.Items.Add("None")
        CBox_TAB_Map_ExportPatt_Filtering.Items.Add("With mask")
        CBox_TAB_Map_ExportPatt_Filtering.Items.Add("Without mask")
        CBox_TAB_Map_ExportPatt_Filtering.Items.Add("Background removal only")
        TAB_Map_ExportPatt_Filtering = "NONE"

        'Default parameters for Saving pattern based to their location on the map
        TAB_Map_ExportPatt_Selection = "REF" 'Default option is REF (Color point on the map) but will change on Loading a project

        'Adding options for pattern naming convention
        CBox_TAB_Map_ExportPatt_Name.Items.Clear()
        CBox_TAB_Map_ExportPatt_Name.Items.Add("X_Y")
        CBox_TAB_Map_ExportPatt_Name.Items.Add("Y_X")
        CBox_TAB_Map_ExportPatt_Name.Items.Add("GrainID")
        CBox_TAB_Map_ExportPatt_Name.Items.Add("GrainID_X_Y")
        CBox_TAB_Map_ExportPatt_Name.Items.Add("GrainID_Y_X")
        TAB_Map_ExportPatt_Name = "X_Y" 'by default the measuring point name is X_Y

        'Defining the starting width and height of the PB_TAB_Map (and TAB_Map_ListView) 
        Dim StartPB_Width = 835
        Dim StartPB_Height = 680
        Dim New_Width As Integer
        Dim New_Height As Integer
        Dim Preferred_Dimension_Max As String = ""
        Dim Preferred_Dimension_min As String = ""

        ''TEST 1: Does the map height is easier to fit square PB
        Dim Width_of_TEST1 = StartPB_Width
        ' Fit the map to the full 835 width. A 400x200 map gives a height of 417, which is below
        ' 575, so the list view goes underneath.
        Dim Height_of_TEST1 As Integer = Int(Width_of_TEST1 * Map_NbpixY / Map_NbpixX)
        ' Below 575 at least 90 px stays free for the list view (675 - 575 - 10).
        If Height_of_TEST1 < 575 Then
            Preferred_Dimension_Max = "BOTTOM"
        End If

        ''TEST 2: Does the map Width is easier to fit square PB
        Dim Height_of_TEST2 = StartPB_Height
        Dim Width_of_TEST2 As Integer = Int(Height_of_TEST2 * Map_NbpixX / Map_NbpixY)
        ' Below 685 at least 140 px stays free for the list view on the right (835 - 685 - 10).
        If Width_of_TEST2 < 685 Then
            Preferred_Dimension_min = "RIGHT"
        End If

        ''TEST 3:
        Dim Direction = ""
        ' The two tests cannot both pass. TEST 1 needs Y/X below about 0.689 (575/835), and TEST 2
        ' needs Y/X above about 0.993 (680/685). Only one of these first two branches can apply.
        If Preferred_Dimension_Max <> "" And Preferred_Dimension_min = "" Then 'Affecting Map Zoom by the biggest maximal dimension
            Direction = Preferred_Dimension_Max
            New_Width = Width_of_TEST1
            New_Height = Height_of_TEST1
        ElseIf Preferred_Dimension_Max = "" And Preferred_Dimension_min <> "" Then
            Direction = Preferred_Dimension_min
            New_Width = Width_of_TEST2
            New_Height = Height_of_TEST2
        ElseIf Preferred_Dimension_Max = "" And Preferred_Dimension_min = "" Then
            ' Neither test fits the map, so the side with more spare room is chosen. For example,
            ' a 300x280 map gives a height of 779 and a width of 728. That leaves -99 below and
            ' 107 to the right, so the box becomes RIGHT at 685x639.
            Dim Angle_BOT_in_X = StartPB_Height - Int(Height_of_TEST1)
            Dim Angle_RGT_in_X = StartPB_Width - Int(Width_of_TEST2)
            If Angle_BOT_in_X >= Angle_RGT_in_X Then
                Direction = "BOTTOM"
                New_Height = 575
                New_Width = Int(New_Height * Map_NbpixX / Map_NbpixY)
            Else
                Direction = "RIGHT"
                New_Width = 685
                New_Height = Int(New_Width * Map_NbpixY / Map_NbpixX)
            End If
        End If

        'Add an option to enable TAB_Map_ListView to be docked under the PB or on the right side of the PB
        Select Case Direction
            Case "RIGHT"
                PB_TAB_Map.Location = New Point(330, 50)
                PB_TAB_Map.Size = New Size(New_Width, New_Height)
                TAB_Map_ListView.Location = New Point(330 + New_Width + 10, 50)
                ' The list view takes the width left after the map and a 10 px gap. A 685 px map
                ' leaves 140 px.
                TAB_Map_ListView.Size = New Size(835 - New_Width - 10, New_Height)
            Case "BOTTOM"
                PB_TAB_Map.Location = New Point(330, 50)
                PB_TAB_Map.Size = New Size(New_Width, New_Height)
                ' Continuing the 400x200 example, the list view starts at y = 477 and is 248 px
                ' high.
                TAB_Map_ListView.Location = New Point(330, 50 + New_Height + 10)
                TAB_Map_ListView.Size = New Size(New_Width, 675 - New_Height - 10)
        End Select
        TAB_Map_ListView.BackColor = Color_ATEXdkgray

        'This part is used to reduce the size of PB_TAB_Map to better fit the shape of the processed map
        PB_TAB_Map_Ratio = Math.Min(PB_TAB_Map.Size.Width / Map_NbpixX, PB_TAB_Map.Size.Height / Map_NbpixY)
        PicBox___Image_Zoom_and_TopLeftAlignment(PB_TAB_Map, CurrentMap.limage, InterpolationMode.HighQualityBilinear)

        'Adapt Free polygon area selection dot radius based on number of pixel side 
        TAB_Map_Area_Free_DotRadius = (0.5 * Math.Min(5, Math.Max(0.4, 0.03 * Math.Min(Map_NbpixX, Map_NbpixY))))

        'Parameters saving the grain references with a cross
        PB_TAB_Map_Refs_Cross = Graphics___Cross_EstiParam_fct_ImgSize(Map_NbpixX, Map_NbpixY, 0.04, False)

        'Parameters of PlotRef
        TAB_Map_PlotRef = True
        TAB_Map_PlotRef_ColorMode = "AUTO"
        TAB_Map_PlotRef_ColorCust = Btn_TAB_Map_PlotRef_ColorCust.BackColor
        ' Sizing to Map_NbGrain gives indices 0..Map_NbGrain, so grain IDs 1..N index directly and
        ' index 0 goes unused.
        ReDim TAB_Map_PlotRef_Default_Disp(Map_NbGrain)
        ReDim TAB_Map_PlotRef_Default_Color(Map_NbGrain)
        ReDim TAB_Map_PlotRef_Custom_Disp(Map_NbGrain)
        ReDim TAB_Map_PlotRef_Custom_Color(Map_NbGrain)
        ' This must come after the four arrays above are sized to the grain count.
        TAB_Map___PlotRefs___Set_Parameters(True, False, False)

        'Parameters of PlotArea
        TAB_Map_PlotArea = True

        'Set up default Unit length in OR map
        Dim Max_Dimension As Single = Math.Max(Map_NbpixX * Map_StepX, Map_NbpixY * Map_StepY)
        ' Extents up to 1.5 are shown in nm without decimals; larger ones are shown in µm with
        ' fewer decimals as the extent grows.
        If Max_Dimension <= 1.5 Then
            TAB_Map_LengthUnit = "nm_0dec"
        ElseIf Max_Dimension > 1.5 And Max_Dimension <= 10 Then
            TAB_Map_LengthUnit = "µm_2dec"
        ElseIf Max_Dimension > 10 And Max_Dimension <= 100 Then
            TAB_Map_LengthUnit = "µm_1dec"
        ElseIf Max_Dimension > 100 Then
            TAB_Map_LengthUnit = "µm_0dec"
        End If

    End Sub

    ''' <summary>
    ''' Rebuilds the reference points used by the analysis from the selected method. Any other
    ''' method string leaves the array unchanged.
    ''' </summary>
    Private Sub HREBSD___Update_GV___Grain_Ref_HREBSD()
        Select Case TAB_Map_Refs_Method
            Case "AUTO"
                ' Entries are copied point by point for grains 1..Map_NbGrain, and index 0 stays
                ' at its default.
                ReDim Grain_Ref_HREBSD(Map_NbGrain)
                For Grain_ID As Integer = 1 To Map_NbGrain
                    Grain_Ref_HREBSD(Grain_ID).X = Grain_Ref_Default(Grain_ID).X
                    Grain_Ref_HREBSD(Grain_ID).Y = Grain_Ref_Default(Grain_ID).Y
                Next
            Case "CUST"
                ReDim Grain_Ref_HREBSD(Map_NbGrain)
                For Grain_ID As Integer = 1 To Map_NbGrain
                    Grain_Ref_HREBSD(Grain_ID).X = Grain_Ref_Custom(Grain_ID).X
                    Grain_Ref_HREBSD(Grain_ID).Y = Grain_Ref_Custom(Grain_ID).Y
                Next
            Case "UNIQ"
                ' In UNIQ mode the array holds only indices 0 and 1, with the shared point at 1,
                ' so it cannot be indexed by grain ID as in the other modes.
                ReDim Grain_Ref_HREBSD(1)
                Grain_Ref_HREBSD(1).X = TAB_Map_Refs_Uniq_X
                Grain_Ref_HREBSD(1).Y = TAB_Map_Refs_Uniq_Y
        End Select
    End Sub

#End Region 'Section TAB MAP dans l'interface graphique


End Class
