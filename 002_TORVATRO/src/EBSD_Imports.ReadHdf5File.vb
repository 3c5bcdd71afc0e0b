' Reads a Bruker HDF5 EBSD file and builds an EBSD object from one of its scans. The file is
' opened once to read the root Manufacturer and Version strings and to find which "/Scan n" groups
' exist, then closed. It is opened again for the scan being imported. For that scan the code fills
' the header fields, the phase list and the per-pixel maps, and closes the file before returning.
' The static background pattern goes into the shared LEBSD object and into two image files, not
' into the returned EBSD.
Imports NationalInstruments.DAQmx
Imports PureHDF
Imports Accord.Math

Partial Public Class EBSD_Imports
    Inherits Form

    ''' <summary>
    ''' Returns Nothing when the file is rejected as non-Bruker or when no scan is found. Otherwise
    ''' the Return inside the scan loop ends the function on its first pass, so the result holds
    ''' only the lowest-numbered valid scan. filedir and filesansext are not read in this body.
    ''' </summary>
    Public Function Read_HDF5_to_EBSD(filefull As String, filedir As String, filesansext As String) As EBSD

        ' Manufacturer and H5oina_version keep their empty initial values if the read throws, so a
        ' file without these datasets is not rejected by the check below.
        Dim Manufacturer As String = ""
        Dim H5oina_version As String = ""

        ' This handle is closed before the scans are imported and is reopened for each scan, so
        ' every later use of file_id must follow the reopen.
        Dim file_id As Long = HDF5Compat.H5FOpenUTF8(filefull, 1UL, 0)

        Try
            ' Any read failure is swallowed on purpose and leaves Manufacturer empty.
            Manufacturer = Public_Function_H5Pinvoke.H5Pinvoke_va_chercher_un_string(file_id, "/Manufacturer")
        Catch ex As Exception

        End Try

        Try
            H5oina_version = Public_Function_H5Pinvoke.H5Pinvoke_va_chercher_un_string(file_id, "/Version")
        Catch ex As Exception

        End Try

        ' Only a non-empty name that fails the case-sensitive prefix test is rejected. For
        ' example, "Bruker Nano" passes, "bruker" fails, and "" passes.
        If Not Manufacturer = "" AndAlso Not Manufacturer.StartsWith("Bruker", StringComparison.Ordinal) Then

            Dim prompt_routine As String = "Your file must be created by BRUKER Nano to be read by TORVATRO"
            Dim result As DialogResult

            Dim qyf As Boolean = False
            Dim yqf As Boolean = False

            ' This is the project's own MessageBox form, created through a constructor. Its result
            ' is kept only for the empty branches below.
            With New MessageBox(prompt_routine, qyf, yqf, "echec")
                result = .ShowDialog()
            End With

            ' The file is closed before the dialog result is examined. Every branch is empty, so
            ' the function falls through to its end and returns Nothing.
            h5_function_viewer.H5_CloseAllObjects(file_id)

            If result = DialogResult.Yes Then

            ElseIf result = DialogResult.No Then

            ElseIf result = DialogResult.Cancel Then

            End If

        Else
            '--------------fin verif format fichier----------------

            'On commence par les Scans EBSD contenus dans le fichier HDF5

            Dim nb_scans As Integer = 0
            ' Holds the real scan numbers found, in increasing order. It stays unallocated when no
            ' scan exists, and the import loop then never runs.
            Dim nb_scans_loop() As Integer
            Dim loop_ As Integer = 1
            Dim Scan_adress As String
            ' Probes "/Scan 1" through "/Scan 50" using the phi1 dataset. Gaps are allowed: if
            ' only scans 1 and 3 exist, nb_scans becomes 2 and nb_scans_loop becomes {1, 3}.
            Do While loop_ <= 50

                Scan_adress = "/Scan " & loop_.ToString & "/EBSD/Data/phi1"
                ' H5D.open returns a negative id when the path is missing. The test below treats
                ' only -1 as missing.
                Dim Data_scan_id As Long = HDF.PInvoke.H5D.open(file_id, Scan_adress, 0)

                If Data_scan_id <> -1 Then
                    Try
                        ' The value is discarded. The read only confirms that the scan header is
                        ' readable.
                        Dim magnification As Single = Public_Function_H5Pinvoke.H5Pinvoke_va_chercher_un_single(file_id, "/Scan " & loop_.ToString & "/EBSD/Header/Magnification")
                    Catch ex As Exception
                        ' An unreadable Magnification stops the whole probe, not just this scan,
                        ' so later scan numbers are never examined.
                        Exit Do
                    End Try


                    nb_scans = nb_scans + 1
                    ' Grows the array by one each time a scan is accepted, keeping earlier
                    ' entries.
                    ReDim Preserve nb_scans_loop(nb_scans - 1)
                    nb_scans_loop(nb_scans - 1) = loop_
                End If

                loop_ = loop_ + 1

            Loop

            'Verif que les fichiers ne sont pas en exploitation 
            h5_function_viewer.H5_CloseAllObjects(file_id)

            ' indice_reel indexes nb_scans_loop (0-based), while the label below shows it 1-based.
            Dim indice_reel As Integer = 0
            While indice_reel <= nb_scans - 1
                ' Starts progress reporting with the scan label. For example, the first scan found
                ' is labelled "Importing Scan 1" even if its group is "/Scan 3".
                Public_Functions.debut_PGB("Importing Scan " & (indice_reel + 1).ToString, 0, 0)
                ' folder_name uses the real scan number, not the loop index.
                Dim folder_name As String = "/Scan " + nb_scans_loop(indice_reel).ToString

                ' The file was closed after probing, so it must be reopened here before any
                ' dataset under folder_name is read.
                file_id = HDF5Compat.H5FOpenUTF8(filefull, 1UL, 0)
                Dim FSCAN_dataset As New EBSD
                FSCAN_dataset.manufacturer = Manufacturer
                FSCAN_dataset.H5oina_version = H5oina_version
                ' Project_File stores the group name, such as "Scan 3", rather than a path on
                ' disk.
                FSCAN_dataset.Project_File = "Scan " & nb_scans_loop(indice_reel).ToString


                ' Each header field has its own Try, so a missing dataset leaves only that field
                ' at its default and does not stop the import.
                Try
                    FSCAN_dataset.TiltAngle = hdf5_read_double_H5T_NATIVE_DOUBLE(file_id, folder_name & "/EBSD/Header/CameraTilt")
                Catch ex As Exception
                End Try
                Try
                    FSCAN_dataset.DetectorFullHeightMicrons = hdf5_read_integer_H5T_NATIVE_INT(file_id, folder_name & "/EBSD/Header/DetectorFullHeightMicrons")
                Catch ex As Exception
                End Try
                Try
                    FSCAN_dataset.DetectorFullWidthMicrons = hdf5_read_integer_H5T_NATIVE_INT(file_id, folder_name & "/EBSD/Header/DetectorFullWidthMicrons")
                Catch ex As Exception
                End Try
                Try
                    FSCAN_dataset.gridtype = Public_Function_H5Pinvoke.H5Pinvoke_va_chercher_un_string(file_id, folder_name & "/EBSD/Header/Grid Type")
                Catch ex As Exception
                End Try
                Try
                    FSCAN_dataset.Tension = hdf5_read_double_H5T_NATIVE_DOUBLE(file_id, folder_name & "/EBSD/Header/KV")
                Catch ex As Exception
                End Try
                Try
                    FSCAN_dataset.MADMax = hdf5_read_double_H5T_NATIVE_DOUBLE(file_id, folder_name & "/EBSD/Header/MADMax")
                Catch ex As Exception
                End Try
                Try
                    FSCAN_dataset.Magnification = hdf5_read_double_H5T_NATIVE_DOUBLE(file_id, folder_name & "/EBSD/Header/Magnification")
                Catch ex As Exception
                End Try
                Try
                    FSCAN_dataset.MapStepFactor = hdf5_read_double_H5T_NATIVE_DOUBLE(file_id, folder_name & "/EBSD/Header/MapStepFactor")
                Catch ex As Exception
                End Try
                Try
                    FSCAN_dataset.MaxRadonBandCount = hdf5_read_integer_H5T_NATIVE_INT(file_id, folder_name & "/EBSD/Header/MaxRadonBandCount")
                Catch ex As Exception
                End Try
                Try
                    FSCAN_dataset.MinIndexedBands = hdf5_read_integer_H5T_NATIVE_INT(file_id, folder_name & "/EBSD/Header/MinIndexedBands")
                Catch ex As Exception
                End Try
                Try
                    ' NbpixX (from NCOLS) and NbpixY (from NROWS) set the dimensions of every map
                    ' read later. If they stay 0, the maps become empty arrays.
                    FSCAN_dataset.NbpixX = hdf5_read_integer_H5T_NATIVE_INT(file_id, folder_name & "/EBSD/Header/NCOLS")
                Catch ex As Exception
                End Try
                Try
                    FSCAN_dataset.NbpixY = hdf5_read_integer_H5T_NATIVE_INT(file_id, folder_name & "/EBSD/Header/NROWS")
                Catch ex As Exception
                End Try
                Try
                    FSCAN_dataset.nbpix = hdf5_read_integer_H5T_NATIVE_INT(file_id, folder_name & "/EBSD/Header/NPoints")
                Catch ex As Exception
                End Try
                Try
                    FSCAN_dataset.OriginalFile = Public_Function_H5Pinvoke.H5Pinvoke_va_chercher_un_string(file_id, folder_name & "/EBSD/Header/OriginalFile")
                Catch ex As Exception
                End Try
                Try
                    FSCAN_dataset.PatternHeight = hdf5_read_integer_H5T_NATIVE_INT(file_id, folder_name & "/EBSD/Header/PatternHeight")
                Catch ex As Exception
                End Try
                Try
                    FSCAN_dataset.PatternWidth = hdf5_read_integer_H5T_NATIVE_INT(file_id, folder_name & "/EBSD/Header/PatternWidth")
                Catch ex As Exception
                End Try
                ' PatternHeight and PatternWidth are read a second time into the underscored
                ' fields, so both pairs hold the same values.
                Try
                    FSCAN_dataset.Pattern_Height = hdf5_read_integer_H5T_NATIVE_INT(file_id, folder_name & "/EBSD/Header/PatternHeight")
                Catch ex As Exception
                End Try
                Try
                    FSCAN_dataset.Pattern_Width = hdf5_read_integer_H5T_NATIVE_INT(file_id, folder_name & "/EBSD/Header/PatternWidth")
                Catch ex As Exception
                End Try
                Try
                    FSCAN_dataset.KIKU_pixoct = hdf5_read_integer_H5T_NATIVE_INT(file_id, folder_name & "/EBSD/Header/PixelByteCount")
                Catch ex As Exception
                End Try
                Try
                    FSCAN_dataset.Pattern_Pixel_size_X = hdf5_read_double_H5T_NATIVE_DOUBLE(file_id, folder_name & "/EBSD/Header/SEPixelSizeX")
                Catch ex As Exception
                End Try
                Try
                    FSCAN_dataset.Pattern_Pixel_size_Y = hdf5_read_double_H5T_NATIVE_DOUBLE(file_id, folder_name & "/EBSD/Header/SEPixelSizeY")
                Catch ex As Exception
                End Try
                Try
                    FSCAN_dataset.SpecimenTilt = hdf5_read_double_H5T_NATIVE_DOUBLE(file_id, folder_name & "/EBSD/Header/SampleTilt")
                Catch ex As Exception
                End Try
                Try
                    FSCAN_dataset.TopClip = hdf5_read_double_H5T_NATIVE_DOUBLE(file_id, folder_name & "/EBSD/Header/TopClip")
                Catch ex As Exception
                End Try
                Try
                    FSCAN_dataset.UnClippedPatternHeight = hdf5_read_integer_H5T_NATIVE_INT(file_id, folder_name & "/EBSD/Header/UnClippedPatternHeight")
                Catch ex As Exception
                End Try
                Try
                    FSCAN_dataset.WorkingDistance = hdf5_read_double_H5T_NATIVE_DOUBLE(file_id, folder_name & "/EBSD/Header/WD")
                Catch ex As Exception
                End Try
                Try
                    FSCAN_dataset.stepX = hdf5_read_double_H5T_NATIVE_DOUBLE(file_id, folder_name & "/EBSD/Header/XSTEP")
                Catch ex As Exception
                End Try
                Try
                    FSCAN_dataset.stepY = hdf5_read_double_H5T_NATIVE_DOUBLE(file_id, folder_name & "/EBSD/Header/YSTEP")
                Catch ex As Exception
                End Try
                Try
                    FSCAN_dataset.ZOffset = hdf5_read_double_H5T_NATIVE_DOUBLE(file_id, folder_name & "/EBSD/Header/ZOffset")
                Catch ex As Exception
                End Try

                '---------initialisation des bandes de couleurs
                Dim une_colorbar_ = Public_Functions.Get_Colorbars_Structure(300, 100, "BLACKANDWHITE", Colorbars.CB_colorbar_reverse.Checked, Colorbars.btn_color1.BackColor, Colorbars.btn_color2.BackColor, Colorbars.btn_monochrome.BackColor, "linear")
                ' Builds the black-and-white colour scale used to render the background image. The
                ' reverse flag and custom colours come from the Colorbars form's controls.
                Dim colorbar_des_cartes_ODF = colorbar_ODF
                ' Calling Get_Colorbars_Structure again with the fields of une_colorbar_ yields
                ' its colour table, and the next line yields the matching intervals, for
                ' Map_colorbar.
                Dim une_colorbar = Public_Functions.Get_Colorbars_Structure(300, 100, une_colorbar_.name, une_colorbar_.Reverse, une_colorbar_.custom_color1, une_colorbar_.custom_color2, une_colorbar_.mono_color, une_colorbar_.progression_type).couleurs
                Dim les_intervals = Public_Functions.Get_Colorbars_Structure(300, 100, une_colorbar_.name, une_colorbar_.Reverse, une_colorbar_.custom_color1, une_colorbar_.custom_color2, une_colorbar_.mono_color, une_colorbar_.progression_type).intervals

                Dim nb_phase As Integer = 0
                Dim loop_phase As Integer = 1
                Dim Phase_adress As String
                Dim Latt_constant_adress As String

                Try
                    ' Allocates LEBSD.StaticBackground_UPROC in the shared LEBSD object with the
                    ' header's pattern size. If PatternWidth is still 0, the upper bound is -1 and
                    ' the array is empty.
                    LEBSD.StaticBackground_UPROC = New UInt16(FSCAN_dataset.PatternWidth - 1, FSCAN_dataset.PatternHeight - 1) {}


                    Dim slice As Integer = 0
                    ' Reads slice 0 of the StaticBackground dataset as a 2-D Single array. Any
                    ' failure from here through the saves is caught, skipping only the background
                    ' step.
                    Dim tableau As Single(,) = LireSliceHyperslab(file_id, folder_name & "/EBSD/Header/StaticBackground", slice)
                    ' The minimum and maximum of the whole slice bound the colour mapping, so the
                    ' darkest pixel maps to one end of the scale and the brightest to the other.
                    Dim minima As Single = Accord.Math.Matrix.Min(tableau)
                    Dim maxima As Single = Accord.Math.Matrix.Max(tableau)
                    Dim lacouleur(tableau.GetLength(1) - 1, tableau.GetLength(0) - 1) As Color


                    ' Resizes to the transposed shape of tableau. VB's ReDim Preserve can change
                    ' only the last dimension, so it throws if the first dimension differs from
                    ' PatternWidth - 1, and the catch then ends the background step.
                    ReDim Preserve LEBSD.StaticBackground_UPROC(tableau.GetLength(1) - 1, tableau.GetLength(0) - 1)

                    For i = 0 To tableau.GetLength(0) - 1
                        For j = 0 To tableau.GetLength(1) - 1
                            ' Indices are swapped on store: tableau(i, j) lands at (j, i). A 2×3
                            ' tableau therefore gives a 3×2 colour and background array.
                            lacouleur(j, i) = Public_Functions.Map_colorbar(minima, maxima, tableau(i, j), une_colorbar, les_intervals, une_colorbar_.progression_type)
                            ' Adds onto the zero-initialised array, which is the same as
                            ' assigning. The implicit Single-to-UInt16 conversion throws outside
                            ' 0..65535, which abandons the background.
                            LEBSD.StaticBackground_UPROC(j, i) += tableau(i, j)
                        Next
                    Next
                    ' Turns the colour grid into an image. The same image is written as both TIFF
                    ' and BMP.
                    Dim image_To_save = Video_Maker.Image_from_tableau2D_single(lacouleur, 1)

                    ' Fixed file names in DirName_TORVATRO, so each import overwrites the background
                    ' images of the previous one.
                    image_To_save.Save(DirName_TORVATRO & "\" & "StaticBackground.tiff", System.Drawing.Imaging.ImageFormat.Tiff)
                    image_To_save.Save(DirName_TORVATRO & "\" & "StaticBackground.bmp", System.Drawing.Imaging.ImageFormat.Bmp)

                Catch ex As Exception

                End Try


                Try
                ' Phases are probed as "/Phases/1", "/Phases/2", and so on, up to 1000. The first
                ' missing LatticeConstants dataset or unreadable first constant ends the list.
                While loop_phase <= 1000

                    Phase_adress = folder_name & "/EBSD/Header/Phases/" & (loop_phase).ToString
                    Latt_constant_adress = Phase_adress & "/LatticeConstants"
                    Dim Data_phase_id As Long = HDF.PInvoke.H5D.open(file_id, Latt_constant_adress, 0)
                    ' Here any non-negative id counts as present, unlike the scan probe, which
                    ' tests only for -1.
                    If Data_phase_id >= 0 Then
                        Try
                            ' The value is discarded. The read only confirms that the first
                            ' lattice constant is readable before a phase entry is created.
                            Dim test As Single = Public_Function_H5Pinvoke.H5Pinvoke_va_chercher_un_single_dans_un_tableau_en_colonne(file_id, Phase_adress & "/LatticeConstants", 0)
                        Catch ex As Exception
                            Exit While
                        End Try

                        nb_phase = nb_phase + 1

                        'On stock les infos correspondant à la phase courante
                        ReDim Preserve FSCAN_dataset.les_phases(nb_phase - 1)
                        FSCAN_dataset.les_phases(nb_phase - 1) = New Structure_Phase
                        Try
                            ' If Formula fails, a placeholder name such as "phase 2" is set. The
                            ' Name read below overwrites it when that read succeeds.
                            FSCAN_dataset.les_phases(nb_phase - 1).formule = Public_Function_H5Pinvoke.H5Pinvoke_va_chercher_un_string(file_id, Phase_adress & "/Formula")
                        Catch ex As Exception
                            FSCAN_dataset.les_phases(nb_phase - 1).Nom = "phase " + nb_phase.ToString
                        End Try
                        ' Unlike Formula and Name, the IT, lattice constant and SpaceGroup reads
                        ' have no local Try. A failure propagates to the outer catch, which closes
                        ' the file and rethrows, aborting the whole import.
                        FSCAN_dataset.les_phases(nb_phase - 1).Spatial_Grp = hdf5_read_integer_H5T_NATIVE_INT(file_id, Phase_adress & "/IT")
                        FSCAN_dataset.les_phases(nb_phase - 1).latt_a = Public_Function_H5Pinvoke.H5Pinvoke_va_chercher_un_single_dans_un_tableau_en_colonne(file_id, Phase_adress & "/LatticeConstants", 0)
                        FSCAN_dataset.les_phases(nb_phase - 1).Latt_b = Public_Function_H5Pinvoke.H5Pinvoke_va_chercher_un_single_dans_un_tableau_en_colonne(file_id, Phase_adress & "/LatticeConstants", 1)
                        FSCAN_dataset.les_phases(nb_phase - 1).latt_c = Public_Function_H5Pinvoke.H5Pinvoke_va_chercher_un_single_dans_un_tableau_en_colonne(file_id, Phase_adress & "/LatticeConstants", 2)
                        ' Angles are rounded to whole degrees with round-half-to-even. For
                        ' example, 89.98 becomes 90 and 90.5 becomes 90.
                        FSCAN_dataset.les_phases(nb_phase - 1).latt_al = System.Math.Round(Public_Function_H5Pinvoke.H5Pinvoke_va_chercher_un_single_dans_un_tableau_en_colonne(file_id, Phase_adress & "/LatticeConstants", 3), 0)
                        FSCAN_dataset.les_phases(nb_phase - 1).latt_be = System.Math.Round(Public_Function_H5Pinvoke.H5Pinvoke_va_chercher_un_single_dans_un_tableau_en_colonne(file_id, Phase_adress & "/LatticeConstants", 4), 0)
                        FSCAN_dataset.les_phases(nb_phase - 1).latt_ga = System.Math.Round(Public_Function_H5Pinvoke.H5Pinvoke_va_chercher_un_single_dans_un_tableau_en_colonne(file_id, Phase_adress & "/LatticeConstants", 5), 0)
                        Try
                            FSCAN_dataset.les_phases(nb_phase - 1).Nom = Public_Function_H5Pinvoke.H5Pinvoke_va_chercher_un_string(file_id, Phase_adress & "/Name")
                        Catch ex As Exception
                            FSCAN_dataset.les_phases(nb_phase - 1).Nom = "phase " + nb_phase.ToString
                        End Try
                        FSCAN_dataset.les_phases(nb_phase - 1).laue_group_symbol = Public_Function_H5Pinvoke.H5Pinvoke_va_chercher_un_string(file_id, Phase_adress & "/SpaceGroup")

                    Else
                        Exit While
                    End If

                    loop_phase = loop_phase + 1
                End While
                Catch ex As Exception
                    ' Closes the file before the exception leaves the function, so a phase failure
                    ' does not leave it open.
                    h5_function_viewer.H5_CloseAllObjects(file_id)
                    Throw
                End Try
                ' Nbphase equals the number of entries in les_phases and is 0 if the first phase
                ' is absent.
                FSCAN_dataset.Nbphase = nb_phase

                Try
                    ' Each map is read into an NbpixX × NbpixY array. On failure, a zero-filled
                    ' array of that size is created instead, so later per-pixel loops can still
                    ' index it.
                    FSCAN_dataset.DD = hdf5_read_double1D_H5T_NATIVE_SINGLE_2Darray(file_id, folder_name & "/EBSD/Data/DD", FSCAN_dataset.NbpixX, FSCAN_dataset.NbpixY)
                Catch ex As Exception
                    ReDim FSCAN_dataset.DD(FSCAN_dataset.NbpixX - 1, FSCAN_dataset.NbpixY - 1)
                End Try
                Try
                    FSCAN_dataset.MAD = hdf5_read_double1D_H5T_NATIVE_SINGLE_2Darray(file_id, folder_name & "/EBSD/Data/MAD", FSCAN_dataset.NbpixX, FSCAN_dataset.NbpixY)
                Catch ex As Exception
                    ' MAD is the only map left as Nothing on failure instead of being zero-filled,
                    ' so code using MAD must check for Nothing.
                    Erase FSCAN_dataset.MAD
                End Try
                Try
                    FSCAN_dataset.BAND = hdf5_read_integer1D_H5T_NATIVE_SINGLE_2Darray(file_id, folder_name & "/EBSD/Data/NIndexedBands", FSCAN_dataset.NbpixX, FSCAN_dataset.NbpixY)
                Catch ex As Exception
                    ReDim FSCAN_dataset.BAND(FSCAN_dataset.NbpixX - 1, FSCAN_dataset.NbpixY - 1)
                End Try
                Try
                    FSCAN_dataset.PCX = hdf5_read_double1D_H5T_NATIVE_SINGLE_2Darray(file_id, folder_name & "/EBSD/Data/PCX", FSCAN_dataset.NbpixX, FSCAN_dataset.NbpixY)
                Catch ex As Exception
                    ReDim FSCAN_dataset.PCX(FSCAN_dataset.NbpixX - 1, FSCAN_dataset.NbpixY - 1)
                End Try
                Try
                    FSCAN_dataset.PCY = hdf5_read_double1D_H5T_NATIVE_SINGLE_2Darray(file_id, folder_name & "/EBSD/Data/PCY", FSCAN_dataset.NbpixX, FSCAN_dataset.NbpixY)
                Catch ex As Exception
                    ReDim FSCAN_dataset.PCY(FSCAN_dataset.NbpixX - 1, FSCAN_dataset.NbpixY - 1)
                End Try
                Try
                    ' The PHI dataset becomes Phi0. Together with phi1 and phi2, these are the
                    ' three Euler angles in degrees, converted below.
                    FSCAN_dataset.Phi0 = hdf5_read_double1D_H5T_NATIVE_SINGLE_2Darray(file_id, folder_name & "/EBSD/Data/PHI", FSCAN_dataset.NbpixX, FSCAN_dataset.NbpixY)
                Catch ex As Exception
                    ReDim FSCAN_dataset.Phi0(FSCAN_dataset.NbpixX - 1, FSCAN_dataset.NbpixY - 1)
                End Try
                Try
                    FSCAN_dataset.Phi1 = hdf5_read_double1D_H5T_NATIVE_SINGLE_2Darray(file_id, folder_name & "/EBSD/Data/phi1", FSCAN_dataset.NbpixX, FSCAN_dataset.NbpixY)
                Catch ex As Exception
                    ReDim FSCAN_dataset.Phi1(FSCAN_dataset.NbpixX - 1, FSCAN_dataset.NbpixY - 1)
                End Try
                Try
                    FSCAN_dataset.Phi2 = hdf5_read_double1D_H5T_NATIVE_SINGLE_2Darray(file_id, folder_name & "/EBSD/Data/phi2", FSCAN_dataset.NbpixX, FSCAN_dataset.NbpixY)
                Catch ex As Exception
                    ReDim FSCAN_dataset.Phi2(FSCAN_dataset.NbpixX - 1, FSCAN_dataset.NbpixY - 1)
                End Try

                'Passage des angles en rad 
                For i = 0 To FSCAN_dataset.NbpixX - 1
                    ' Converts every pixel from degrees to radians in place. For example, 180
                    ' becomes about 3.14159 and 90 becomes about 1.5708. Zero-filled fallback maps
                    ' stay 0.
                    For j = 0 To FSCAN_dataset.NbpixY - 1
                        FSCAN_dataset.Phi1(i, j) = FSCAN_dataset.Phi1(i, j) * Math.PI / 180.0
                        FSCAN_dataset.Phi0(i, j) = FSCAN_dataset.Phi0(i, j) * Math.PI / 180.0
                        FSCAN_dataset.Phi2(i, j) = FSCAN_dataset.Phi2(i, j) * Math.PI / 180.0
                    Next
                Next

                Try
                    ' Phase is read as per-pixel integers and falls back to all zeros.
                    FSCAN_dataset.Phase = hdf5_read_integer1D_H5T_NATIVE_SINGLE_2Darray(file_id, folder_name & "/EBSD/Data/Phase", FSCAN_dataset.NbpixX, FSCAN_dataset.NbpixY)
                Catch ex As Exception
                    ReDim FSCAN_dataset.Phase(FSCAN_dataset.NbpixX - 1, FSCAN_dataset.NbpixY - 1)
                End Try

                Try
                    ' The RadonQuality dataset is stored in BC.
                    FSCAN_dataset.BC = hdf5_read_double1D_H5T_NATIVE_SINGLE_2Darray(file_id, folder_name & "/EBSD/Data/RadonQuality", FSCAN_dataset.NbpixX, FSCAN_dataset.NbpixY)
                Catch ex As Exception
                    ReDim FSCAN_dataset.BC(FSCAN_dataset.NbpixX - 1, FSCAN_dataset.NbpixY - 1)
                End Try

                Try
                    ' The "X SAMPLE" and "Y SAMPLE" datasets become the per-pixel X and Y
                    ' coordinate maps, both zero-filled on failure.
                    FSCAN_dataset.X = hdf5_read_double1D_H5T_NATIVE_SINGLE_2Darray(file_id, folder_name & "/EBSD/Data/X SAMPLE", FSCAN_dataset.NbpixX, FSCAN_dataset.NbpixY)
                Catch ex As Exception
                    ReDim FSCAN_dataset.X(FSCAN_dataset.NbpixX - 1, FSCAN_dataset.NbpixY - 1)
                End Try
                Try
                    FSCAN_dataset.Y = hdf5_read_double1D_H5T_NATIVE_SINGLE_2Darray(file_id, folder_name & "/EBSD/Data/Y SAMPLE", FSCAN_dataset.NbpixX, FSCAN_dataset.NbpixY)
                Catch ex As Exception
                    ReDim FSCAN_dataset.Y(FSCAN_dataset.NbpixX - 1, FSCAN_dataset.NbpixY - 1)
                End Try


                'Verif que les fichiers ne sont pas en exploitation 
                h5_function_viewer.H5_CloseAllObjects(file_id)

                'On rempli le tableau des phases qui sont faisables
                Dim idx_liste(FSCAN_dataset.NbpixX - 1, FSCAN_dataset.NbpixY - 1) As Integer
                ' idx_liste is an NbpixX × NbpixY grid set to 1 for every pixel, and it is not
                ' stored on FSCAN_dataset.
                For i = 0 To FSCAN_dataset.NbpixX - 1
                    For j = 0 To FSCAN_dataset.NbpixY - 1
                        idx_liste(i, j) = 1
                    Next
                Next

                ' The file was closed just above, so the returned object holds only in-memory
                ' data.
                Return FSCAN_dataset

            End While


        End If

    End Function

End Class
