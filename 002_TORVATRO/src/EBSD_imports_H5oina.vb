' Reads an HDF5 EBSD file into an EBSD object. It first scans the numbered top-level groups 1 to
' 50 for projects that hold an Euler dataset and a readable magnification. It then reopens the
' file and fills one EBSD from the first project found. Header values are read one at a time, each
' in its own Try so a missing field keeps its default, and angles stored in radians become
' degrees. Per-pixel datasets are reshaped into NbpixX by NbpixY grids, preferring the Data
' Processing copy, then raw EBSD data, then a zero grid. Phases are read last; an error there
' closes the file's objects and is rethrown.
Imports System.IO
Imports HDF.PInvoke
Imports System.Windows.Forms.DataVisualization.Charting

Partial Public Class EBSD_Imports
    Inherits System.Windows.Forms.Form

#Region "H5OINA"
    ''' <summary>
    ''' Returns the EBSD built from the first project group the probe finds. When no group
    ''' qualifies, the project loop never runs and the function ends with the default value of EBSD.
    ''' </summary>
    Public Function Read_H5oina_to_EBSD(filefull As String, filedir As String, filesansext As String) As EBSD

        ' HDF5 file handle used only by the probe in step 1; the data reads use a second handle
        ' opened per project.
        Dim td As Long
        ' Group numbers that passed the probe, in ascending order; the array grows by one slot per
        ' hit and stays unallocated when nothing qualifies.
        Dim projet_disponibles() As Integer
        Dim nbprojets As Integer = 0
        ' The file is opened twice with the same arguments: this handle serves the probe and is
        ' passed to H5_CloseAllObjects before any data is read.
        td = HDF5Compat.H5FOpenUTF8(filefull, 1UL, 0)

        '1) REGARDER si des projets EBSD sont importables ////////////////////////////////////////////////////////////////////////
        For i = 1 To 50
            ' For i = 3 the probed path is "/3/EBSD/Data/Euler"; a group counts as a project only
            ' if this dataset exists.
            Dim projpath As String = "/" & i.ToString & "/EBSD/Data/Euler"
            Dim ir As Long
            ' H5D.open returns a negative identifier when the dataset is absent, so -1 means this
            ' group number holds no Euler data.
            ir = H5D.open(td, projpath, 0)
            If ir = -1 Then Continue For
            Dim tu As Double
            Try
                ' Second test: the group's magnification must also be readable. The value in tu is
                ' not used; only success or failure matters.
                tu = H5Pinvoke_va_chercher_un_single(td, "/" & i.ToString & "/EBSD/Header/Magnification")
            Catch ex As Exception
                ' Exit For, unlike the Continue For above, stops the whole scan. If groups 1, 2
                ' and 4 have Euler data but group 2's magnification read throws, only group 1 is
                ' listed and group 4 is never probed.
                Exit For
            End Try
            ' Example: Euler data in groups 1 and 3 only gives nbprojets = 2 and
            ' projet_disponibles = {1, 3}.
            nbprojets += 1
            ' ReDim Preserve keeps the numbers already found while adding one slot for this group.
            ReDim Preserve projet_disponibles(nbprojets - 1)
            projet_disponibles(nbprojets - 1) = i
        Next

        ' Passes the probe handle to H5_CloseAllObjects once scanning ends, before the per-project
        ' handle is opened below.
        h5_function_viewer.H5_CloseAllObjects(td)

        '2) RAMENER les données ///////////////////////////////////////////////////////////////////////////////////////////////////

        For iproj = 0 To nbprojets - 1

            ' barre de progression
            debut_PGB("Importing Project " & (iproj + 1).ToString(), 0, 0)
            ' The group path is built from the group numbers found by the probe, in the order they
            ' were found.
            Dim projpath As String = "/" & projet_disponibles(iproj).ToString()

            'ouvrir le fichier
            Dim fid As Long
            ' A fresh handle per project; every dataset path below is read through fid and is
            ' prefixed with projpath, except the two root-level strings.
            fid = HDF5Compat.H5FOpenUTF8(filefull, 1UL, 0)

            'declarer la chose
            Dim ldata As New EBSD

            '*************************************************
            '___le manufacturer et la version___

            Try
                ' Manufacturer and Format Version sit at the file root, not under the project
                ' group, so they read the same for any project.
                ldata.manufacturer = ReadStringFromDataset(fid, "/Manufacturer")
            Catch ex As Exception
            End Try
            Try
                ldata.H5oina_version = ReadStringFromDataset(fid, "/Format Version")
            Catch ex As Exception
            End Try

            '*************************************************

            ' ___lecture des infos du projet num IPROJ____

            Try
                ' NbpixX and NbpixY size every data grid and every zero-filled fallback below. If
                ' either read fails, the field keeps whatever default the EBSD object holds.
                ldata.NbpixX = hdf5_read_integer_H5T_NATIVE_INT(fid, projpath & "/EBSD/Header/X Cells")
            Catch ex As Exception
            End Try
            Try
                ldata.NbpixY = hdf5_read_integer_H5T_NATIVE_INT(fid, projpath & "/EBSD/Header/Y Cells")
            Catch ex As Exception
            End Try

            Try
                ' Step sizes are stored as read, with no unit conversion.
                ldata.stepX = hdf5_read_single_H5T_NATIVE_FLOAT(fid, projpath & "/EBSD/Header/X Step")
            Catch ex As Exception
            End Try
            Try
                ldata.stepY = hdf5_read_single_H5T_NATIVE_FLOAT(fid, projpath & "/EBSD/Header/Y Step")
            Catch ex As Exception
            End Try

            Try
                ldata.Magnification = hdf5_read_single_H5T_NATIVE_FLOAT(fid, projpath & "/EBSD/Header/Magnification")
            Catch ex As Exception
            End Try
            Try
                ldata.Tension = hdf5_read_single_H5T_NATIVE_FLOAT(fid, projpath & "/EBSD/Header/Beam Voltage")
            Catch ex As Exception
            End Try
            Try
                ' Stored in radians and converted to degrees: 1.22173 rad × 180 / π ≈ 70.0°.
                ldata.TiltAngle = hdf5_read_single_H5T_NATIVE_FLOAT(fid, projpath & "/EBSD/Header/Tilt Angle") * 180 / Math.PI
            Catch ex As Exception
            End Try
            Try
                ' Tilt Axis is kept as read, without the radian-to-degree factor applied to Tilt
                ' Angle.
                ldata.TiltAxis = hdf5_read_single_H5T_NATIVE_FLOAT(fid, projpath & "/EBSD/Header/Tilt Axis")
            Catch ex As Exception
            End Try
            Try
                ' The same Detector Insertion Distance dataset is read again further down into
                ' Detector_Insertion_Distance, so both fields end up with the same value.
                ldata.InsertionDistance = hdf5_read_single_H5T_NATIVE_FLOAT(fid, projpath & "/EBSD/Header/Detector Insertion Distance")
            Catch ex As Exception
            End Try
            Try
                ldata.WorkingDistance = hdf5_read_single_H5T_NATIVE_FLOAT(fid, projpath & "/EBSD/Header/Working Distance")
            Catch ex As Exception
            End Try

            Try
                ' The three detector Euler angles come from elements 0, 1 and 2 of one three-value
                ' dataset, each converted from radians to degrees.
                ldata.DetectorOrientationE1 = H5Pinvoke_va_chercher_un_single_dans_un_tableau_en_colonne(fid, projpath & "/EBSD/Header/Detector Orientation Euler", 0) * 180 / Math.PI
            Catch ex As Exception
            End Try
            Try
                ldata.DetectorOrientationE2 = H5Pinvoke_va_chercher_un_single_dans_un_tableau_en_colonne(fid, projpath & "/EBSD/Header/Detector Orientation Euler", 1) * 180 / Math.PI
            Catch ex As Exception
            End Try
            Try
                ldata.DetectorOrientationE3 = H5Pinvoke_va_chercher_un_single_dans_un_tableau_en_colonne(fid, projpath & "/EBSD/Header/Detector Orientation Euler", 2) * 180 / Math.PI
            Catch ex As Exception
            End Try
            Try
                ' The specimen orientation Euler angles are stored as DataRotation_EUL1 to EUL3,
                ' read element by element and converted to degrees like the detector angles.
                ldata.DataRotation_EUL1 = H5Pinvoke_va_chercher_un_single_dans_un_tableau_en_colonne(fid, projpath & "/EBSD/Header/Specimen Orientation Euler", 0) * 180 / Math.PI
            Catch ex As Exception
            End Try
            Try
                ldata.DataRotation_EUL2 = H5Pinvoke_va_chercher_un_single_dans_un_tableau_en_colonne(fid, projpath & "/EBSD/Header/Specimen Orientation Euler", 1) * 180 / Math.PI
            Catch ex As Exception
            End Try
            Try
                ldata.DataRotation_EUL3 = H5Pinvoke_va_chercher_un_single_dans_un_tableau_en_colonne(fid, projpath & "/EBSD/Header/Specimen Orientation Euler", 2) * 180 / Math.PI
            Catch ex As Exception
            End Try

            Try
                ldata.Acquisition_Speed = hdf5_read_single_H5T_NATIVE_FLOAT(fid, projpath & "/EBSD/Header/Acquisition Speed")
            Catch ex As Exception
            End Try
            Try
                ldata.Acquisition_Time = hdf5_read_single_H5T_NATIVE_FLOAT(fid, projpath & "/EBSD/Header/Acquisition Time")
            Catch ex As Exception
            End Try

            Try
                ' Boolean flags are read as HDF5 native hbool values; a missing flag leaves the
                ' field at its default.
                ldata.Auto_Background_Correction = hdf5_read_boolean_H5T_NATIVE_HBOOL(fid, projpath & "/EBSD/Header/Auto Background Correction")
            Catch ex As Exception
            End Try
            Try
                ' Element 0 of the two-value Bounding Box Size goes to Bounding_Box_Size_largeur
                ' and element 1 to Bounding_Box_Size_hauteur, both without conversion.
                ldata.Bounding_Box_Size_largeur = H5Pinvoke_va_chercher_un_single_dans_un_tableau_en_colonne(fid, projpath & "/EBSD/Header/Bounding Box Size", 0)
            Catch ex As Exception
            End Try
            Try
                ldata.Bounding_Box_Size_hauteur = H5Pinvoke_va_chercher_un_single_dans_un_tableau_en_colonne(fid, projpath & "/EBSD/Header/Bounding Box Size", 1)
            Catch ex As Exception
            End Try
            Try
                ldata.Camera_Exposure_Time = H5Pinvoke_va_chercher_un_single(fid, projpath & "/EBSD/Header/Camera Exposure Time")
            Catch ex As Exception
            End Try
            Try
                ldata.Camera_Gain = hdf5_read_single_H5T_NATIVE_FLOAT(fid, projpath & "/EBSD/Header/Camera Gain")
            Catch ex As Exception
            End Try
            Try
                ldata.Detector_Insertion_Distance = hdf5_read_single_H5T_NATIVE_FLOAT(fid, projpath & "/EBSD/Header/Detector Insertion Distance")
            Catch ex As Exception
            End Try
            Try
                ldata.Drift_Correction = hdf5_read_boolean_H5T_NATIVE_HBOOL(fid, projpath & "/EBSD/Header/Drift Correction")
            Catch ex As Exception
            End Try
            Try
                ldata.Hit_Rate = hdf5_read_single_H5T_NATIVE_FLOAT(fid, projpath & "/EBSD/Header/Hit Rate")
            Catch ex As Exception
            End Try
            Try
                ' Hough Resolution, band and frame counts and the pattern dimensions are read as
                ' integers, unlike the float header values around them.
                ldata.Hough_Resolution = H5Pinvoke_va_chercher_un_integer(fid, projpath & "/EBSD/Header/Hough Resolution")
            Catch ex As Exception
            End Try

            Try
                ldata.Lens_Distorsion = hdf5_read_single_H5T_NATIVE_FLOAT(fid, projpath & "/EBSD/Header/Lens Distorsion")
            Catch ex As Exception
            End Try
            Try
                ldata.Lens_Field_View = hdf5_read_single_H5T_NATIVE_FLOAT(fid, projpath & "/EBSD/Header/Lens Field View")
            Catch ex As Exception
            End Try
            Try
                ldata.Nb_Band_Detected = H5Pinvoke_va_chercher_un_integer(fid, projpath & "/EBSD/Header/Number Bands Detected")
            Catch ex As Exception
            End Try
            Try
                ldata.Nb_Frame_Averaged = H5Pinvoke_va_chercher_un_integer(fid, projpath & "/EBSD/Header/Number Frames Averaged")
            Catch ex As Exception
            End Try
            Try
                ldata.Pattern_Height = H5Pinvoke_va_chercher_un_integer(fid, projpath & "/EBSD/Header/Pattern Height")
            Catch ex As Exception
            End Try
            Try
                ldata.Pattern_Width = H5Pinvoke_va_chercher_un_integer(fid, projpath & "/EBSD/Header/Pattern Width")
            Catch ex As Exception
            End Try

            Try
                ' Relative Offset and Relative Size are two-value datasets: element 0 goes to the
                ' X field and element 1 to the Y field.
                ldata.Relative_Offset_X = H5Pinvoke_va_chercher_un_single_dans_un_tableau_en_colonne(fid, projpath & "/EBSD/Header/Relative Offset", 0)
            Catch ex As Exception
            End Try
            Try
                ldata.Relative_Offset_Y = H5Pinvoke_va_chercher_un_single_dans_un_tableau_en_colonne(fid, projpath & "/EBSD/Header/Relative Offset", 1)
            Catch ex As Exception
            End Try
            Try
                ldata.Relative_Size_X = H5Pinvoke_va_chercher_un_single_dans_un_tableau_en_colonne(fid, projpath & "/EBSD/Header/Relative Size", 0)
            Catch ex As Exception
            End Try
            Try
                ldata.Relative_Size_Y = H5Pinvoke_va_chercher_un_single_dans_un_tableau_en_colonne(fid, projpath & "/EBSD/Header/Relative Size", 1)
            Catch ex As Exception
            End Try

            Try
                ' Scanning Rotation Angle is converted from radians to degrees like the other
                ' orientation angles.
                ldata.Scanning_Rotation_Angle = hdf5_read_single_H5T_NATIVE_FLOAT(fid, projpath & "/EBSD/Header/Scanning Rotation Angle") * 180 / Math.PI
            Catch ex As Exception
            End Try
            Try
                ldata.Static_Backgroung_Correction = hdf5_read_boolean_H5T_NATIVE_HBOOL(fid, projpath & "/EBSD/Header/Static Backgroung Correction")
            Catch ex As Exception
            End Try
            Try
                ' Stage rotation and tilt are converted to degrees; the stage X, Y and Z positions
                ' that follow are kept as read.
                ldata.Stage_Position_Rot = hdf5_read_single_H5T_NATIVE_FLOAT(fid, projpath & "/EBSD/Header/Stage Position/Rotation") * 180 / Math.PI
            Catch ex As Exception
            End Try
            Try
                ldata.Stage_Position_Tilt = hdf5_read_single_H5T_NATIVE_FLOAT(fid, projpath & "/EBSD/Header/Stage Position/Tilt") * 180 / Math.PI
            Catch ex As Exception
            End Try
            Try
                ldata.Stage_Position_X = hdf5_read_single_H5T_NATIVE_FLOAT(fid, projpath & "/EBSD/Header/Stage Position/X")
            Catch ex As Exception
            End Try
            Try
                ldata.Stage_Position_Y = hdf5_read_single_H5T_NATIVE_FLOAT(fid, projpath & "/EBSD/Header/Stage Position/Y")
            Catch ex As Exception
            End Try
            Try
                ldata.Stage_Position_Z = hdf5_read_single_H5T_NATIVE_FLOAT(fid, projpath & "/EBSD/Header/Stage Position/Z")
            Catch ex As Exception
            End Try

            Try
                ' Each text field falls back to an empty string on failure, so later code finds ""
                ' rather than an unset value.
                ldata.Indexing_Mode = ReadStringFromDataset(fid, projpath & "/EBSD/Header/Indexing Mode")
            Catch ex As Exception
                ldata.Indexing_Mode = ""
            End Try

            Try
                ldata.Analysis_Label = ReadStringFromDataset(fid, projpath & "/EBSD/Header/Analysis Label")
            Catch ex As Exception
                ldata.Analysis_Label = ""
            End Try

            Try
                ldata.Band_Detection_Mode = ReadStringFromDataset(fid, projpath & "/EBSD/Header/Band Detection Mode")
            Catch ex As Exception
                ldata.Band_Detection_Mode = ""
            End Try

            Try
                ldata.Camera_Binning_Mode = ReadStringFromDataset(fid, projpath & "/EBSD/Header/Camera Binning Mode")
            Catch ex As Exception
                ldata.Camera_Binning_Mode = ""
            End Try

            Try
                ldata.Project_File = ReadStringFromDataset(fid, projpath & "/EBSD/Header/Project File")
            Catch ex As Exception
                ldata.Project_File = ""
            End Try

            Try
                ldata.Project_label = ReadStringFromDataset(fid, projpath & "/EBSD/Header/Project Label")
            Catch ex As Exception
                ldata.Project_label = ""
            End Try

            Try
                ldata.Project_Notes = ReadStringFromDataset(fid, projpath & "/EBSD/Header/Project Notes")
            Catch ex As Exception
                ldata.Project_Notes = ""
            End Try

            Try
                ldata.Site_Label = ReadStringFromDataset(fid, projpath & "/EBSD/Header/Site Label")
            Catch ex As Exception
                ldata.Site_Label = ""
            End Try

            Try
                ldata.Site_Notes = ReadStringFromDataset(fid, projpath & "/EBSD/Header/Site Notes")
            Catch ex As Exception
                ldata.Site_Notes = ""
            End Try

            Try
                ldata.Specimen_Label = ReadStringFromDataset(fid, projpath & "/EBSD/Header/Specimen Label")
            Catch ex As Exception
                ldata.Specimen_Label = ""
            End Try

            Try
                ldata.Specimen_Notes = ReadStringFromDataset(fid, projpath & "/EBSD/Header/Specimen Notes")
            Catch ex As Exception
                ldata.Specimen_Notes = ""
            End Try


            ' Coverage takes the Hit Rate read earlier, so it keeps Hit_Rate's default when that
            ' dataset was missing.
            ldata.Coverage = ldata.Hit_Rate
            ldata.Device = 0

            '*************************************************
            '___lecture des Data ____
            '*************************************************
            Try
                ' Each one-dimensional per-pixel dataset is rebuilt as an NbpixX by NbpixY grid.
                ' On failure a zero-filled grid of the same shape is allocated, so consumers still
                ' get the expected dimensions.
                ldata.BC = H5Pinvoke_tableau_1D_Integer_To_Tableau_2D_single(fid, projpath & "/EBSD/Data/Band Contrast", ldata.NbpixX, ldata.NbpixY)
            Catch ex As Exception
                ReDim ldata.BC(ldata.NbpixX - 1, ldata.NbpixY - 1)
            End Try

            '+++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++
            Try
                ldata.BS = H5Pinvoke_tableau_1D_Integer_To_Tableau_2D_single(fid, projpath & "/EBSD/Data/Band Slope", ldata.NbpixX, ldata.NbpixY)
            Catch ex As Exception
                ReDim ldata.BS(ldata.NbpixX - 1, ldata.NbpixY - 1)
            End Try
            '+++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++
            Try
                ' The processed phase map is tried first. Setting Nothing on failure is what lets
                ' the next test switch to the raw EBSD copy.
                ldata.Phase = H5Pinvoke_tableau_1D_Integer_To_Tableau_2D_single(fid, projpath & "/Data Processing/Data/Phase", ldata.NbpixX, ldata.NbpixY)
            Catch ex As Exception
                ldata.Phase = Nothing
            End Try

            If ldata.Phase Is Nothing Then
                Try
                    ' Fallback to the raw phase map; if that also fails, the grid is zero-filled.
                    ldata.Phase = H5Pinvoke_tableau_1D_Integer_To_Tableau_2D_single(fid, projpath & "/EBSD/Data/Phase", ldata.NbpixX, ldata.NbpixY)
                Catch ex As Exception
                    ReDim ldata.Phase(ldata.NbpixX - 1, ldata.NbpixY - 1)
                End Try
            End If
            '+++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++
            Try
                ' Same two-source order as Phase: processed Mean Angular Deviation first, then the
                ' raw dataset, then a zero grid.
                ldata.MAD = H5Pinvoke_tableau_1D_Single_To_Tableau_2D_single(fid, projpath & "/Data Processing/Data/Mean Angular Deviation", ldata.NbpixX, ldata.NbpixY)
            Catch ex As Exception
                ldata.MAD = Nothing
            End Try

            If ldata.MAD Is Nothing Then
                Try
                    ldata.MAD = H5Pinvoke_tableau_1D_Single_To_Tableau_2D_single(fid, projpath & "/EBSD/Data/Mean Angular Deviation", ldata.NbpixX, ldata.NbpixY)
                Catch ex As Exception
                    ReDim ldata.MAD(ldata.NbpixX - 1, ldata.NbpixY - 1)
                End Try
            End If

            ' Converts every MAD cell from radians to degrees after the source is chosen, so both
            ' sources are treated alike: 0.01745 rad becomes about 1.0°, and a zero-filled grid
            ' stays at 0.
            For i = 0 To ldata.NbpixX - 1
                For j = 0 To ldata.NbpixY - 1
                    ldata.MAD(i, j) = ldata.MAD(i, j) * 180 / Math.PI
                Next
            Next
            '+++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++
            active_PGB(10, 100, 0, 0)
            Try
                ' Element 0 of each pixel's three Euler values goes to Phi1, element 1 to Phi0 and
                ' element 2 to Phi2. The angles are kept as read, with no degree conversion here.
                ldata.Phi1 = H5Pinvoke_tableau_1D_single_en_colonne_To_Tableau_2D_single(fid, projpath & "/Data Processing/Data/Euler", 0, ldata.NbpixX, ldata.NbpixY)
            Catch ex As Exception
                ldata.Phi1 = Nothing
            End Try
            '+++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++
            active_PGB(17, 100, 0, 0)
            Try
                ' The progress value set before each dataset climbs from 10 to 90 out of 100
                ' across the grid reads.
                ldata.Phi0 = H5Pinvoke_tableau_1D_single_en_colonne_To_Tableau_2D_single(fid, projpath & "/Data Processing/Data/Euler", 1, ldata.NbpixX, ldata.NbpixY)
            Catch ex As Exception
                ldata.Phi0 = Nothing
            End Try
            '+++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++
            active_PGB(24, 100, 0, 0)
            Try
                ldata.Phi2 = H5Pinvoke_tableau_1D_single_en_colonne_To_Tableau_2D_single(fid, projpath & "/Data Processing/Data/Euler", 2, ldata.NbpixX, ldata.NbpixY)
            Catch ex As Exception
                ldata.Phi2 = Nothing
            End Try

            'si le champs n'est pas present parce que le logiciel est vieux 
            If ldata.Phi2 Is Nothing Then
                '*_*_*_*_*_*_*_*_*_*_*_*_*_*_*_*_*_*_*_*_*_*_*_*_*_*_*_*_*_*_*_*_*_*_*_*_*_*_*_*_*_*_*_*_*_*_*_*_*_*_*_*
                '++++++++++++++++++++++++
                active_PGB(10, 100, 0, 0)
                ' Only Phi2 decides the fallback. If Phi2 came from Data Processing, Phi1 and Phi0
                ' keep their own results, even Nothing. If Phi2 is missing, all three are re-read
                ' from the raw Euler dataset, and any that fail become zero grids.
                Try
                    ldata.Phi1 = H5Pinvoke_tableau_1D_single_en_colonne_To_Tableau_2D_single(fid, projpath & "/EBSD/Data/Euler", 0, ldata.NbpixX, ldata.NbpixY)
                Catch ex As Exception
                    ReDim ldata.Phi1(ldata.NbpixX - 1, ldata.NbpixY - 1)
                End Try
                '+++++++++++++++++++++++++
                active_PGB(17, 100, 0, 0)
                Try
                    ldata.Phi0 = H5Pinvoke_tableau_1D_single_en_colonne_To_Tableau_2D_single(fid, projpath & "/EBSD/Data/Euler", 1, ldata.NbpixX, ldata.NbpixY)
                Catch ex As Exception
                    ReDim ldata.Phi0(ldata.NbpixX - 1, ldata.NbpixY - 1)
                End Try
                '+++++++++++++++++++++
                active_PGB(24, 100, 0, 0)
                Try
                    ldata.Phi2 = H5Pinvoke_tableau_1D_single_en_colonne_To_Tableau_2D_single(fid, projpath & "/EBSD/Data/Euler", 2, ldata.NbpixX, ldata.NbpixY)
                Catch ex As Exception
                    ReDim ldata.Phi2(ldata.NbpixX - 1, ldata.NbpixY - 1)
                End Try
                '*_*_*_*_*_*_*_*_*_*_*_*_*_*_*_*_*_*_*_*_*_*_*_*_*_*_*_*_*_*_*_*_*_*_*_*_*_*_*_*_*_*_*_*_*_*_*_*_*_*_*_
            End If

            '+++++++++++++++++++++++++
            active_PGB(31, 100, 0, 0)
            Try
                ' The remaining per-pixel grids have a single source under EBSD/Data, each with a
                ' zero-filled fallback of NbpixX by NbpixY.
                ldata.BAND = H5Pinvoke_tableau_1D_Integer_To_Tableau_2D_single(fid, projpath & "/EBSD/Data/Bands", ldata.NbpixX, ldata.NbpixY)
            Catch ex As Exception
                ReDim ldata.BAND(ldata.NbpixX - 1, ldata.NbpixY - 1)
            End Try
            '+++++++++++++++++++++++++
            active_PGB(39, 100, 0, 0)
            Try
                ldata.BEAMX = H5Pinvoke_tableau_1D_Single_To_Tableau_2D_single(fid, projpath & "/EBSD/Data/Beam Position X", ldata.NbpixX, ldata.NbpixY)
            Catch ex As Exception
                ReDim ldata.BEAMX(ldata.NbpixX - 1, ldata.NbpixY - 1)
            End Try
            '+++++++++++++++++++++++++
            active_PGB(46, 100, 0, 0)
            Try
                ldata.BEAMY = H5Pinvoke_tableau_1D_Single_To_Tableau_2D_single(fid, projpath & "/EBSD/Data/Beam Position Y", ldata.NbpixX, ldata.NbpixY)
            Catch ex As Exception
                ReDim ldata.BEAMY(ldata.NbpixX - 1, ldata.NbpixY - 1)
            End Try
            '+++++++++++++++++++++++++
            active_PGB(53, 100, 0, 0)
            Try
                ldata.DD = H5Pinvoke_tableau_1D_Single_To_Tableau_2D_single(fid, projpath & "/EBSD/Data/Detector Distance", ldata.NbpixX, ldata.NbpixY)
            Catch ex As Exception
                ReDim ldata.DD(ldata.NbpixX - 1, ldata.NbpixY - 1)
            End Try
            '+++++++++++++++++++++++++
            active_PGB(61, 100, 0, 0)
            Try
                ldata.PCX = H5Pinvoke_tableau_1D_Single_To_Tableau_2D_single(fid, projpath & "/EBSD/Data/Pattern Center X", ldata.NbpixX, ldata.NbpixY)
            Catch ex As Exception
                ReDim ldata.PCX(ldata.NbpixX - 1, ldata.NbpixY - 1)
            End Try
            '+++++++++++++++++++++++++
            active_PGB(68, 100, 0, 0)
            Try
                ldata.PCY = H5Pinvoke_tableau_1D_Single_To_Tableau_2D_single(fid, projpath & "/EBSD/Data/Pattern Center Y", ldata.NbpixX, ldata.NbpixY)
            Catch ex As Exception
                ReDim ldata.PCY(ldata.NbpixX - 1, ldata.NbpixY - 1)
            End Try
            '+++++++++++++++++++++++++
            active_PGB(75, 100, 0, 0)
            Try
                ldata.PQ = H5Pinvoke_tableau_1D_Single_To_Tableau_2D_single(fid, projpath & "/EBSD/Data/Pattern Quality", ldata.NbpixX, ldata.NbpixY)
            Catch ex As Exception
                ReDim ldata.PQ(ldata.NbpixX - 1, ldata.NbpixY - 1)
            End Try
            '+++++++++++++++++++++++++
            active_PGB(83, 100, 0, 0)
            Try
                ' Per-pixel X and Y coordinates are reshaped to the grid like the other datasets,
                ' with no scaling.
                ldata.X = H5Pinvoke_tableau_1D_Single_To_Tableau_2D_single(fid, projpath & "/EBSD/Data/X", ldata.NbpixX, ldata.NbpixY)
            Catch ex As Exception
                ReDim ldata.X(ldata.NbpixX - 1, ldata.NbpixY - 1)
            End Try
            '+++++++++++++++++++++++++
            active_PGB(90, 100, 0, 0)
            Try
                ldata.Y = H5Pinvoke_tableau_1D_Single_To_Tableau_2D_single(fid, projpath & "/EBSD/Data/Y", ldata.NbpixX, ldata.NbpixY)
            Catch ex As Exception
                ReDim ldata.Y(ldata.NbpixX - 1, ldata.NbpixY - 1)
            End Try

            '******************************************
            '**********************

            Dim nbphase As Integer = 0
            'd'abord la liste des phases
            Try
            ' Phases are numbered from 1 under Header/Phases, and the loop stops at the first
            ' number that fails. With phases 1 and 2 present and 3 absent, nbphase ends at 2 and
            ' les_phases has two entries.
            For igen As Integer = 1 To 1000
                Dim phasepath As String = projpath & "/EBSD/Header/Phases/" & igen.ToString() & "/Lattice Angles"
                Dim phasepath2 As String = projpath & "/EBSD/Header/Phases/" & igen.ToString()
                Dim ir As Long
                ' A phase exists only if its Lattice Angles dataset opens; a negative identifier
                ' means no phase with this number.
                ir = H5D.open(fid, phasepath, 0)
                If ir < 0 Then Exit For

                Try
                    Dim err_lat As Double
                    ' Test read of the first lattice dimension; if it throws, the phase list ends
                    ' here instead of adding a phase with no lattice.
                    err_lat = H5Pinvoke_va_chercher_un_single_dans_un_tableau_en_colonne(fid, phasepath2 & "/Lattice Dimensions", 0)
                Catch ex As Exception
                    Exit For
                End Try
                '*_*_*_*_*_**_*_*_*_*_*_*_**_*_*_*_*_*_*_


                nbphase += 1
                ' Grows the phase array by one while keeping the phases already read; index
                ' nbphase - 1 is the phase being filled.
                ReDim Preserve ldata.les_phases(nbphase - 1)

                ' Each slot gets a fresh Structure_Phase before its fields are set.
                ldata.les_phases(nbphase - 1) = New Structure_Phase

                'LE LATTICE
                ldata.les_phases(nbphase - 1).latt_a = H5Pinvoke_va_chercher_un_single_dans_un_tableau_en_colonne(fid, phasepath2 & "/Lattice Dimensions", 0)
                ' Lattice lengths are stored as read. These reads have no Try of their own, so a
                ' failure goes to the outer Catch and aborts the import.
                ldata.les_phases(nbphase - 1).Latt_b = H5Pinvoke_va_chercher_un_single_dans_un_tableau_en_colonne(fid, phasepath2 & "/Lattice Dimensions", 1)
                ldata.les_phases(nbphase - 1).latt_c = H5Pinvoke_va_chercher_un_single_dans_un_tableau_en_colonne(fid, phasepath2 & "/Lattice Dimensions", 2)
                ' Angles are converted to degrees and rounded to whole numbers: 1.5708 rad gives
                ' 90.0002°, stored as 90, and 2.0944 rad gives 120.0002°, stored as 120.
                ' Math.Round with 0 digits rounds exact halves to the even integer.
                ldata.les_phases(nbphase - 1).latt_al = Math.Round(H5Pinvoke_va_chercher_un_single_dans_un_tableau_en_colonne(fid, phasepath2 & "/Lattice Angles", 0) * 180 / Math.PI, 0)
                ldata.les_phases(nbphase - 1).latt_be = Math.Round(H5Pinvoke_va_chercher_un_single_dans_un_tableau_en_colonne(fid, phasepath2 & "/Lattice Angles", 1) * 180 / Math.PI, 0)
                ldata.les_phases(nbphase - 1).latt_ga = Math.Round(H5Pinvoke_va_chercher_un_single_dans_un_tableau_en_colonne(fid, phasepath2 & "/Lattice Angles", 2) * 180 / Math.PI, 0)

                ' A space group of 0 is replaced by one derived from the rounded lattice
                ' parameters, through detectsym and then space_group_from_crystal_sym.
                ldata.les_phases(nbphase - 1).Spatial_Grp = H5Pinvoke_va_chercher_un_integer_spacegroup(fid, phasepath2 & "/Space Group")
                If ldata.les_phases(nbphase - 1).Spatial_Grp = 0 Then
                    Dim crystal_sym = detectsym(ldata.les_phases(nbphase - 1).latt_a,
                                                ldata.les_phases(nbphase - 1).Latt_b,
                                                ldata.les_phases(nbphase - 1).latt_c,
                                                ldata.les_phases(nbphase - 1).latt_al,
                                                ldata.les_phases(nbphase - 1).latt_be,
                                                ldata.les_phases(nbphase - 1).latt_ga)
                    ldata.les_phases(nbphase - 1).Spatial_Grp = space_group_from_crystal_sym(crystal_sym)
                End If
                ' Read without its own Try, so a missing Laue Group ends the phase loop through
                ' the outer Catch and the error reaches the caller.
                ldata.les_phases(nbphase - 1).Laue_Grp = H5Pinvoke_va_chercher_un_integer(fid, phasepath2 & "/Laue Group")
                Try
                    ldata.les_phases(nbphase - 1).Nom = ReadStringFromDataset(fid, phasepath2 & "/Phase Name")
                Catch ex As Exception
                    ' A missing name defaults to the phase's number, for example "phase 2".
                    ldata.les_phases(nbphase - 1).Nom = "phase " & nbphase.ToString()
                End Try

                Try
                    ldata.les_phases(nbphase - 1).couleur = H5Pinvoke_va_chercher_une_couleur(fid, phasepath2 & "/Color")
                Catch ex As Exception
                    ' A missing or unreadable colour defaults to DodgerBlue.
                    ldata.les_phases(nbphase - 1).couleur = Color.DodgerBlue
                End Try

            Next
            Catch ex As Exception
                ' Passes fid to H5_CloseAllObjects before Throw passes the original exception,
                ' with its stack trace, to the caller.
                h5_function_viewer.H5_CloseAllObjects(fid)
                Throw
            End Try
            ' Nbphase equals the number of entries placed in les_phases by the loop.
            ldata.Nbphase = nbphase


            Try
                ReadStringFromDataset(fid, projpath & "/EBSD/Header/Specimen Label")
            Catch ex As Exception
            End Try

            ' Passes fid to H5_CloseAllObjects once all reads for this project are done; no HDF5
            ' call follows in this pass.
            h5_function_viewer.H5_CloseAllObjects(fid)


            '1) creation d'un tableau de IDentité de grain
            Dim densite As Integer
            Dim tb2d(ldata.NbpixX - 1, ldata.NbpixY - 1) As Integer
            For ix = 0 To ldata.NbpixX - 1
                For iy = 0 To ldata.NbpixY - 1

                    tb2d(ix, iy) = 1 'tout appartient au grain N°1

                Next
            Next

            ' Returns inside the first pass of the project loop, so only projet_disponibles(0) is
            ' read; later groups found by the probe are not loaded in this call.
            Return ldata

        Next iproj

    End Function

#End Region

End Class
