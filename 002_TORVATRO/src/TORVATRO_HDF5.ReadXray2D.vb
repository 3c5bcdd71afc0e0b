' Loads one named top-level group of an HDF5 file into a new X_2D object, walking fixed subgroups
' in turn: header, X-ray parameters, phases, 2D detector, pattern corrections, integration, pole
' figure parameters, the per-pattern entries and plot parameters. Every value is fetched through a
' typed read helper using a full path built from the group name, a subgroup and a dataset name,
' and all helpers share the one file handle opened at the start. Counts read early (phase count,
' pattern count, smoothing kernel size, pole figure count) drive later loops and branches, so the
' header must be read before them. The file handle is closed in a Finally block whether reading
' ends normally or by an exception.
Imports System.IO

Partial Module TORVATRO_HDF5

    ''' <summary>
    ''' Returns the filled X_2D; nomdudataset names the top-level group, so every path starts with
    ''' "/" &amp; nomdudataset &amp; "/". Reads wrapped in an empty Catch keep a preset default when
    ''' the dataset cannot be read, while unwrapped reads let any exception leave the function.
    ''' </summary>
    Public Function read_torvatro_hdf5_X_2D(ByVal filename As String, ByVal nomdudataset As String) As X_2D
        ' Open an existing H5 file.
        Dim file_id As Int64
        ' Open the file and the groups.

        file_id = HDF5Compat.H5FOpenUTF8(filename, 0UL, 0L)
        ' The Try begins right after the open, so the Finally closes the file even if the first
        ' read throws; an exception from the open call itself comes before the Try and skips the
        ' close.
        Try

        Dim tout_lire As Boolean

        ' tout_lire is set to True and not changed anywhere in this function, so every If
        ' tout_lire block below runs, in the order written.
        tout_lire = True

        ' Paths are root_dataset, then a subgroup ending in "/", then an optional nested group,
        ' then a dataset name; for nomdudataset "S1" the scan type is read from
        ' "/S1/HEADER/type_scan".
        Dim root_dataset As String = "/" & nomdudataset & "/"
        Dim root_group As String = ""
        Dim root_attr As String = ""
        Dim full_path As String = root_dataset & root_group & root_attr

        ' read header


        Dim xe As New X_2D

        ' Called with the same handle before any field of xe is filled; any result it returns is
        ' discarded.
        read_enetete_dans_H5atex(file_id)

        If tout_lire Then
            root_group = "HEADER/"
            root_attr = ""
            full_path = root_dataset & root_group & root_attr

            ' Nb_Phases and NB_Cliches, read in this block, set the loop bounds for the phase list
            ' and the pattern list further down, so this block must run before those loops.
            xe.type_scan = hdf5_read_integer_H5T_NATIVE_INT(file_id, full_path & "type_scan")
            xe.type_gonio = hdf5_read_integer_H5T_NATIVE_INT(file_id, full_path & "type_gonio")
            xe.type_optics = hdf5_read_integer_H5T_NATIVE_INT(file_id, full_path & "type_optics")
            xe.type_detector = hdf5_read_integer_H5T_NATIVE_INT(file_id, full_path & "type_detector")

            xe.Commentaire_1 = hdf5_read_string_H5T_STRING(file_id, full_path & "Commentaire_1")
            xe.Commentaire_2 = hdf5_read_string_H5T_STRING(file_id, full_path & "Commentaire_2")

            xe.Origine_Data = hdf5_read_string_H5T_STRING(file_id, full_path & "Data Origine")


            xe.Dirname = hdf5_read_string_H5T_STRING(file_id, full_path & "Dirname")
            xe.FileName_Sans_Ext = hdf5_read_string_H5T_STRING(file_id, full_path & "FileName_Sans_Ext")
            xe.FileName_Ext = hdf5_read_string_H5T_STRING(file_id, full_path & "FileName_Ext")

            xe.Complement_Khi = hdf5_read_boolean_H5T_NATIVE_HBOOL(file_id, full_path & "Complement_Khi")
            xe.Flag_Traite_Tout = hdf5_read_boolean_H5T_NATIVE_HBOOL(file_id, full_path & "Flag_Traite_Tout")

            xe.Extended_MES = hdf5_read_boolean_H5T_NATIVE_HBOOL(file_id, full_path & "Extended_MES")
            xe.Flag_Somme = hdf5_read_boolean_H5T_NATIVE_HBOOL(file_id, full_path & "Flag_Somme")

            xe.Nb_Phases = hdf5_read_integer_H5T_NATIVE_INT(file_id, full_path & "Nb_Phases")
            xe.Phase_Courante = hdf5_read_integer_H5T_NATIVE_INT(file_id, full_path & "Phase_Courante")
            xe.NB_Cliches = hdf5_read_integer_H5T_NATIVE_INT(file_id, full_path & "NB_Cliches")


        End If

        If tout_lire Then
            root_group = "XRAY PARAMETRES/"
            root_attr = ""
            full_path = root_dataset & root_group & root_attr

            xe.Xray_GC = hdf5_read_integer_H5T_NATIVE_INT(file_id, full_path & "Xray_GC")
            xe.Xray_GV = hdf5_read_integer_H5T_NATIVE_INT(file_id, full_path & "Xray_GV")
            xe.Lambda = hdf5_read_single_H5T_NATIVE_FLOAT(file_id, full_path & "Lambda")

        End If


        If tout_lire Then

            ' The list is emptied before filling so it ends with exactly one entry per phase in
            ' file order; a Nb_Phases of zero or less leaves it empty.
            xe.Les_Phases.Clear()
            Dim nn As Integer

            For nn = 0 To xe.Nb_Phases - 1

                ' Phase numbers passed to the helper are 1-based: loop index 0 reads phase 1, so
                ' with Nb_Phases = 3 the helper is asked for phases 1, 2 and 3 under root_dataset.
                xe.Les_Phases.Add(read_une_phase_dans_H5atex(file_id, root_dataset, nn + 1))

            Next
        End If

        ' lecture du  détecteur

        If tout_lire Then
            root_group = "2D DETECTOR/"
            root_attr = ""
            full_path = root_dataset & root_group & root_attr

            xe.le_Detecteur.header_1 = hdf5_read_string_H5T_STRING(file_id, full_path & "Detector name1")
            xe.le_Detecteur.header_2 = hdf5_read_string_H5T_STRING(file_id, full_path & "Detector name2")

            xe.le_Detecteur.Rotate_CCD = hdf5_read_integer_H5T_NATIVE_INT(file_id, full_path & "Rotate_CCD")
            xe.le_Detecteur.Flip_LR_CCD = hdf5_read_integer_H5T_NATIVE_INT(file_id, full_path & "Flip_LR_CCD")
            xe.le_Detecteur.Flip_UD_CCD = hdf5_read_integer_H5T_NATIVE_INT(file_id, full_path & "Flip_UD_CCD")

            xe.le_Detecteur.binning_X_CCD = hdf5_read_integer_H5T_NATIVE_INT(file_id, full_path & "binning_X_CCD")
            xe.le_Detecteur.binning_Y_CCD = hdf5_read_integer_H5T_NATIVE_INT(file_id, full_path & "binning_Y_CCD")
            xe.le_Detecteur.NbpixX_CCD = hdf5_read_integer_H5T_NATIVE_INT(file_id, full_path & "NbpixX_CCD")
            xe.le_Detecteur.NbpixY_CCD = hdf5_read_integer_H5T_NATIVE_INT(file_id, full_path & "NbpixY_CCD")

            xe.le_Detecteur.NbpixX_bin = hdf5_read_integer_H5T_NATIVE_INT(file_id, full_path & "NbpixX_bin")
            xe.le_Detecteur.NbpixY_bin = hdf5_read_integer_H5T_NATIVE_INT(file_id, full_path & "NbpixY_bin")
            xe.le_Detecteur.Nb_Bit_Pixel = hdf5_read_integer_H5T_NATIVE_INT(file_id, full_path & "Nb_Bit_Pixel")

            xe.le_Detecteur.pixel_size_X_mm = hdf5_read_single_H5T_NATIVE_FLOAT(file_id, full_path & "pixel_size_X_mm")
            xe.le_Detecteur.pixel_size_Y_mm = hdf5_read_single_H5T_NATIVE_FLOAT(file_id, full_path & "pixel_size_Y_mm")
            xe.le_Detecteur.Pixel_Size_X_mm_bin = hdf5_read_single_H5T_NATIVE_FLOAT(file_id, full_path & "Pixel_Size_X_mm_bin")
            xe.le_Detecteur.Pixel_Size_Y_mm_bin = hdf5_read_single_H5T_NATIVE_FLOAT(file_id, full_path & "Pixel_Size_Y_mm_bin")
            xe.le_Detecteur.Sample_Distance_px = hdf5_read_single_H5T_NATIVE_FLOAT(file_id, full_path & "Sample_Distance_px")
            xe.le_Detecteur.Sample_Distance_px_bin = hdf5_read_single_H5T_NATIVE_FLOAT(file_id, full_path & "Sample_Distance_px_bin")
            xe.le_Detecteur.Sample_Distance_mm = hdf5_read_single_H5T_NATIVE_FLOAT(file_id, full_path & "Sample_Distance_mm")
            xe.le_Detecteur.X_centre_CCD = hdf5_read_single_H5T_NATIVE_FLOAT(file_id, full_path & "X_centre_CCD")
            xe.le_Detecteur.Y_centre_CCD = hdf5_read_single_H5T_NATIVE_FLOAT(file_id, full_path & "Y_centre_CCD")
            xe.le_Detecteur.X_centre_mm = hdf5_read_single_H5T_NATIVE_FLOAT(file_id, full_path & "X_centre_mm")
            xe.le_Detecteur.Y_centre_mm = hdf5_read_single_H5T_NATIVE_FLOAT(file_id, full_path & "Y_centre_mm")
            xe.le_Detecteur.X_centre_mm_bin = hdf5_read_single_H5T_NATIVE_FLOAT(file_id, full_path & "X_centre_mm_bin")
            xe.le_Detecteur.Y_centre_mm_bin = hdf5_read_single_H5T_NATIVE_FLOAT(file_id, full_path & "Y_centre_mm_bin")

            xe.le_Detecteur.rot1_deg = hdf5_read_single_H5T_NATIVE_FLOAT(file_id, full_path & "rot1_deg")
            xe.le_Detecteur.rot2_deg = hdf5_read_single_H5T_NATIVE_FLOAT(file_id, full_path & "rot2_deg")
            xe.le_Detecteur.rot3_deg = hdf5_read_single_H5T_NATIVE_FLOAT(file_id, full_path & "rot3_deg")

            xe.le_Detecteur.Temperature_CCD = hdf5_read_single_H5T_NATIVE_FLOAT(file_id, full_path & "Temperature_CCD")

            ' A zero-filled buffer sized from the binned pixel counts read just above is set first
            ' and remains the value if the dataset read throws; with 512 by 512 binned pixels it
            ' holds 262144 values, and a zero count gives an empty array. A successful read
            ' replaces it with whatever length the file holds.
            xe.le_Detecteur.Flood_Fill_Values = New Single(xe.le_Detecteur.NbpixX_bin * xe.le_Detecteur.NbpixY_bin - 1) {}
            Try
                xe.le_Detecteur.Flood_Fill_Values = hdf5_read_single_H5T_NATIVE_FLOAT_1Darray(file_id, full_path & "Flood_Fill_Values")
            Catch ex As Exception

            End Try


        End If

        ' read pattern corrections
        If tout_lire Then
            root_group = "PATTERN CORRECTIONS/"
            root_attr = ""
            full_path = root_dataset & root_group & root_attr

            xe.Corrections.Back_Ground_mode = hdf5_read_integer_H5T_NATIVE_INT(file_id, full_path & "Back_Ground_mode")
            xe.Corrections.Flood_Fill_mode = hdf5_read_integer_H5T_NATIVE_INT(file_id, full_path & "Flood_Fill_mode")
            xe.Corrections.Smoothing_mode = hdf5_read_integer_H5T_NATIVE_INT(file_id, full_path & "Smoothing_mode")
            xe.Corrections.Piedestal_mode = hdf5_read_integer_H5T_NATIVE_INT(file_id, full_path & "Piedestal_mode")
            xe.Corrections.OutLayers_mode = hdf5_read_integer_H5T_NATIVE_INT(file_id, full_path & "OutLayers_mode")
            xe.Corrections.OutLayers_Value = hdf5_read_integer_H5T_NATIVE_INT(file_id, full_path & "OutLayers_Value")
            xe.Corrections.OutLayers_Threshold = hdf5_read_single_H5T_NATIVE_FLOAT(file_id, full_path & "OutLayers_Threshold")
            xe.Corrections.Piedestal_Value = hdf5_read_single_H5T_NATIVE_FLOAT(file_id, full_path & "Piedestal_Value")
            xe.Corrections.Back_Ground_Threshold = hdf5_read_single_H5T_NATIVE_FLOAT(file_id, full_path & "Back_Ground_Threshold")
            xe.Corrections.Roll_Ball_Size = hdf5_read_single_H5T_NATIVE_FLOAT(file_id, full_path & "Roll_Ball_Size")
            xe.Corrections.Roll_Ball_Binning = hdf5_read_integer_H5T_NATIVE_INT(file_id, full_path & "Roll_Ball_Binning")
            xe.Corrections.Smoothing_Kernel_Size = hdf5_read_integer_H5T_NATIVE_INT(file_id, full_path & "Smoothing_Kernel_Size")


            ' Only kernel sizes 3 and 5 load a filter: Filtre_PB_3 gets a 9-element zero default
            ' (3 by 3) and Filtre_PB_5 a 25-element one (5 by 5), each kept when its dataset
            ' cannot be read. Any other size leaves both filter fields as the new object had them.
            If xe.Corrections.Smoothing_Kernel_Size = 3 Then
                xe.Corrections.Filtre_PB_3 = New Single(8) {}
                Try
                    xe.Corrections.Filtre_PB_3 = hdf5_read_single_H5T_NATIVE_FLOAT_1Darray(file_id, full_path & "Filtre_PB_3")
                Catch ex As Exception

                End Try
            End If

            If xe.Corrections.Smoothing_Kernel_Size = 5 Then
                xe.Corrections.Filtre_PB_5 = New Single(24) {}
                Try
                    xe.Corrections.Filtre_PB_5 = hdf5_read_single_H5T_NATIVE_FLOAT_1Darray(file_id, full_path & "Filtre_PB_5")
                Catch ex As Exception

                End Try
            End If
        End If


        ' end read pattern correction
        ' read integration
        If tout_lire Then
            root_group = "PATTERN INTEGRATION/"
            root_attr = ""
            full_path = root_dataset & root_group & root_attr

            xe.Les_Parametres.Integration_Method = hdf5_read_integer_H5T_NATIVE_INT(file_id, full_path & "Integration_Method")
            xe.Les_Parametres.Nb_Gamma = hdf5_read_integer_H5T_NATIVE_INT(file_id, full_path & "Nb_Gamma")
            xe.Les_Parametres.Gamma_Step = hdf5_read_single_H5T_NATIVE_FLOAT(file_id, full_path & "Gamma_Step")
            xe.Les_Parametres.Gamma_Inf = hdf5_read_single_H5T_NATIVE_FLOAT(file_id, full_path & "Gamma_Inf")
            xe.Les_Parametres.Gamma_Sup = hdf5_read_single_H5T_NATIVE_FLOAT(file_id, full_path & "Gamma_Sup")
            xe.Les_Parametres.Nb_Dtheta = hdf5_read_integer_H5T_NATIVE_INT(file_id, full_path & "Nb_Dtheta")
            xe.Les_Parametres.Dtheta_Step = hdf5_read_single_H5T_NATIVE_FLOAT(file_id, full_path & "Dtheta_Step")
            xe.Les_Parametres.Dtheta_Inf = hdf5_read_single_H5T_NATIVE_FLOAT(file_id, full_path & "Dtheta_Inf")
            xe.Les_Parametres.Dtheta_Sup = hdf5_read_single_H5T_NATIVE_FLOAT(file_id, full_path & "Dtheta_Sup")
            xe.Les_Parametres.Binning = hdf5_read_integer_H5T_NATIVE_INT(file_id, full_path & "Binning")
            xe.Les_Parametres.Masque_bord = hdf5_read_integer_H5T_NATIVE_INT(file_id, full_path & "Masque_bord")
            xe.Les_Parametres.Masque_bord_rayon = hdf5_read_integer_H5T_NATIVE_INT(file_id, full_path & "Masque_bord_rayon")
            xe.Les_Parametres.Masque_bord_X_C = hdf5_read_single_H5T_NATIVE_FLOAT(file_id, full_path & "Masque_bord_X_C")
            xe.Les_Parametres.Masque_bord_Y_C = hdf5_read_single_H5T_NATIVE_FLOAT(file_id, full_path & "Masque_bord_Y_C")
            xe.Les_Parametres.Output_Format = hdf5_read_integer_H5T_NATIVE_INT(file_id, full_path & "Output_Format")
        End If

        ' read pole figures parameters
        If tout_lire Then

            root_group = "POLE FIGURES PARAM/"
            root_attr = ""
            full_path = root_dataset & root_group & root_attr

            ' FDP_Nb sets how many POLE FIGURE_n subgroups the loop below visits.
            xe.Les_Parametres.FDP_Nb = hdf5_read_integer_H5T_NATIVE_INT(file_id, full_path & "FDP_Nb")

            ' Per-figure arrays are reallocated with 10 zeroed slots each (indices 0 to 9), so a
            ' figure whose dataset read fails keeps 0 in that slot; coeffs is reset to Nothing so
            ' the loop sizes it from the first coefficient list it finds.
            xe.Les_Parametres.FDP_thetai = New Single(9) {}
            xe.Les_Parametres.FDP_thetaf = New Single(9) {}
            xe.Les_Parametres.FDP_Gamma_inf = New Single(9) {}
            xe.Les_Parametres.FDP_Gamma_sup = New Single(9) {}
            xe.Les_Parametres.FDP_picPhase = New Integer(9) {}
            xe.Les_Parametres.FDP_index_phase = New Integer(9) {}
            xe.Les_Parametres.picintens = New Single(9) {}
            xe.Les_Parametres.FWHM = New Single(9) {}
            xe.Les_Parametres.borne_inf_bdf = New Single(9) {}
            xe.Les_Parametres.borne_sup_bdf = New Single(9) {}
            xe.Les_Parametres.pichauteur = New Single(9) {}
            xe.Les_Parametres.compteurpoints = New Integer(9) {}
            xe.Les_Parametres.coeffs = Nothing

            Dim myn As Integer

            For myn = 0 To xe.Les_Parametres.FDP_Nb - 1

                root_group = "POLE FIGURES PARAM/"
                ' Subgroup numbers are 1-based and unpadded: myn = 0 reads "POLE FIGURE_1/", and
                ' myn = 9 reads "POLE FIGURE_10/".
                root_attr = "POLE FIGURE_" & (myn + 1).ToString & "/"
                full_path = root_dataset & root_group & root_attr


                ' Each field has its own Try with an empty Catch, so one unreadable dataset leaves
                ' only that slot at its default while the other fields of the same figure are
                ' still read.
                Try
                    xe.Les_Parametres.FDP_thetai(myn) = hdf5_read_single_H5T_NATIVE_FLOAT(file_id, full_path & "FDP_thetai")
                Catch ex As Exception
                End Try

                Try
                    xe.Les_Parametres.FDP_thetaf(myn) = hdf5_read_single_H5T_NATIVE_FLOAT(file_id, full_path & "FDP_thetaf")
                Catch ex As Exception
                End Try

                Try
                    xe.Les_Parametres.FDP_Gamma_inf(myn) = hdf5_read_single_H5T_NATIVE_FLOAT(file_id, full_path & "FDP_Gamma_inf")
                Catch ex As Exception
                End Try
                Try
                    xe.Les_Parametres.FDP_Gamma_sup(myn) = hdf5_read_single_H5T_NATIVE_FLOAT(file_id, full_path & "FDP_Gamma_sup")
                Catch ex As Exception
                End Try
                Try
                    xe.Les_Parametres.FDP_picPhase(myn) = hdf5_read_integer_H5T_NATIVE_INT(file_id, full_path & "FDP_picPhase")
                Catch ex As Exception
                End Try
                ' Masti defaults to 0 0 0, so all three indices become zero when the "Miller"
                ' dataset cannot be read; elements 0, 1 and 2 go to FDP_Xh, FDP_Xk and FDP_Xl.
                Dim Masti As Integer() = {0, 0, 0}
                Try
                    Masti = hdf5_read_integer_H5T_NATIVE_INT_1Darray(file_id, full_path & "Miller")
                Catch ex As Exception
                End Try
                xe.Les_Parametres.FDP_Xh(myn) = Masti(0)
                xe.Les_Parametres.FDP_Xk(myn) = Masti(1)
                xe.Les_Parametres.FDP_Xl(myn) = Masti(2)

                ' Bytes are taken in the order alpha, red, green, blue, as Color.FromArgb expects;
                ' the default 0 0 0 0 gives fully transparent black, and bytes 255 0 0 255 give
                ' opaque blue.
                Dim myct As Byte() = {0, 0, 0, 0}
                Try
                    myct = hdf5_read_bytes_H5T_NATIVE_UINT8_1Darray(file_id, full_path & "FDP_couleurdroites")
                Catch ex As Exception
                End Try
                xe.Les_Parametres.FDP_couleurdroites(myn) = System.Drawing.Color.FromArgb(CInt(myct(0)), CInt(myct(1)), CInt(myct(2)), CInt(myct(3)))

                Try
                    xe.Les_Parametres.FDP_index_phase(myn) = hdf5_read_integer_H5T_NATIVE_INT(file_id, full_path & "FDP_index_phase")
                Catch ex As Exception
                End Try
                Try
                    xe.Les_Parametres.picintens(myn) = hdf5_read_single_H5T_NATIVE_FLOAT(file_id, full_path & "picintens")
                Catch ex As Exception
                End Try
                Try
                    xe.Les_Parametres.FWHM(myn) = hdf5_read_single_H5T_NATIVE_FLOAT(file_id, full_path & "FWHM")
                Catch ex As Exception
                End Try
                Try
                    xe.Les_Parametres.borne_inf_bdf(myn) = hdf5_read_single_H5T_NATIVE_FLOAT(file_id, full_path & "borne_inf_bdf")
                Catch ex As Exception
                End Try
                Try
                    xe.Les_Parametres.borne_sup_bdf(myn) = hdf5_read_single_H5T_NATIVE_FLOAT(file_id, full_path & "borne_sup_bdf")
                Catch ex As Exception
                End Try

                Try
                    xe.Les_Parametres.pichauteur(myn) = hdf5_read_single_H5T_NATIVE_FLOAT(file_id, full_path & "pichauteur")
                Catch ex As Exception
                End Try
                Try
                    xe.Les_Parametres.compteurpoints(myn) = hdf5_read_integer_H5T_NATIVE_INT(file_id, full_path & "compteurpoints")
                Catch ex As Exception
                End Try

                Dim cf() As Double
                Try
                    cf = hdf5_read_double_H5T_NATIVE_DOUBLE_1Darray(file_id, full_path & "coeffs")
                Catch ex As Exception
                End Try

                ' A missing or empty "coeffs" dataset leaves cf unset or empty, and row myn of
                ' coeffs is then left untouched.
                If cf IsNot Nothing AndAlso cf.Length >= 1 Then
                    ' The matrix always has 10 rows, one per figure slot, and as many columns as
                    ' the longest coefficient list seen so far; ReDim Preserve can only grow the
                    ' last dimension, which is the one that changes here. With 4 coefficients for
                    ' figure 1 and 6 for figure 2, it starts 10 by 4, then becomes 10 by 6 keeping
                    ' figure 1's values, whose columns 4 and 5 stay zero.
                    If xe.Les_Parametres.coeffs Is Nothing Then
                        xe.Les_Parametres.coeffs = New Double(9, cf.Length - 1) {}
                    ElseIf xe.Les_Parametres.coeffs.GetLength(1) < cf.Length Then
                        ReDim Preserve xe.Les_Parametres.coeffs(9, cf.Length - 1)
                    End If
                    ' Only the first cf.Length columns of row myn are written; a shorter list
                    ' leaves the rest of that row at zero.
                    For myz = 0 To cf.Length - 1
                        xe.Les_Parametres.coeffs(myn, myz) = cf(myz)
                    Next

                End If

            Next

        End If


        If tout_lire Then
            ' Pattern entries are rebuilt from scratch: the list is cleared and a new
            ' X_2D_Image_detecteur is created on each pass, so no object is shared between
            ' entries.
            xe.Les_Cliches.Clear()
            Dim tmpimage As X_2D_Image_detecteur


            For i = 0 To xe.NB_Cliches - 1

                tmpimage = New X_2D_Image_detecteur

                root_group = "PATTERNS/"
                ' The "000#" format pads the 1-based number to four digits: i = 0 reads
                ' "PATTERN_0001/", i = 11 reads "PATTERN_0012/", and numbers above 9999 simply
                ' print wider.
                root_attr = "PATTERN_" & (i + 1).ToString("000#") & "/"
                full_path = root_dataset & root_group & root_attr

                ' None of these reads is wrapped in a Try, so any exception from them leaves the
                ' function through the Finally, and xe with the patterns already added is not
                ' returned.
                tmpimage.header_1 = hdf5_read_string_H5T_STRING(file_id, full_path & "header_1")
                tmpimage.header_2 = hdf5_read_string_H5T_STRING(file_id, full_path & "header_2")
                tmpimage.Nom_Fichier = hdf5_read_string_H5T_STRING(file_id, full_path & "File name")
                tmpimage.indice = hdf5_read_integer_H5T_NATIVE_INT(file_id, full_path & "Index")
                tmpimage.Gonio_Deux_Theta = hdf5_read_single_H5T_NATIVE_FLOAT(file_id, full_path & "Gonio_Deux_Theta")
                tmpimage.Gonio_Theta = hdf5_read_single_H5T_NATIVE_FLOAT(file_id, full_path & "Gonio_Theta")
                tmpimage.Gonio_Phi = hdf5_read_single_H5T_NATIVE_FLOAT(file_id, full_path & "Gonio_Phi")
                tmpimage.Gonio_Khi = hdf5_read_single_H5T_NATIVE_FLOAT(file_id, full_path & "Gonio_Khi")

                tmpimage.Gonio_X_drive = hdf5_read_single_H5T_NATIVE_FLOAT(file_id, full_path & "Gonio_X_drive")
                tmpimage.Gonio_Y_drive = hdf5_read_single_H5T_NATIVE_FLOAT(file_id, full_path & "Gonio_Y_drive")
                tmpimage.Gonio_Z_drive = hdf5_read_single_H5T_NATIVE_FLOAT(file_id, full_path & "Gonio_Z_drive")

                tmpimage.Gonio_Os_thth = hdf5_read_single_H5T_NATIVE_FLOAT(file_id, full_path & "Gonio_Os_thth")
                tmpimage.Gonio_Os_th = hdf5_read_single_H5T_NATIVE_FLOAT(file_id, full_path & "Gonio_Os_th")
                tmpimage.Gonio_Os_Phi = hdf5_read_single_H5T_NATIVE_FLOAT(file_id, full_path & "Gonio_Os_Phi")
                tmpimage.Gonio_Os_Khi = hdf5_read_single_H5T_NATIVE_FLOAT(file_id, full_path & "Gonio_Os_Khi")

                tmpimage.Gonio_Os_x = hdf5_read_single_H5T_NATIVE_FLOAT(file_id, full_path & "Gonio_Os_x")
                tmpimage.Gonio_Os_y = hdf5_read_single_H5T_NATIVE_FLOAT(file_id, full_path & "Gonio_Os_y")
                tmpimage.Gonio_Os_z = hdf5_read_single_H5T_NATIVE_FLOAT(file_id, full_path & "Gonio_Os_z")

                tmpimage.Detect_Temperature = hdf5_read_single_H5T_NATIVE_FLOAT(file_id, full_path & "Detect_Temperature")
                ' The pedestal is stored as a float but kept as an Integer; CInt rounds to the
                ' nearest whole number with ties going to even, so 2.5 becomes 2 and 3.5 becomes
                ' 4.
                tmpimage.Detect_BgPedestral = CInt(hdf5_read_single_H5T_NATIVE_FLOAT(file_id, full_path & "Detect_BgPedestral"))
                tmpimage.time = hdf5_read_single_H5T_NATIVE_FLOAT(file_id, full_path & "time")
                ' time_Stamp is the only scalar in this function read at double precision.
                tmpimage.time_Stamp = hdf5_read_double_H5T_NATIVE_DOUBLE(file_id, full_path & "time_Stamp")
                tmpimage.Nb_Frames = hdf5_read_integer_H5T_NATIVE_INT(file_id, full_path & "Nb_Frames")
                tmpimage.Temps_Expo = hdf5_read_single_H5T_NATIVE_FLOAT(file_id, full_path & "Temps_Expo")
                tmpimage.Nb_Pixel_X = hdf5_read_integer_H5T_NATIVE_INT(file_id, full_path & "Nb_Pixel_X")
                tmpimage.Nb_Pixel_Y = hdf5_read_integer_H5T_NATIVE_INT(file_id, full_path & "Nb_Pixel_Y")
                tmpimage.Nb_Pixel_X_bin = hdf5_read_integer_H5T_NATIVE_INT(file_id, full_path & "Nb_Pixel_X_bin")
                tmpimage.Nb_Pixel_Y_bin = hdf5_read_integer_H5T_NATIVE_INT(file_id, full_path & "Nb_Pixel_Y_bin")

                xe.Les_Cliches.Add(tmpimage)

            Next i


        End If

        If tout_lire Then
            root_group = "PLOT PARAMETRES/"
            root_attr = ""
            full_path = root_dataset & root_group & root_attr

            ' Dataset names here differ from the field names: Text_FontSize feeds
            ' Ecriture_FontSize, Text_Color feeds Ecriture_Couleur, Line_Color feeds
            ' Couleur_Traits and Line_Thickness feeds Epaisseur_traits.
            xe.Ecriture_FontSize = hdf5_read_integer_H5T_NATIVE_INT(file_id, full_path & "Text_FontSize")

            ' One byte buffer serves both colours, in alpha, red, green, blue order; it starts as
            ' 0 0 0 0, so an unreadable Text_Color gives transparent black.
            Dim myct As Byte() = {0, 0, 0, 0}
            Try
                myct = hdf5_read_bytes_H5T_NATIVE_UINT8_1Darray(file_id, full_path & "Text_Color")
            Catch ex As Exception
            End Try
            xe.Ecriture_Couleur = System.Drawing.Color.FromArgb(CInt(myct(0)), CInt(myct(1)), CInt(myct(2)), CInt(myct(3)))
            ' myct is not reset before this read, so when Line_Color cannot be read the line
            ' colour takes the Text_Color bytes, or 0 0 0 0 if neither could be read.
            Try
                myct = hdf5_read_bytes_H5T_NATIVE_UINT8_1Darray(file_id, full_path & "Line_Color")
            Catch ex As Exception
            End Try
            xe.Couleur_Traits = System.Drawing.Color.FromArgb(CInt(myct(0)), CInt(myct(1)), CInt(myct(2)), CInt(myct(3)))

            xe.Epaisseur_traits = hdf5_read_single_H5T_NATIVE_FLOAT(file_id, full_path & "Line_Thickness")

        End If
        ' Returning inside the Try still runs the Finally, so the file's objects are closed before
        ' the caller receives xe.
        Return xe
        Finally
            ' Close the file.
            h5_function_viewer.H5_CloseAllObjects(file_id)
        End Try

    End Function


End Module
