' Saves one EBSD measurement object into an already open HDF5 file as a new root group named
' "<index>_EBSD". That group holds eight child groups: ACQUISITION, MICROSCOPE, ORIENTATION MAP,
' SAMPLE, DETECTOR, SEM IMAGE, PHASES and PATTERNS. Each child group is opened, filled through the
' shared hdf5_write_* helpers and closed before the next one is created, so one handle variable
' can be reused safely. Four of the sections also nest a reference-system group with the same
' fourteen entries. The caller keeps ownership of fileId; only the groups opened here are closed
' here.
Imports System.Runtime.InteropServices
Imports HDF.PInvoke
Imports TensileTest.ModulepublicDeclarations

Partial Module TORVATRO_HDF5
    ''' <summary>
    ''' fileId must be an open, writable HDF5 file handle. A negative lindex asks the routine to
    ''' choose the group number itself; any other value is used as given. If lEBSD has no phases, a
    ''' default phase is put into it before writing.
    ''' </summary>
    Public Sub write_torvatro_hdf5_EBSD(ByVal fileId As Long, ByVal lEBSD As EBSD, ByVal lindex As Integer)
        ' This local is always True, so every section below is written. Setting it to False would
        ' still create and close the empty root group, but it would skip all eight children.
        Dim parallelisation As Boolean = True
        Dim i As Integer
        Dim lnumberindex, lphase As Integer
        Dim lclassname, lname As String
        Dim lgroupid3, lgroupid, lgroupid2, groupidphases As Long

        ' The automatic index comes from get_last_number_listgroup, which reads the names of the
        ' existing root groups gathered by ListerGroupesRacineHDF5_id. The listing has to happen
        ' before the new group is created, or the new group would be counted too.
        If lindex < 0 Then
            Dim listgroup As New List(Of String)
            Call ListerGroupesRacineHDF5_id(fileId, "/", listgroup)
            lindex = get_last_number_listgroup(listgroup)
        End If
        lnumberindex = lindex
        lclassname = "EBSD"
        ' For example, lindex = 3 gives the path "/3_EBSD". H5G.create does not overwrite, so that
        ' name must not already exist at the file root. All later groups are created relative to
        ' this handle.
        lgroupid = H5G.create(fileId, "/" & lnumberindex.ToString & "_" & lclassname, H5P.DEFAULT, H5P.DEFAULT, H5P.DEFAULT)
        lphase = 0
        ' With zero phases the object gets exactly one phase, loaded from the Fe alpha XML file
        ' under mypath\phases. As a result, "Nb Phases" is written as 1 and the PHASES group has
        ' one entry. The change is made to lEBSD itself, not to a copy of the count.
        If lEBSD.Nbphase = 0 Then
            lEBSD.Nbphase = 1
            ReDim lEBSD.les_phases(0)
            lEBSD.les_phases(0) = Phases_IO.phase_from_fichier_xml(mypath & "\phases\TORVATRO_Fe_alpha.xml", 3)
        End If

        'Acquisition
        If parallelisation = True Then
            ' General metadata about the acquisition, stored as scalar strings and floats. Strings
            ' such as the acquisition date are written exactly as held and are not parsed here.
            lgroupid3 = H5G.create(lgroupid, "ACQUISITION", H5P.DEFAULT, H5P.DEFAULT, H5P.DEFAULT)
            ' lphase is set to 0 above and never changed, so "Code Constructor" is always written
            ' as 0 whatever the manufacturer string says.
            hdf5_write_integer_H5T_NATIVE_INT32(lgroupid3, "Code Constructor", lphase)
            hdf5_write_string_H5T_STRING(lgroupid3, "Manufacturer", lEBSD.manufacturer)
            hdf5_write_string_H5T_STRING(lgroupid3, "Source Software", lEBSD.sourcesoftware)
            hdf5_write_string_H5T_STRING(lgroupid3, "Acquisition Date", lEBSD.Acquisition_Date)
            hdf5_write_single_H5T_NATIVE_FLOAT(lgroupid3, "Acquisition Time", lEBSD.Acquisition_Time)
            hdf5_write_single_H5T_NATIVE_FLOAT(lgroupid3, "Acquisition Speed", lEBSD.Acquisition_Speed)
            hdf5_write_string_H5T_STRING(lgroupid3, "User Name", lEBSD.UserName)
            hdf5_write_string_H5T_STRING(lgroupid3, "Project Name", lEBSD.Project_label)
            hdf5_write_string_H5T_STRING(lgroupid3, "Project File", lEBSD.Project_File)
            hdf5_write_string_H5T_STRING(lgroupid3, "Project Notes", lEBSD.Project_Notes)
            hdf5_write_string_H5T_STRING(lgroupid3, "Specimen Name", lEBSD.Specimen_Label)
            hdf5_write_string_H5T_STRING(lgroupid3, "Specimen Notes", lEBSD.Specimen_Notes)
            hdf5_write_string_H5T_STRING(lgroupid3, "Site Name", lEBSD.Site_Label)
            hdf5_write_string_H5T_STRING(lgroupid3, "Site Notes", lEBSD.Site_Notes)
            hdf5_write_string_H5T_STRING(lgroupid3, "Standards", lEBSD.Standards)
            hdf5_write_string_H5T_STRING(lgroupid3, "Identifier", lEBSD.Identifier)
            hdf5_write_string_H5T_STRING(lgroupid3, "Preparation", lEBSD.Preparation)
            hdf5_write_string_H5T_STRING(lgroupid3, "UIVersion", lEBSD.UIVersion)
            hdf5_write_string_H5T_STRING(lgroupid3, "EbsdServiceVersion", lEBSD.EbsdServiceVersion)
            hdf5_write_string_H5T_STRING(lgroupid3, "ProcessingLibVersion", lEBSD.ProcessingLibVersion)
            hdf5_write_string_H5T_STRING(lgroupid3, "HALVersion", lEBSD.HALVersion)
            ' Each section closes its group before lgroupid3 is overwritten by the next
            ' H5G.create. Without this, the earlier handle would stay open with nothing left
            ' referring to it.
            H5G.close(lgroupid3)
        End If

        'MICROSCOPE
        If parallelisation = True Then
            ' Microscope settings, all stored as single-precision floats except SEMType, which is
            ' a string.
            lgroupid3 = H5G.create(lgroupid, "MICROSCOPE", H5P.DEFAULT, H5P.DEFAULT, H5P.DEFAULT)
            hdf5_write_string_H5T_STRING(lgroupid3, "SEMType", lEBSD.SEMType)
            hdf5_write_single_H5T_NATIVE_FLOAT(lgroupid3, "WorkingDistance", lEBSD.WorkingDistance)
            hdf5_write_single_H5T_NATIVE_FLOAT(lgroupid3, "HorizontalFieldWidth", lEBSD.HorizontalFieldWidth)
            hdf5_write_single_H5T_NATIVE_FLOAT(lgroupid3, "LandingEnergy", lEBSD.LandingEnergy)
            hdf5_write_single_H5T_NATIVE_FLOAT(lgroupid3, "StageBias", lEBSD.StageBias)
            hdf5_write_single_H5T_NATIVE_FLOAT(lgroupid3, "BeamCurrent", lEBSD.BeamCurrent)
            hdf5_write_single_H5T_NATIVE_FLOAT(lgroupid3, "ExposureTime", lEBSD.ExposureTime)
            hdf5_write_single_H5T_NATIVE_FLOAT(lgroupid3, "Threshold", lEBSD.Threshold)
            hdf5_write_single_H5T_NATIVE_FLOAT(lgroupid3, "Magnification", lEBSD.Magnification)
            hdf5_write_single_H5T_NATIVE_FLOAT(lgroupid3, "Beam Voltage", lEBSD.BeamVoltage)

            ' This reference-system layout appears four times, for the microscope, orientation
            ' map, sample and detector. Each copy has three Euler angles, a position, a tilt angle
            ' and axis, a rotation and a rotation direction string. The fourteen names are
            ' identical across the four groups, so a change to one layout normally has to be made
            ' in all of them.
            lgroupid2 = H5G.create(lgroupid3, "Reference System Microscope", H5P.DEFAULT, H5P.DEFAULT, H5P.DEFAULT)    'RS_Micros
            hdf5_write_single_H5T_NATIVE_FLOAT(lgroupid2, "Euler1", lEBSD.RS_Micros.Euler1)
            hdf5_write_single_H5T_NATIVE_FLOAT(lgroupid2, "Euler2", lEBSD.RS_Micros.Euler2)
            hdf5_write_single_H5T_NATIVE_FLOAT(lgroupid2, "Euler3", lEBSD.RS_Micros.Euler3)
            hdf5_write_single_H5T_NATIVE_FLOAT(lgroupid2, "PosX", lEBSD.RS_Micros.PosX)
            hdf5_write_single_H5T_NATIVE_FLOAT(lgroupid2, "PosY", lEBSD.RS_Micros.PosY)
            hdf5_write_single_H5T_NATIVE_FLOAT(lgroupid2, "PosZ", lEBSD.RS_Micros.PosZ)
            hdf5_write_single_H5T_NATIVE_FLOAT(lgroupid2, "Tilt_Angle", lEBSD.RS_Micros.Tilt_Angle)
            hdf5_write_single_H5T_NATIVE_FLOAT(lgroupid2, "Tilt_Axis_X", lEBSD.RS_Micros.Tilt_Axis_X)
            hdf5_write_single_H5T_NATIVE_FLOAT(lgroupid2, "Tilt_Axis_Y", lEBSD.RS_Micros.Tilt_Axis_Y)
            hdf5_write_single_H5T_NATIVE_FLOAT(lgroupid2, "Tilt_Axis_Z", lEBSD.RS_Micros.Tilt_Axis_Z)
            hdf5_write_single_H5T_NATIVE_FLOAT(lgroupid2, "Rot_X", lEBSD.RS_Micros.Rot_X)
            hdf5_write_single_H5T_NATIVE_FLOAT(lgroupid2, "Rot_Y", lEBSD.RS_Micros.Rot_Y)
            hdf5_write_single_H5T_NATIVE_FLOAT(lgroupid2, "Rot_Z", lEBSD.RS_Micros.Rot_Z)
            hdf5_write_string_H5T_STRING(lgroupid2, "Rot_Dir", lEBSD.RS_Micros.Rot_Dir)
            ' The nested group is closed before its parent, so parent handles are always released
            ' after their children.
            H5G.close(lgroupid2)

            H5G.close(lgroupid3)
        End If

        'EBSD Data OrientationMap
        If parallelisation = True Then
            ' Map geometry: the grid size comes from NbpixX/NbpixY and the step from stepX/stepY.
            ' The per-pixel arrays written later in this group are passed to the 2D helper as they
            ' are, with no check against these counts.
            lgroupid3 = H5G.create(lgroupid, "ORIENTATION MAP", H5P.DEFAULT, H5P.DEFAULT, H5P.DEFAULT)
            hdf5_write_integer_H5T_NATIVE_INT32(lgroupid3, "X Cells", lEBSD.NbpixX)
            hdf5_write_integer_H5T_NATIVE_INT32(lgroupid3, "Y Cells", lEBSD.NbpixY)
            hdf5_write_single_H5T_NATIVE_FLOAT(lgroupid3, "X Step", lEBSD.stepX)
            hdf5_write_single_H5T_NATIVE_FLOAT(lgroupid3, "Y Step", lEBSD.stepY)
            ' Because of the substitution at the top, a map that arrived with zero phases records
            ' 1 here, matching the single entry written under PHASES.
            hdf5_write_integer_H5T_NATIVE_INT32(lgroupid3, "Nb Phases", lEBSD.Nbphase)
            'Ajout le 06/03/2025
            hdf5_write_string_H5T_STRING(lgroupid3, "EbsdMapDataVersion", lEBSD.EbsdMapDataVersion)
            hdf5_write_single_H5T_NATIVE_FLOAT(lgroupid3, "Hit Rate", lEBSD.Hit_Rate)
            hdf5_write_boolean_H5T_NATIVE_HBOOL(lgroupid3, "Auto Background Correction", lEBSD.Auto_Background_Correction)
            hdf5_write_integer_H5T_NATIVE_INT32(lgroupid3, "Hough Resolution", lEBSD.Hough_Resolution)
            hdf5_write_string_H5T_STRING(lgroupid3, "Band Detection Mode", lEBSD.Band_Detection_Mode)
            hdf5_write_integer_H5T_NATIVE_INT32(lgroupid3, "Number Bands Detected", lEBSD.Nb_Band_Detected)
            hdf5_write_string_H5T_STRING(lgroupid3, "Indexing Mode", lEBSD.Indexing_Mode)

            lgroupid2 = H5G.create(lgroupid3, "Reference System Orientation Map", H5P.DEFAULT, H5P.DEFAULT, H5P.DEFAULT) 'RS_Or_Map
            hdf5_write_single_H5T_NATIVE_FLOAT(lgroupid2, "Euler1", lEBSD.RS_Or_Map.Euler1)
            hdf5_write_single_H5T_NATIVE_FLOAT(lgroupid2, "Euler2", lEBSD.RS_Or_Map.Euler2)
            hdf5_write_single_H5T_NATIVE_FLOAT(lgroupid2, "Euler3", lEBSD.RS_Or_Map.Euler3)
            hdf5_write_single_H5T_NATIVE_FLOAT(lgroupid2, "PosX", lEBSD.RS_Or_Map.PosX)
            hdf5_write_single_H5T_NATIVE_FLOAT(lgroupid2, "PosY", lEBSD.RS_Or_Map.PosY)
            hdf5_write_single_H5T_NATIVE_FLOAT(lgroupid2, "PosZ", lEBSD.RS_Or_Map.PosZ)
            hdf5_write_single_H5T_NATIVE_FLOAT(lgroupid2, "Tilt_Angle", lEBSD.RS_Or_Map.Tilt_Angle)
            hdf5_write_single_H5T_NATIVE_FLOAT(lgroupid2, "Tilt_Axis_X", lEBSD.RS_Or_Map.Tilt_Axis_X)
            hdf5_write_single_H5T_NATIVE_FLOAT(lgroupid2, "Tilt_Axis_Y", lEBSD.RS_Or_Map.Tilt_Axis_Y)
            hdf5_write_single_H5T_NATIVE_FLOAT(lgroupid2, "Tilt_Axis_Z", lEBSD.RS_Or_Map.Tilt_Axis_Z)
            hdf5_write_single_H5T_NATIVE_FLOAT(lgroupid2, "Rot_X", lEBSD.RS_Or_Map.Rot_X)
            hdf5_write_single_H5T_NATIVE_FLOAT(lgroupid2, "Rot_Y", lEBSD.RS_Or_Map.Rot_Y)
            hdf5_write_single_H5T_NATIVE_FLOAT(lgroupid2, "Rot_Z", lEBSD.RS_Or_Map.Rot_Z)
            hdf5_write_string_H5T_STRING(lgroupid2, "Rot_Dir", lEBSD.RS_Or_Map.Rot_Dir)
            H5G.close(lgroupid2)

            ' The phase map and the three Euler angle maps are written without a Nothing check,
            ' unlike the channels that follow. Note the order: Phi1 goes to Euler1, Phi0 to Euler2
            ' and Phi2 to Euler3, so the field names and the stored names do not match one to one.
            hdf5_write_single_H5T_NATIVE_FLOAT_2Darray(lgroupid3, "Phase", lEBSD.Phase)
            hdf5_write_single_H5T_NATIVE_FLOAT_2Darray(lgroupid3, "Euler1", lEBSD.Phi1)
            hdf5_write_single_H5T_NATIVE_FLOAT_2Darray(lgroupid3, "Euler2", lEBSD.Phi0)
            hdf5_write_single_H5T_NATIVE_FLOAT_2Darray(lgroupid3, "Euler3", lEBSD.Phi2)
            ' Each optional per-pixel channel is written only when its array exists. A reader must
            ' therefore treat a missing dataset as a channel that was not present, not as an
            ' error.
            If lEBSD.X IsNot Nothing Then
                hdf5_write_single_H5T_NATIVE_FLOAT_2Darray(lgroupid3, "X", lEBSD.X)
            End If
            If lEBSD.Y IsNot Nothing Then
                hdf5_write_single_H5T_NATIVE_FLOAT_2Darray(lgroupid3, "Y", lEBSD.Y)
            End If
            If lEBSD.BAND IsNot Nothing Then
                hdf5_write_single_H5T_NATIVE_FLOAT_2Darray(lgroupid3, "BAND", lEBSD.BAND)
            End If
            If lEBSD.PCX IsNot Nothing Then
                hdf5_write_single_H5T_NATIVE_FLOAT_2Darray(lgroupid3, "Pattern Center X", lEBSD.PCX)
            End If
            If lEBSD.PCY IsNot Nothing Then
                hdf5_write_single_H5T_NATIVE_FLOAT_2Darray(lgroupid3, "Pattern Center Y", lEBSD.PCY)
            End If
            If lEBSD.BEAMX IsNot Nothing Then
                hdf5_write_single_H5T_NATIVE_FLOAT_2Darray(lgroupid3, "Beam Position X", lEBSD.BEAMX)
            End If
            If lEBSD.BEAMY IsNot Nothing Then
                hdf5_write_single_H5T_NATIVE_FLOAT_2Darray(lgroupid3, "Beam Position Y", lEBSD.BEAMY)
            End If
            If lEBSD.DD IsNot Nothing Then
                hdf5_write_single_H5T_NATIVE_FLOAT_2Darray(lgroupid3, "Detector Distance", lEBSD.DD)
            End If
            ' The quality-related channels (MAD, band contrast and slope, surface and pattern
            ' quality, IQPQ, MEC, index fit) follow the same rule: a channel is written only when
            ' it is present.
            If lEBSD.MAD IsNot Nothing Then
                hdf5_write_single_H5T_NATIVE_FLOAT_2Darray(lgroupid3, "Mean Angular Deviation", lEBSD.MAD)
            End If
            If lEBSD.BC IsNot Nothing Then
                hdf5_write_single_H5T_NATIVE_FLOAT_2Darray(lgroupid3, "Band Contrast", lEBSD.BC)
            End If
            If lEBSD.BS IsNot Nothing Then
                hdf5_write_single_H5T_NATIVE_FLOAT_2Darray(lgroupid3, "Band Slope", lEBSD.BS)
            End If
            If lEBSD.FSDTopo IsNot Nothing Then
                hdf5_write_single_H5T_NATIVE_FLOAT_2Darray(lgroupid3, "FSD Topo", lEBSD.FSDTopo)
            End If
            If lEBSD.FSDcolorR IsNot Nothing Then
                hdf5_write_single_H5T_NATIVE_FLOAT_2Darray(lgroupid3, "FSD Color_R", lEBSD.FSDcolorR)
            End If
            If lEBSD.FSDcolorG IsNot Nothing Then
                hdf5_write_single_H5T_NATIVE_FLOAT_2Darray(lgroupid3, "FSD Color_G", lEBSD.FSDcolorG)
            End If
            If lEBSD.FSDcolorB IsNot Nothing Then
                hdf5_write_single_H5T_NATIVE_FLOAT_2Darray(lgroupid3, "FSD Color_B", lEBSD.FSDcolorB)
            End If
            If lEBSD.FSD IsNot Nothing Then
                hdf5_write_single_H5T_NATIVE_FLOAT_2Darray(lgroupid3, "FSD", lEBSD.FSD)
            End If
            If lEBSD.SQ IsNot Nothing Then
                hdf5_write_single_H5T_NATIVE_FLOAT_2Darray(lgroupid3, "Surface Quality", lEBSD.SQ)
            End If
            If lEBSD.PQ IsNot Nothing Then
                hdf5_write_single_H5T_NATIVE_FLOAT_2Darray(lgroupid3, "Pattern Quality", lEBSD.PQ)
            End If
            If lEBSD.IQPQ IsNot Nothing Then
                hdf5_write_single_H5T_NATIVE_FLOAT_2Darray(lgroupid3, "IQPQ", lEBSD.IQPQ)
            End If
            If lEBSD.MEC IsNot Nothing Then
                hdf5_write_single_H5T_NATIVE_FLOAT_2Darray(lgroupid3, "MEC", lEBSD.MEC)
            End If
            If lEBSD.IndFit IsNot Nothing Then
                hdf5_write_single_H5T_NATIVE_FLOAT_2Darray(lgroupid3, "Index Fit", lEBSD.IndFit)
            End If
            ' All orientation-map datasets must be written before this close, since later sections
            ' use a fresh handle in lgroupid3.
            H5G.close(lgroupid3)
        End If

        'SAMPLE
        If parallelisation = True Then
            ' The sample section holds only the drift-correction flag and the sample reference
            ' system.
            lgroupid3 = H5G.create(lgroupid, "SAMPLE", H5P.DEFAULT, H5P.DEFAULT, H5P.DEFAULT)
            hdf5_write_boolean_H5T_NATIVE_HBOOL(lgroupid3, "Drift Correction", lEBSD.Drift_Correction)
            lgroupid2 = H5G.create(lgroupid3, "Reference System Sample", H5P.DEFAULT, H5P.DEFAULT, H5P.DEFAULT) 'RS_Sample
            hdf5_write_single_H5T_NATIVE_FLOAT(lgroupid2, "Euler1", lEBSD.RS_Sample.Euler1)
            hdf5_write_single_H5T_NATIVE_FLOAT(lgroupid2, "Euler2", lEBSD.RS_Sample.Euler2)
            hdf5_write_single_H5T_NATIVE_FLOAT(lgroupid2, "Euler3", lEBSD.RS_Sample.Euler3)
            hdf5_write_single_H5T_NATIVE_FLOAT(lgroupid2, "PosX", lEBSD.RS_Sample.PosX)
            hdf5_write_single_H5T_NATIVE_FLOAT(lgroupid2, "PosY", lEBSD.RS_Sample.PosY)
            hdf5_write_single_H5T_NATIVE_FLOAT(lgroupid2, "PosZ", lEBSD.RS_Sample.PosZ)
            hdf5_write_single_H5T_NATIVE_FLOAT(lgroupid2, "Tilt_Angle", lEBSD.RS_Sample.Tilt_Angle)
            hdf5_write_single_H5T_NATIVE_FLOAT(lgroupid2, "Tilt_Axis_X", lEBSD.RS_Sample.Tilt_Axis_X)
            hdf5_write_single_H5T_NATIVE_FLOAT(lgroupid2, "Tilt_Axis_Y", lEBSD.RS_Sample.Tilt_Axis_Y)
            hdf5_write_single_H5T_NATIVE_FLOAT(lgroupid2, "Tilt_Axis_Z", lEBSD.RS_Sample.Tilt_Axis_Z)
            hdf5_write_single_H5T_NATIVE_FLOAT(lgroupid2, "Rot_X", lEBSD.RS_Sample.Rot_X)
            hdf5_write_single_H5T_NATIVE_FLOAT(lgroupid2, "Rot_Y", lEBSD.RS_Sample.Rot_Y)
            hdf5_write_single_H5T_NATIVE_FLOAT(lgroupid2, "Rot_Z", lEBSD.RS_Sample.Rot_Z)
            hdf5_write_string_H5T_STRING(lgroupid2, "Rot_Dir", lEBSD.RS_Sample.Rot_Dir)
            H5G.close(lgroupid2)
            H5G.close(lgroupid3)
        End If

        'Detector
        If parallelisation = True Then
            ' Detector and camera settings mix floats, strings, booleans and one integer. Several
            ' stored names differ from the field names, for example Lens_Distorsion is stored as
            ' "Lens Distortion" and Static_Backgroung_Correction as "Static Background
            ' Correction".
            lgroupid3 = H5G.create(lgroupid, "DETECTOR", H5P.DEFAULT, H5P.DEFAULT, H5P.DEFAULT)
            hdf5_write_single_H5T_NATIVE_FLOAT(lgroupid3, "Detector Insertion Distance", lEBSD.Detector_Insertion_Distance)
            hdf5_write_string_H5T_STRING(lgroupid3, "Detector", lEBSD.Detector)
            hdf5_write_string_H5T_STRING(lgroupid3, "DetectorSerialNumberBackend", lEBSD.DetectorSerialNumberBackend)
            hdf5_write_string_H5T_STRING(lgroupid3, "DetectorSerialNumberFrontend", lEBSD.DetectorSerialNumberFrontend)
            hdf5_write_string_H5T_STRING(lgroupid3, "DetectorSerialNumberChips", lEBSD.DetectorSerialNumberChips)
            hdf5_write_single_H5T_NATIVE_FLOAT(lgroupid3, "DetectorBias", lEBSD.DetectorBias)
            hdf5_write_single_H5T_NATIVE_FLOAT(lgroupid3, "Lens Distortion", lEBSD.Lens_Distorsion)
            hdf5_write_single_H5T_NATIVE_FLOAT(lgroupid3, "Lens Field View", lEBSD.Lens_Field_View)
            hdf5_write_string_H5T_STRING(lgroupid3, "Camera Binning Mode", lEBSD.Camera_Binning_Mode)
            hdf5_write_single_H5T_NATIVE_FLOAT(lgroupid3, "Camera Exposure Time", lEBSD.Camera_Exposure_Time)
            hdf5_write_single_H5T_NATIVE_FLOAT(lgroupid3, "Camera Gain", lEBSD.Camera_Gain)
            hdf5_write_integer_H5T_NATIVE_INT32(lgroupid3, "Number Frames Averaged", lEBSD.Nb_Frame_Averaged)
            hdf5_write_boolean_H5T_NATIVE_HBOOL(lgroupid3, "Static Background Correction", lEBSD.Static_Backgroung_Correction)
            hdf5_write_boolean_H5T_NATIVE_HBOOL(lgroupid3, "singlechip", lEBSD.singlechip)
            ' This offset is stored as a string, so its number format is whatever the field
            ' already contains.
            hdf5_write_string_H5T_STRING(lgroupid3, "OffsetOfMapCenterFromFieldOfViewCenterInMeters", lEBSD.OffsetOfMapCenterFromFieldOfViewCenterInMeters)
            hdf5_write_boolean_H5T_NATIVE_HBOOL(lgroupid3, "IsTiltCorrectionEnabled", lEBSD.IsTiltCorrectionEnabled)
            hdf5_write_boolean_H5T_NATIVE_HBOOL(lgroupid3, "IsDynamicFocusEnabled", lEBSD.IsDynamicFocusEnabled)
            hdf5_write_single_H5T_NATIVE_FLOAT(lgroupid3, "MaximumFrameTime", lEBSD.MaximumFrameTime)
            hdf5_write_boolean_H5T_NATIVE_HBOOL(lgroupid3, "IsMaximumFrameTimeCalibrationAutomatic", lEBSD.IsMaximumFrameTimeCalibrationAutomatic)
            hdf5_write_boolean_H5T_NATIVE_HBOOL(lgroupid3, "IsFlatFieldCalibrationValid", lEBSD.IsFlatFieldCalibrationValid)
            hdf5_write_single_H5T_NATIVE_FLOAT(lgroupid3, "calibrationHFV_m", lEBSD.calibrationHFV_m)
            hdf5_write_single_H5T_NATIVE_FLOAT(lgroupid3, "calibrationVFV_m", lEBSD.calibrationVFV_m)
            ' coefs is the only 1D array in the file. Like the optional map channels, it is
            ' written only when it is not Nothing.
            If lEBSD.coefs IsNot Nothing Then
                hdf5_write_single_H5T_NATIVE_FLOAT_1Darray(lgroupid3, "coefs", lEBSD.coefs)
            End If
            hdf5_write_string_H5T_STRING(lgroupid3, "Description", lEBSD.Description)
            hdf5_write_boolean_H5T_NATIVE_HBOOL(lgroupid3, "Ok", lEBSD.Ok)
            hdf5_write_integer_H5T_NATIVE_INT32(lgroupid3, "InterpolationType", lEBSD.InterpolationType)
            ' The detector reference system uses the same fourteen entries as the other three
            ' reference-system groups.
            lgroupid2 = H5G.create(lgroupid3, "Reference System Detector", H5P.DEFAULT, H5P.DEFAULT, H5P.DEFAULT)
            hdf5_write_single_H5T_NATIVE_FLOAT(lgroupid2, "Euler1", lEBSD.RS_Detect.Euler1)
            hdf5_write_single_H5T_NATIVE_FLOAT(lgroupid2, "Euler2", lEBSD.RS_Detect.Euler2)
            hdf5_write_single_H5T_NATIVE_FLOAT(lgroupid2, "Euler3", lEBSD.RS_Detect.Euler3)
            hdf5_write_single_H5T_NATIVE_FLOAT(lgroupid2, "PosX", lEBSD.RS_Detect.PosX)
            hdf5_write_single_H5T_NATIVE_FLOAT(lgroupid2, "PosY", lEBSD.RS_Detect.PosY)
            hdf5_write_single_H5T_NATIVE_FLOAT(lgroupid2, "PosZ", lEBSD.RS_Detect.PosZ)
            hdf5_write_single_H5T_NATIVE_FLOAT(lgroupid2, "Tilt_Angle", lEBSD.RS_Detect.Tilt_Angle)
            hdf5_write_single_H5T_NATIVE_FLOAT(lgroupid2, "Tilt_Axis_X", lEBSD.RS_Detect.Tilt_Axis_X)
            hdf5_write_single_H5T_NATIVE_FLOAT(lgroupid2, "Tilt_Axis_Y", lEBSD.RS_Detect.Tilt_Axis_Y)
            hdf5_write_single_H5T_NATIVE_FLOAT(lgroupid2, "Tilt_Axis_Z", lEBSD.RS_Detect.Tilt_Axis_Z)
            hdf5_write_single_H5T_NATIVE_FLOAT(lgroupid2, "Rot_X", lEBSD.RS_Detect.Rot_X)
            hdf5_write_single_H5T_NATIVE_FLOAT(lgroupid2, "Rot_Y", lEBSD.RS_Detect.Rot_Y)
            hdf5_write_single_H5T_NATIVE_FLOAT(lgroupid2, "Rot_Z", lEBSD.RS_Detect.Rot_Z)
            hdf5_write_string_H5T_STRING(lgroupid2, "Rot_Dir", lEBSD.RS_Detect.Rot_Dir)
            H5G.close(lgroupid2)
            H5G.close(lgroupid3)
        End If

        'SEM IMAGE
        If parallelisation = True Then
            ' Image size and bounding-box values are always written, even when no image array is
            ' present.
            lgroupid3 = H5G.create(lgroupid, "SEM IMAGE", H5P.DEFAULT, H5P.DEFAULT, H5P.DEFAULT)
            hdf5_write_integer_H5T_NATIVE_INT32(lgroupid3, "SemImageWidth", lEBSD.SemImageWidth)
            hdf5_write_integer_H5T_NATIVE_INT32(lgroupid3, "SemImageHeight", lEBSD.SemImageHeight)
            ' The French field suffixes largeur and hauteur are stored under the English names
            ' Width and Height.
            hdf5_write_single_H5T_NATIVE_FLOAT(lgroupid3, "Bounding Box Size Width", lEBSD.Bounding_Box_Size_largeur)
            hdf5_write_single_H5T_NATIVE_FLOAT(lgroupid3, "Bounding Box Size Height", lEBSD.Bounding_Box_Size_hauteur)
            hdf5_write_single_H5T_NATIVE_FLOAT(lgroupid3, "Relative Offset X", lEBSD.Relative_Offset_X)
            hdf5_write_single_H5T_NATIVE_FLOAT(lgroupid3, "Relative Offset Y", lEBSD.Relative_Offset_Y)
            hdf5_write_single_H5T_NATIVE_FLOAT(lgroupid3, "Relative Size X", lEBSD.Relative_Size_X)
            hdf5_write_single_H5T_NATIVE_FLOAT(lgroupid3, "Relative Size Y", lEBSD.Relative_Size_Y)
            ' The SEM image is stored as unsigned 16-bit values through the UInt16 2D helper. The
            ' width and height written above are stored separately and are not compared with the
            ' array here.
            If lEBSD.SemImage IsNot Nothing Then
                hdf5_write_short_H5T_NATIVE_UINT16_2Darray(lgroupid3, "SEM Image", lEBSD.SemImage)
            End If
            H5G.close(lgroupid3)
        End If

        'Phases éventuelles
        If parallelisation = True Then
            ' Phases are written as numbered subgroups starting at 1. For example, Nbphase = 2
            ' writes les_phases(0) as "1" and les_phases(1) as "2". les_phases must therefore hold
            ' at least Nbphase entries.
            lgroupid3 = H5G.create(lgroupid, "PHASES", H5P.DEFAULT, H5P.DEFAULT, H5P.DEFAULT)
            For i = 0 To lEBSD.Nbphase - 1
                Call write_une_phase_dans_H5atex(lgroupid3, (i + 1).ToString, lEBSD.les_phases(i))
            Next
            H5G.close(lgroupid3)
        End If

        'Patterns
        If parallelisation = True Then
            ' A separate local handle is used for this last section. It is created, filled and
            ' closed inside the block in the same way as the others.
            Dim lgroupid4 As Long = H5G.create(lgroupid, "PATTERNS", H5P.DEFAULT, H5P.DEFAULT, H5P.DEFAULT)
            hdf5_write_integer_H5T_NATIVE_INT32(lgroupid4, "Static Background Width", lEBSD.StaticBackgroundWidth)
            hdf5_write_integer_H5T_NATIVE_INT32(lgroupid4, "Static Background Height", lEBSD.StaticBackgroundHeight)
            ' The processed background is written as unsigned 8-bit data and the unprocessed one
            ' as unsigned 16-bit data. Each is written only when its array exists, while the width
            ' and height are always written.
            If lEBSD.StaticBackground_PROC IsNot Nothing Then
                hdf5_write_byte_H5T_NATIVE_UINT8_2Darray(lgroupid4, "Processed Static Background", lEBSD.StaticBackground_PROC)
            End If
            If lEBSD.StaticBackground_UPROC IsNot Nothing Then
                hdf5_write_short_H5T_NATIVE_UINT16_2Darray(lgroupid4, "Unprocessed Static Background", lEBSD.StaticBackground_UPROC)
            End If
            hdf5_write_integer_H5T_NATIVE_INT32(lgroupid4, "Pattern Width", lEBSD.Pattern_Width)
            hdf5_write_integer_H5T_NATIVE_INT32(lgroupid4, "Pattern Height", lEBSD.Pattern_Height)
            ' Both presence flags are written as True unconditionally, whether or not the filename
            ' strings that follow are filled in.
            hdf5_write_boolean_H5T_NATIVE_HBOOL(lgroupid4, "isProcessedPatternsPresent", True)
            hdf5_write_boolean_H5T_NATIVE_HBOOL(lgroupid4, "isUnprocessedPatternsPresent", True)
            hdf5_write_string_H5T_STRING(lgroupid4, "FilenameProcessedPatterns", lEBSD.FilenameProcessedPatterns)
            hdf5_write_string_H5T_STRING(lgroupid4, "FilenameUnprocessedPatterns", lEBSD.FilenameUnprocessedPatterns)
            H5G.close(lgroupid4)
        End If

        ' The root EBSD group is closed last, after every child handle has been released. fileId
        ' itself is left open for the caller.
        H5G.close(lgroupid)
    End Sub

End Module
