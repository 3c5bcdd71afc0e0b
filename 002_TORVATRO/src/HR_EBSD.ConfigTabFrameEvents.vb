' Serves the configuration tab of the HR_EBSD form: choosing, saving and reloading SEM
' configurations, editing the Euler offsets, tilts and options of the CS1, map, CS3, CSd and CSC
' frames, driving the 3D camera, and writing a calibration file of per-map-pixel projection
' geometry. Every handler does nothing unless EventsOn is True, so code that fills the controls
' itself can change them without firing these updates. Most frame edits follow one pattern: store
' the control value in a shared TAB_Config field, mark the configuration as "Unsaved
' Configuration", refresh the panel only when that name actually changes, then redraw the 3D plot.
' Calibration runs through a save dialog, a pixel-size prompt, a conversion of the average pattern
' centre to pixels, a frame-change matrix, a per-pixel estimate and the file writer, in that
' order. Viewport initialisation sets the model sizes and builds every 3D group before it applies
' the first camera view.
Imports System.ComponentModel
Imports System.Environment
Imports System.IO
Imports System.IO.File
Imports System.Security.Permissions
Imports System.IO.Compression
Imports System.Math
Imports System.Diagnostics.Process
Imports System.Management
Imports System.Drawing.Imaging
Imports System.Drawing.Point
Imports NationalInstruments.DAQmx
Imports Accord
Imports System.Windows.Forms.DataVisualization.Charting
Imports System.Media.SystemSounds
Imports System.Speech.Synthesis
Imports HDF.PInvoke
Imports HDF5DotNet
Imports System.Windows.Media.Media3D


Partial Public Class HR_EBSD
    Inherits System.Windows.Forms.Form


#Region "TAB CONFIG"

#Region "GENERATE_CALI"

    ''' <summary>
    ''' Builds a calibration file from the current configuration. Leaving the save dialog without a
    ''' path, or entering a bad pixel size, exits before anything is computed or written.
    ''' </summary>
    Private Sub Btn_TAB_Config_GenerateCali_Click(sender As Object, e As EventArgs) Handles Btn_TAB_Config_GenerateCali.Click
        If EventsOn Then

            Dim string_pc As String
            Dim pixel_size As Single
            Dim avrg_projgeom(2) As Single

            Dim pc_x_ensemble(0) As Single
            Dim pc_y_ensemble(0) As Single
            Dim pc_z_ensemble(0) As Single

            Dim euler_CS3_to_CSd As Str_Euler
            Dim mat_pass_CSd_to_CS3 As Double(,)
            Dim mat_pass_CSd_to_CSm As Single(,)

            Dim reverse_y_axis_needed As Boolean

            Dim cali_info As OpenDialogInfo = Directory___SaveFileDialog(SaveFileDialog_HR_EBSD, KIKU_File_Info.folder, "Save the generated calibration file.", Ext_CALI, Nothing)
            Dim cali_fullfile As String = cali_info.fullpath
            If cali_fullfile = "" Then Exit Sub

            reverse_y_axis_needed = True

            ' The pixel size is the divisor that turns stage distances into pattern pixels in
            ' TAB_Config___Estimate_ProjGeom_Variations, so it is checked before any geometry is
            ' built.
            string_pc = InputBox("Enter your pixel size in µm/pix.", "Pixel Size")
            ' Commas become periods so that an entry such as "12,5" is read as 12.5.
            string_pc = string_pc.Replace(",", ".")
            If IsNumeric(string_pc) = True Then
                pixel_size = string_pc
                ' Zero is rejected along with negative values because it would make every
                ' per-pixel shift a division by zero.
                If pixel_size <= 0 Then
                    Call MsgBox___OK("Pixel size is strictely positive.")
                    Exit Sub
                End If
            Else
                Call MsgBox___OK("You have to enter an number. Decimals are notated with periods.")
                Exit Sub
            End If

            ' Ratio values are scaled to pixels: PCX by the pattern width, PCY by the pattern
            ' height and DD by the width. For example, with Kiku_W 640, Kiku_H 480 and PCX 0.5,
            ' PCY 0.4 and DD 0.6, the result is 320, 192 and 384 pixels. Any other unit string
            ' leaves all three at zero.
            Select Case TAB_Config_AvrgProjGeom_Unit
                Case "Ratio"
                    avrg_projgeom(0) = TAB_Config_PCX * Kiku_W
                    avrg_projgeom(1) = TAB_Config_PCY * Kiku_H
                    avrg_projgeom(2) = TAB_Config_DD * Kiku_W

                Case "Pixel"
                    avrg_projgeom(0) = TAB_Config_PCX
                    avrg_projgeom(1) = TAB_Config_PCY
                    avrg_projgeom(2) = TAB_Config_DD

            End Select

            ' The map Euler angles are copied into a local value, so the conversion below does not
            ' alter TAB_Config_Map_Euler.
            euler_CS3_to_CSd = TAB_Config_Map_Euler
            ' Only the radian branch converts to degrees and adds the signed scan rotation to
            ' phi1. For example, a scan rotation of 10 with direction "Indirect" (-1) subtracts
            ' 10° from phi1. Angles already stored in degrees are passed on unchanged.
            If euler_CS3_to_CSd.unit = "rad" Then
                euler_CS3_to_CSd.phi1 = euler_CS3_to_CSd.phi1 * 180 / PI + (TAB_Config_Map_ScanRot * TAB_Config_Map_ScanRot_Direction)
                euler_CS3_to_CSd.phi = euler_CS3_to_CSd.phi * 180 / PI
                euler_CS3_to_CSd.phi2 = euler_CS3_to_CSd.phi2 * 180 / PI
                euler_CS3_to_CSd.unit = "deg"
            End If
            mat_pass_CSd_to_CS3 = Euler_to_RotMat(euler_CS3_to_CSd)

            ' The transpose of the CS1-to-CSd matrix is multiplied by the CSd-to-CS3 matrix in
            ' Double precision, and the result is narrowed to Single for the per-pixel loop.
            mat_pass_CSd_to_CSm = Matrix_Dbl_to_Sng(MatrixMUL_Dbl(MatrixTR_Dbl(TAB_Config_MatPass_CS1_to_CSd), mat_pass_CSd_to_CS3))

            ' The three single-element ensemble arrays are replaced ByRef with arrays of
            ' Map_NbpixX × Map_NbpixY values, in row order.
            TAB_Config___Estimate_ProjGeom_Variations(avrg_projgeom, Map_NbpixX, Map_NbpixY, mat_pass_CSd_to_CSm, pc_x_ensemble, pc_y_ensemble, pc_z_ensemble, Map_StepX, Map_StepY, pixel_size)

            Call HR_EBSD___Write_CALI(cali_fullfile, reverse_y_axis_needed, KIKU_CodeID, Map_NbpixX, Map_NbpixY, avrg_projgeom, pc_x_ensemble, pc_y_ensemble, pc_z_ensemble)

            ' The flag is handed to HR_EBSD___Write_CALI and tested afterwards. The failure
            ' message appears whenever it is still True at this point.
            If reverse_y_axis_needed Then
                Call MsgBox___Fail_OK("An error occured when generating the calibration file.")
            Else
                Call MsgBox___Success_OK("The calibration file """ & cali_info.filename_avec_ext & """ is generated. You can now load it, but SEM configuration should no longer be modfied.")
            End If

        End If
    End Sub

    ''' <summary>
    ''' Gives each map pixel its own pattern centre and detector distance. The method takes the
    ''' pixel's offset from the map centre in step units, rotates it with the supplied matrix,
    ''' divides each component by the pixel size and adds the result to the average geometry.
    ''' Entries are stored row by row, so pixel (i, j) lands at index j*map_nx + i.
    ''' </summary>
    Private Sub TAB_Config___Estimate_ProjGeom_Variations(avrg_projgeom() As Single, map_nx As Integer, map_ny As Integer, matpass_CSd_to_CSm As Single(,), ByRef pc_x() As Single, ByRef pc_y() As Single, ByRef pc_z() As Single, stepX As Single, stepY As Single, pixel_size As Single)

        Dim counter As Integer = 0
        ' Division by 2 goes through Single, so an even width gives a half-pixel centre.
        ' For example, map_nx 4 gives 2.5 with pixels numbered from 1.
        Dim cenx As Single = (map_nx + 1) / 2
        Dim ceny As Single = (map_ny + 1) / 2

        ' The z component stays 0 throughout, so every point lies in the map's own plane before
        ' rotation.
        Dim point_center() As Single = {0, 0, 0}
        Dim point_stage As Single() = New Single(2) {}

        ' ReDim discards whatever arrays the caller passed in. A map with zero pixels along one
        ' axis gives empty arrays, and the loops then never run.
        ReDim pc_x(map_nx * map_ny - 1)
        ReDim pc_y(map_nx * map_ny - 1)
        ReDim pc_z(map_nx * map_ny - 1)

        For j As Integer = 0 To map_ny - 1
            ' Pixels are numbered from 1 here. With map_ny 4 the offsets are -1.5, -0.5, 0.5 and
            ' 1.5 steps, symmetric about zero.
            Dim yy As Single = j + 1
            point_center(1) = (yy - ceny) * stepY
            For i As Integer = 0 To map_nx - 1
                Dim xx As Single = i + 1
                ' Example: with map_nx 3 and stepX 2, cenx is 2, so columns i = 0, 1 and 2 give x
                ' offsets of -2, 0 and 2.
                point_center(0) = (xx - cenx) * stepX
                ' The product returns a fresh vector each time, replacing the one allocated above.
                point_stage = Matrix_ProdVect_Sng(matpass_CSd_to_CSm, point_center)
                ' Each rotated component is divided by the pixel size in µm/pix before it is
                ' added. For example, a 5-unit shift with a pixel size of 25 moves the pattern
                ' centre by 0.2 pixel.
                pc_x(counter) = avrg_projgeom(0) + point_stage(0) / pixel_size
                pc_y(counter) = avrg_projgeom(1) + point_stage(1) / pixel_size
                pc_z(counter) = avrg_projgeom(2) + point_stage(2) / pixel_size
                counter += 1
            Next
        Next

    End Sub

#End Region

#Region "SEM CONFIG PANEL"

    ''' <summary>
    ''' Loads the chosen configuration by name. The panel and the viewport are refreshed only when
    ''' the read reports no error.
    ''' </summary>
    Private Sub CBox_TAB_Config_SEM_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CBox_TAB_Config_ConfigurationName.SelectedIndexChanged
        If EventsOn Then

            Dim err_are_we_here As Boolean

            TAB_Config_ConfigurationName = CBox_TAB_Config_ConfigurationName.SelectedItem

            TAB_Config___SEMconfig_File___ReadConfig(err_are_we_here, TAB_Config_ConfigurationName, True)

            If Not err_are_we_here Then
                TAB_Config___Update_GUI___Panel_Config()
                Call Viewport___Plot_Config()
            End If

        End If
    End Sub

    ''' <summary>
    ''' Opens the configuration INI file with the program the shell associates with it. The button
    ''' and the label share this handler. If the launch fails, the message tells the user where the
    ''' file is.
    ''' </summary>
    Private Sub Btn_TAB_Config_Edit_Click(sender As Object, e As EventArgs) Handles Btn_TAB_Config_Edit.Click, Lbl_TAB_Config_Edit.Click
        If EventsOn Then
            Try
                Start(Path_Folder_ATEXexe & Fich_INIconfig)
            Catch ex As Exception
                Call MsgBox___Fail_OK("Unable to open your configuration file." & NewLine & "Please, open the file """ & Fich_INIconfig & """ located in your installation directory with your text editor.")
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Re-reads the list of configurations. If the current name has disappeared from the list, or
    ''' the list or the configuration cannot be read, the name falls back to "Unsaved Configuration"
    ''' while the values on screen stay as they are. The panel and the plot are refreshed in every
    ''' case.
    ''' </summary>
    Private Sub Btn_TAB_Config_RefreshList_Click(sender As Object, e As EventArgs) Handles Btn_TAB_Config_RefreshList.Click

        If EventsOn Then

            Dim err_are_we_here As Boolean

            TAB_Config___SEMconfig_File___RefreshList(err_are_we_here, True)

            If Not err_are_we_here Then
                If CBox_TAB_Config_ConfigurationName.Items.Contains(TAB_Config_ConfigurationName) Then
                    TAB_Config___SEMconfig_File___ReadConfig(err_are_we_here, TAB_Config_ConfigurationName, False)
                Else
                    err_are_we_here = True
                End If
            End If
            If err_are_we_here Then
                TAB_Config_ConfigurationName = "Unsaved Configuration"
            End If

            TAB_Config___Update_GUI___Panel_Config()
            TAB_Config___Update_GUI___Plot3D(True, False, True)
        End If

    End Sub

    ''' <summary>
    ''' Saves the current values under a new name. A name that is already in the list is refused
    ''' before anything is written.
    ''' </summary>
    Private Sub Btn_TAB_Config_SaveConfig_Click(sender As Object, e As EventArgs) Handles Btn_TAB_Config_SaveConfig.Click

        If EventsOn Then

            Dim err_are_we_here As Boolean
            Dim config_name As String = InputBox("Enter a configuration name.", "Save a configuration")

            If CBox_TAB_Config_ConfigurationName.Items.Contains(config_name) Then
                Call MsgBox___OK("Sorry, this name Is already used, please chose another one.")
                Exit Sub
            End If

            TAB_Config___SEMconfig_File___Save_New_Config(err_are_we_here, config_name, True)

            If Not err_are_we_here Then

                ' After a successful save, the list is refreshed, the new name is selected and the
                ' configuration is read back, so the panel shows exactly what the file holds.
                TAB_Config___SEMconfig_File___RefreshList(err_are_we_here, False)

                TAB_Config_ConfigurationName = config_name

                TAB_Config___SEMconfig_File___ReadConfig(err_are_we_here, TAB_Config_ConfigurationName, True)


                TAB_Config___Update_GUI___Panel_Config()
                TAB_Config___Update_GUI___Plot3D(True, False, True)
            End If
        End If
    End Sub

#End Region

#Region "EDIT CS1"


    ''' <summary>
    ''' Stores phi1 of the CS1 offset. The panel is redrawn only when the name switches to "Unsaved
    ''' Configuration", which avoids a redundant redraw on each further change. The 3D plot is
    ''' redrawn every time.
    ''' </summary>
    Private Sub NUD_TAB_Config_CS1_Offset_E1_ValueChanged(sender As Object, e As EventArgs) Handles NUD_TAB_Config_CS1_Offset_E1.ValueChanged
        If EventsOn Then
            TAB_Config_CS1_Euler.phi1 = NUD_TAB_Config_CS1_Offset_E1.Value
            If Not (TAB_Config_ConfigurationName = "Unsaved Configuration") Then
                TAB_Config_ConfigurationName = "Unsaved Configuration"
                TAB_Config___Update_GUI___Panel_Config()
            End If
            TAB_Config___Update_GUI___Plot3D(True, False, True)
        End If
    End Sub

    Private Sub NUD_TAB_Config_CS1_Offset_E2_ValueChanged(sender As Object, e As EventArgs) Handles NUD_TAB_Config_CS1_Offset_E2.ValueChanged
        If EventsOn Then
            TAB_Config_CS1_Euler.phi = NUD_TAB_Config_CS1_Offset_E2.Value
            If Not (TAB_Config_ConfigurationName = "Unsaved Configuration") Then
                TAB_Config_ConfigurationName = "Unsaved Configuration"
                TAB_Config___Update_GUI___Panel_Config()
            End If
            TAB_Config___Update_GUI___Plot3D(True, False, True)
        End If
    End Sub

    Private Sub NUD_TAB_Config_CS1_Offset_E3_ValueChanged(sender As Object, e As EventArgs) Handles NUD_TAB_Config_CS1_Offset_E3.ValueChanged
        If EventsOn Then
            TAB_Config_CS1_Euler.phi2 = NUD_TAB_Config_CS1_Offset_E3.Value
            If Not (TAB_Config_ConfigurationName = "Unsaved Configuration") Then
                TAB_Config_ConfigurationName = "Unsaved Configuration"
                TAB_Config___Update_GUI___Panel_Config()
            End If
            TAB_Config___Update_GUI___Plot3D(True, False, True)
        End If
    End Sub

    ''' <summary>
    ''' Tilt angle changes redraw the plot but leave the configuration name untouched.
    ''' </summary>
    Private Sub NUD_TAB_Config_CS1_TiltAngle_ValueChanged(sender As Object, e As EventArgs) Handles NUD_TAB_Config_CS1_TiltAngle.ValueChanged
        If EventsOn Then
            TAB_Config_CS1_TiltAngle = NUD_TAB_Config_CS1_TiltAngle.Value
            TAB_Config___Update_GUI___Plot3D(True, False, True)
        End If
    End Sub

    ''' <summary>
    ''' Changing the tilt axis marks the configuration as unsaved, unlike the tilt angle.
    ''' </summary>
    Private Sub CBox_TAB_Config_CS1_TiltAxis_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CBox_TAB_Config_CS1_TiltAxis.SelectedIndexChanged
        If EventsOn Then
            TAB_Config_CS1_TiltAxis = CBox_TAB_Config_CS1_TiltAxis.SelectedItem
            If Not (TAB_Config_ConfigurationName = "Unsaved Configuration") Then
                TAB_Config_ConfigurationName = "Unsaved Configuration"
                TAB_Config___Update_GUI___Panel_Config()
            End If
            TAB_Config___Update_GUI___Plot3D(True, False, True)
        End If
    End Sub

    ''' <summary>
    ''' Vertex changes redraw the plot with the first flag False, the same call the CS3 plot
    ''' checkbox makes, and do not mark the configuration unsaved.
    ''' </summary>
    Private Sub NUD_TAB_Config_CS1_Vertex_ValueChanged(sender As Object, e As EventArgs) Handles NUD_TAB_Config_CS1_Vertex.ValueChanged
        If EventsOn Then
            TAB_Config_CS1_Vertex = NUD_TAB_Config_CS1_Vertex.Value
            TAB_Config___Update_GUI___Plot3D(False, False, True)
        End If
    End Sub

#End Region

#Region "EDIT CS2"

    Private Sub NUD_TAB_Config_Map_Offset_E1_ValueChanged(sender As Object, e As EventArgs) Handles NUD_TAB_Config_Map_Offset_E1.ValueChanged
        If EventsOn Then
            TAB_Config_Map_Euler.phi1 = NUD_TAB_Config_Map_Offset_E1.Value
            If Not (TAB_Config_ConfigurationName = "Unsaved Configuration") Then
                TAB_Config_ConfigurationName = "Unsaved Configuration"
                TAB_Config___Update_GUI___Panel_Config()
            End If
            TAB_Config___Update_GUI___Plot3D(True, False, True)
        End If
    End Sub

    Private Sub NUD_TAB_Config_Map_Offset_E2_ValueChanged(sender As Object, e As EventArgs) Handles NUD_TAB_Config_Map_Offset_E2.ValueChanged
        If EventsOn Then
            TAB_Config_Map_Euler.phi = NUD_TAB_Config_Map_Offset_E2.Value
            If Not (TAB_Config_ConfigurationName = "Unsaved Configuration") Then
                TAB_Config_ConfigurationName = "Unsaved Configuration"
                TAB_Config___Update_GUI___Panel_Config()
            End If
            TAB_Config___Update_GUI___Plot3D(True, False, True)
        End If
    End Sub

    Private Sub NUD_TAB_Config_Map_Offset_E3_ValueChanged(sender As Object, e As EventArgs) Handles NUD_TAB_Config_Map_Offset_E3.ValueChanged
        If EventsOn Then
            TAB_Config_Map_Euler.phi2 = NUD_TAB_Config_Map_Offset_E3.Value
            If Not (TAB_Config_ConfigurationName = "Unsaved Configuration") Then
                TAB_Config_ConfigurationName = "Unsaved Configuration"
                TAB_Config___Update_GUI___Panel_Config()
            End If
            TAB_Config___Update_GUI___Plot3D(True, False, True)
        End If
    End Sub

    ''' <summary>
    ''' The scan rotation value is the magnitude that calibration generation adds to phi1. Changing
    ''' it does not mark the configuration unsaved.
    ''' </summary>
    Private Sub NUD_TAB_Config_Map_ScanRot_ValueChanged(sender As Object, e As EventArgs) Handles NUD_TAB_Config_Map_ScanRot.ValueChanged
        If EventsOn Then
            TAB_Config_Map_ScanRot = NUD_TAB_Config_Map_ScanRot.Value
            TAB_Config___Update_GUI___Plot3D(True, False, True)
        End If
    End Sub

    ''' <summary>
    ''' Maps "Direct" to +1 and "Indirect" to -1. This sign multiplies the scan rotation when the
    ''' calibration file is built. Any other item keeps the previous sign.
    ''' </summary>
    Private Sub CBox_TAB_Config_Map_ScanRot_Direction_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CBox_TAB_Config_Map_ScanRot_Direction.SelectedIndexChanged
        If EventsOn Then
            Select Case CBox_TAB_Config_Map_ScanRot_Direction.SelectedItem
                Case "Direct"
                    TAB_Config_Map_ScanRot_Direction = +1
                Case "Indirect"
                    TAB_Config_Map_ScanRot_Direction = -1
            End Select
            If Not (TAB_Config_ConfigurationName = "Unsaved Configuration") Then
                TAB_Config_ConfigurationName = "Unsaved Configuration"
                TAB_Config___Update_GUI___Panel_Config()
            End If
            TAB_Config___Update_GUI___Plot3D(True, False, True)
        End If
    End Sub

    Private Sub NUD_TAB_Config_Map_ScanRot_Offset_ValueChanged(sender As Object, e As EventArgs) Handles NUD_TAB_Config_Map_ScanRot_Offset.ValueChanged
        If EventsOn Then
            TAB_Config_Map_ScanRot_Offset = NUD_TAB_Config_Map_ScanRot_Offset.Value
            If Not (TAB_Config_ConfigurationName = "Unsaved Configuration") Then
                TAB_Config_ConfigurationName = "Unsaved Configuration"
                TAB_Config___Update_GUI___Panel_Config()
            End If
            TAB_Config___Update_GUI___Plot3D(True, False, True)
        End If
    End Sub

#End Region

#Region "EDIT CS3"


    Private Sub NUD_TAB_Config_CS3_Offset_E1_ValueChanged(sender As Object, e As EventArgs) Handles NUD_TAB_Config_CS3_Offset_E1.ValueChanged
        If EventsOn Then
            TAB_Config_CS3_Euler.phi1 = NUD_TAB_Config_CS3_Offset_E1.Value
            If Not (TAB_Config_ConfigurationName = "Unsaved Configuration") Then
                TAB_Config_ConfigurationName = "Unsaved Configuration"
                TAB_Config___Update_GUI___Panel_Config()
            End If
            TAB_Config___Update_GUI___Plot3D(True, False, True)
        End If
    End Sub

    Private Sub NUD_TAB_Config_CS3_Offset_E2_ValueChanged(sender As Object, e As EventArgs) Handles NUD_TAB_Config_CS3_Offset_E2.ValueChanged
        If EventsOn Then
            TAB_Config_CS3_Euler.phi = NUD_TAB_Config_CS3_Offset_E2.Value
            If Not (TAB_Config_ConfigurationName = "Unsaved Configuration") Then
                TAB_Config_ConfigurationName = "Unsaved Configuration"
                TAB_Config___Update_GUI___Panel_Config()
            End If
            TAB_Config___Update_GUI___Plot3D(True, False, True)
        End If
    End Sub

    Private Sub NUD_TAB_Config_CS3_Offset_E3_ValueChanged(sender As Object, e As EventArgs) Handles NUD_TAB_Config_CS3_Offset_E3.ValueChanged
        If EventsOn Then
            TAB_Config_CS3_Euler.phi2 = NUD_TAB_Config_CS3_Offset_E3.Value
            If Not (TAB_Config_ConfigurationName = "Unsaved Configuration") Then
                TAB_Config_ConfigurationName = "Unsaved Configuration"
                TAB_Config___Update_GUI___Panel_Config()
            End If
            TAB_Config___Update_GUI___Plot3D(True, False, True)
        End If
    End Sub

    ''' <summary>
    ''' Mirrors the checkbox into TAB_Config_CS3_Plot, then refreshes the panel and redraws with the
    ''' first flag False.
    ''' </summary>
    Private Sub CB_TAB_Config_CS3_Plot_CheckedChanged(sender As Object, e As EventArgs) Handles CB_TAB_Config_CS3_Plot.CheckedChanged
        If EventsOn Then
            If CB_TAB_Config_CS3_Plot.Checked Then
                TAB_Config_CS3_Plot = True
            Else
                TAB_Config_CS3_Plot = False
            End If
            TAB_Config___Update_GUI___Panel_Config()
            TAB_Config___Update_GUI___Plot3D(False, False, True)
        End If
    End Sub

    ''' <summary>
    ''' Stores the CSd tilt angle and redraws the plot, without touching the configuration name.
    ''' </summary>
    Private Sub NUD_TAB_Config_CSd_TiltAngle_ValueChanged(sender As Object, e As EventArgs) Handles NUD_TAB_Config_CSd_TiltAngle.ValueChanged
        If EventsOn Then
            TAB_Config_CSd_TiltAngle = NUD_TAB_Config_CSd_TiltAngle.Value
            TAB_Config___Update_GUI___Plot3D(True, False, True)
        End If
    End Sub

    ''' <summary>
    ''' Despite its CS3 name, this handler is wired to the CSd tilt axis combo box and updates
    ''' TAB_Config_CSd_TiltAxis.
    ''' </summary>
    Private Sub CBox_TAB_Config_CS3_TiltAxis_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CBox_TAB_Config_CSd_TiltAxis.SelectedIndexChanged
        If EventsOn Then
            TAB_Config_CSd_TiltAxis = CBox_TAB_Config_CSd_TiltAxis.SelectedItem
            If Not (TAB_Config_ConfigurationName = "Unsaved Configuration") Then
                TAB_Config_ConfigurationName = "Unsaved Configuration"
                TAB_Config___Update_GUI___Panel_Config()
            End If
            TAB_Config___Update_GUI___Plot3D(True, False, True)
        End If
    End Sub

#End Region

#Region "EDIT CSd"

    Private Sub NUD_TAB_Config_CSd_Offset_E1_ValueChanged(sender As Object, e As EventArgs) Handles NUD_TAB_Config_CSd_Offset_E1.ValueChanged
        If EventsOn Then
            TAB_Config_CSd_Euler.phi1 = NUD_TAB_Config_CSd_Offset_E1.Value
            If Not (TAB_Config_ConfigurationName = "Unsaved Configuration") Then
                TAB_Config_ConfigurationName = "Unsaved Configuration"
                TAB_Config___Update_GUI___Panel_Config()
            End If
            TAB_Config___Update_GUI___Plot3D(True, False, True)
        End If
    End Sub

    Private Sub NUD_TAB_Config_CSd_Offset_E2_ValueChanged(sender As Object, e As EventArgs) Handles NUD_TAB_Config_CSd_Offset_E2.ValueChanged
        If EventsOn Then
            TAB_Config_CSd_Euler.phi = NUD_TAB_Config_CSd_Offset_E2.Value
            If Not (TAB_Config_ConfigurationName = "Unsaved Configuration") Then
                TAB_Config_ConfigurationName = "Unsaved Configuration"
                TAB_Config___Update_GUI___Panel_Config()
            End If
            TAB_Config___Update_GUI___Plot3D(True, False, True)
        End If
    End Sub

    Private Sub NUD_TAB_Config_CSd_Offset_E3_ValueChanged(sender As Object, e As EventArgs) Handles NUD_TAB_Config_CSd_Offset_E3.ValueChanged
        If EventsOn Then
            TAB_Config_CSd_Euler.phi2 = NUD_TAB_Config_CSd_Offset_E3.Value
            If Not (TAB_Config_ConfigurationName = "Unsaved Configuration") Then
                TAB_Config_ConfigurationName = "Unsaved Configuration"
                TAB_Config___Update_GUI___Panel_Config()
            End If
            TAB_Config___Update_GUI___Plot3D(True, False, True)
        End If
    End Sub
#End Region

#Region "EDIT CSC"

    ''' <summary>
    ''' Reacts only when the button is checked and the stored direction differs, so clicking the
    ''' option that is already selected does nothing.
    ''' </summary>
    Private Sub RB_TAB_Config_CSc_Euler_1toC_Click(sender As Object, e As EventArgs) Handles RB_TAB_Config_CSc_Euler_1toC.Click
        If EventsOn AndAlso (RB_TAB_Config_CSc_Euler_1toC.Checked And TAB_Config_CSc_Euler_Sens <> "CS1_to_CSC") Then
            TAB_Config_CSc_Euler_Sens = "CS1_to_CSC"
            TAB_Config___Update_GUI___Panel_Config()
            TAB_Config___Update_GUI___Plot3D(True, False, True)
        End If
    End Sub

    ''' <summary>
    ''' Same guard as the opposite direction: nothing changes unless the stored direction is
    ''' switched to "CSC_to_CS1".
    ''' </summary>
    Private Sub RB_TAB_Config_CSc_Euler_Cto1_Click(sender As Object, e As EventArgs) Handles RB_TAB_Config_CSc_Euler_Cto1.Click
        If EventsOn AndAlso (RB_TAB_Config_CSc_Euler_Cto1.Checked And TAB_Config_CSc_Euler_Sens <> "CSC_to_CS1") Then
            TAB_Config_CSc_Euler_Sens = "CSC_to_CS1"
            TAB_Config___Update_GUI___Panel_Config()
            TAB_Config___Update_GUI___Plot3D(True, False, True)
        End If
    End Sub

    ''' <summary>
    ''' CSC Euler edits redraw the plot but do not mark the configuration unsaved.
    ''' </summary>
    Private Sub NUD_TAB_Config_CSc_E1_ValueChanged(sender As Object, e As EventArgs) Handles NUD_TAB_Config_CSc_E1.ValueChanged
        If EventsOn Then
            TAB_Config_CSc_Euler.phi1 = NUD_TAB_Config_CSc_E1.Value
            TAB_Config___Update_GUI___Plot3D(True, False, True)
        End If
    End Sub

    Private Sub NUD_TAB_Config_CSc_E2_ValueChanged(sender As Object, e As EventArgs) Handles NUD_TAB_Config_CSc_E2.ValueChanged
        If EventsOn Then
            TAB_Config_CSc_Euler.phi = NUD_TAB_Config_CSc_E2.Value
            TAB_Config___Update_GUI___Plot3D(True, False, True)
        End If
    End Sub

    Private Sub NUD_TAB_Config_CSc_E3_ValueChanged(sender As Object, e As EventArgs) Handles NUD_TAB_Config_CSc_E3.ValueChanged
        If EventsOn Then
            TAB_Config_CSc_Euler.phi2 = NUD_TAB_Config_CSc_E3.Value
            TAB_Config___Update_GUI___Plot3D(True, False, True)
        End If
    End Sub

    Private Sub NUD_TAB_Config_CSc_Vertex_ValueChanged(sender As Object, e As EventArgs) Handles NUD_TAB_Config_CSc_Vertex.ValueChanged
        If EventsOn Then
            TAB_Config_CSc_Vertex = NUD_TAB_Config_CSc_Vertex.Value
            TAB_Config___Update_GUI___Plot3D(False, False, True)
        End If
    End Sub

#End Region

#Region "OUTPUT CSOUT"

    ''' <summary>
    ''' A checked box makes CSC the output frame; otherwise the output frame is CS1. Both the panel
    ''' and the plot are refreshed.
    ''' </summary>
    Private Sub CB_TAB_Config_CSc_Use_CheckedChanged(sender As Object, e As EventArgs) Handles CB_TAB_Config_CSc_Use.CheckedChanged
        If EventsOn Then
            If CB_TAB_Config_CSc_Use.Checked Then
                TAB_Config_Output_Frame = "CSC"
            Else
                TAB_Config_Output_Frame = "CS1"
            End If
            TAB_Config___Update_GUI___Panel_Config()
            TAB_Config___Update_GUI___Plot3D(True, False, True)
        End If
    End Sub

#End Region

#Region "CAMERA"

    Private Sub Btn_TAB_Config_Camera_DefaultView_Click(sender As Object, e As EventArgs) Handles Btn_TAB_Config_Camera_DefaultView.Click
        If EventsOn Then
            Viewport___Set_Default_View()
        End If
    End Sub

    ''' <summary>
    ''' Stores the zoom percentage, shows it on the label and reapplies the camera view.
    ''' </summary>
    Private Sub TrB_TAB_Config_Camera_Zoom_Scroll(sender As Object, e As EventArgs) Handles TrB_TAB_Config_Camera_Zoom.Scroll
        If EventsOn Then
            TAB_Config_Camera_Zoom = TrB_TAB_Config_Camera_Zoom.Value
            Lbl_TAB_Config_Camera_Zoom.Text = TrB_TAB_Config_Camera_Zoom.Value.ToString + " %"
            Call Viewport___Set_View()
        End If
    End Sub

    ''' <summary>
    ''' Stores the camera angle about Y in degrees and reapplies the view, in the same way as the Z
    ''' angle below.
    ''' </summary>
    Private Sub TrB_TAB_Config_CameraY_Scroll(sender As Object, e As EventArgs) Handles TrB_TAB_Config_CameraY.Scroll
        If EventsOn Then
            TAB_Config_CameraY = TrB_TAB_Config_CameraY.Value
            Lbl_TAB_Config_CameraY.Text = TrB_TAB_Config_CameraY.Value.ToString + " °"
            Call Viewport___Set_View()
        End If
    End Sub

    Private Sub TrB_TAB_Config_CameraZ_Scroll(sender As Object, e As EventArgs) Handles TrB_TAB_Config_CameraZ.Scroll
        If EventsOn Then
            TAB_Config_CameraZ = TrB_TAB_Config_CameraZ.Value
            Lbl_TAB_Config_CameraZ.Text = TrB_TAB_Config_CameraZ.Value.ToString + " °"
            Call Viewport___Set_View()
        End If
    End Sub

#End Region

#Region "Initialize"

    ''' <summary>
    ''' Sets the model sizes, builds the sample, pattern screen, frame axes and beam groups, and
    ''' finally applies the camera view. The groups have to exist before Viewport___Set_View runs.
    ''' </summary>
    Private Sub Viewport___Initialize_GV_and_Model3DGroup()

        Dim scale As Single = 1
        Viewport_Basis_Size_L = scale * 1
        Viewport_Basis_Size_Rb = scale * 0.1
        Viewport_Basis_Size_Rp = scale * 0.1
        Viewport_Sample_Size_X = scale * 10
        Viewport_Sample_Size_Y = scale * 10
        Viewport_Sample_Size_Z = scale * 0.5
        ' Scales the map so that its diagonal spans 95% of the smaller sample side. For example, a
        ' 10 × 10 sample with a 300 × 400 pixel map gives a diagonal of 500 and a scale of 0.019,
        ' so the map is drawn at 5.7 × 7.6 with a diagonal of 9.5.
        Dim map_scale As Single = Min(Viewport_Sample_Size_X, Viewport_Sample_Size_Y) * 0.95 / Sqrt(Map_NbpixX ^ 2 + Map_NbpixY ^ 2)
        Viewport_Map_Size_X = map_scale * Map_NbpixX
        Viewport_Map_Size_Y = map_scale * Map_NbpixY
        Viewport_Screen_Size_X = scale * 12
        ' Keeps the pattern's aspect ratio on the screen. For example, a 640 × 480 pattern on a
        ' screen 12 wide gives a height of 9.
        Viewport_Screen_Size_Y = Viewport_Screen_Size_X * Kiku_H / Kiku_W
        Beam_Size_L = scale * 6
        Beam_Size_Rb = scale * 0.02
        Beam_Size_Rp = scale * 0.1
        Viewport_MaxCamDist = scale * 80

        Dim color As System.Windows.Media.Color

#Region "ini parametres"

        ' A zero rotation, so that the transformation below moves the CSd axes without turning
        ' them.
        Dim no_euler As New Str_Euler With {
            .phi1 = 0,
            .phi = 0,
            .phi2 = 0,
            .unit = "rad"
        }

#End Region

        ' The map ensemble groups are built first, before the sample block and the screen.
        Call Viewport___Initialize_GV_and_Model3DGroup___Map_Ensemble()

        'Model3DGroup_Sample__Block
        color = System.Windows.Media.Color.FromArgb(128, 128, 128, 128)
        Model3DGroup_Sample_Block = draw_parallelepiped(Viewport_Sample_Size_X, Viewport_Sample_Size_Y, Viewport_Sample_Size_Z, color)

        'Kikuchi
        TAB_Config_CSd_Model3DGroup = draw_a_basis_XYZ(Viewport_Basis_Size_L, Viewport_Basis_Size_Rb, Viewport_Basis_Size_Rp, Lbl_TAB_Config_Xd.ForeColor, Lbl_TAB_Config_Yd.ForeColor, Lbl_TAB_Config_Zd.ForeColor)
        ' Reads the pattern from Kiku_LePix and records that path as the pattern currently shown
        ' on the screen.
        Dim kiku = Pattern___Sng1D_from_BinaryFile(Kiku_LePix)
        TAB_Config_ShowedKiku = Kiku_LePix
        ' One Integer per pattern pixel. This buffer and the pattern are passed by their first
        ' element.
        Dim im(Kiku_W * Kiku_H - 1) As Integer
        SHOWPATTERN_INT1D(Kiku_W, Kiku_H, kiku(0), 1, True, 3, 1, 4, 0, 0, 0, im(0), 1)
        ' The rendered pattern is converted to an 8-bit grayscale bitmap, which draw_bitmap then
        ' puts on a screen of the size set above.
        Dim Viewport3D_Screen As Bitmap = BMP_8bits_from_8bits_image(Pattern___Convert_Int1D_to_Xbits(im, 1), Kiku_W, Kiku_H, "GRAYSCALE")
        Dim Model3D_Screen As New Model3DGroup
        Model3D_Screen = draw_bitmap(Viewport_Screen_Size_X, Viewport_Screen_Size_Y, Viewport3D_Screen)
        ' Moves the CSd axes by half the screen width and half the screen height in negative X and
        ' Y, with no rotation.
        transformation(TAB_Config_CSd_Model3DGroup, no_euler, -Viewport_Screen_Size_X / 2, -Viewport_Screen_Size_Y / 2, 0)
        ' The axes and the screen are children of one group, so a transform applied to that group
        ' moves them together.
        Model3DGroup_Kikuchi_avec_CSd.Children.Add(TAB_Config_CSd_Model3DGroup)
        Model3DGroup_Kikuchi_avec_CSd.Children.Add(Model3D_Screen)

#Region "OTHER BASES"

        'Model3DGroup_CSm
        Model3DGroup_CSm = draw_a_basis_XYZ(Viewport_Basis_Size_L, Viewport_Basis_Size_Rb, Viewport_Basis_Size_Rp, Lbl_TAB_Config_Xm.ForeColor, Lbl_TAB_Config_Ym.ForeColor, Lbl_TAB_Config_Zm.ForeColor)

        'Model3DGroup_CS1
        Model3DGroup_CS1 = draw_a_basis_XYZ(Viewport_Basis_Size_L, Viewport_Basis_Size_Rb, Viewport_Basis_Size_Rp, Lbl_TAB_Config_X1.ForeColor, Lbl_TAB_Config_Y1.ForeColor, Lbl_TAB_Config_Z1.ForeColor)

        'Model3DGroup_CS3

        Model3DGroup_CS3 = draw_a_basis_XYZ(Viewport_Basis_Size_L, Viewport_Basis_Size_Rb, Viewport_Basis_Size_Rp, Lbl_TAB_Config_X3.ForeColor, Lbl_TAB_Config_Y3.ForeColor, Lbl_TAB_Config_Z3.ForeColor)
        ' The CSC axes use the same sizes as the other frame axes, with colours taken from their
        ' panel labels.
        Model3DGroup_CSc = draw_a_basis_XYZ(Viewport_Basis_Size_L, Viewport_Basis_Size_Rb, Viewport_Basis_Size_Rp, Lbl_TAB_Config_Xc.ForeColor, Lbl_TAB_Config_Yc.ForeColor, Lbl_TAB_Config_Zc.ForeColor)

#End Region

#Region "Model3DGroup_Beam"

        color = System.Windows.Media.Colors.MediumSpringGreen
        ' The beam is a cone along Z, 6 units long, with base and tip radii from the Beam_Size
        ' fields.
        Model3DGroup_Beam = draw_cone("Z", Beam_Size_L, Beam_Size_Rb, Beam_Size_Rp, color)

#End Region

        ' Applies the camera view once every group is built.
        Call Viewport___Set_View()

    End Sub


#End Region

#Region "VISU"


#End Region

#End Region

End Class
