' Writes one X_2D object into an already open HDF5 file as a new root-level group named
' "<index>_X_2D", holding nine subgroups of scalar, string, boolean and array datasets. The single
' method walks the object section by section: it creates each subgroup under the root-level group,
' fills it through the module's hdf5_write_* helpers, and closes it before opening the next. The
' root-level group is closed last. When no index is given, one is taken from the names of the
' groups already at the file root via ListerGroupesRacineHDF5_id and get_last_number_listgroup.
' Phases, pole figures and patterns become numbered nested subgroups, and optional arrays are left
' out when they are Nothing, while the caller keeps ownership of the file handle.
Imports System.Runtime.InteropServices
Imports HDF.PInvoke
Imports PureHDF
Imports System.Windows
Imports System.Net.NetworkInformation
Imports System.Windows.Interop
Imports Accord.Video.FFMPEG
Imports System.IO
Imports System.Reflection.Emit

Partial Module TORVATRO_HDF5

#Region "ECRITURE HDF5_X_2D"
    ''' <summary>
    ''' Serializes lX_2D under the open file fileId; lindex becomes the numeric prefix of the
    ''' root-level group name, and a negative lindex asks the method to derive that prefix from the
    ''' groups already in the file.
    ''' </summary>
    Public Sub write_torvatro_hdf5_X_2D(fileId As Long, lX_2D As X_2D, lindex As Integer)
        ' Because this flag is a local constant set to True, every If Debug block below runs, so
        ' all nine sections are always written; setting it to False would drop all of them at
        ' once, since every section tests this same flag.
        Dim Debug As Boolean = True
        Dim lindice_Fic As Integer
        Dim le_nom_du_groupe As String
        Dim le_groupeId As Long
        Dim couleur_tab() As Byte

        ' Each of these holds an HDF5 group handle that is valid only between its H5G.create and
        ' the matching H5G.close; no handle is reused across sections.
        Dim le_groupe_HEADER_Id As Long
        Dim le_groupe_XRAY_PARAMETRES_Id As Long
        Dim le_groupe_PHASES_Id As Long
        Dim le_groupe_2D_DETECTOR_Id As Long
        Dim le_groupe_PATTERN_CORRECTIONS_Id As Long
        Dim le_groupe_PATTERN_INTEGRATION_Id As Long
        Dim le_groupe_PATTERNS_Id As Long
        Dim le_groupe_GUI_PARAMETRES_id As Long

        ' A negative index means the caller did not choose one: the names of the groups at the
        ' file root are collected into lls, and get_last_number_listgroup picks the index from
        ' that list.
        If lindex < 0 Then
            Dim lls As New List(Of String)
            ListerGroupesRacineHDF5_id(fileId, "/", lls)
            lindex = get_last_number_listgroup(lls)
        End If

        lindice_Fic = lindex
        le_nom_du_groupe = "X_2D"
        ' The path is "/" plus the index plus "_X_2D", so lindex = 3 gives "/3_X_2D"; every later
        ' subgroup is created under this handle, and the name must not already exist at the root,
        ' because H5G.create makes a new group rather than reopening one.
        le_groupeId = H5G.create(fileId, "/" & lindice_Fic.ToString & "_" & le_nom_du_groupe)

        'GROUPE HEADER
        If Debug Then
            le_groupe_HEADER_Id = H5G.create(le_groupeId, "HEADER")
            ' The four type codes are stored as 32-bit integers exactly as held in the object,
            ' with no check of their range.
            hdf5_write_integer_H5T_NATIVE_INT32(le_groupe_HEADER_Id, "type_scan", lX_2D.type_scan)
            hdf5_write_integer_H5T_NATIVE_INT32(le_groupe_HEADER_Id, "type_gonio", lX_2D.type_gonio)
            hdf5_write_integer_H5T_NATIVE_INT32(le_groupe_HEADER_Id, "type_optics", lX_2D.type_optics)
            hdf5_write_integer_H5T_NATIVE_INT32(le_groupe_HEADER_Id, "type_detector", lX_2D.type_detector)

            ' The two comments and the data origin are character arrays, so they are turned into
            ' strings with New String before writing, whereas Dirname and the two file name parts
            ' below are already strings and are written directly.
            hdf5_write_string_H5T_STRING(le_groupe_HEADER_Id, "Commentaire_1", New String(lX_2D.Commentaire_1))
            hdf5_write_string_H5T_STRING(le_groupe_HEADER_Id, "Commentaire_2", New String(lX_2D.Commentaire_2))
            hdf5_write_string_H5T_STRING(le_groupe_HEADER_Id, "Data Origine", New String(lX_2D.Origine_Data))

            hdf5_write_string_H5T_STRING(le_groupe_HEADER_Id, "Dirname", lX_2D.Dirname)
            hdf5_write_string_H5T_STRING(le_groupe_HEADER_Id, "FileName_Sans_Ext", lX_2D.FileName_Sans_Ext)
            hdf5_write_string_H5T_STRING(le_groupe_HEADER_Id, "FileName_Ext", lX_2D.FileName_Ext)


            ' The four flags go through the boolean helper, keeping them distinct from the integer
            ' codes above.
            hdf5_write_boolean_H5T_NATIVE_HBOOL(le_groupe_HEADER_Id, "Complement_Khi", lX_2D.Complement_Khi)
            hdf5_write_boolean_H5T_NATIVE_HBOOL(le_groupe_HEADER_Id, "Flag_Traite_Tout", lX_2D.Flag_Traite_Tout)
            hdf5_write_boolean_H5T_NATIVE_HBOOL(le_groupe_HEADER_Id, "Extended_MES", lX_2D.Extended_MES)
            hdf5_write_boolean_H5T_NATIVE_HBOOL(le_groupe_HEADER_Id, "Flag_Somme", lX_2D.Flag_Somme)

            ' Nb_Phases is stored here and also bounds the loop in the PHASES section, so the
            ' stored count matches the number of phase subgroups; for example Nb_Phases = 2 yields
            ' subgroups "1" and "2".
            hdf5_write_integer_H5T_NATIVE_INT32(le_groupe_HEADER_Id, "Nb_Phases", lX_2D.Nb_Phases)
            hdf5_write_integer_H5T_NATIVE_INT32(le_groupe_HEADER_Id, "Phase_Courante", lX_2D.Phase_Courante)
            ' NB_Cliches is stored as given, but the PATTERNS section iterates over Les_Cliches
            ' itself, so the number of PATTERN_ subgroups follows that collection rather than this
            ' value.
            hdf5_write_integer_H5T_NATIVE_INT32(le_groupe_HEADER_Id, "NB_Cliches", lX_2D.NB_Cliches)

            H5G.close(le_groupe_HEADER_Id)
        End If

        'GROUPE Xray_PARAMETRES
        If Debug Then
            le_groupe_XRAY_PARAMETRES_Id = H5G.create(le_groupeId, "XRAY PARAMETRES")

            ' Two integer settings and the single-precision wavelength Lambda make up the whole
            ' X-ray section.
            hdf5_write_integer_H5T_NATIVE_INT32(le_groupe_XRAY_PARAMETRES_Id, "Xray_GC", lX_2D.Xray_GC)
            hdf5_write_integer_H5T_NATIVE_INT32(le_groupe_XRAY_PARAMETRES_Id, "Xray_GV", lX_2D.Xray_GV)

            hdf5_write_single_H5T_NATIVE_FLOAT(le_groupe_XRAY_PARAMETRES_Id, "Lambda", lX_2D.Lambda)

            H5G.close(le_groupe_XRAY_PARAMETRES_Id)
        End If

        'GROUPES PHASES
        If Debug Then
            le_groupe_PHASES_Id = H5G.create(le_groupeId, "PHASES")
            ' Each phase is handed to write_une_phase_dans_H5atex under a 1-based name; Les_Phases
            ' must hold at least Nb_Phases entries, and a zero or negative count leaves the PHASES
            ' group empty.
            For i = 0 To lX_2D.Nb_Phases - 1
                write_une_phase_dans_H5atex(le_groupe_PHASES_Id, (i + 1).ToString, lX_2D.Les_Phases(i))
            Next
            H5G.close(le_groupe_PHASES_Id)
        End If

        'GROUPE 2d_DETECTOR
        If Debug Then
            le_groupe_2D_DETECTOR_Id = H5G.create(le_groupeId, "2D DETECTOR")

            ' Both detector headers are character arrays converted to strings, as in the HEADER
            ' section.
            hdf5_write_string_H5T_STRING(le_groupe_2D_DETECTOR_Id, "Detector name1", New String(lX_2D.le_Detecteur.header_1))
            hdf5_write_string_H5T_STRING(le_groupe_2D_DETECTOR_Id, "Detector name2", New String(lX_2D.le_Detecteur.header_2))

            ' Orientation flags and pixel counts are written as plain 32-bit integers, both the
            ' raw CCD counts and the binned ones.
            hdf5_write_integer_H5T_NATIVE_INT32(le_groupe_2D_DETECTOR_Id, "Rotate_CCD", lX_2D.le_Detecteur.Rotate_CCD)
            hdf5_write_integer_H5T_NATIVE_INT32(le_groupe_2D_DETECTOR_Id, "Flip_LR_CCD", lX_2D.le_Detecteur.Flip_LR_CCD)
            hdf5_write_integer_H5T_NATIVE_INT32(le_groupe_2D_DETECTOR_Id, "Flip_UD_CCD", lX_2D.le_Detecteur.Flip_UD_CCD)

            hdf5_write_integer_H5T_NATIVE_INT32(le_groupe_2D_DETECTOR_Id, "binning_X_CCD", lX_2D.le_Detecteur.binning_X_CCD)
            hdf5_write_integer_H5T_NATIVE_INT32(le_groupe_2D_DETECTOR_Id, "binning_Y_CCD", lX_2D.le_Detecteur.binning_Y_CCD)
            hdf5_write_integer_H5T_NATIVE_INT32(le_groupe_2D_DETECTOR_Id, "NbpixX_CCD", lX_2D.le_Detecteur.NbpixX_CCD)
            hdf5_write_integer_H5T_NATIVE_INT32(le_groupe_2D_DETECTOR_Id, "NbpixY_CCD", lX_2D.le_Detecteur.NbpixY_CCD)
            hdf5_write_integer_H5T_NATIVE_INT32(le_groupe_2D_DETECTOR_Id, "NbpixX_bin", lX_2D.le_Detecteur.NbpixX_bin)
            hdf5_write_integer_H5T_NATIVE_INT32(le_groupe_2D_DETECTOR_Id, "NbpixY_bin", lX_2D.le_Detecteur.NbpixY_bin)
            hdf5_write_integer_H5T_NATIVE_INT32(le_groupe_2D_DETECTOR_Id, "Nb_Bit_Pixel", lX_2D.le_Detecteur.Nb_Bit_Pixel)

            ' Raw and binned variants of pixel size, sample distance and centre are stored side by
            ' side as separate values; nothing here recomputes one from another, so they agree
            ' only as far as the object already makes them agree.
            hdf5_write_single_H5T_NATIVE_FLOAT(le_groupe_2D_DETECTOR_Id, "pixel_size_X_mm", lX_2D.le_Detecteur.pixel_size_X_mm)
            hdf5_write_single_H5T_NATIVE_FLOAT(le_groupe_2D_DETECTOR_Id, "pixel_size_Y_mm", lX_2D.le_Detecteur.pixel_size_Y_mm)
            hdf5_write_single_H5T_NATIVE_FLOAT(le_groupe_2D_DETECTOR_Id, "Pixel_Size_X_mm_bin", lX_2D.le_Detecteur.Pixel_Size_X_mm_bin)
            hdf5_write_single_H5T_NATIVE_FLOAT(le_groupe_2D_DETECTOR_Id, "Pixel_Size_Y_mm_bin", lX_2D.le_Detecteur.Pixel_Size_Y_mm_bin)

            hdf5_write_single_H5T_NATIVE_FLOAT(le_groupe_2D_DETECTOR_Id, "Sample_Distance_px", lX_2D.le_Detecteur.Sample_Distance_px)
            hdf5_write_single_H5T_NATIVE_FLOAT(le_groupe_2D_DETECTOR_Id, "Sample_Distance_px_bin", lX_2D.le_Detecteur.Sample_Distance_px_bin)
            hdf5_write_single_H5T_NATIVE_FLOAT(le_groupe_2D_DETECTOR_Id, "Sample_Distance_mm", lX_2D.le_Detecteur.Sample_Distance_mm)

            hdf5_write_single_H5T_NATIVE_FLOAT(le_groupe_2D_DETECTOR_Id, "X_centre_CCD", lX_2D.le_Detecteur.X_centre_CCD)
            hdf5_write_single_H5T_NATIVE_FLOAT(le_groupe_2D_DETECTOR_Id, "Y_centre_CCD", lX_2D.le_Detecteur.Y_centre_CCD)
            hdf5_write_single_H5T_NATIVE_FLOAT(le_groupe_2D_DETECTOR_Id, "X_centre_mm", lX_2D.le_Detecteur.X_centre_mm)
            hdf5_write_single_H5T_NATIVE_FLOAT(le_groupe_2D_DETECTOR_Id, "Y_centre_mm", lX_2D.le_Detecteur.Y_centre_mm)
            hdf5_write_single_H5T_NATIVE_FLOAT(le_groupe_2D_DETECTOR_Id, "X_centre_mm_bin", lX_2D.le_Detecteur.X_centre_mm_bin)
            hdf5_write_single_H5T_NATIVE_FLOAT(le_groupe_2D_DETECTOR_Id, "Y_centre_mm_bin", lX_2D.le_Detecteur.Y_centre_mm_bin)

            ' The three detector rotation angles are stored in degrees as single-precision values.
            hdf5_write_single_H5T_NATIVE_FLOAT(le_groupe_2D_DETECTOR_Id, "rot1_deg", lX_2D.le_Detecteur.rot1_deg)
            hdf5_write_single_H5T_NATIVE_FLOAT(le_groupe_2D_DETECTOR_Id, "rot2_deg", lX_2D.le_Detecteur.rot2_deg)
            hdf5_write_single_H5T_NATIVE_FLOAT(le_groupe_2D_DETECTOR_Id, "rot3_deg", lX_2D.le_Detecteur.rot3_deg)


            hdf5_write_single_H5T_NATIVE_FLOAT(le_groupe_2D_DETECTOR_Id, "Temperature_CCD", lX_2D.le_Detecteur.Temperature_CCD)
            ' The flood-fill array is optional: when it is Nothing the dataset is simply absent
            ' from the group, rather than written as an empty array.
            If lX_2D.le_Detecteur.Flood_Fill_Values IsNot Nothing Then
                hdf5_write_single_H5T_NATIVE_FLOAT_1Darray(le_groupe_2D_DETECTOR_Id, "Flood_Fill_Values", lX_2D.le_Detecteur.Flood_Fill_Values)
            End If
            H5G.close(le_groupe_2D_DETECTOR_Id)
        End If

        'GROUPE PATTERN_CORRECTIONS
        If Debug Then
            le_groupe_PATTERN_CORRECTIONS_Id = H5G.create(le_groupeId, "PATTERN CORRECTIONS")
            ' The five correction modes are stored as integer codes, followed by the numeric
            ' parameters those modes use.
            hdf5_write_integer_H5T_NATIVE_INT32(le_groupe_PATTERN_CORRECTIONS_Id, "Back_Ground_mode", lX_2D.Corrections.Back_Ground_mode)
            hdf5_write_integer_H5T_NATIVE_INT32(le_groupe_PATTERN_CORRECTIONS_Id, "Flood_Fill_mode", lX_2D.Corrections.Flood_Fill_mode)
            hdf5_write_integer_H5T_NATIVE_INT32(le_groupe_PATTERN_CORRECTIONS_Id, "Smoothing_mode", lX_2D.Corrections.Smoothing_mode)
            hdf5_write_integer_H5T_NATIVE_INT32(le_groupe_PATTERN_CORRECTIONS_Id, "Piedestal_mode", lX_2D.Corrections.Piedestal_mode)
            hdf5_write_integer_H5T_NATIVE_INT32(le_groupe_PATTERN_CORRECTIONS_Id, "OutLayers_mode", lX_2D.Corrections.OutLayers_mode)

            hdf5_write_integer_H5T_NATIVE_INT32(le_groupe_PATTERN_CORRECTIONS_Id, "OutLayers_Value", lX_2D.Corrections.OutLayers_Value)

            hdf5_write_single_H5T_NATIVE_FLOAT(le_groupe_PATTERN_CORRECTIONS_Id, "OutLayers_Threshold", lX_2D.Corrections.OutLayers_Threshold)
            hdf5_write_single_H5T_NATIVE_FLOAT(le_groupe_PATTERN_CORRECTIONS_Id, "Piedestal_Value", lX_2D.Corrections.Piedestal_Value)
            hdf5_write_single_H5T_NATIVE_FLOAT(le_groupe_PATTERN_CORRECTIONS_Id, "Back_Ground_Threshold", lX_2D.Corrections.Back_Ground_Threshold)
            hdf5_write_single_H5T_NATIVE_FLOAT(le_groupe_PATTERN_CORRECTIONS_Id, "Back_Ground_Threshold", lX_2D.Corrections.Back_Ground_Threshold)

            hdf5_write_single_H5T_NATIVE_FLOAT(le_groupe_PATTERN_CORRECTIONS_Id, "Roll_Ball_Size", lX_2D.Corrections.Roll_Ball_Size)
            hdf5_write_integer_H5T_NATIVE_INT32(le_groupe_PATTERN_CORRECTIONS_Id, "Roll_Ball_Binning", lX_2D.Corrections.Roll_Ball_Binning)
            hdf5_write_integer_H5T_NATIVE_INT32(le_groupe_PATTERN_CORRECTIONS_Id, "Smoothing_Kernel_Size", lX_2D.Corrections.Smoothing_Kernel_Size)

            ' Each low-pass filter kernel is written only when present, following the same absence
            ' rule as Flood_Fill_Values.
            If lX_2D.Corrections.Filtre_PB_5 IsNot Nothing Then
                hdf5_write_single_H5T_NATIVE_FLOAT_1Darray(le_groupe_PATTERN_CORRECTIONS_Id, "Filtre_PB_5", lX_2D.Corrections.Filtre_PB_5)
            End If
            If lX_2D.Corrections.Filtre_PB_3 IsNot Nothing Then
                hdf5_write_single_H5T_NATIVE_FLOAT_1Darray(le_groupe_PATTERN_CORRECTIONS_Id, "Filtre_PB_3", lX_2D.Corrections.Filtre_PB_3)
            End If

            H5G.close(le_groupe_PATTERN_CORRECTIONS_Id)
        End If

        'GROUPE PATTERN_INTEGRATION
        If Debug Then
            'INTEGRATION PARAMETRE
            le_groupe_PATTERN_INTEGRATION_Id = H5G.create(le_groupeId, "PATTERN INTEGRATION")

            ' The gamma and delta-theta ranges are each stored as a count, a step and lower and
            ' upper bounds, all written independently with no check that they agree with one
            ' another.
            hdf5_write_integer_H5T_NATIVE_INT32(le_groupe_PATTERN_INTEGRATION_Id, "Integration_Method", lX_2D.Les_Parametres.Integration_Method)

            hdf5_write_integer_H5T_NATIVE_INT32(le_groupe_PATTERN_INTEGRATION_Id, "Nb_Gamma", lX_2D.Les_Parametres.Nb_Gamma)
            hdf5_write_single_H5T_NATIVE_FLOAT(le_groupe_PATTERN_INTEGRATION_Id, "Gamma_Step", lX_2D.Les_Parametres.Gamma_Step)
            hdf5_write_single_H5T_NATIVE_FLOAT(le_groupe_PATTERN_INTEGRATION_Id, "Gamma_Inf", lX_2D.Les_Parametres.Gamma_Inf)
            hdf5_write_single_H5T_NATIVE_FLOAT(le_groupe_PATTERN_INTEGRATION_Id, "Gamma_Sup", lX_2D.Les_Parametres.Gamma_Sup)

            hdf5_write_integer_H5T_NATIVE_INT32(le_groupe_PATTERN_INTEGRATION_Id, "Nb_Dtheta", lX_2D.Les_Parametres.Nb_Dtheta)
            hdf5_write_single_H5T_NATIVE_FLOAT(le_groupe_PATTERN_INTEGRATION_Id, "Dtheta_Step", lX_2D.Les_Parametres.Dtheta_Step)
            hdf5_write_single_H5T_NATIVE_FLOAT(le_groupe_PATTERN_INTEGRATION_Id, "Dtheta_Inf", lX_2D.Les_Parametres.Dtheta_Inf)
            hdf5_write_single_H5T_NATIVE_FLOAT(le_groupe_PATTERN_INTEGRATION_Id, "Dtheta_Sup", lX_2D.Les_Parametres.Dtheta_Sup)

            hdf5_write_integer_H5T_NATIVE_INT32(le_groupe_PATTERN_INTEGRATION_Id, "Binning", lX_2D.Les_Parametres.Binning)

            ' The edge mask is described by an integer mode, an integer radius and a
            ' single-precision centre.
            hdf5_write_integer_H5T_NATIVE_INT32(le_groupe_PATTERN_INTEGRATION_Id, "Masque_bord", lX_2D.Les_Parametres.Masque_bord)
            hdf5_write_integer_H5T_NATIVE_INT32(le_groupe_PATTERN_INTEGRATION_Id, "Masque_bord_rayon", lX_2D.Les_Parametres.Masque_bord_rayon)

            hdf5_write_single_H5T_NATIVE_FLOAT(le_groupe_PATTERN_INTEGRATION_Id, "Masque_bord_X_C", lX_2D.Les_Parametres.Masque_bord_X_C)
            hdf5_write_single_H5T_NATIVE_FLOAT(le_groupe_PATTERN_INTEGRATION_Id, "Masque_bord_Y_C", lX_2D.Les_Parametres.Masque_bord_Y_C)

            ' Output_Format closes the integration section as an integer code.
            hdf5_write_integer_H5T_NATIVE_INT32(le_groupe_PATTERN_INTEGRATION_Id, "Output_Format", lX_2D.Les_Parametres.Output_Format)

            H5G.close(le_groupe_PATTERN_INTEGRATION_Id)
        End If

        'GROUPE POLE_FIGURES
        If Debug Then
            Dim le_groupe_FDP_Id As Long
            Dim le_groupe_FDP_individuel_Id As Long

            ' Pole figure settings get their own group, holding the figure count and one nested
            ' subgroup per figure.
            le_groupe_FDP_Id = H5G.create(le_groupeId, "POLE FIGURES PARAM")


            ' The count is raised to at least 1 before being written and looped over, so FDP_Nb =
            ' 0 becomes 1 and "POLE FIGURE_1" is still written; every per-figure array read below
            ' must therefore hold at least one element, and the clamped value is written back into
            ' the object.
            lX_2D.Les_Parametres.FDP_Nb = Math.Max(1, lX_2D.Les_Parametres.FDP_Nb)
            hdf5_write_integer_H5T_NATIVE_INT32(le_groupe_FDP_Id, "FDP_Nb", lX_2D.Les_Parametres.FDP_Nb)

            ' Subgroups are named with a 1-based suffix, so i = 0 gives "POLE FIGURE_1"; every
            ' per-figure array, including the colours, is indexed by i and must cover FDP_Nb
            ' entries.
            For i = 0 To lX_2D.Les_Parametres.FDP_Nb - 1
                le_groupe_FDP_individuel_Id = H5G.create(le_groupe_FDP_Id, "POLE FIGURE_" & (i + 1).ToString)

                hdf5_write_single_H5T_NATIVE_FLOAT(le_groupe_FDP_individuel_Id, "FDP_thetai", lX_2D.Les_Parametres.FDP_thetai(i))
                hdf5_write_single_H5T_NATIVE_FLOAT(le_groupe_FDP_individuel_Id, "FDP_thetaf", lX_2D.Les_Parametres.FDP_thetaf(i))
                hdf5_write_single_H5T_NATIVE_FLOAT(le_groupe_FDP_individuel_Id, "FDP_Gamma_inf", lX_2D.Les_Parametres.FDP_Gamma_inf(i))
                hdf5_write_single_H5T_NATIVE_FLOAT(le_groupe_FDP_individuel_Id, "FDP_Gamma_sup", lX_2D.Les_Parametres.FDP_Gamma_sup(i))
                hdf5_write_integer_H5T_NATIVE_INT32(le_groupe_FDP_individuel_Id, "FDP_picPhase", lX_2D.Les_Parametres.FDP_picPhase(i))
                ' Only FDP_Xh is tested, so whenever it exists FDP_Xk and FDP_Xl are read too; the
                ' three values are stored together as a 3-element integer dataset "Miller", or not
                ' at all.
                If lX_2D.Les_Parametres.FDP_Xh IsNot Nothing Then
                    Dim tab_Miler_temp() As Integer = {lX_2D.Les_Parametres.FDP_Xh(i), lX_2D.Les_Parametres.FDP_Xk(i), lX_2D.Les_Parametres.FDP_Xl(i)}
                    hdf5_write_single_H5T_NATIVE_INT_1Darray(le_groupe_FDP_individuel_Id, "Miller", tab_Miler_temp)
                End If
                ' Declaring tab_couleur(3) gives four bytes, because Visual Basic array bounds are
                ' upper indices; they hold the colour in A, R, G, B order, the same order used for
                ' the plot colours at the end.
                Dim tab_couleur(3) As Byte
                tab_couleur(0) = lX_2D.Les_Parametres.FDP_couleurdroites(i).A
                tab_couleur(1) = lX_2D.Les_Parametres.FDP_couleurdroites(i).R
                tab_couleur(2) = lX_2D.Les_Parametres.FDP_couleurdroites(i).G
                tab_couleur(3) = lX_2D.Les_Parametres.FDP_couleurdroites(i).B
                hdf5_write_byte_H5T_NATIVE_UINT8_1Darray(le_groupe_FDP_individuel_Id, "FDP_couleurdroites", tab_couleur)
                hdf5_write_integer_H5T_NATIVE_INT32(le_groupe_FDP_individuel_Id, "FDP_index_phase", lX_2D.Les_Parametres.FDP_index_phase(i))

                hdf5_write_single_H5T_NATIVE_FLOAT(le_groupe_FDP_individuel_Id, "picintens", lX_2D.Les_Parametres.picintens(i))
                hdf5_write_single_H5T_NATIVE_FLOAT(le_groupe_FDP_individuel_Id, "FWHM", lX_2D.Les_Parametres.FWHM(i))

                hdf5_write_single_H5T_NATIVE_FLOAT(le_groupe_FDP_individuel_Id, "borne_inf_bdf", lX_2D.Les_Parametres.borne_inf_bdf(i))
                hdf5_write_single_H5T_NATIVE_FLOAT(le_groupe_FDP_individuel_Id, "borne_sup_bdf", lX_2D.Les_Parametres.borne_sup_bdf(i))
                hdf5_write_single_H5T_NATIVE_FLOAT(le_groupe_FDP_individuel_Id, "pichauteur", lX_2D.Les_Parametres.pichauteur(i))
                hdf5_write_integer_H5T_NATIVE_INT32(le_groupe_FDP_individuel_Id, "compteurpoints", lX_2D.Les_Parametres.compteurpoints(i))

                ' Row i of the two-dimensional coeffs array is copied into a flat array sized by
                ' its second dimension; for a 2 by 5 array and i = 1, tabcoeffs receives
                ' coeffs(1,0) through coeffs(1,4).
                If lX_2D.Les_Parametres.coeffs IsNot Nothing Then
                    Dim tabcoeffs(lX_2D.Les_Parametres.coeffs.GetLength(1) - 1) As Double
                    For j = 0 To lX_2D.Les_Parametres.coeffs.GetLength(1) - 1
                        tabcoeffs(j) = lX_2D.Les_Parametres.coeffs(i, j)
                    Next
                    hdf5_write_double_H5T_NATIVE_DOUBLE_1Darray(le_groupe_FDP_individuel_Id, "coeffs", tabcoeffs)
                End If

                ' Each figure's subgroup is closed inside the loop, so only one per-figure handle
                ' is open at a time.
                H5G.close(le_groupe_FDP_individuel_Id)
            Next


            H5G.close(le_groupe_FDP_Id)
        End If

        'GROUPE PATTERNS
        If Debug Then
            Dim le_groupe_CLICHE_Id As Long

            le_groupe_PATTERNS_Id = H5G.create(le_groupeId, "PATTERNS")
            ' The loop follows the Les_Cliches collection rather than NB_Cliches, one subgroup per
            ' pattern.
            For Each uncliche As X_2D_Image_detecteur In lX_2D.Les_Cliches

                ' The format "000#" pads the index to four digits, so 7 gives "PATTERN_0007" and
                ' 12345 gives "PATTERN_12345"; two patterns with the same indice would ask for the
                ' same group name.
                le_groupe_CLICHE_Id = H5G.create(le_groupe_PATTERNS_Id, "PATTERN_" & uncliche.indice.ToString("000#"))

                hdf5_write_string_H5T_STRING(le_groupe_CLICHE_Id, "header_1", New String(uncliche.header_1))
                hdf5_write_string_H5T_STRING(le_groupe_CLICHE_Id, "header_2", New String(uncliche.header_2))

                hdf5_write_string_H5T_STRING(le_groupe_CLICHE_Id, "File name", uncliche.Nom_Fichier)
                ' The index is also stored as a dataset, so it can be read back without parsing
                ' the group name.
                hdf5_write_integer_H5T_NATIVE_INT32(le_groupe_CLICHE_Id, "Index", uncliche.indice)
                ' The goniometer angles and drive positions are followed by their offset
                ' counterparts, all as single-precision values.
                hdf5_write_single_H5T_NATIVE_FLOAT(le_groupe_CLICHE_Id, "Gonio_Deux_Theta", uncliche.Gonio_Deux_Theta)
                hdf5_write_single_H5T_NATIVE_FLOAT(le_groupe_CLICHE_Id, "Gonio_Theta", uncliche.Gonio_Theta)
                hdf5_write_single_H5T_NATIVE_FLOAT(le_groupe_CLICHE_Id, "Gonio_Phi", uncliche.Gonio_Phi)
                hdf5_write_single_H5T_NATIVE_FLOAT(le_groupe_CLICHE_Id, "Gonio_Khi", uncliche.Gonio_Khi)
                hdf5_write_single_H5T_NATIVE_FLOAT(le_groupe_CLICHE_Id, "Gonio_X_drive", uncliche.Gonio_X_drive)
                hdf5_write_single_H5T_NATIVE_FLOAT(le_groupe_CLICHE_Id, "Gonio_Y_drive", uncliche.Gonio_Y_drive)
                hdf5_write_single_H5T_NATIVE_FLOAT(le_groupe_CLICHE_Id, "Gonio_Z_drive", uncliche.Gonio_Z_drive)
                hdf5_write_single_H5T_NATIVE_FLOAT(le_groupe_CLICHE_Id, "Gonio_Os_thth", uncliche.Gonio_Os_thth)
                hdf5_write_single_H5T_NATIVE_FLOAT(le_groupe_CLICHE_Id, "Gonio_Os_th", uncliche.Gonio_Os_th)
                hdf5_write_single_H5T_NATIVE_FLOAT(le_groupe_CLICHE_Id, "Gonio_Os_Phi", uncliche.Gonio_Os_Phi)
                hdf5_write_single_H5T_NATIVE_FLOAT(le_groupe_CLICHE_Id, "Gonio_Os_Khi", uncliche.Gonio_Os_Khi)
                hdf5_write_single_H5T_NATIVE_FLOAT(le_groupe_CLICHE_Id, "Gonio_Os_x", uncliche.Gonio_Os_x)
                hdf5_write_single_H5T_NATIVE_FLOAT(le_groupe_CLICHE_Id, "Gonio_Os_y", uncliche.Gonio_Os_y)
                hdf5_write_single_H5T_NATIVE_FLOAT(le_groupe_CLICHE_Id, "Gonio_Os_z", uncliche.Gonio_Os_z)

                hdf5_write_single_H5T_NATIVE_FLOAT(le_groupe_CLICHE_Id, "Detect_Temperature", uncliche.Detect_Temperature)
                hdf5_write_single_H5T_NATIVE_FLOAT(le_groupe_CLICHE_Id, "Detect_BgPedestral", uncliche.Detect_BgPedestral)

                ' The acquisition timing is stored as time, frame count and exposure duration.
                hdf5_write_single_H5T_NATIVE_FLOAT(le_groupe_CLICHE_Id, "time", uncliche.time)
                hdf5_write_integer_H5T_NATIVE_INT32(le_groupe_CLICHE_Id, "Nb_Frames", uncliche.Nb_Frames)
                hdf5_write_single_H5T_NATIVE_FLOAT(le_groupe_CLICHE_Id, "Temps_Expo", uncliche.Temps_Expo)

                ' Raw and binned pixel counts are both stored per pattern, mirroring the detector
                ' section.
                hdf5_write_integer_H5T_NATIVE_INT32(le_groupe_CLICHE_Id, "Nb_Pixel_X", uncliche.Nb_Pixel_X)
                hdf5_write_integer_H5T_NATIVE_INT32(le_groupe_CLICHE_Id, "Nb_Pixel_Y", uncliche.Nb_Pixel_Y)
                hdf5_write_integer_H5T_NATIVE_INT32(le_groupe_CLICHE_Id, "Nb_Pixel_X_bin", uncliche.Nb_Pixel_X_bin)
                hdf5_write_integer_H5T_NATIVE_INT32(le_groupe_CLICHE_Id, "Nb_Pixel_Y_bin", uncliche.Nb_Pixel_Y_bin)

                H5G.close(le_groupe_CLICHE_Id)
            Next

            H5G.close(le_groupe_PATTERNS_Id)
        End If

        'GROUPE GUI_PARAMETRES
        If Debug Then

            ' Display settings go under the group name "PLOT PARAMETRES", even though the variable
            ' holding its handle is named for GUI parameters.
            le_groupe_GUI_PARAMETRES_id = H5G.create(le_groupeId, "PLOT PARAMETRES")

            hdf5_write_integer_H5T_NATIVE_INT32(le_groupe_GUI_PARAMETRES_id, "Text_FontSize", lX_2D.Ecriture_FontSize)

            ' couleur_tab is reassigned for each colour, and each assignment builds a new
            ' four-byte A, R, G, B array that is written immediately.
            couleur_tab = {lX_2D.Ecriture_Couleur.A, lX_2D.Ecriture_Couleur.R, lX_2D.Ecriture_Couleur.G, lX_2D.Ecriture_Couleur.B}
            hdf5_write_byte_H5T_NATIVE_UINT8_1Darray(le_groupe_GUI_PARAMETRES_id, "Text_Color", couleur_tab)

            couleur_tab = {lX_2D.Couleur_Traits.A, lX_2D.Couleur_Traits.R, lX_2D.Couleur_Traits.G, lX_2D.Couleur_Traits.B}
            hdf5_write_byte_H5T_NATIVE_UINT8_1Darray(le_groupe_GUI_PARAMETRES_id, "Line_Color", couleur_tab)
            hdf5_write_single_H5T_NATIVE_FLOAT(le_groupe_GUI_PARAMETRES_id, "Line_Thickness", lX_2D.Epaisseur_traits)

            H5G.close(le_groupe_GUI_PARAMETRES_id)
        End If

        ' The root-level group is closed only after every subgroup handle has been closed; the
        ' file identified by fileId stays open for the caller to close.
        H5G.close(le_groupeId)

    End Sub

#End Region

End Module
