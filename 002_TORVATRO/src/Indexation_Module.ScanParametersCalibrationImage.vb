' Holds two routines of the indexation module, both working on the shared module-level objects
' param_scan and lo_EBSD. init_param_scan fills param_scan from the values already loaded into
' lo_EBSD and gives fixed defaults to every field lo_EBSD does not supply, so it must run after
' lo_EBSD is loaded. plotcalibrationimage turns a two-dimensional Single map into an enlarged
' 32-bit bitmap, using lo_EBSD.BC as a mask that forces pixels to black.
Imports Accord.Imaging
Imports Accord.Imaging.Converters
Imports Accord.Statistics
Imports Microsoft.Win32
Imports Accord.Math
Imports System.Runtime.InteropServices
Imports System.Drawing.Imaging
Imports System.Reflection.Emit
Imports System.Diagnostics.Eventing.Reader
Imports System.IO.Compression


Partial Public Module Indexation_Module


    Public Sub init_param_scan()

        ' The three descriptive text fields all receive the same lo_EBSD.Constructeur_cliches
        ' value.
        param_scan.NORDIF_Software_version = lo_EBSD.Constructeur_cliches
        param_scan.Microscope_Manufacturer = lo_EBSD.Constructeur_cliches
        param_scan.Microscope_Model = lo_EBSD.Constructeur_cliches
        param_scan.Microscope_Magnification = lo_EBSD.Magnification
        param_scan.Microscope_Scan_direction = ""
        param_scan.Microscope_Accelerating_voltage = lo_EBSD.Tension
        param_scan.Microscope_Working_distance = lo_EBSD.WorkingDistance
        param_scan.Microscope_Tilt_angle = lo_EBSD.TiltAngle
        ' Relativistic electron wavelength, with the accelerating voltage read in kilovolts (hence
        ' the factor 1000) and the result scaled by 10; for 20 kV, 1000·20·(1+0.01958) = 20391.6,
        ' its square root is 142.8, and 12.26/142.8·10 ≈ 0.859.
        param_scan.Acquisition_settings_Lambda = 12.26 / Math.Sqrt((1000 * (param_scan.Microscope_Accelerating_voltage) * (1 + 0.000979 * param_scan.Microscope_Accelerating_voltage))) * 10
        param_scan.Signal_voltages_Minimum = 0
        param_scan.Signal_voltages_Maximum = 0
        param_scan.Deflection_voltages_Minimum = 0
        param_scan.Deflection_voltages_Maximum = 0
        param_scan.Electron_image_Frame_rate = 0
        param_scan.Electron_image_Resolution_X = lo_EBSD.NbpixX
        param_scan.Electron_image_Resolution_Y = lo_EBSD.NbpixY
        param_scan.Electron_image_Rotation = 0
        param_scan.Electron_image_Flip_x_axis = False
        param_scan.Electron_image_Flip_y_axis = False
        param_scan.Electron_image_Calibration_factor = 0
        param_scan.Electron_image_Tilt_axis = "X"
        param_scan.Aspect_ratio_X = 1
        param_scan.Aspect_ratio_Y = 1
        param_scan.EBSD_detector_Model = "TORVATRO"
        param_scan.EBSD_detector_Port_position = 1
        param_scan.EBSD_detector_Jumbo_frames = False
        param_scan.EBSD_detector_Width_mm = 25
        param_scan.Detector_angles_Euler_1 = lo_EBSD.DetectorOrientationE1
        param_scan.Detector_angles_Euler_2 = lo_EBSD.DetectorOrientationE2
        param_scan.Detector_angles_Euler_3 = lo_EBSD.DetectorOrientationE3
        param_scan.Detector_angles_Azimuthal = 0
        param_scan.Detector_angles_Elevation = 0
        param_scan.Acquisition_settings_Frame_rate = 0
        param_scan.Acquisition_settings_Resolution_X = lo_EBSD.KIKU_largeur
        param_scan.Acquisition_settings_Resolution_Y = lo_EBSD.KIKU_hauteur
        param_scan.Acquisition_settings_Exposure_time = 0
        param_scan.Acquisition_settings_Gain = 0
        param_scan.Acquisition_settings_DD = 16.5
        param_scan.Calibration_settings_Frame_rate = 0
        param_scan.Calibration_settings_Resolution_X = 0
        param_scan.Calibration_settings_Resolution_Y = 0
        param_scan.Calibration_settings_Exposure_time = 0
        param_scan.Calibration_settings_Gain = 0
        ' These overwrite the zeros set for the same two fields a few lines up, so the calibration
        ' resolution ends up equal to the pattern size.
        param_scan.Calibration_settings_Resolution_X = lo_EBSD.KIKU_largeur
        param_scan.Calibration_settings_Resolution_Y = lo_EBSD.KIKU_hauteur
        param_scan.Specimen_Name = "Specimen"
        param_scan.Specimen_Mounting = "Well Mounting"
        param_scan.area_top = 0
        param_scan.area_left = 0
        param_scan.area_width = lo_EBSD.NbpixX
        param_scan.area_height = lo_EBSD.NbpixY
        param_scan.area_step_size = lo_EBSD.stepX
        param_scan.area_NbpixX = lo_EBSD.NbpixX
        param_scan.area_NbpixY = lo_EBSD.NbpixY
        param_scan.area_scantime = 0


        ' ReDim with upper bound 40 gives 41 slots (indices 0 to 40), and this replaces any arrays
        ' from an earlier call.
        ReDim param_scan.Acquisition_patterns_position_X(40)
        ReDim param_scan.Acquisition_patterns_position_Y(40)
        Dim i As Integer
        For i = 0 To 40
            param_scan.Acquisition_patterns_position_X(i) = 0
            param_scan.Acquisition_patterns_position_Y(i) = 0
        Next i

        ReDim param_scan.Calibration_patterns_position_X(40)
        ReDim param_scan.Calibration_patterns_position_Y(40)
        ReDim param_scan.Calibration_patterns_File_Name(40)
        For i = 0 To 40
            param_scan.Calibration_patterns_position_X(i) = 0
            param_scan.Calibration_patterns_position_Y(i) = 0
        Next i


        param_scan.Acquisition_settings_PC_X = 12
        param_scan.Acquisition_settings_PC_Y = 42
        ' Derived counts, computed last so they use the resolutions set above; e.g. a 100 by 80
        ' map gives area_Nbpix = 8000.
        param_scan.area_Nbpix = param_scan.area_NbpixX * param_scan.area_NbpixY
        param_scan.Acquisition_settings_Nbpix = param_scan.Acquisition_settings_Resolution_X * param_scan.Acquisition_settings_Resolution_Y
    End Sub

    ''' <summary>
    ''' Enlarges array by the integer factor multi, so each cell becomes a multi by multi block;
    ''' array is indexed (X, Y) with X along the width, and lo_EBSD.BC must cover at least the same
    ''' X and Y range.
    ''' </summary>
    Public Function plotcalibrationimage(ByVal array(,) As Single, ByVal scaletype As String, ByVal minscale As Single, ByVal maxscale As Single, ByVal multi As Integer) As Bitmap
        Dim arrayLargeur As Integer = array.GetLength(0)
        Dim arrayHauteur As Integer = array.GetLength(1)

        Dim array1(arrayLargeur, arrayHauteur) As Single
        Dim largeuraAfficher As Integer = arrayLargeur * multi
        Dim hauteurAfficher As Integer = arrayHauteur * multi
        Dim array2(hauteurAfficher, largeuraAfficher) As Single
        Dim color As System.Drawing.Color

        'bitmap settings
        Dim rect As New Rectangle(0, 0, largeuraAfficher, hauteurAfficher)
        ' The pixels are edited in a managed byte copy of the locked bitmap and written back at
        ' the end; at 32 bits per pixel each row is exactly 4·width bytes, so one running counter
        ' can walk the whole buffer.
        Dim image1 As New Bitmap(largeuraAfficher, hauteurAfficher, PixelFormat.Format32bppArgb)
        Dim bmpData As BitmapData = image1.LockBits(rect, ImageLockMode.ReadWrite, image1.PixelFormat)
        Dim ptr As IntPtr = bmpData.Scan0
        Dim bytes As Integer = bmpData.Stride * image1.Height
        Dim rgbValues(bytes - 1) As Byte
        Marshal.Copy(ptr, rgbValues, 0, rgbValues.Length)

        ' Only the two named cases write pixels; for "Gray" or any other name the buffer is copied
        ' back unchanged.
        Select Case scaletype
            Case "DirectPlotGray"

                ' Starts at -4 so the first increment puts the first pixel at byte 0.
                Dim count = -4
                Dim X As Integer = 0
                Dim Y As Integer = 0
                For i = 0 To hauteurAfficher - 1
                    ' Integer division maps a display row to its source row; with multi = 3, rows
                    ' 6, 7 and 8 all read source row 2.
                    Y = Int(i / multi)
                    For j = 0 To largeuraAfficher - 1
                        X = Int(j / multi)
                        count += 4

                        ' A zero BC value masks the cell to opaque black whatever the map holds.
                        If lo_EBSD.BC(X, Y) = 0 Then
                            rgbValues(count) = 0
                            rgbValues(count + 1) = 0
                            rgbValues(count + 2) = 0
                            rgbValues(count + 3) = 255
                        Else
                            ' The map value is written directly as a byte into blue, green and
                            ' red, so values must lie between 0 and 255 to convert.
                            rgbValues(count) = array(X, Y)
                            rgbValues(count + 1) = array(X, Y)
                            rgbValues(count + 2) = array(X, Y)
                            rgbValues(count + 3) = 255
                        End If

                    Next
                Next

            Case "Jet"
                Dim count = -4
                Dim X As Integer = 0
                Dim Y As Integer = 0
                For i = 0 To hauteurAfficher - 1
                    Y = Int(i / multi)
                    For j = 0 To largeuraAfficher - 1
                        X = Int(j / multi)
                        count += 4
                        ' jetcolorbar maps the value into a colour using the minscale to maxscale
                        ' range.
                        color = jetcolorbar(minscale, maxscale, array(X, Y))
                        If lo_EBSD.BC(X, Y) = 0 AndAlso color.R = 0 AndAlso color.G = 0 AndAlso color.B = 0 Then
                            rgbValues(count) = 0
                            rgbValues(count + 1) = 0
                            rgbValues(count + 2) = 0
                            rgbValues(count + 3) = 255
                        Else
                            ' Byte order in the buffer is blue, green, red, alpha, the reverse of
                            ' the Color property names.
                            rgbValues(count) = color.B
                            rgbValues(count + 1) = color.G
                            rgbValues(count + 2) = color.R
                            rgbValues(count + 3) = 255
                        End If
                    Next
                Next
            Case "Gray"
        End Select

        ' Copying back must come before UnlockBits, since the pointer is valid only while the bits
        ' stay locked.
        Marshal.Copy(rgbValues, 0, ptr, rgbValues.Length)
        image1.UnlockBits(bmpData)
        bmpData = Nothing
        rgbValues = Nothing
        ptr = Nothing
        Return image1
    End Function

End Module
