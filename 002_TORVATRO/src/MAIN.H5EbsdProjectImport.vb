' Reads one EBSD project group from an HDF5 file, opened read-only, into a new EBSD object: header
' values first, then per-pixel maps, then the list of crystal phases. Each dataset path is built
' from the project prefix. Nearly every read sits in its own Try, so a missing dataset leaves the
' field at its default, an empty string, or a zero-filled array, and the import carries on. A
' progress bar is started with debut_PGB and advanced with active_PGB as the maps load. A Finally
' block closes every HDF5 object on the file id, even when an unguarded read throws.
Partial Public Class MAIN
    Inherits System.Windows.Forms.Form


    ' Importer un projet EBSD
    Public Sub H5_import_EBSD_project(ByVal lefile As String, ByVal typeproject As String, ByVal numproject As Integer)

        ' Starts the progress display; the two zeros are passed unchanged, and the later
        ' active_PGB calls advance it on a 0–100 scale.
        debut_PGB("Importing Project " & typeproject & " " & numproject.ToString, 0, 0)

        ' Every project path below is prefixed with this string; for example typeproject "X" and
        ' numproject 3 give "/X_3", so the width is read from "/X_3/EBSD/Header/X Cells".
        Dim theproject As String = "/" & typeproject & "_" & numproject.ToString

        'open the file
        Dim file_id As Long
        ' Initialises the HDF5 library before any other HDF.PInvoke call is made.
        HDF.PInvoke.H5.open()
        ' Opens the file read-only; each helper read below uses this id, and the Finally block
        ' closes the objects opened on it.
        file_id = HDF.PInvoke.H5F.open(lefile, HDF.PInvoke.H5F.ACC_RDONLY)
        ' Wraps the whole import so the file is closed even if a read without its own Try throws,
        ' such as the phase lattice or Laue group reads.
        Try
        ' Collects all imported values; a field whose read fails keeps whatever value the EBSD
        ' constructor gave it.
        Dim etoy As New EBSD

        ''Recuperer le file info

        Try
            ' Manufacturer and format version are read from the file root, not from the project
            ' group, and a failure is silently ignored.
            etoy.manufacturer = H5Pinvoke_va_chercher_un_string(file_id, "/FileInfo/Manufacturer")
        Catch ex As Exception

        End Try

        Try
            etoy.H5oina_version = H5Pinvoke_va_chercher_un_string(file_id, "/FileInfo/Format Version")
        Catch ex As Exception

        End Try

        ' NbpixX and NbpixY set the shape of every 2D map read below and the size of each
        ' zero-filled fallback array, so they must be read first.
        Try
            'Resolution in pixel
            etoy.NbpixX = H5Pinvoke_va_chercher_un_integer(file_id, theproject & "/EBSD/Header/X Cells")
        Catch ex As Exception

        End Try

        Try
            'Resolution in pixel
            etoy.NbpixY = H5Pinvoke_va_chercher_un_integer(file_id, theproject & "/EBSD/Header/Y Cells")
        Catch ex As Exception

        End Try

        ' Step sizes are stored exactly as read, with no unit conversion.
        Try
            'Resolution in unit
            etoy.stepX = H5Pinvoke_va_chercher_un_single(file_id, theproject & "/EBSD/Header/X Step")
        Catch ex As Exception

        End Try

        Try
            'Resolution in unit
            etoy.stepY = H5Pinvoke_va_chercher_un_single(file_id, theproject & "/EBSD/Header/Y Step")
        Catch ex As Exception

        End Try

        Try
            etoy.Magnification = H5Pinvoke_va_chercher_un_single(file_id, theproject & "/EBSD/Header/Magnification")
        Catch ex As Exception

        End Try

        Try
            etoy.Tension = H5Pinvoke_va_chercher_un_single(file_id, theproject & "/EBSD/Header/Beam Voltage")
        Catch ex As Exception

        End Try

        Try
            ' Multiplying by 180/π stores the angle in degrees; a stored 1.2217 becomes about 70.
            etoy.TiltAngle = H5Pinvoke_va_chercher_un_single(file_id, theproject & "/EBSD/Header/Tilt Angle") * 180 / Math.PI
        Catch ex As Exception

        End Try

        Try
            ' Unlike the tilt angle, the tilt axis is stored without conversion to degrees.
            etoy.TiltAxis = H5Pinvoke_va_chercher_un_single(file_id, theproject & "/EBSD/Header/Tilt Axis")
        Catch ex As Exception

        End Try

        Try
            ' The same dataset is also read into Detector_Insertion_Distance further down, so both
            ' fields hold the same value.
            etoy.InsertionDistance = H5Pinvoke_va_chercher_un_single(file_id, theproject & "/EBSD/Header/Detector Insertion Distance")
        Catch ex As Exception

        End Try

        Try
            etoy.WorkingDistance = H5Pinvoke_va_chercher_un_single(file_id, theproject & "/EBSD/Header/Working Distance")
        Catch ex As Exception

        End Try

        Try
            ' Element 0 of the three-value Euler dataset gives E1; indices 1 and 2 give E2 and E3,
            ' each converted to degrees.
            etoy.DetectorOrientationE1 = H5Pinvoke_va_chercher_un_single_dans_un_tableau_en_colonne(file_id, theproject & "/EBSD/Header/Detector Orientation Euler", 0) * 180 / Math.PI
        Catch ex As Exception

        End Try

        Try
            etoy.DetectorOrientationE2 = H5Pinvoke_va_chercher_un_single_dans_un_tableau_en_colonne(file_id, theproject & "/EBSD/Header/Detector Orientation Euler", 1) * 180 / Math.PI
        Catch ex As Exception

        End Try

        Try
            etoy.DetectorOrientationE3 = H5Pinvoke_va_chercher_un_single_dans_un_tableau_en_colonne(file_id, theproject & "/EBSD/Header/Detector Orientation Euler", 2) * 180 / Math.PI
        Catch ex As Exception

        End Try

        Try
            ' The specimen orientation Euler angles fill DataRotation_EUL1 to EUL3, in degrees,
            ' using the same index pattern as the detector orientation.
            etoy.DataRotation_EUL1 = H5Pinvoke_va_chercher_un_single_dans_un_tableau_en_colonne(file_id, theproject & "/EBSD/Header/Specimen Orientation Euler", 0) * 180 / Math.PI
        Catch ex As Exception

        End Try
        Try
            etoy.DataRotation_EUL2 = H5Pinvoke_va_chercher_un_single_dans_un_tableau_en_colonne(file_id, theproject & "/EBSD/Header/Specimen Orientation Euler", 1) * 180 / Math.PI
        Catch ex As Exception

        End Try
        Try
            etoy.DataRotation_EUL3 = H5Pinvoke_va_chercher_un_single_dans_un_tableau_en_colonne(file_id, theproject & "/EBSD/Header/Specimen Orientation Euler", 2) * 180 / Math.PI
        Catch ex As Exception

        End Try

        Try
            etoy.Acquisition_Speed = H5Pinvoke_va_chercher_un_single(file_id, theproject & "/EBSD/Header/Acquisition Speed")
        Catch ex As Exception

        End Try

        Try
            etoy.Acquisition_Time = H5Pinvoke_va_chercher_un_single(file_id, theproject & "/EBSD/Header/Acquisition Time")
        Catch ex As Exception

        End Try

        Try
            ' Any non-zero stored value becomes True and zero becomes False; a failed read leaves
            ' the field unchanged.
            etoy.Auto_Background_Correction = H5Pinvoke_va_chercher_un_pseudo_boolean(file_id, theproject & "/EBSD/Header/Auto Background Correction") <> 0
        Catch ex As Exception

        End Try

        Try
            ' Index 0 of the bounding box dataset is taken as the width and index 1 as the height.
            etoy.Bounding_Box_Size_largeur = H5Pinvoke_va_chercher_un_single_dans_un_tableau_en_colonne(file_id, theproject & "/EBSD/Header/Bounding Box Size", 0)
        Catch ex As Exception

        End Try
        Try
            etoy.Bounding_Box_Size_hauteur = H5Pinvoke_va_chercher_un_single_dans_un_tableau_en_colonne(file_id, theproject & "/EBSD/Header/Bounding Box Size", 1)
        Catch ex As Exception

        End Try

        Try
            etoy.Camera_Exposure_Time = H5Pinvoke_va_chercher_un_single(file_id, theproject & "/EBSD/Header/Camera Exposure Time")
        Catch ex As Exception

        End Try

        Try
            etoy.Camera_Gain = H5Pinvoke_va_chercher_un_single(file_id, theproject & "/EBSD/Header/Camera Gain")
        Catch ex As Exception

        End Try

        Try
            etoy.Detector_Insertion_Distance = H5Pinvoke_va_chercher_un_single(file_id, theproject & "/EBSD/Header/Detector Insertion Distance")
        Catch ex As Exception

        End Try

        Try
            etoy.Drift_Correction = H5Pinvoke_va_chercher_un_pseudo_boolean(file_id, theproject & "/EBSD/Header/Drift Correction") <> 0
        Catch ex As Exception

        End Try

        Try
            etoy.Hit_Rate = H5Pinvoke_va_chercher_un_single(file_id, theproject & "/EBSD/Header/Hit Rate")
        Catch ex As Exception

        End Try

        Try
            etoy.Hough_Resolution = H5Pinvoke_va_chercher_un_integer(file_id, theproject & "/EBSD/Header/Hough Resolution")
        Catch ex As Exception

        End Try

        Try
            etoy.Lens_Distorsion = H5Pinvoke_va_chercher_un_single(file_id, theproject & "/EBSD/Header/Lens Distorsion")
        Catch ex As Exception

        End Try

        Try
            etoy.Lens_Field_View = H5Pinvoke_va_chercher_un_single(file_id, theproject & "/EBSD/Header/Lens Field View")
        Catch ex As Exception

        End Try

        Try
            etoy.Nb_Band_Detected = H5Pinvoke_va_chercher_un_integer(file_id, theproject & "/EBSD/Header/Number Bands Detected")
        Catch ex As Exception

        End Try

        Try
            etoy.Nb_Frame_Averaged = H5Pinvoke_va_chercher_un_integer(file_id, theproject & "/EBSD/Header/Number Frames Averaged")
        Catch ex As Exception

        End Try

        Try
            etoy.Pattern_Height = H5Pinvoke_va_chercher_un_integer(file_id, theproject & "/EBSD/Header/Pattern Height")
        Catch ex As Exception

        End Try

        Try
            etoy.Pattern_Width = H5Pinvoke_va_chercher_un_integer(file_id, theproject & "/EBSD/Header/Pattern Width")
        Catch ex As Exception

        End Try

        Try
            ' Relative offset and size use index 0 for X and index 1 for Y and are stored without
            ' conversion.
            etoy.Relative_Offset_X = H5Pinvoke_va_chercher_un_single_dans_un_tableau_en_colonne(file_id, theproject & "/EBSD/Header/Relative Offset", 0)
        Catch ex As Exception

        End Try

        Try
            etoy.Relative_Offset_Y = H5Pinvoke_va_chercher_un_single_dans_un_tableau_en_colonne(file_id, theproject & "/EBSD/Header/Relative Offset", 1)
        Catch ex As Exception

        End Try

        Try
            etoy.Relative_Size_X = H5Pinvoke_va_chercher_un_single_dans_un_tableau_en_colonne(file_id, theproject & "/EBSD/Header/Relative Size", 0)
        Catch ex As Exception

        End Try

        Try
            etoy.Relative_Size_Y = H5Pinvoke_va_chercher_un_single_dans_un_tableau_en_colonne(file_id, theproject & "/EBSD/Header/Relative Size", 1)
        Catch ex As Exception

        End Try

        Try
            ' The scanning rotation angle is converted to degrees like the other angles.
            etoy.Scanning_Rotation_Angle = H5Pinvoke_va_chercher_un_single(file_id, theproject & "/EBSD/Header/Scanning Rotation Angle") * 180 / Math.PI
        Catch ex As Exception

        End Try

        Try
            ' The path string must match the dataset name in the file exactly, or the read fails
            ' and the field keeps its default.
            etoy.Static_Backgroung_Correction = H5Pinvoke_va_chercher_un_pseudo_boolean(file_id, theproject & "/EBSD/Header/Static Backgroung Correction") <> 0
        Catch ex As Exception

        End Try

        Try
            ' Stage rotation and tilt are converted to degrees; stage X, Y and Z below are stored
            ' as read.
            etoy.Stage_Position_Rot = H5Pinvoke_va_chercher_un_single(file_id, theproject & "/EBSD/Header/Stage Position/Rotation") * 180 / Math.PI

        Catch ex As Exception
        End Try

        Try
            etoy.Stage_Position_Tilt = H5Pinvoke_va_chercher_un_single(file_id, theproject & "/EBSD/Header/Stage Position/Tilt") * 180 / Math.PI

        Catch ex As Exception
        End Try
        Try
            etoy.Stage_Position_X = H5Pinvoke_va_chercher_un_single(file_id, theproject & "/EBSD/Header/Stage Position/X")

        Catch ex As Exception
        End Try
        Try
            etoy.Stage_Position_Y = H5Pinvoke_va_chercher_un_single(file_id, theproject & "/EBSD/Header/Stage Position/Y")

        Catch ex As Exception
        End Try
        Try
            etoy.Stage_Position_Z = H5Pinvoke_va_chercher_un_single(file_id, theproject & "/EBSD/Header/Stage Position/Z")

        Catch ex As Exception
        End Try
        Try
            ' String fields, unlike the numeric ones, are set to an empty string when the read
            ' fails instead of keeping their previous value.
            etoy.Indexing_Mode = H5Pinvoke_va_chercher_un_string(file_id, theproject & "/EBSD/Header/Indexing Mode")
        Catch ex As Exception
            etoy.Indexing_Mode = ""
        End Try
        Try
            etoy.Analysis_Label = H5Pinvoke_va_chercher_un_string(file_id, theproject & "/EBSD/Header/Analysis Label")
        Catch ex As Exception
            etoy.Analysis_Label = ""
        End Try
        Try
            etoy.Band_Detection_Mode = H5Pinvoke_va_chercher_un_string(file_id, theproject & "/EBSD/Header/Band Detection Mode")
        Catch ex As Exception
            etoy.Band_Detection_Mode = ""
        End Try
        Try
            etoy.Camera_Binning_Mode = H5Pinvoke_va_chercher_un_string(file_id, theproject & "/EBSD/Header/Camera Binning Mode")
        Catch ex As Exception
            etoy.Camera_Binning_Mode = ""
        End Try
        Try
            etoy.Project_File = H5Pinvoke_va_chercher_un_string(file_id, theproject & "/EBSD/Header/Project File")
        Catch ex As Exception
            etoy.Project_File = ""
        End Try

        Try
            etoy.Project_label = H5Pinvoke_va_chercher_un_string(file_id, theproject & "/EBSD/Header/Project Label")
        Catch ex As Exception
            etoy.Project_label = ""
        End Try
        Try
            etoy.Project_Notes = H5Pinvoke_va_chercher_un_string(file_id, theproject & "/EBSD/Header/Project Notes")
        Catch ex As Exception
            etoy.Project_Notes = ""
        End Try
        Try
            etoy.Site_Label = H5Pinvoke_va_chercher_un_string(file_id, theproject & "/EBSD/Header/Site Label")
        Catch ex As Exception
            etoy.Site_Label = ""
        End Try

        Try
            etoy.Site_Notes = H5Pinvoke_va_chercher_un_string(file_id, theproject & "/EBSD/Header/Site Notes")
        Catch ex As Exception
            etoy.Site_Notes = ""
        End Try

        Try
            etoy.Specimen_Label = H5Pinvoke_va_chercher_un_string(file_id, theproject & "/EBSD/Header/Specimen Label")
        Catch ex As Exception
            etoy.Specimen_Label = ""
        End Try

        Try
            etoy.Specimen_Notes = H5Pinvoke_va_chercher_un_string(file_id, theproject & "/EBSD/Header/Specimen Notes")
        Catch ex As Exception
            etoy.Specimen_Notes = ""
        End Try

        'on attribue certaines valeurs importantes aux variables enotre possession
        etoy.Coverage = etoy.Hit_Rate
        ' Device is set to 0 every time, whatever the file contains.
        etoy.Device = 0


        '' la suite ici est l'importation d'images

        ''Les images de contraste de bande
        Try
            ' The helper reads a flat dataset and reshapes it to NbpixX by NbpixY; on failure a
            ' zero array of the same shape is created, so later code can index the map without a
            ' null check.
            etoy.BC = H5Pinvoke_tableau_1D_Integer_To_Tableau_2D_single(file_id, theproject & "/EBSD/Data/Band Contrast", etoy.NbpixX, etoy.NbpixY)
        Catch ex As Exception
            ReDim etoy.BC(etoy.NbpixX - 1, etoy.NbpixY - 1)
        End Try

        Try
            etoy.BS = H5Pinvoke_tableau_1D_Integer_To_Tableau_2D_single(file_id, theproject & "/EBSD/Data/Band Slope", etoy.NbpixX, etoy.NbpixY)
        Catch ex As Exception
            ReDim etoy.BS(etoy.NbpixX - 1, etoy.NbpixY - 1)
        End Try

        Try
            ' Phase is read first from the processed data group; setting it to Nothing on failure
            ' is what triggers the fallback to the raw EBSD data group below.
            etoy.Phase = H5Pinvoke_tableau_1D_Integer_To_Tableau_2D_single(file_id, theproject & "/Data Processing/Data/Phase", etoy.NbpixX, etoy.NbpixY)
        Catch ex As Exception
            etoy.Phase = Nothing
        End Try

        ' Fallback order is processed data, then raw EBSD data, then a zero array of NbpixX by
        ' NbpixY.
        If etoy.Phase Is Nothing Then
            Try
                etoy.Phase = H5Pinvoke_tableau_1D_Integer_To_Tableau_2D_single(file_id, theproject & "/EBSD/Data/Phase", etoy.NbpixX, etoy.NbpixY)
            Catch ex As Exception
                ReDim etoy.Phase(etoy.NbpixX - 1, etoy.NbpixY - 1)
            End Try
        End If

        Try
            ' Mean angular deviation follows the same processed-then-raw-then-zeros fallback as
            ' Phase.
            etoy.MAD = H5Pinvoke_tableau_1D_Single_To_Tableau_2D_single(file_id, theproject & "/Data Processing/Data/Mean Angular Deviation", etoy.NbpixX, etoy.NbpixY)
        Catch ex As Exception
            etoy.MAD = Nothing
        End Try

        If etoy.MAD Is Nothing Then
            Try
                etoy.MAD = H5Pinvoke_tableau_1D_Single_To_Tableau_2D_single(file_id, theproject & "/EBSD/Data/Mean Angular Deviation", etoy.NbpixX, etoy.NbpixY)
            Catch ex As Exception
                ReDim etoy.MAD(etoy.NbpixX - 1, etoy.NbpixY - 1)
            End Try
        End If

        ' Converts every MAD value to degrees in place; the loop assumes MAD is at least NbpixX by
        ' NbpixY, which the zero-array fallback meets by construction.
        For i = 0 To etoy.NbpixX - 1
            For j = 0 To etoy.NbpixY - 1
                etoy.MAD(i, j) = etoy.MAD(i, j) * 180 / Math.PI
            Next
        Next

        ' Progress steps from 10 to 90 as each of the remaining maps is loaded.
        active_PGB(10, 100, 0, 0)
        Try
            ' The Euler dataset holds three columns per pixel; column 0 goes to Phi1, column 1 to
            ' Phi0 and column 2 to Phi2. These angles are not converted to degrees, unlike MAD.
            etoy.Phi1 = H5Pinvoke_tableau_1D_single_en_colonne_To_Tableau_2D_single(file_id, theproject & "/Data Processing/Data/Euler", 0, etoy.NbpixX, etoy.NbpixY)
        Catch ex As Exception
            etoy.Phi1 = Nothing
        End Try
        active_PGB(17, 100, 0, 0)
        Try
            etoy.Phi0 = H5Pinvoke_tableau_1D_single_en_colonne_To_Tableau_2D_single(file_id, theproject & "/Data Processing/Data/Euler", 1, etoy.NbpixX, etoy.NbpixY)
        Catch ex As Exception
            etoy.Phi0 = Nothing
        End Try
        active_PGB(24, 100, 0, 0)
        Try
            etoy.Phi2 = H5Pinvoke_tableau_1D_single_en_colonne_To_Tableau_2D_single(file_id, theproject & "/Data Processing/Data/Euler", 2, etoy.NbpixX, etoy.NbpixY)
        Catch ex As Exception
            etoy.Phi2 = Nothing
        End Try


        ' The fallback depends only on Phi2: when Phi2 is Nothing, all three angle maps are
        ' reloaded from the raw EBSD group, and those reloads fall back to zero arrays.
        If etoy.Phi2 Is Nothing Then
            active_PGB(10, 100, 0, 0)
            Try
                etoy.Phi1 = H5Pinvoke_tableau_1D_single_en_colonne_To_Tableau_2D_single(file_id, theproject & "/EBSD/Data/Euler", 0, etoy.NbpixX, etoy.NbpixY)
            Catch ex As Exception
                ReDim etoy.Phi1(etoy.NbpixX - 1, etoy.NbpixY - 1)
            End Try
            active_PGB(17, 100, 0, 0)
            Try
                etoy.Phi0 = H5Pinvoke_tableau_1D_single_en_colonne_To_Tableau_2D_single(file_id, theproject & "/EBSD/Data/Euler", 1, etoy.NbpixX, etoy.NbpixY)
            Catch ex As Exception
                ReDim etoy.Phi0(etoy.NbpixX - 1, etoy.NbpixY - 1)
            End Try
            active_PGB(24, 100, 0, 0)
            Try
                etoy.Phi2 = H5Pinvoke_tableau_1D_single_en_colonne_To_Tableau_2D_single(file_id, theproject & "/EBSD/Data/Euler", 2, etoy.NbpixX, etoy.NbpixY)
            Catch ex As Exception
                ReDim etoy.Phi2(etoy.NbpixX - 1, etoy.NbpixY - 1)
            End Try
        End If

        active_PGB(31, 100, 0, 0)
        Try
            ' Band counts are read with the integer helper; the maps after it use the
            ' single-precision helper.
            etoy.BAND = H5Pinvoke_tableau_1D_Integer_To_Tableau_2D_single(file_id, theproject & "/EBSD/Data/Bands", etoy.NbpixX, etoy.NbpixY)
        Catch ex As Exception
            ReDim etoy.BAND(etoy.NbpixX - 1, etoy.NbpixY - 1)
        End Try
        active_PGB(39, 100, 0, 0)
        Try
            ' Beam position, detector distance, pattern centre, pattern quality and X/Y maps each
            ' fall back to a zero array of NbpixX by NbpixY when their read fails.
            etoy.BEAMX = H5Pinvoke_tableau_1D_Single_To_Tableau_2D_single(file_id, theproject & "/EBSD/Data/Beam Position X", etoy.NbpixX, etoy.NbpixY)
        Catch ex As Exception
            ReDim etoy.BEAMX(etoy.NbpixX - 1, etoy.NbpixY - 1)
        End Try
        active_PGB(46, 100, 0, 0)
        Try
            etoy.BEAMY = H5Pinvoke_tableau_1D_Single_To_Tableau_2D_single(file_id, theproject & "/EBSD/Data/Beam Position Y", etoy.NbpixX, etoy.NbpixY)
        Catch ex As Exception
            ReDim etoy.BEAMY(etoy.NbpixX - 1, etoy.NbpixY - 1)
        End Try
        active_PGB(53, 100, 0, 0)
        Try
            etoy.DD = H5Pinvoke_tableau_1D_Single_To_Tableau_2D_single(file_id, theproject & "/EBSD/Data/Detector Distance", etoy.NbpixX, etoy.NbpixY)
        Catch ex As Exception
            ReDim etoy.DD(etoy.NbpixX - 1, etoy.NbpixY - 1)
        End Try
        active_PGB(61, 100, 0, 0)
        Try
            etoy.PCX = H5Pinvoke_tableau_1D_Single_To_Tableau_2D_single(file_id, theproject & "/EBSD/Data/Pattern Center X", etoy.NbpixX, etoy.NbpixY)
        Catch ex As Exception
            ReDim etoy.PCX(etoy.NbpixX - 1, etoy.NbpixY - 1)
        End Try
        active_PGB(68, 100, 0, 0)
        Try
            etoy.PCY = H5Pinvoke_tableau_1D_Single_To_Tableau_2D_single(file_id, theproject & "/EBSD/Data/Pattern Center Y", etoy.NbpixX, etoy.NbpixY)
        Catch ex As Exception
            ReDim etoy.PCY(etoy.NbpixX - 1, etoy.NbpixY - 1)
        End Try
        active_PGB(75, 100, 0, 0)
        Try
            etoy.PQ = H5Pinvoke_tableau_1D_Single_To_Tableau_2D_single(file_id, theproject & "/EBSD/Data/Pattern Quality", etoy.NbpixX, etoy.NbpixY)
        Catch ex As Exception
            ReDim etoy.PQ(etoy.NbpixX - 1, etoy.NbpixY - 1)
        End Try
        active_PGB(83, 100, 0, 0)
        Try
            etoy.X = H5Pinvoke_tableau_1D_Single_To_Tableau_2D_single(file_id, theproject & "/EBSD/Data/X", etoy.NbpixX, etoy.NbpixY)
        Catch ex As Exception
            ReDim etoy.X(etoy.NbpixX - 1, etoy.NbpixY - 1)
        End Try
        active_PGB(90, 100, 0, 0)
        Try
            etoy.Y = H5Pinvoke_tableau_1D_Single_To_Tableau_2D_single(file_id, theproject & "/EBSD/Data/Y", etoy.NbpixX, etoy.NbpixY)
        Catch ex As Exception
            ReDim etoy.Y(etoy.NbpixX - 1, etoy.NbpixY - 1)
        End Try

        'Importation du groupe phase
        Dim numplt As Integer
        ' Counts the phases accepted so far and gives the index of the next slot in les_phases.
        numplt = 0

        ' Phases are looked up as numbered groups 1, 2, 3 and so on; the loop stops at the first
        ' missing or incomplete group, or after 1000.
        For i = 1 To 1000

            ' For example, with i = 2 the probe dataset is prefix & "/EBSD/Header/Phases/2/Lattice
            ' Angles".
            Dim datasetpath As String = theproject & "/EBSD/Header/Phases/" & i.ToString & "/Lattice Angles"
            Dim phasepath As String = theproject & "/EBSD/Header/Phases/" & i.ToString
            ' Opening the Lattice Angles dataset serves as an existence test; a negative id means
            ' the group is absent, and the scan ends.
            Dim gid As Long = HDF.PInvoke.H5D.open(file_id, datasetpath)

            If gid >= 0 Then
                Try
                    ' A phase that has angles but whose Lattice Dimensions read throws also ends
                    ' the scan, and no entry is added for it.
                    H5Pinvoke_va_chercher_un_single_dans_un_tableau_en_colonne(file_id, phasepath & "/Lattice Dimensions", 0)
                Catch ex As Exception
                    Exit For
                End Try


                'activer la phase en cours

                numplt = numplt + 1
                ' Grows the array by one slot while keeping earlier phases; because the loop exits
                ' at the first gap, group i always lands at index i−1.
                ReDim Preserve etoy.les_phases(numplt - 1)
                etoy.les_phases(numplt - 1) = New Structure_Phase
                'realiser la relecture des infos phase
                etoy.les_phases(numplt - 1).latt_a = H5Pinvoke_va_chercher_un_single_dans_un_tableau_en_colonne(file_id, phasepath & "/Lattice Dimensions", 0)
                etoy.les_phases(numplt - 1).Latt_b = H5Pinvoke_va_chercher_un_single_dans_un_tableau_en_colonne(file_id, phasepath & "/Lattice Dimensions", 1)
                etoy.les_phases(numplt - 1).latt_c = H5Pinvoke_va_chercher_un_single_dans_un_tableau_en_colonne(file_id, phasepath & "/Lattice Dimensions", 2)
                ' Lattice angles are converted to degrees and rounded to whole degrees, so a
                ' stored 1.5708 becomes 90.
                etoy.les_phases(numplt - 1).latt_al = Math.Round(H5Pinvoke_va_chercher_un_single_dans_un_tableau_en_colonne(file_id, phasepath & "/Lattice Angles", 0) * 180 / Math.PI, 0)
                etoy.les_phases(numplt - 1).latt_be = Math.Round(H5Pinvoke_va_chercher_un_single_dans_un_tableau_en_colonne(file_id, phasepath & "/Lattice Angles", 1) * 180 / Math.PI, 0)
                etoy.les_phases(numplt - 1).latt_ga = Math.Round(H5Pinvoke_va_chercher_un_single_dans_un_tableau_en_colonne(file_id, phasepath & "/Lattice Angles", 2) * 180 / Math.PI, 0)
                ' The lattice and space group reads have no Try of their own, so a failure here
                ' aborts the import; the file is still closed in Finally.
                etoy.les_phases(numplt - 1).Spatial_Grp = H5Pinvoke_va_chercher_un_integer_spacegroup(file_id, phasepath & "/Space Group")

                ' A space group of 0 is replaced by one chosen from the crystal system that
                ' detectsym derives from the six lattice parameters.
                If etoy.les_phases(numplt - 1).Spatial_Grp = 0 Then
                    Dim crystal_system As String = detectsym(etoy.les_phases(numplt - 1).latt_a, etoy.les_phases(numplt - 1).Latt_b, etoy.les_phases(numplt - 1).latt_c, etoy.les_phases(numplt - 1).latt_al, etoy.les_phases(numplt - 1).latt_be, etoy.les_phases(numplt - 1).latt_ga)
                    etoy.les_phases(numplt - 1).Spatial_Grp = space_group_from_crystal_sym(crystal_system)
                End If
                ' The Laue group read is also unguarded, so a missing Laue Group dataset aborts
                ' the import.
                etoy.les_phases(numplt - 1).Laue_Grp = H5Pinvoke_va_chercher_un_integer(file_id, phasepath & "/Laue Group")
                Try
                    etoy.les_phases(numplt - 1).Nom = H5Pinvoke_va_chercher_un_string(file_id, phasepath & "/Phase Name")
                Catch ex As Exception
                    ' The default name uses the 1-based count, so an unnamed third phase becomes
                    ' "phase 3".
                    etoy.les_phases(numplt - 1).Nom = "phase " & numplt.ToString
                End Try

                Try
                    etoy.les_phases(numplt - 1).couleur = H5Pinvoke_va_chercher_une_couleur(file_id, phasepath & "/Color")
                Catch ex As Exception
                    ' A phase without a readable Color dataset is shown in DodgerBlue.
                    etoy.les_phases(numplt - 1).couleur = Color.DodgerBlue
                End Try

            Else
                Exit For
            End If

        Next

        ' Nbphase equals the number of phase entries added; when none were found it is 0 and
        ' les_phases is not resized here.
        etoy.Nbphase = numplt


        Dim label As String = ""
        Try
            label = H5Pinvoke_va_chercher_un_string(file_id, theproject & "/EBSD/Header/Specimen Label")
        Catch ex As Exception
            label = ""
        End Try

        Finally
        'terminer la lecture des infos /EBSD
        h5_function_viewer.H5_CloseAllObjects(file_id)
        End Try

    End Sub

End Class
