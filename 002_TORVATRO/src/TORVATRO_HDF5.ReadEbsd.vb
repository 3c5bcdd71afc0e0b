' Loads one EBSD map from an HDF5 file into a new EBSD object and returns it. It opens the file,
' reads the header, then walks the ACQUISITION, MICROSCOPE, ORIENTATION MAP, SAMPLE, DETECTOR, SEM
' IMAGE, PHASES and PATTERNS groups under one top-level group, copying scalars, strings and
' per-pixel arrays into fields. The order of the sections matters. The map size (X Cells, Y Cells)
' and the phase count are read in ORIENTATION MAP before the per-pixel arrays are allocated and
' before the phase loop runs. After reading, it derives convenience fields from the reference
' systems, wraps the three Euler angle arrays into range and rescales band contrast to 0–255,
' while a Finally block closes every HDF5 object on the file.
Imports System.IO
Imports HDF.PInvoke
Imports System.Math


Partial Module TORVATRO_HDF5

#Region "EBSD"
    ''' <summary>
    ''' Reads one EBSD map from an TORVATRO HDF5 file into a new EBSD object. nomdudataset names the
    ''' top-level group that every path below starts from. A failed mandatory read shows a message
    ''' but does not stop the load. Optional channels that fail are left as zero arrays of the map
    ''' size.
    ''' </summary>
    Function read_torvatro_hdf5_EBSD(ByVal filename As String, nomdudataset As String) As EBSD
        '--- file open
        Dim file_id As Int64 = HDF5Compat.H5FOpenUTF8(filename, 0UL, 0L)

        '--- declaration of the ebsd object
        Dim dataset_ebsd As New EBSD
        ' Set to True and never changed in this function, so every If lecture_visual_studio block
        ' below runs, in the order written.
        Dim lecture_visual_studio As Boolean = True
        ' The Try has no Catch, only a Finally. An exception from any unguarded read leaves the
        ' function without returning the object, but the file is still closed first.
        Try

        '--- reading
        Dim chemdata As String = "/" + nomdudataset + "/"
        ' Every HDF5 path is built as chemdata + Groupe + Objet + item name. Each part ends with
        ' "/", so with nomdudataset "Map1" the X Cells item resolves to "/Map1/ORIENTATION MAP/X
        ' Cells".
        Dim Groupe As String = ""
        Dim Objet As String = ""
        ' This first value of chem is only the group root. Each section below rebuilds chem before
        ' it uses it.
        Dim chem As String = chemdata + Groupe + Objet

        '---- Entete
        read_enetete_dans_H5atex(file_id)

        ' These acquisition reads have no local Try. If one of the read helpers throws, the whole
        ' load stops and the exception goes to the caller after the file is closed.
        If lecture_visual_studio Then
            '---  ACQUISITION
            Groupe = "ACQUISITION/"
            Objet = ""
            chem = chemdata + Groupe + Objet
            ' Code Constructor is read as a native int. Everything else in this block is a string,
            ' except Acquisition Time and Acquisition Speed, which are read as floats.
            dataset_ebsd.Code_Constructor = hdf5_read_integer_H5T_NATIVE_INT(file_id, chem + "Code Constructor")
            dataset_ebsd.manufacturer = hdf5_read_string_H5T_STRING(file_id, chem + "Manufacturer")
            dataset_ebsd.sourcesoftware = hdf5_read_string_H5T_STRING(file_id, chem + "Source Software")
            dataset_ebsd.Acquisition_Date = hdf5_read_string_H5T_STRING(file_id, chem + "Acquisition Date")
            dataset_ebsd.Acquisition_Time = hdf5_read_single_H5T_NATIVE_FLOAT(file_id, chem + "Acquisition Time")
            dataset_ebsd.Acquisition_Speed = hdf5_read_single_H5T_NATIVE_FLOAT(file_id, chem + "Acquisition Speed")
            dataset_ebsd.UserName = hdf5_read_string_H5T_STRING(file_id, chem + "User Name")
            dataset_ebsd.Project_label = hdf5_read_string_H5T_STRING(file_id, chem + "Project Name")
            dataset_ebsd.Project_File = hdf5_read_string_H5T_STRING(file_id, chem + "Project File")
            dataset_ebsd.Project_Notes = hdf5_read_string_H5T_STRING(file_id, chem + "Project Notes")

            dataset_ebsd.Specimen_Label = hdf5_read_string_H5T_STRING(file_id, chem + "Specimen Name")
            dataset_ebsd.Specimen_Notes = hdf5_read_string_H5T_STRING(file_id, chem + "Specimen Notes")
            dataset_ebsd.Site_Label = hdf5_read_string_H5T_STRING(file_id, chem + "Site Name")
            dataset_ebsd.Site_Notes = hdf5_read_string_H5T_STRING(file_id, chem + "Site Notes")

            dataset_ebsd.Standards = hdf5_read_string_H5T_STRING(file_id, chem + "Standards")
            dataset_ebsd.Identifier = hdf5_read_string_H5T_STRING(file_id, chem + "Identifier")
            dataset_ebsd.Preparation = hdf5_read_string_H5T_STRING(file_id, chem + "Preparation")


            dataset_ebsd.UIVersion = hdf5_read_string_H5T_STRING(file_id, chem + "UIVersion")
            dataset_ebsd.EbsdServiceVersion = hdf5_read_string_H5T_STRING(file_id, chem + "EbsdServiceVersion")
            dataset_ebsd.ProcessingLibVersion = hdf5_read_string_H5T_STRING(file_id, chem + "ProcessingLibVersion")
            dataset_ebsd.HALVersion = hdf5_read_string_H5T_STRING(file_id, chem + "HALVersion")

        End If


        '---  MICROSCOPE
        If lecture_visual_studio Then
            ' Instrument scalars sit directly in the MICROSCOPE group. The reference system below
            ' sits in a nested subgroup of the same group.
            Groupe = "MICROSCOPE/"
            Objet = ""
            chem = chemdata + Groupe + Objet
            dataset_ebsd.SEMType = hdf5_read_string_H5T_STRING(file_id, chem + "SEMType")
            dataset_ebsd.WorkingDistance = hdf5_read_single_H5T_NATIVE_FLOAT(file_id, chem + "WorkingDistance")
            dataset_ebsd.HorizontalFieldWidth = hdf5_read_single_H5T_NATIVE_FLOAT(file_id, chem + "HorizontalFieldWidth")
            dataset_ebsd.LandingEnergy = hdf5_read_single_H5T_NATIVE_FLOAT(file_id, chem + "LandingEnergy")
            dataset_ebsd.StageBias = hdf5_read_single_H5T_NATIVE_FLOAT(file_id, chem + "StageBias")
            dataset_ebsd.BeamCurrent = hdf5_read_single_H5T_NATIVE_FLOAT(file_id, chem + "BeamCurrent")
            dataset_ebsd.ExposureTime = hdf5_read_single_H5T_NATIVE_FLOAT(file_id, chem + "ExposureTime")
            dataset_ebsd.Threshold = hdf5_read_single_H5T_NATIVE_FLOAT(file_id, chem + "Threshold")
            dataset_ebsd.Magnification = hdf5_read_single_H5T_NATIVE_FLOAT(file_id, chem + "Magnification")
            dataset_ebsd.BeamVoltage = hdf5_read_single_H5T_NATIVE_FLOAT(file_id, chem + "Beam Voltage")
            ' Tension mirrors BeamVoltage. It is assigned again after all sections are read, so
            ' both names hold the same value whichever one a caller reads.
            dataset_ebsd.Tension = dataset_ebsd.BeamVoltage
            '--- RS Microscope
            Groupe = "MICROSCOPE/"
            ' Setting Objet to a subgroup name with a trailing slash puts the items one level
            ' deeper, e.g. "/Map1/MICROSCOPE/Reference System Microscope/Euler1".
            Objet = "Reference System Microscope/"
            chem = chemdata + Groupe + Objet
            ' The same fourteen-item reference-system layout (three Euler angles, position, tilt
            ' angle and axis, rotation and Rot_Dir) is read for the microscope here and, further
            ' down, for the orientation map, the sample and the detector.
            dataset_ebsd.RS_Micros.Euler1 = hdf5_read_single_H5T_NATIVE_FLOAT(file_id, chem + "Euler1")
            dataset_ebsd.RS_Micros.Euler2 = hdf5_read_single_H5T_NATIVE_FLOAT(file_id, chem + "Euler2")
            dataset_ebsd.RS_Micros.Euler3 = hdf5_read_single_H5T_NATIVE_FLOAT(file_id, chem + "Euler3")
            dataset_ebsd.RS_Micros.PosX = hdf5_read_single_H5T_NATIVE_FLOAT(file_id, chem + "PosX")
            dataset_ebsd.RS_Micros.PosY = hdf5_read_single_H5T_NATIVE_FLOAT(file_id, chem + "PosY")
            dataset_ebsd.RS_Micros.PosZ = hdf5_read_single_H5T_NATIVE_FLOAT(file_id, chem + "PosZ")
            dataset_ebsd.RS_Micros.Tilt_Angle = hdf5_read_single_H5T_NATIVE_FLOAT(file_id, chem + "Tilt_Angle")
            dataset_ebsd.RS_Micros.Tilt_Axis_X = hdf5_read_single_H5T_NATIVE_FLOAT(file_id, chem + "Tilt_Axis_X")
            dataset_ebsd.RS_Micros.Tilt_Axis_Y = hdf5_read_single_H5T_NATIVE_FLOAT(file_id, chem + "Tilt_Axis_Y")
            dataset_ebsd.RS_Micros.Tilt_Axis_Z = hdf5_read_single_H5T_NATIVE_FLOAT(file_id, chem + "Tilt_Axis_Z")
            dataset_ebsd.RS_Micros.Rot_X = hdf5_read_single_H5T_NATIVE_FLOAT(file_id, chem + "Rot_X")
            dataset_ebsd.RS_Micros.Rot_Y = hdf5_read_single_H5T_NATIVE_FLOAT(file_id, chem + "Rot_Y")
            dataset_ebsd.RS_Micros.Rot_Z = hdf5_read_single_H5T_NATIVE_FLOAT(file_id, chem + "Rot_Z")
            dataset_ebsd.RS_Micros.Rot_Dir = hdf5_read_string_H5T_STRING(file_id, chem + "Rot_Dir")

        End If

        '---  ORIENTATION
        If lecture_visual_studio Then
            ' This section must come before the array allocation and the phase loop. NbpixX,
            ' NbpixY and Nbphase, read here, size every per-pixel array and the phase arrays
            ' further down.
            Groupe = "ORIENTATION MAP/"
            Objet = ""
            chem = chemdata + Groupe + Objet
            ' Map size, step sizes and phase count are mandatory. Each is in its own Try, so a
            ' failure only shows a message naming the item and leaves that field at the value the
            ' new EBSD object already held, while the load carries on.
            Try
                dataset_ebsd.NbpixX = hdf5_read_integer_H5T_NATIVE_INT(file_id, chem + "X Cells")
            Catch ex As Exception
                affichemessagemandatory("X Cells")
            End Try
            Try
                dataset_ebsd.NbpixY = hdf5_read_integer_H5T_NATIVE_INT(file_id, chem + "Y Cells")
            Catch ex As Exception
                affichemessagemandatory("Y Cells")
            End Try
            Try
                ' stepX and stepY are later multiplied into surfpix, the area of one pixel.
                dataset_ebsd.stepX = hdf5_read_single_H5T_NATIVE_FLOAT(file_id, chem + "X Step")
            Catch ex As Exception
                affichemessagemandatory("X Step")
            End Try
            Try
                dataset_ebsd.stepY = hdf5_read_single_H5T_NATIVE_FLOAT(file_id, chem + "Y Step")
            Catch ex As Exception
                affichemessagemandatory("Y Step")
            End Try
            Try
                dataset_ebsd.Nbphase = hdf5_read_integer_H5T_NATIVE_INT(file_id, chem + "Nb Phases")
            Catch ex As Exception
                affichemessagemandatory("Nb Phases")
            End Try

            ' The remaining orientation-map metadata is read without a Try, so a throwing helper
            ' here ends the whole load.
            dataset_ebsd.EbsdMapDataVersion = hdf5_read_string_H5T_STRING(file_id, chem + "EbsdMapDataVersion")

            dataset_ebsd.Hit_Rate = hdf5_read_single_H5T_NATIVE_FLOAT(file_id, chem + "Hit Rate")
            ' Auto Background Correction is read as an HDF5 native boolean. An integer copy of it
            ' is derived near the end of the function.
            dataset_ebsd.Auto_Background_Correction = hdf5_read_boolean_H5T_NATIVE_HBOOL(file_id, chem + "Auto Background Correction")
            dataset_ebsd.Hough_Resolution = hdf5_read_integer_H5T_NATIVE_INT(file_id, chem + "Hough Resolution")
            dataset_ebsd.Band_Detection_Mode = hdf5_read_string_H5T_STRING(file_id, chem + "Band Detection Mode")
            dataset_ebsd.Nb_Band_Detected = hdf5_read_integer_H5T_NATIVE_INT(file_id, chem + "Number Bands Detected")
            dataset_ebsd.Indexing_Mode = hdf5_read_string_H5T_STRING(file_id, chem + "Indexing Mode")

            '--- RS Orientation Map

            Groupe = "ORIENTATION MAP/"
            ' The orientation-map reference system feeds DataRotation_EUL1..3 after all reads are
            ' done.
            Objet = "Reference System Orientation Map/"
            chem = chemdata + Groupe + Objet
            dataset_ebsd.RS_Or_Map.Euler1 = hdf5_read_single_H5T_NATIVE_FLOAT(file_id, chem + "Euler1")
            dataset_ebsd.RS_Or_Map.Euler2 = hdf5_read_single_H5T_NATIVE_FLOAT(file_id, chem + "Euler2")
            dataset_ebsd.RS_Or_Map.Euler3 = hdf5_read_single_H5T_NATIVE_FLOAT(file_id, chem + "Euler3")
            dataset_ebsd.RS_Or_Map.PosX = hdf5_read_single_H5T_NATIVE_FLOAT(file_id, chem + "PosX")
            dataset_ebsd.RS_Or_Map.PosY = hdf5_read_single_H5T_NATIVE_FLOAT(file_id, chem + "PosY")
            dataset_ebsd.RS_Or_Map.PosZ = hdf5_read_single_H5T_NATIVE_FLOAT(file_id, chem + "PosZ")
            dataset_ebsd.RS_Or_Map.Tilt_Angle = hdf5_read_single_H5T_NATIVE_FLOAT(file_id, chem + "Tilt_Angle")
            dataset_ebsd.RS_Or_Map.Tilt_Axis_X = hdf5_read_single_H5T_NATIVE_FLOAT(file_id, chem + "Tilt_Axis_X")
            dataset_ebsd.RS_Or_Map.Tilt_Axis_Y = hdf5_read_single_H5T_NATIVE_FLOAT(file_id, chem + "Tilt_Axis_Y")
            dataset_ebsd.RS_Or_Map.Tilt_Axis_Z = hdf5_read_single_H5T_NATIVE_FLOAT(file_id, chem + "Tilt_Axis_Z")
            dataset_ebsd.RS_Or_Map.Rot_X = hdf5_read_single_H5T_NATIVE_FLOAT(file_id, chem + "Rot_X")
            dataset_ebsd.RS_Or_Map.Rot_Y = hdf5_read_single_H5T_NATIVE_FLOAT(file_id, chem + "Rot_Y")
            dataset_ebsd.RS_Or_Map.Rot_Z = hdf5_read_single_H5T_NATIVE_FLOAT(file_id, chem + "Rot_Z")
            dataset_ebsd.RS_Or_Map.Rot_Dir = hdf5_read_string_H5T_STRING(file_id, chem + "Rot_Dir")


            ' chem is reset to the ORIENTATION MAP root, because the per-pixel datasets sit
            ' directly in that group and not in the reference-system subgroup.
            Groupe = "ORIENTATION MAP/"
            Objet = ""
            chem = chemdata + Groupe + Objet

            'Lecture des tableaux
            ReDim dataset_ebsd.Phase(dataset_ebsd.NbpixX - 1, dataset_ebsd.NbpixY - 1)
            ReDim dataset_ebsd.Phi1(dataset_ebsd.NbpixX - 1, dataset_ebsd.NbpixY - 1)
            ReDim dataset_ebsd.Phi0(dataset_ebsd.NbpixX - 1, dataset_ebsd.NbpixY - 1)
            ReDim dataset_ebsd.Phi2(dataset_ebsd.NbpixX - 1, dataset_ebsd.NbpixY - 1)

            ReDim dataset_ebsd.MAD(dataset_ebsd.NbpixX - 1, dataset_ebsd.NbpixY - 1)
            ReDim dataset_ebsd.BC(dataset_ebsd.NbpixX - 1, dataset_ebsd.NbpixY - 1)
            ReDim dataset_ebsd.BS(dataset_ebsd.NbpixX - 1, dataset_ebsd.NbpixY - 1)
            ReDim dataset_ebsd.BAND(dataset_ebsd.NbpixX - 1, dataset_ebsd.NbpixY - 1)
            ReDim dataset_ebsd.BEAMX(dataset_ebsd.NbpixX - 1, dataset_ebsd.NbpixY - 1)
            ReDim dataset_ebsd.BEAMY(dataset_ebsd.NbpixX - 1, dataset_ebsd.NbpixY - 1)
            ReDim dataset_ebsd.DD(dataset_ebsd.NbpixX - 1, dataset_ebsd.NbpixY - 1)
            ReDim dataset_ebsd.PCX(dataset_ebsd.NbpixX - 1, dataset_ebsd.NbpixY - 1)
            ReDim dataset_ebsd.PCY(dataset_ebsd.NbpixX - 1, dataset_ebsd.NbpixY - 1)
            ReDim dataset_ebsd.PQ(dataset_ebsd.NbpixX - 1, dataset_ebsd.NbpixY - 1)

            ReDim dataset_ebsd.X(dataset_ebsd.NbpixX - 1, dataset_ebsd.NbpixY - 1)
            ReDim dataset_ebsd.Y(dataset_ebsd.NbpixX - 1, dataset_ebsd.NbpixY - 1)

            ReDim dataset_ebsd.FSDTopo(dataset_ebsd.NbpixX - 1, dataset_ebsd.NbpixY - 1)
            ReDim dataset_ebsd.FSDcolorR(dataset_ebsd.NbpixX - 1, dataset_ebsd.NbpixY - 1)
            ReDim dataset_ebsd.FSDcolorG(dataset_ebsd.NbpixX - 1, dataset_ebsd.NbpixY - 1)
            ReDim dataset_ebsd.FSDcolorB(dataset_ebsd.NbpixX - 1, dataset_ebsd.NbpixY - 1)
            ReDim dataset_ebsd.FSD(dataset_ebsd.NbpixX - 1, dataset_ebsd.NbpixY - 1)
            ReDim dataset_ebsd.SQ(dataset_ebsd.NbpixX - 1, dataset_ebsd.NbpixY - 1)
            ' PQ is allocated here a second time with the same bounds. The earlier allocation is
            ' simply replaced by an identical zero array.
            ReDim dataset_ebsd.PQ(dataset_ebsd.NbpixX - 1, dataset_ebsd.NbpixY - 1)
            ReDim dataset_ebsd.IQPQ(dataset_ebsd.NbpixX - 1, dataset_ebsd.NbpixY - 1)
            ReDim dataset_ebsd.MEC(dataset_ebsd.NbpixX - 1, dataset_ebsd.NbpixY - 1)
            ReDim dataset_ebsd.IndFit(dataset_ebsd.NbpixX - 1, dataset_ebsd.NbpixY - 1)

            ' Phase and the three Euler angle arrays are mandatory. A failed read shows a message
            ' and keeps the pre-sized zero array. Note that the file's Euler2 goes into Phi0, not
            ' Phi1.
            Try
                ' On success the helper's array replaces the pre-sized one outright, so its shape
                ' is whatever the file holds. The dimension checks further down catch a mismatch.
                dataset_ebsd.Phase = hdf5_read_single_H5T_NATIVE_FLOAT_2Darray(file_id, chem + "Phase")
            Catch ex As Exception
                affichemessagemandatory("Phase")
            End Try
            Try
                dataset_ebsd.Phi1 = hdf5_read_single_H5T_NATIVE_FLOAT_2Darray(file_id, chem + "Euler1")
            Catch ex As Exception
                affichemessagemandatory("Euler1")
            End Try
            Try
                dataset_ebsd.Phi0 = hdf5_read_single_H5T_NATIVE_FLOAT_2Darray(file_id, chem + "Euler2")
            Catch ex As Exception
                affichemessagemandatory("Euler2")
            End Try
            Try
                dataset_ebsd.Phi2 = hdf5_read_single_H5T_NATIVE_FLOAT_2Darray(file_id, chem + "Euler3")
            Catch ex As Exception
                affichemessagemandatory("Euler3")
            End Try

            ' The optional channels below swallow any exception silently. A missing dataset just
            ' leaves the zero array allocated above.
            Try
                dataset_ebsd.X = hdf5_read_single_H5T_NATIVE_FLOAT_2Darray(file_id, chem + "X")
            Catch ex As Exception
            End Try
            Try
                dataset_ebsd.Y = hdf5_read_single_H5T_NATIVE_FLOAT_2Darray(file_id, chem + "Y")
            Catch ex As Exception
            End Try
            Try
                dataset_ebsd.BAND = hdf5_read_single_H5T_NATIVE_FLOAT_2Darray(file_id, chem + "BAND")
            Catch ex As Exception
            End Try
            Try
                dataset_ebsd.MAD = hdf5_read_single_H5T_NATIVE_FLOAT_2Darray(file_id, chem + "Mean Angular Deviation")
            Catch ex As Exception
            End Try
            Try
                dataset_ebsd.BC = hdf5_read_single_H5T_NATIVE_FLOAT_2Darray(file_id, chem + "Band Contrast")
            Catch ex As Exception
            End Try
            Try
                dataset_ebsd.BS = hdf5_read_single_H5T_NATIVE_FLOAT_2Darray(file_id, chem + "Band Slope")
            Catch ex As Exception
            End Try

            Try
                dataset_ebsd.PCX = hdf5_read_single_H5T_NATIVE_FLOAT_2Darray(file_id, chem + "Pattern Center X")
            Catch ex As Exception
            End Try
            Try
                dataset_ebsd.PCY = hdf5_read_single_H5T_NATIVE_FLOAT_2Darray(file_id, chem + "Pattern Center Y")
            Catch ex As Exception
            End Try
            Try
                dataset_ebsd.DD = hdf5_read_single_H5T_NATIVE_FLOAT_2Darray(file_id, chem + "Detector Distance")
            Catch ex As Exception
            End Try
            Try
                dataset_ebsd.BEAMX = hdf5_read_single_H5T_NATIVE_FLOAT_2Darray(file_id, chem + "Beam Position X")
            Catch ex As Exception
            End Try
            Try
                dataset_ebsd.BEAMY = hdf5_read_single_H5T_NATIVE_FLOAT_2Darray(file_id, chem + "Beam Position Y")
            Catch ex As Exception
            End Try

            Try
                dataset_ebsd.FSDTopo = hdf5_read_single_H5T_NATIVE_FLOAT_2Darray(file_id, chem + "FSD Topo")
            Catch ex As Exception
            End Try
            Try
                dataset_ebsd.FSDcolorR = hdf5_read_single_H5T_NATIVE_FLOAT_2Darray(file_id, chem + "FSD Color_R")
            Catch ex As Exception
            End Try
            Try
                dataset_ebsd.FSDcolorG = hdf5_read_single_H5T_NATIVE_FLOAT_2Darray(file_id, chem + "FSD Color_G")
            Catch ex As Exception
            End Try
            Try
                dataset_ebsd.FSDcolorB = hdf5_read_single_H5T_NATIVE_FLOAT_2Darray(file_id, chem + "FSD Color_B")
            Catch ex As Exception
            End Try
            Try
                dataset_ebsd.FSD = hdf5_read_single_H5T_NATIVE_FLOAT_2Darray(file_id, chem + "FSD")
            Catch ex As Exception
            End Try

            Try
                dataset_ebsd.SQ = hdf5_read_single_H5T_NATIVE_FLOAT_2Darray(file_id, chem + "Surface Quality")
            Catch ex As Exception
            End Try
            Try
                dataset_ebsd.PQ = hdf5_read_single_H5T_NATIVE_FLOAT_2Darray(file_id, chem + "Pattern Quality")
            Catch ex As Exception
            End Try
            Try
                dataset_ebsd.IQPQ = hdf5_read_single_H5T_NATIVE_FLOAT_2Darray(file_id, chem + "IQPQ")
            Catch ex As Exception
            End Try
            Try
                dataset_ebsd.MEC = hdf5_read_single_H5T_NATIVE_FLOAT_2Darray(file_id, chem + "MEC")
            Catch ex As Exception
            End Try
            Try
                dataset_ebsd.IndFit = hdf5_read_single_H5T_NATIVE_FLOAT_2Darray(file_id, chem + "Index Fit")
            Catch ex As Exception
            End Try
            ' The mandatory arrays are checked against the declared map size. A 150×200 array for
            ' a 200×150 map fails the check, so the message is shown and the array is replaced by
            ' zeros of the expected shape.
            If Not dimensions_conformes(dataset_ebsd.Phase, dataset_ebsd.NbpixX, dataset_ebsd.NbpixY) Then
                affichemessagemandatory("Phase")
                ReDim dataset_ebsd.Phase(dataset_ebsd.NbpixX - 1, dataset_ebsd.NbpixY - 1)
            End If

            If Not dimensions_conformes(dataset_ebsd.Phi1, dataset_ebsd.NbpixX, dataset_ebsd.NbpixY) Then
                affichemessagemandatory("Euler1")
                ReDim dataset_ebsd.Phi1(dataset_ebsd.NbpixX - 1, dataset_ebsd.NbpixY - 1)
            End If

            If Not dimensions_conformes(dataset_ebsd.Phi0, dataset_ebsd.NbpixX, dataset_ebsd.NbpixY) Then
                affichemessagemandatory("Euler2")
                ReDim dataset_ebsd.Phi0(dataset_ebsd.NbpixX - 1, dataset_ebsd.NbpixY - 1)
            End If

            If Not dimensions_conformes(dataset_ebsd.Phi2, dataset_ebsd.NbpixX, dataset_ebsd.NbpixY) Then
                affichemessagemandatory("Euler3")
                ReDim dataset_ebsd.Phi2(dataset_ebsd.NbpixX - 1, dataset_ebsd.NbpixY - 1)
            End If

            ' For optional channels a shape mismatch, or a first element equal to 999, resets the
            ' whole array to zeros without a message. OrElse means (0,0) is only indexed once the
            ' shape check has passed.
            If Not dimensions_conformes(dataset_ebsd.MAD, dataset_ebsd.NbpixX, dataset_ebsd.NbpixY) OrElse dataset_ebsd.MAD(0, 0) = 999 Then
                ReDim dataset_ebsd.MAD(dataset_ebsd.NbpixX - 1, dataset_ebsd.NbpixY - 1)
            End If

            ' Band Contrast reset to zeros here leads to the all-zero branch of the 0–255
            ' rescaling at the end, because its max and min are then equal.
            If Not dimensions_conformes(dataset_ebsd.BC, dataset_ebsd.NbpixX, dataset_ebsd.NbpixY) OrElse dataset_ebsd.BC(0, 0) = 999 Then
                ReDim dataset_ebsd.BC(dataset_ebsd.NbpixX - 1, dataset_ebsd.NbpixY - 1)
            End If

            If Not dimensions_conformes(dataset_ebsd.BS, dataset_ebsd.NbpixX, dataset_ebsd.NbpixY) OrElse dataset_ebsd.BS(0, 0) = 999 Then
                ReDim dataset_ebsd.BS(dataset_ebsd.NbpixX - 1, dataset_ebsd.NbpixY - 1)
            End If

            If Not dimensions_conformes(dataset_ebsd.BAND, dataset_ebsd.NbpixX, dataset_ebsd.NbpixY) OrElse dataset_ebsd.BAND(0, 0) = 999 Then
                ReDim dataset_ebsd.BAND(dataset_ebsd.NbpixX - 1, dataset_ebsd.NbpixY - 1)
            End If

            If Not dimensions_conformes(dataset_ebsd.BEAMX, dataset_ebsd.NbpixX, dataset_ebsd.NbpixY) OrElse dataset_ebsd.BEAMX(0, 0) = 999 Then
                ReDim dataset_ebsd.BEAMX(dataset_ebsd.NbpixX - 1, dataset_ebsd.NbpixY - 1)
            End If

            If Not dimensions_conformes(dataset_ebsd.BEAMY, dataset_ebsd.NbpixX, dataset_ebsd.NbpixY) OrElse dataset_ebsd.BEAMY(0, 0) = 999 Then
                ReDim dataset_ebsd.BEAMY(dataset_ebsd.NbpixX - 1, dataset_ebsd.NbpixY - 1)
            End If

            If Not dimensions_conformes(dataset_ebsd.DD, dataset_ebsd.NbpixX, dataset_ebsd.NbpixY) OrElse dataset_ebsd.DD(0, 0) = 999 Then
                ReDim dataset_ebsd.DD(dataset_ebsd.NbpixX - 1, dataset_ebsd.NbpixY - 1)
            End If

            If Not dimensions_conformes(dataset_ebsd.PCX, dataset_ebsd.NbpixX, dataset_ebsd.NbpixY) OrElse dataset_ebsd.PCX(0, 0) = 999 Then
                ReDim dataset_ebsd.PCX(dataset_ebsd.NbpixX - 1, dataset_ebsd.NbpixY - 1)
            End If

            If Not dimensions_conformes(dataset_ebsd.PCY, dataset_ebsd.NbpixX, dataset_ebsd.NbpixY) OrElse dataset_ebsd.PCY(0, 0) = 999 Then
                ReDim dataset_ebsd.PCY(dataset_ebsd.NbpixX - 1, dataset_ebsd.NbpixY - 1)
            End If

            If Not dimensions_conformes(dataset_ebsd.PQ, dataset_ebsd.NbpixX, dataset_ebsd.NbpixY) OrElse dataset_ebsd.PQ(0, 0) = 999 Then
                ReDim dataset_ebsd.PQ(dataset_ebsd.NbpixX - 1, dataset_ebsd.NbpixY - 1)
            End If

            ' X and Y go through the same shape and 999 test as the other optional channels, so a
            ' map without position arrays ends up with zero-filled X and Y.
            If Not dimensions_conformes(dataset_ebsd.X, dataset_ebsd.NbpixX, dataset_ebsd.NbpixY) OrElse dataset_ebsd.X(0, 0) = 999 Then
                ReDim dataset_ebsd.X(dataset_ebsd.NbpixX - 1, dataset_ebsd.NbpixY - 1)
            End If

            If Not dimensions_conformes(dataset_ebsd.Y, dataset_ebsd.NbpixX, dataset_ebsd.NbpixY) OrElse dataset_ebsd.Y(0, 0) = 999 Then
                ReDim dataset_ebsd.Y(dataset_ebsd.NbpixX - 1, dataset_ebsd.NbpixY - 1)
            End If

            If Not dimensions_conformes(dataset_ebsd.FSDTopo, dataset_ebsd.NbpixX, dataset_ebsd.NbpixY) OrElse dataset_ebsd.FSDTopo(0, 0) = 999 Then
                ReDim dataset_ebsd.FSDTopo(dataset_ebsd.NbpixX - 1, dataset_ebsd.NbpixY - 1)
            End If

            If Not dimensions_conformes(dataset_ebsd.FSDcolorR, dataset_ebsd.NbpixX, dataset_ebsd.NbpixY) OrElse dataset_ebsd.FSDcolorR(0, 0) = 999 Then
                ReDim dataset_ebsd.FSDcolorR(dataset_ebsd.NbpixX - 1, dataset_ebsd.NbpixY - 1)
            End If

            If Not dimensions_conformes(dataset_ebsd.FSDcolorG, dataset_ebsd.NbpixX, dataset_ebsd.NbpixY) OrElse dataset_ebsd.FSDcolorG(0, 0) = 999 Then
                ReDim dataset_ebsd.FSDcolorG(dataset_ebsd.NbpixX - 1, dataset_ebsd.NbpixY - 1)
            End If

            If Not dimensions_conformes(dataset_ebsd.FSDcolorB, dataset_ebsd.NbpixX, dataset_ebsd.NbpixY) OrElse dataset_ebsd.FSDcolorB(0, 0) = 999 Then
                ReDim dataset_ebsd.FSDcolorB(dataset_ebsd.NbpixX - 1, dataset_ebsd.NbpixY - 1)
            End If

            If Not dimensions_conformes(dataset_ebsd.FSD, dataset_ebsd.NbpixX, dataset_ebsd.NbpixY) OrElse dataset_ebsd.FSD(0, 0) = 999 Then
                ReDim dataset_ebsd.FSD(dataset_ebsd.NbpixX - 1, dataset_ebsd.NbpixY - 1)
            End If

            If Not dimensions_conformes(dataset_ebsd.SQ, dataset_ebsd.NbpixX, dataset_ebsd.NbpixY) OrElse dataset_ebsd.SQ(0, 0) = 999 Then
                ReDim dataset_ebsd.SQ(dataset_ebsd.NbpixX - 1, dataset_ebsd.NbpixY - 1)
            End If

            ' PQ is tested a second time with the same condition. After the first reset it already
            ' has the expected shape, so only a non-zero first element set to 999 could trigger it
            ' again.
            If Not dimensions_conformes(dataset_ebsd.PQ, dataset_ebsd.NbpixX, dataset_ebsd.NbpixY) OrElse dataset_ebsd.PQ(0, 0) = 999 Then
                ReDim dataset_ebsd.PQ(dataset_ebsd.NbpixX - 1, dataset_ebsd.NbpixY - 1)
            End If

            If Not dimensions_conformes(dataset_ebsd.IQPQ, dataset_ebsd.NbpixX, dataset_ebsd.NbpixY) OrElse dataset_ebsd.IQPQ(0, 0) = 999 Then
                ReDim dataset_ebsd.IQPQ(dataset_ebsd.NbpixX - 1, dataset_ebsd.NbpixY - 1)
            End If

            If Not dimensions_conformes(dataset_ebsd.MEC, dataset_ebsd.NbpixX, dataset_ebsd.NbpixY) OrElse dataset_ebsd.MEC(0, 0) = 999 Then
                ReDim dataset_ebsd.MEC(dataset_ebsd.NbpixX - 1, dataset_ebsd.NbpixY - 1)
            End If

            If Not dimensions_conformes(dataset_ebsd.IndFit, dataset_ebsd.NbpixX, dataset_ebsd.NbpixY) OrElse dataset_ebsd.IndFit(0, 0) = 999 Then
                ReDim dataset_ebsd.IndFit(dataset_ebsd.NbpixX - 1, dataset_ebsd.NbpixY - 1)
            End If

        End If

        '---  SAMPLE
        If lecture_visual_studio Then
            ' Drift Correction is read as a boolean. Drift_Correction_int is derived from it near
            ' the end.
            Groupe = "SAMPLE/"
            Objet = ""
            chem = chemdata + Groupe + Objet
            dataset_ebsd.Drift_Correction = hdf5_read_boolean_H5T_NATIVE_HBOOL(file_id, chem + "Drift Correction")

            '--- RS SAMPLE
            Groupe = "SAMPLE/"
            ' The sample reference system supplies the tilt, rotation and stage position fields
            ' derived after all reads.
            Objet = "Reference System Sample/"
            chem = chemdata + Groupe + Objet
            dataset_ebsd.RS_Sample.Euler1 = hdf5_read_single_H5T_NATIVE_FLOAT(file_id, chem + "Euler1")
            dataset_ebsd.RS_Sample.Euler2 = hdf5_read_single_H5T_NATIVE_FLOAT(file_id, chem + "Euler2")
            dataset_ebsd.RS_Sample.Euler3 = hdf5_read_single_H5T_NATIVE_FLOAT(file_id, chem + "Euler3")
            dataset_ebsd.RS_Sample.PosX = hdf5_read_single_H5T_NATIVE_FLOAT(file_id, chem + "PosX")
            dataset_ebsd.RS_Sample.PosY = hdf5_read_single_H5T_NATIVE_FLOAT(file_id, chem + "PosY")
            dataset_ebsd.RS_Sample.PosZ = hdf5_read_single_H5T_NATIVE_FLOAT(file_id, chem + "PosZ")
            dataset_ebsd.RS_Sample.Tilt_Angle = hdf5_read_single_H5T_NATIVE_FLOAT(file_id, chem + "Tilt_Angle")
            dataset_ebsd.RS_Sample.Tilt_Axis_X = hdf5_read_single_H5T_NATIVE_FLOAT(file_id, chem + "Tilt_Axis_X")
            dataset_ebsd.RS_Sample.Tilt_Axis_Y = hdf5_read_single_H5T_NATIVE_FLOAT(file_id, chem + "Tilt_Axis_Y")
            dataset_ebsd.RS_Sample.Tilt_Axis_Z = hdf5_read_single_H5T_NATIVE_FLOAT(file_id, chem + "Tilt_Axis_Z")
            dataset_ebsd.RS_Sample.Rot_X = hdf5_read_single_H5T_NATIVE_FLOAT(file_id, chem + "Rot_X")
            dataset_ebsd.RS_Sample.Rot_Y = hdf5_read_single_H5T_NATIVE_FLOAT(file_id, chem + "Rot_Y")
            dataset_ebsd.RS_Sample.Rot_Z = hdf5_read_single_H5T_NATIVE_FLOAT(file_id, chem + "Rot_Z")
            dataset_ebsd.RS_Sample.Rot_Dir = hdf5_read_string_H5T_STRING(file_id, chem + "Rot_Dir")
        End If


        '--- detector
        If lecture_visual_studio Then
            ' Detector metadata is read without a local Try, except where noted, so a throwing
            ' helper here ends the load.
            Groupe = "DETECTOR/"
            Objet = ""
            chem = chemdata + Groupe + Objet
            dataset_ebsd.Detector_Insertion_Distance = hdf5_read_single_H5T_NATIVE_FLOAT(file_id, chem + "Detector Insertion Distance")
            dataset_ebsd.Detector = hdf5_read_string_H5T_STRING(file_id, chem + "Detector")
            dataset_ebsd.DetectorSerialNumberBackend = hdf5_read_string_H5T_STRING(file_id, chem + "DetectorSerialNumberBackend")
            dataset_ebsd.DetectorSerialNumberFrontend = hdf5_read_string_H5T_STRING(file_id, chem + "DetectorSerialNumberFrontend")
            dataset_ebsd.DetectorSerialNumberChips = hdf5_read_string_H5T_STRING(file_id, chem + "DetectorSerialNumberChips")
            dataset_ebsd.DetectorBias = hdf5_read_single_H5T_NATIVE_FLOAT(file_id, chem + "DetectorBias")
            dataset_ebsd.Lens_Distorsion = hdf5_read_single_H5T_NATIVE_FLOAT(file_id, chem + "Lens Distortion")
            dataset_ebsd.Lens_Field_View = hdf5_read_single_H5T_NATIVE_FLOAT(file_id, chem + "Lens Field View")
            dataset_ebsd.Camera_Binning_Mode = hdf5_read_string_H5T_STRING(file_id, chem + "Camera Binning Mode")
            dataset_ebsd.Camera_Exposure_Time = hdf5_read_single_H5T_NATIVE_FLOAT(file_id, chem + "Camera Exposure Time")
            dataset_ebsd.Camera_Gain = hdf5_read_single_H5T_NATIVE_FLOAT(file_id, chem + "Camera Gain")
            dataset_ebsd.Nb_Frame_Averaged = hdf5_read_integer_H5T_NATIVE_INT(file_id, chem + "Number Frames Averaged")
            dataset_ebsd.Static_Backgroung_Correction = hdf5_read_boolean_H5T_NATIVE_HBOOL(file_id, chem + "Static Background Correction")
            dataset_ebsd.singlechip = hdf5_read_boolean_H5T_NATIVE_HBOOL(file_id, chem + "singlechip")
            dataset_ebsd.OffsetOfMapCenterFromFieldOfViewCenterInMeters = hdf5_read_string_H5T_STRING(file_id, chem + "OffsetOfMapCenterFromFieldOfViewCenterInMeters")
            dataset_ebsd.IsTiltCorrectionEnabled = hdf5_read_boolean_H5T_NATIVE_HBOOL(file_id, chem + "IsTiltCorrectionEnabled")
            dataset_ebsd.IsDynamicFocusEnabled = hdf5_read_boolean_H5T_NATIVE_HBOOL(file_id, chem + "IsDynamicFocusEnabled")
            dataset_ebsd.MaximumFrameTime = hdf5_read_single_H5T_NATIVE_FLOAT(file_id, chem + "MaximumFrameTime")
            dataset_ebsd.IsMaximumFrameTimeCalibrationAutomatic = hdf5_read_boolean_H5T_NATIVE_HBOOL(file_id, chem + "IsMaximumFrameTimeCalibrationAutomatic")
            dataset_ebsd.IsFlatFieldCalibrationValid = hdf5_read_boolean_H5T_NATIVE_HBOOL(file_id, chem + "IsFlatFieldCalibrationValid")
            dataset_ebsd.calibrationHFV_m = hdf5_read_single_H5T_NATIVE_FLOAT(file_id, chem + "calibrationHFV_m")
            dataset_ebsd.calibrationVFV_m = hdf5_read_single_H5T_NATIVE_FLOAT(file_id, chem + "calibrationVFV_m")
            ' coefs is the only one-dimensional float array read in this function. Its length
            ' comes from the file.
            dataset_ebsd.coefs = hdf5_read_single_H5T_NATIVE_FLOAT_1Darray(file_id, chem + "coefs")
            dataset_ebsd.Description = hdf5_read_string_H5T_STRING(file_id, chem + "Description")
            dataset_ebsd.Ok = hdf5_read_boolean_H5T_NATIVE_HBOOL(file_id, chem + "Ok")
            dataset_ebsd.InterpolationType = hdf5_read_integer_H5T_NATIVE_INT(file_id, chem + "InterpolationType")


            '--- RS detector
            Groupe = "DETECTOR/"
            ' The detector reference-system Euler angles are copied to DetectorOrientationE1..3
            ' after all reads.
            Objet = "Reference System Detector/"
            chem = chemdata + Groupe + Objet
            dataset_ebsd.RS_Detect.Euler1 = hdf5_read_single_H5T_NATIVE_FLOAT(file_id, chem + "Euler1")
            dataset_ebsd.RS_Detect.Euler2 = hdf5_read_single_H5T_NATIVE_FLOAT(file_id, chem + "Euler2")
            dataset_ebsd.RS_Detect.Euler3 = hdf5_read_single_H5T_NATIVE_FLOAT(file_id, chem + "Euler3")
            dataset_ebsd.RS_Detect.PosX = hdf5_read_single_H5T_NATIVE_FLOAT(file_id, chem + "PosX")
            dataset_ebsd.RS_Detect.PosY = hdf5_read_single_H5T_NATIVE_FLOAT(file_id, chem + "PosY")
            dataset_ebsd.RS_Detect.PosZ = hdf5_read_single_H5T_NATIVE_FLOAT(file_id, chem + "PosZ")
            dataset_ebsd.RS_Detect.Tilt_Angle = hdf5_read_single_H5T_NATIVE_FLOAT(file_id, chem + "Tilt_Angle")
            dataset_ebsd.RS_Detect.Tilt_Axis_X = hdf5_read_single_H5T_NATIVE_FLOAT(file_id, chem + "Tilt_Axis_X")
            dataset_ebsd.RS_Detect.Tilt_Axis_Y = hdf5_read_single_H5T_NATIVE_FLOAT(file_id, chem + "Tilt_Axis_Y")
            dataset_ebsd.RS_Detect.Tilt_Axis_Z = hdf5_read_single_H5T_NATIVE_FLOAT(file_id, chem + "Tilt_Axis_Z")
            dataset_ebsd.RS_Detect.Rot_X = hdf5_read_single_H5T_NATIVE_FLOAT(file_id, chem + "Rot_X")
            dataset_ebsd.RS_Detect.Rot_Y = hdf5_read_single_H5T_NATIVE_FLOAT(file_id, chem + "Rot_Y")
            dataset_ebsd.RS_Detect.Rot_Z = hdf5_read_single_H5T_NATIVE_FLOAT(file_id, chem + "Rot_Z")
            dataset_ebsd.RS_Detect.Rot_Dir = hdf5_read_string_H5T_STRING(file_id, chem + "Rot_Dir")

        End If

        '--- SEM Image
        If lecture_visual_studio Then
            ' SEM image sizes and bounding-box values are scalars. The image itself is a 2D UInt16
            ' array whose shape is not checked against SemImageWidth or SemImageHeight.
            Groupe = "SEM IMAGE/"
            Objet = ""
            chem = chemdata + Groupe + Objet
            dataset_ebsd.SemImageWidth = hdf5_read_integer_H5T_NATIVE_INT(file_id, chem + "SemImageWidth")
            dataset_ebsd.SemImageHeight = hdf5_read_integer_H5T_NATIVE_INT(file_id, chem + "SemImageHeight")
            dataset_ebsd.Bounding_Box_Size_largeur = hdf5_read_single_H5T_NATIVE_FLOAT(file_id, chem + "Bounding Box Size Width")
            dataset_ebsd.Bounding_Box_Size_hauteur = hdf5_read_single_H5T_NATIVE_FLOAT(file_id, chem + "Bounding Box Size Height")
            dataset_ebsd.Relative_Offset_X = hdf5_read_single_H5T_NATIVE_FLOAT(file_id, chem + "Relative Offset X")
            dataset_ebsd.Relative_Offset_Y = hdf5_read_single_H5T_NATIVE_FLOAT(file_id, chem + "Relative Offset Y")
            dataset_ebsd.Relative_Size_X = hdf5_read_single_H5T_NATIVE_FLOAT(file_id, chem + "Relative Size X")
            dataset_ebsd.Relative_Size_Y = hdf5_read_single_H5T_NATIVE_FLOAT(file_id, chem + "Relative Size Y")
            Try
                ' A missing or unreadable SEM image is ignored, so SemImage keeps whatever the new
                ' EBSD object held.
                dataset_ebsd.SemImage = hdf5_read_integer_H5T_NATIVE_UINT16_2Darray(file_id, chem + "SEM Image")
            Catch ex As Exception
            End Try
        End If

        '--- 1 phase
        If lecture_visual_studio Then
            ' The four per-phase arrays share one index, iph. With Nbphase = 3 each gets bounds
            ' 0..2. With Nbphase = 0 the bound is -1, which gives empty arrays, and the loop below
            ' does not run.
            ReDim dataset_ebsd.les_phases(dataset_ebsd.Nbphase - 1)
            ReDim dataset_ebsd.LesSyms(dataset_ebsd.Nbphase - 1)
            ReDim dataset_ebsd.LesMatSyms(dataset_ebsd.Nbphase - 1)
            ReDim dataset_ebsd.LesQuatSyms(dataset_ebsd.Nbphase - 1)
            Groupe = "PHASES/"
            Objet = ""
            chem = chemdata + Groupe + Objet
            ' Phases are numbered from 1 in the file, so index iph is loaded with phase number iph
            ' + 1 and stored back at iph.
            For iph = 0 To dataset_ebsd.Nbphase - 1
                dataset_ebsd.les_phases(iph) = read_une_phase_dans_H5atex(file_id, chemdata, iph + 1)
                Dim isp As Space_groupe
                ' A stored space-group number outside 1..230 (for example 0) takes the
                ' lattice-based detection path. A number such as 225 is used directly at index
                ' 224.
                If dataset_ebsd.les_phases(iph).Spatial_Grp <= 0 Or dataset_ebsd.les_phases(iph).Spatial_Grp >= 231 Then

                    ' The crystal symmetry detected from the lattice lengths and angles is mapped
                    ' to a space-group number, found at that number - 1 in les_spaces_groupes.
                    Dim isym As Integer = space_group_from_crystal_sym(detectsym(dataset_ebsd.les_phases(iph).latt_a, dataset_ebsd.les_phases(iph).Latt_b, dataset_ebsd.les_phases(iph).latt_c, dataset_ebsd.les_phases(iph).latt_al, dataset_ebsd.les_phases(iph).latt_be, dataset_ebsd.les_phases(iph).latt_ga))

                    ' Math.Max clamps a detected number of 0 or less to index 0, so the table
                    ' lookup never uses a negative index.
                    isp = ModulepublicDeclarations.les_spaces_groupes(Math.Max(isym - 1, 0))
                    ' The detected number is written back into the phase, so later code sees a
                    ' space group in place of the out-of-range value that came from the file.
                    dataset_ebsd.les_phases(iph).Spatial_Grp = isym
                Else
                    ' rechercher le groupe si ce n'est pas déjà fait
                    isp = ModulepublicDeclarations.les_spaces_groupes(dataset_ebsd.les_phases(iph).Spatial_Grp - 1)
                End If
                ' LesSyms stores the upper-cased Reseau text of the chosen space group for this
                ' phase.
                dataset_ebsd.LesSyms(iph) = isp.Reseau.ToUpper
                ' Symmetry matrices and symmetry quaternions are built from the phase after its
                ' Spatial_Grp has possibly been replaced above, so they follow the detected group.
                dataset_ebsd.LesMatSyms(iph) = matrices_de_sym(dataset_ebsd.les_phases(iph))

                dataset_ebsd.LesQuatSyms(iph) = Public_Functions.quaternions_de_sym(dataset_ebsd.les_phases(iph))
            Next
        End If

        '--- Patterns
        If lecture_visual_studio Then
            ' Pattern metadata. The two static backgrounds are read with different element types:
            ' the processed one as UInt8, the unprocessed one as UInt16.
            Groupe = "PATTERNS/"
            Objet = ""
            chem = chemdata + Groupe + Objet
            dataset_ebsd.StaticBackgroundWidth = hdf5_read_integer_H5T_NATIVE_INT(file_id, chem + "Static Background Width")
            dataset_ebsd.StaticBackgroundHeight = hdf5_read_integer_H5T_NATIVE_INT(file_id, chem + "Static Background Height")
            Try
                ' Either background read may fail silently, leaving the field at the value the new
                ' EBSD object held.
                dataset_ebsd.StaticBackground_PROC = hdf5_read_integer_H5T_NATIVE_UINT8_2Darray(file_id, chem + "Processed Static Background")
            Catch ex As Exception
            End Try
            Try
                dataset_ebsd.StaticBackground_UPROC = hdf5_read_integer_H5T_NATIVE_UINT16_2Darray(file_id, chem + "Unprocessed Static Background")
            Catch ex As Exception
            End Try
            dataset_ebsd.PatternWidth = hdf5_read_integer_H5T_NATIVE_INT(file_id, chem + "Pattern Width")
            ' Pattern width and height are each kept under two field names that always carry the
            ' same value after this function.
            dataset_ebsd.Pattern_Width = dataset_ebsd.PatternWidth
            dataset_ebsd.PatternHeight = hdf5_read_integer_H5T_NATIVE_INT(file_id, chem + "Pattern Height")
            dataset_ebsd.Pattern_Height = dataset_ebsd.PatternHeight
            dataset_ebsd.isProcessedPatternsPresent = hdf5_read_boolean_H5T_NATIVE_HBOOL(file_id, chem + "isProcessedPatternsPresent")
            dataset_ebsd.isUnprocessedPatternsPresent = hdf5_read_boolean_H5T_NATIVE_HBOOL(file_id, chem + "isUnprocessedPatternsPresent")
            dataset_ebsd.FilenameProcessedPatterns = hdf5_read_string_H5T_STRING(file_id, chem + "FilenameProcessedPatterns")
            dataset_ebsd.FilenameUnprocessedPatterns = hdf5_read_string_H5T_STRING(file_id, chem + "FilenameUnprocessedPatterns")

        End If

        ' Conversion to the flat fields used elsewhere begins here. It runs after every section,
        ' so it sees the reference systems just read.
        dataset_ebsd.DataRotation_EUL1 = dataset_ebsd.RS_Or_Map.Euler1
        dataset_ebsd.DataRotation_EUL2 = dataset_ebsd.RS_Or_Map.Euler2
        dataset_ebsd.DataRotation_EUL3 = dataset_ebsd.RS_Or_Map.Euler3

        dataset_ebsd.DetectorOrientationE1 = dataset_ebsd.RS_Detect.Euler1
        dataset_ebsd.DetectorOrientationE2 = dataset_ebsd.RS_Detect.Euler2
        dataset_ebsd.DetectorOrientationE3 = dataset_ebsd.RS_Detect.Euler3

        ' TiltAngle is the sample tilt minus the current Stage_Position_Tilt, which this function
        ' never reads from the file. With a sample tilt of 70 and a stage tilt of 0, TiltAngle
        ' becomes 70.
        dataset_ebsd.TiltAngle = dataset_ebsd.RS_Sample.Tilt_Angle - dataset_ebsd.Stage_Position_Tilt
        ' Recomputing the stage tilt as sample tilt minus TiltAngle gives back its previous value
        ' (70 − 70 = 0 in the example above), so the pair always adds up to the sample tilt.
        dataset_ebsd.Stage_Position_Tilt = dataset_ebsd.RS_Sample.Tilt_Angle - dataset_ebsd.TiltAngle
        ' Rotation is split the same way: Scanning_Rotation_Angle + Stage_Position_Rot equals
        ' RS_Sample.Rot_Z.
        dataset_ebsd.Scanning_Rotation_Angle = dataset_ebsd.RS_Sample.Rot_Z - dataset_ebsd.Stage_Position_Rot
        dataset_ebsd.Stage_Position_Rot = dataset_ebsd.RS_Sample.Rot_Z - dataset_ebsd.Scanning_Rotation_Angle

        dataset_ebsd.Stage_Position_X = dataset_ebsd.RS_Sample.PosX
        dataset_ebsd.Stage_Position_Y = dataset_ebsd.RS_Sample.PosY
        dataset_ebsd.Stage_Position_Z = dataset_ebsd.RS_Sample.PosZ

        ' The tilt axis is reduced to an angle. An axis read exactly as (1, 0, 0) gives 0, and any
        ' other vector, e.g. (0, 1, 0) or (0.999, 0, 0), gives PI/2, because the comparison is
        ' exact on float values.
        If dataset_ebsd.RS_Sample.Tilt_Axis_X = 1 And dataset_ebsd.RS_Sample.Tilt_Axis_Y = 0 And dataset_ebsd.RS_Sample.Tilt_Axis_Z = 0 Then
            dataset_ebsd.TiltAxis = 0
        Else
            dataset_ebsd.TiltAxis = PI / 2
        End If

        dataset_ebsd.Tension = dataset_ebsd.BeamVoltage
        dataset_ebsd.InsertionDistance = dataset_ebsd.Detector_Insertion_Distance

        ' These integer flags hold 1 when the matching boolean read above is True and 0 otherwise.
        dataset_ebsd.Auto_Background_Correction_int = 0
        If dataset_ebsd.Auto_Background_Correction Then dataset_ebsd.Auto_Background_Correction_int = 1

        dataset_ebsd.Drift_Correction_int = 0
        If dataset_ebsd.Drift_Correction Then dataset_ebsd.Drift_Correction_int = 1

        dataset_ebsd.Static_Backgroung_Correction_int = 0
        If dataset_ebsd.Static_Backgroung_Correction Then dataset_ebsd.Static_Backgroung_Correction_int = 1


        With dataset_ebsd

            ' Each Euler angle is wrapped into 0..2π by adding or subtracting 2π in a loop. For
            ' example, -0.5 becomes 5.783 and 7.0 becomes 0.717, while exactly 2π is left
            ' unchanged. A NaN fails both tests and is left as is.
            For i = 0 To .NbpixX - 1
                For j = 0 To .NbpixY - 1
                    ' modif 26/07/2023
                    Do While .Phi1(i, j) < 0
                        .Phi1(i, j) = .Phi1(i, j) + Math.PI * 2
                    Loop
                    Do While .Phi0(i, j) < 0
                        .Phi0(i, j) = .Phi0(i, j) + Math.PI * 2
                    Loop
                    Do While .Phi2(i, j) < 0
                        .Phi2(i, j) = .Phi2(i, j) + Math.PI * 2
                    Loop
                    ' The upper-bound loops run after the lower-bound ones. A value pushed up from
                    ' below can never exceed 2π, so each angle needs only one of the two loops.
                    Do While .Phi1(i, j) > 2 * Math.PI
                        .Phi1(i, j) = .Phi1(i, j) - Math.PI * 2
                    Loop
                    Do While .Phi0(i, j) > 2 * Math.PI
                        .Phi0(i, j) = .Phi0(i, j) - Math.PI * 2
                    Loop
                    Do While .Phi2(i, j) > 2 * Math.PI
                        .Phi2(i, j) = .Phi2(i, j) - Math.PI * 2
                    Loop
                Next j
            Next i
            Dim imax As Integer = Math.Max(.NbpixX, .NbpixY)
            .ifois = 1
            ' nbpix is the pixel count and surfpix the area of one pixel. For example, 200×150
            ' gives 30000 pixels, and steps of 0.5 by 0.5 give 0.25.
            .nbpix = .NbpixX * .NbpixY
            .surfpix = .stepX * .stepY
            '--- Calcul de la Band Contrast
            Dim max_taches As Single = Maxifromarray(.BC)
            Dim min_taches As Single = Minifromarray(.BC)
            For i = 0 To .NbpixX - 1
                For j = 0 To .NbpixY - 1
                    ' When every pixel holds the same value, max − min is 0 and the division is
                    ' skipped. The whole array is set to 0, including the case where BC was reset
                    ' to zeros above.
                    If max_taches - min_taches > 0 Then
                        .BC(i, j) = Math.Min(255, (.BC(i, j) - min_taches) / (max_taches - min_taches) * 255)
                    Else
                        .BC(i, j) = 0
                    End If
                Next
            Next
        End With

        Finally
            ' This is the only place the file is closed. It runs in Finally, so an exception
            ' escaping any earlier unguarded read still reaches it.
            h5_function_viewer.H5_CloseAllObjects(file_id)
        End Try

        '---
        Return dataset_ebsd


    End Function

    ''' <summary>
    ''' Returns True only when the array exists, has exactly two dimensions, and has lengths nx
    ''' along dimension 0 and ny along dimension 1. A Nothing array, a 1D array or a transposed 2D
    ''' array all return False, which is what triggers the zero-fill resets above.
    ''' </summary>
    Private Function dimensions_conformes(ByVal tableau As Array, ByVal nx As Long, ByVal ny As Long) As Boolean
        Return tableau IsNot Nothing AndAlso tableau.Rank = 2 AndAlso tableau.GetLength(0) = nx AndAlso tableau.GetLength(1) = ny
    End Function

#End Region

End Module
