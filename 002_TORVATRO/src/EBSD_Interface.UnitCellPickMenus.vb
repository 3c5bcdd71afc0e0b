' Overlays unit-cell drawings on the EBSD map in PictureBox1 at the last picked point, using
' either the picked grain's mean orientation or the single pixel's own orientation. Both menu
' handlers follow the same path: ensure grain data exists, convert the picked image point to map
' coordinates, redraw every cell stored so far, then append the new cell and draw it. Grain cells
' and pixel cells are kept in two separate sets of parallel arrays, each with its own counter, so
' index i of the list, position and size arrays must always describe the same cell. le_point_pick
' must already hold the picked point when either item is clicked.
Imports System.Math
Imports internal_grains_pattern_matching
Imports HDF5DotNet
Imports PureHDF
Imports Accord.Video.FFMPEG
Imports System.Windows.Forms.DataVisualization
Imports System.Windows.Forms.DataVisualization.Charting
Imports TensileTest
Imports Microsoft.VisualBasic.ApplicationServices

Partial Public Class EBSD_Interface
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Picked point in background-image pixels; both handlers convert it to map units.
    ''' </summary>
    Dim le_point_pick As PointF
    ''' <summary>
    ''' Grain numbers of placed grain cells, one per entry up to unit_cell_compt_grains.
    ''' </summary>
    Dim unit_cell_list_grains() As Integer
    ''' <summary>
    ''' Map column and row of each placed pixel cell, held in a PointF and read back as array
    ''' indices into lo_EBSD.
    ''' </summary>
    Dim unit_cell_list_pixels() As PointF

    Private Sub ToolStripMenuItem6_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItemThisGrain.Click
        ' Grain sizes, grain numbers and mean Euler angles are read below, so detection runs once
        ' when they are absent; the step counters are set only for its duration.
        If GrSize Is Nothing Then
            Dim mygrain As New Grain_Detection
            N_Step_G = 5
            I_Step_G = 0
            mygrain.detectgr(False, True, False, True)
            N_Step_G = 0
            I_Step_G = 0
        End If

        ' Image pixels per physical map unit, e.g. width 800 with 400 map pixels of step 0.5 gives
        ' 800 / 400 / 0.5 = 4.
        ratioInfoGrain = CSng(PictureBox1.BackgroundImage.Width / lo_EBSD.NbpixX / lo_EBSD.stepX)

        ' With ratio 4, a pick at X = 100 gives pixelx = 25, and Int(25 / 0.5) = column 50.
        Dim pixelx As Single = le_point_pick.X / ratioInfoGrain
        Dim pixely As Single = le_point_pick.Y / ratioInfoGrain
        NumPixXlocMouse = Int(pixelx / lo_EBSD.stepX)
        NumPixYlocMouse = Int(pixely / lo_EBSD.stepY)
        Dim igra As Integer = igrain(NumPixXlocMouse, NumPixYlocMouse)


        ' Drawing goes on the control surface rather than into the background image, which is why
        ' all earlier cells are redrawn on each pick.
        Dim myDraw As Graphics = PictureBox1.CreateGraphics


        Dim SizeToUse As Single
        For i = 1 To unit_cell_compt_grains
            drawunitcell(GrEul(unit_cell_list_grains(i - 1)).fi1, GrEul(unit_cell_list_grains(i - 1)).fi, GrEul(unit_cell_list_grains(i - 1)).fi2, GrPhase(unit_cell_list_grains(i - 1)) - 1, unit_cell_POS_grains(i - 1).X, unit_cell_POS_grains(i - 1).Y, unit_cell_SIZE_grains(i - 1), myDraw, 0, 0)
        Next
        For i = 1 To unit_cell_compt_pixels
            drawunitcell(lo_EBSD.Phi1(unit_cell_list_pixels(i - 1).X, unit_cell_list_pixels(i - 1).Y), lo_EBSD.Phi0(unit_cell_list_pixels(i - 1).X, unit_cell_list_pixels(i - 1).Y), lo_EBSD.Phi2(unit_cell_list_pixels(i - 1).X, unit_cell_list_pixels(i - 1).Y), lo_EBSD.Phase(unit_cell_list_pixels(i - 1).X, unit_cell_list_pixels(i - 1).Y) - 1, unit_cell_POS_pixels(i - 1).X, unit_cell_POS_pixels(i - 1).Y, unit_cell_SIZE_pixels(i - 1), myDraw, 0, 0)
        Next
        ' A grain number above zero uses that grain's size; otherwise the size falls back to map
        ' width over image width.
        If igra > 0 Then
            SizeToUse = GrSize(igra)
        Else
            SizeToUse = lo_EBSD.NbpixX / PictureBox1.BackgroundImage.Width
        End If
        ' The counter grows before ReDim Preserve so the new last index is count - 1 in all three
        ' parallel arrays.
        unit_cell_compt_grains += 1
        ReDim Preserve unit_cell_list_grains(0 To unit_cell_compt_grains - 1)
        ReDim Preserve unit_cell_POS_grains(0 To unit_cell_compt_grains - 1)
        ReDim Preserve unit_cell_SIZE_grains(0 To unit_cell_compt_grains - 1)
        unit_cell_list_grains(unit_cell_compt_grains - 1) = igra
        unit_cell_POS_grains(unit_cell_compt_grains - 1).X = pixelx
        unit_cell_POS_grains(unit_cell_compt_grains - 1).Y = pixely
        unit_cell_SIZE_grains(unit_cell_compt_grains - 1) = SizeToUse
        ' Phase is passed minus one, as in every drawunitcell call here.
        drawunitcell(GrEul(igra).fi1, GrEul(igra).fi, GrEul(igra).fi2, GrPhase(igra) - 1, pixelx, pixely, SizeToUse, myDraw, 0, 0)
        myDraw.Dispose()

    End Sub

    ''' <summary>
    ''' Same flow as the grain handler, but the cell stores the map pixel index so it is drawn with
    ''' that pixel's own angles and phase.
    ''' </summary>
    Private Sub ToolStripMenuItem7_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItemThisPixel.Click
        If GrSize Is Nothing Then
            Dim mygrain As New Grain_Detection
            N_Step_G = 5
            I_Step_G = 0
            mygrain.detectgr(False, True, False, True)
            N_Step_G = 0
            I_Step_G = 0
        End If

        ratioInfoGrain = CSng(PictureBox1.BackgroundImage.Width / lo_EBSD.NbpixX / lo_EBSD.stepX)

        Dim pixelx As Single = le_point_pick.X / ratioInfoGrain
        Dim pixely As Single = le_point_pick.Y / ratioInfoGrain
        NumPixXlocMouse = Int(pixelx / lo_EBSD.stepX)
        NumPixYlocMouse = Int(pixely / lo_EBSD.stepY)
        Dim igra As Integer = igrain(NumPixXlocMouse, NumPixYlocMouse)


        Dim myDraw As Graphics = PictureBox1.CreateGraphics
        Dim SizeToUse As Single
        For i = 1 To unit_cell_compt_grains
            drawunitcell(GrEul(unit_cell_list_grains(i - 1)).fi1, GrEul(unit_cell_list_grains(i - 1)).fi, GrEul(unit_cell_list_grains(i - 1)).fi2, GrPhase(unit_cell_list_grains(i - 1)) - 1, unit_cell_POS_grains(i - 1).X, unit_cell_POS_grains(i - 1).Y, unit_cell_SIZE_grains(i - 1), myDraw, 0, 0)
        Next
        For i = 1 To unit_cell_compt_pixels
            drawunitcell(lo_EBSD.Phi1(unit_cell_list_pixels(i - 1).X, unit_cell_list_pixels(i - 1).Y), lo_EBSD.Phi0(unit_cell_list_pixels(i - 1).X, unit_cell_list_pixels(i - 1).Y), lo_EBSD.Phi2(unit_cell_list_pixels(i - 1).X, unit_cell_list_pixels(i - 1).Y), lo_EBSD.Phase(unit_cell_list_pixels(i - 1).X, unit_cell_list_pixels(i - 1).Y) - 1, unit_cell_POS_pixels(i - 1).X, unit_cell_POS_pixels(i - 1).Y, unit_cell_SIZE_pixels(i - 1), myDraw, 0, 0)
        Next
        If igra > 0 Then
            SizeToUse = GrSize(igra)
        Else
            SizeToUse = lo_EBSD.NbpixX / PictureBox1.BackgroundImage.Width
        End If
        ' Only the pixel set grows here; grain cells are redrawn but left unchanged.
        unit_cell_compt_pixels += 1
        ReDim Preserve unit_cell_list_pixels(0 To unit_cell_compt_pixels - 1)
        ReDim Preserve unit_cell_POS_pixels(0 To unit_cell_compt_pixels - 1)
        ReDim Preserve unit_cell_SIZE_pixels(0 To unit_cell_compt_pixels - 1)
        unit_cell_list_pixels(unit_cell_compt_pixels - 1).X = NumPixXlocMouse
        unit_cell_list_pixels(unit_cell_compt_pixels - 1).Y = NumPixYlocMouse
        unit_cell_POS_pixels(unit_cell_compt_pixels - 1).X = pixelx
        unit_cell_POS_pixels(unit_cell_compt_pixels - 1).Y = pixely
        unit_cell_SIZE_pixels(unit_cell_compt_pixels - 1) = SizeToUse
        ' Angles come straight from lo_EBSD at the picked pixel, not from the grain averages.
        drawunitcell(lo_EBSD.Phi1(NumPixXlocMouse, NumPixYlocMouse), lo_EBSD.Phi0(NumPixXlocMouse, NumPixYlocMouse), lo_EBSD.Phi2(NumPixXlocMouse, NumPixYlocMouse), lo_EBSD.Phase(NumPixXlocMouse, NumPixYlocMouse) - 1, pixelx, pixely, SizeToUse, myDraw, 0, 0)
        myDraw.Dispose()

    End Sub

    ''' <summary>
    ''' Positions are in physical map units, as computed from pixelx and pixely, and are redrawn as
    ''' stored.
    ''' </summary>
    Dim unit_cell_POS_grains() As PointF
    Dim unit_cell_POS_pixels() As PointF
    Dim unit_cell_SIZE_grains() As Single
    Dim unit_cell_SIZE_pixels() As Single


End Class
