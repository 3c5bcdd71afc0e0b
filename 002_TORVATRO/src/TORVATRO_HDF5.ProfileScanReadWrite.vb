' Saves one X-ray profile scan (its 2θ/intensity points together with beam, goniometer, correction
' and fitting settings) into an HDF5 file through HDF.PInvoke, and loads it back into a new Scan.
' The writer opens one group at a time under the supplied location id and fills it with scalars,
' strings and small arrays through the module's hdf5_write_* helpers. The reader uses no group
' ids: it addresses each dataset by a full path string through the matching hdf5_read_* helpers.
' Counts stored in HEADER, CORRECTIONS and FITTING tell the reader how many phases, background
' zones, fitted phases, reflexions and data points to fetch. Those counts therefore have to agree
' with the arrays they describe when the scan is written.
Imports System.IO
Imports HDF.PInvoke
Imports Microsoft.Win32
Imports System.Runtime.InteropServices
Imports PureHDF

Partial Module TORVATRO_HDF5

    ''' <summary>
    ''' Writes one scan as sibling groups HEADER, XRAY BEAM, PHASES, GONIOMETER, CORRECTIONS,
    ''' FITTING and DATA directly under the given id. These group and dataset names are the file
    ''' layout. They must match read_torvatro_hdf5_PROF_SCAN exactly, because the reader addresses every
    ''' item by its full path.
    ''' </summary>
    Private Sub write_torvatro_hdf5_PROF_SCAN(ByVal PROF_Scan_fileId As Int64, ByVal l_Scan As Scan, ByVal lindex As Integer)

        ' Holds the id of whichever top-level group is open at the moment. Each section assigns a
        ' new group to it and closes that group before the next section reuses the variable. The
        ' only other ids open at the same time are the nested FITTING subgroup ids.
        Dim MESURE_groupId_A As Int64

        ' Buffer for the DATA dataset: 2 rows by N columns, with row 0 holding 2θ and row 1
        ' holding intensity. It is sized only when the scan has at least one point.
        Dim table_de_valeurs_1D_2_composantes_float(,) As Single

        ''' ========================================
        ''' write the HEADER of the PROF_Scan group
        ''' ========================================
        Dim tout_A As Boolean = True

        '''   HEADER
        If (tout_A = True) Then
            ' tout_A is set True just above and never changed, so the sections run in the order
            ' HEADER, XRAY BEAM, PHASES, GONIOMETER, CORRECTIONS, FITTING, DATA. The 0 passed to
            ' H5G.create is HDF5's default property list. Creating a group fails when a link of
            ' that name already exists, so the id has to refer to a location that does not hold
            ' these groups yet.
            MESURE_groupId_A = H5G.create(PROF_Scan_fileId, "HEADER", 0)
            '''############## Ecriture des infos d'entete#####################
            hdf5_write_integer_H5T_NATIVE_INT32(MESURE_groupId_A, "type_scan", l_Scan.type_scan)
            hdf5_write_integer_H5T_NATIVE_INT32(MESURE_groupId_A, "type_gonio", l_Scan.type_gonio)
            hdf5_write_integer_H5T_NATIVE_INT32(MESURE_groupId_A, "type_optics", l_Scan.type_optics)
            hdf5_write_integer_H5T_NATIVE_INT32(MESURE_groupId_A, "type_detector", l_Scan.type_detector)
            ' The char arrays are turned into strings for storage. The reader turns each stored
            ' string back into a char array exactly as long as the string.
            hdf5_write_string_H5T_STRING(MESURE_groupId_A, "Sample", New String(l_Scan.Echantillon))
            hdf5_write_string_H5T_STRING(MESURE_groupId_A, "Comment_1", New String(l_Scan.Entete))    'Entete
            hdf5_write_string_H5T_STRING(MESURE_groupId_A, "Comment_2", New String(l_Scan.Commentaires))
            ' Num_Manip is stored under the name "Data ID"; the reader looks for the same name.
            hdf5_write_integer_H5T_NATIVE_INT32(MESURE_groupId_A, "Data ID", l_Scan.Num_Manip)
            hdf5_write_string_H5T_STRING(MESURE_groupId_A, "Date", New String(l_Scan.Datte))
            hdf5_write_string_H5T_STRING(MESURE_groupId_A, "Time", New String(l_Scan.Heure))
            hdf5_write_string_H5T_STRING(MESURE_groupId_A, "Data Origine", l_Scan.Origine_Data)
            ' The reader builds its phase list from this count, not from the entries it finds
            ' under PHASES. This value should therefore equal Phases.Count, or some phases are
            ' lost or looked up where none were written.
            hdf5_write_integer_H5T_NATIVE_INT32(MESURE_groupId_A, "NB Phases", l_Scan.Nb_Phases)
            hdf5_write_double_H5T_NATIVE_DOUBLE(MESURE_groupId_A, "Time Stamp", l_Scan.TimeStamp)
            ' CInt throws OverflowException if the point count does not fit in an Int32. The
            ' reader uses this count to decide whether it opens the DATA dataset at all.
            hdf5_write_integer_H5T_NATIVE_INT32(MESURE_groupId_A, "NB DATA", CInt(l_Scan.Nb_Donnees_lu))
            hdf5_write_integer_H5T_NATIVE_INT32(MESURE_groupId_A, "Zone Index", l_Scan.Zone_Index)
            H5G.close(MESURE_groupId_A)
        End If

        '''   XRAY BEAM
        If (tout_A = True) Then
            MESURE_groupId_A = H5G.create(PROF_Scan_fileId, "XRAY BEAM", 0)
            hdf5_write_double_H5T_NATIVE_DOUBLE(MESURE_groupId_A, "Mean Wave length", l_Scan.Long_Onde_Moy)
            hdf5_write_double_H5T_NATIVE_DOUBLE(MESURE_groupId_A, "Wave length Ka1", l_Scan.Long_Onde_Ka1)
            hdf5_write_double_H5T_NATIVE_DOUBLE(MESURE_groupId_A, "Wave length Ka2", l_Scan.Long_Onde_Ka2)
            hdf5_write_double_H5T_NATIVE_DOUBLE(MESURE_groupId_A, "Wave length Kb", l_Scan.Long_Onde_Kb)
            hdf5_write_double_H5T_NATIVE_DOUBLE(MESURE_groupId_A, "Ka ratio", l_Scan.Ratio_Long_Onde)
            hdf5_write_double_H5T_NATIVE_DOUBLE(MESURE_groupId_A, "Kb ratio", l_Scan.Ratio_Long_Onde_Beta)
            Dim tmp_tube As String = ""
            ' The anode chars are joined one by one into a single string. On reading, only as many
            ' chars as the new Scan's tube array holds are copied back.
            For i As Integer = 0 To l_Scan.tube.Length - 1 Step +1
                tmp_tube &= CStr(l_Scan.tube(i))
            Next
            hdf5_write_string_H5T_STRING(MESURE_groupId_A, "Anode", tmp_tube)
            hdf5_write_string_H5T_STRING(MESURE_groupId_A, "Wave length unit", New String(l_Scan.Unite_Long_Onde))
            ' kV and mA are stored under the names Xray_GV and Xray_GC. The reader uses the same
            ' names, so they must not be renamed on one side only.
            hdf5_write_double_H5T_NATIVE_DOUBLE(MESURE_groupId_A, "Xray_GV", l_Scan.kV)
            hdf5_write_double_H5T_NATIVE_DOUBLE(MESURE_groupId_A, "Xray_GC", l_Scan.mA)
            hdf5_write_single_H5T_NATIVE_FLOAT(MESURE_groupId_A, "Beam width", l_Scan.largColl)
            hdf5_write_single_H5T_NATIVE_FLOAT(MESURE_groupId_A, "Beam heigth", l_Scan.hautColl)
            H5G.close(MESURE_groupId_A)
        End If

        '''   Phase
        If (tout_A = True) Then
            MESURE_groupId_A = H5G.create(PROF_Scan_fileId, "PHASES", 0)
            ' Phases are numbered from 1 as plain names "1", "2", and so on. Each phase goes to
            ' write_une_phase_dans_H5atex together with the PHASES group id, so whatever that
            ' helper creates lands inside PHASES.
            For i As Integer = 0 To l_Scan.Phases.Count - 1 Step +1
                write_une_phase_dans_H5atex(MESURE_groupId_A, (i + 1).ToString, l_Scan.Phases(i))
            Next
            H5G.close(MESURE_groupId_A)
        End If

        '''   GONIOMETER
        ''' ==========

        If (tout_A = True) Then
            MESURE_groupId_A = H5G.create(PROF_Scan_fileId, "GONIOMETER", 0)
            hdf5_write_single_H5T_NATIVE_FLOAT(MESURE_groupId_A, "Radius", l_Scan.Rayon_gonio)
            hdf5_write_single_H5T_NATIVE_FLOAT(MESURE_groupId_A, "Position X", l_Scan.X_gonio)
            hdf5_write_single_H5T_NATIVE_FLOAT(MESURE_groupId_A, "Position Y", l_Scan.Y_gonio)
            hdf5_write_single_H5T_NATIVE_FLOAT(MESURE_groupId_A, "Position Z", l_Scan.Z_gonio)
            hdf5_write_single_H5T_NATIVE_FLOAT(MESURE_groupId_A, "Oscillation X", l_Scan.Osc_X_gonio)
            hdf5_write_single_H5T_NATIVE_FLOAT(MESURE_groupId_A, "Oscillation Y", l_Scan.Osc_Y_gonio)
            hdf5_write_single_H5T_NATIVE_FLOAT(MESURE_groupId_A, "Oscillation Z", l_Scan.Osc_Z_gonio)
            ' The boolean is stored as an HDF5 hbool and read back with the matching hbool reader.
            hdf5_write_boolean_H5T_NATIVE_HBOOL(MESURE_groupId_A, "Regular steps", l_Scan.Pas_Regulier)
            hdf5_write_single_H5T_NATIVE_FLOAT(MESURE_groupId_A, "Theta R4", l_Scan.Theta_Lu_R4)
            hdf5_write_single_H5T_NATIVE_FLOAT(MESURE_groupId_A, "2Theta step", l_Scan.Pas2theta)
            hdf5_write_single_H5T_NATIVE_FLOAT(MESURE_groupId_A, "2Theta start", l_Scan.Deux_theta_Ini)
            hdf5_write_single_H5T_NATIVE_FLOAT(MESURE_groupId_A, "2Theta stop", l_Scan.Deux_theta_Fin)
            hdf5_write_single_H5T_NATIVE_FLOAT(MESURE_groupId_A, "Time per step", l_Scan.Temps_PPas)
            hdf5_write_single_H5T_NATIVE_FLOAT(MESURE_groupId_A, "Phi", l_Scan.Phi)
            hdf5_write_single_H5T_NATIVE_FLOAT(MESURE_groupId_A, "Khi", l_Scan.Khi)
            ' Theta is stored as a double, while every other angle in this group is a float. The
            ' reader uses the double reader for it to match.
            hdf5_write_double_H5T_NATIVE_DOUBLE(MESURE_groupId_A, "Theta", l_Scan.Theta_Lu)
            H5G.close(MESURE_groupId_A)
        End If

        '''   CORRECTIONS
        ''' ======

        If (tout_A = True) Then

            MESURE_groupId_A = H5G.create(PROF_Scan_fileId, "CORRECTIONS", 0)
            hdf5_write_integer_H5T_NATIVE_INT32(MESURE_groupId_A, "BACKGROUND TYPE", l_Scan.BkGd_type)
            hdf5_write_integer_H5T_NATIVE_INT32(MESURE_groupId_A, "BACKGROUND DEGREE", l_Scan.BkGd_degree)
            ' With no zone list, only a zero count is written and the BKG ZONES dataset is
            ' omitted. The reader reads the table only when the count is above 0, so it never
            ' looks for the missing dataset.
            If (l_Scan.BkGd_zones_debut IsNot Nothing) Then
                hdf5_write_integer_H5T_NATIVE_INT32(MESURE_groupId_A, "NB BKG ZONES", l_Scan.BkGd_zones_debut.Count)
                ' A 2 × n table: row 0 holds zone starts and row 1 holds zone ends. For example,
                ' starts {10, 50} and ends {20, 60} give [[10, 50], [20, 60]]. An empty but
                ' non-Nothing list yields a 2 × 0 table.
                Dim tmp_tbl(1, l_Scan.BkGd_zones_debut.Count - 1) As Integer
                For k As Integer = 0 To l_Scan.BkGd_zones_debut.Count - 1 Step +1
                    tmp_tbl(0, k) = l_Scan.BkGd_zones_debut(k)
                    ' BkGd_zones_fin is indexed with the same k, so it needs at least as many
                    ' entries as BkGd_zones_debut.
                    tmp_tbl(1, k) = l_Scan.BkGd_zones_fin(k)
                Next
                hdf5_write_integer_H5T_NATIVE_INT_2Darray(MESURE_groupId_A, "BKG ZONES", tmp_tbl)
            Else
                hdf5_write_integer_H5T_NATIVE_INT32(MESURE_groupId_A, "NB BKG ZONES", 0)

            End If
            hdf5_write_integer_H5T_NATIVE_INT32(MESURE_groupId_A, "STRIP Kalpha", l_Scan.Strip_K_alpha2)
            ' The value is converted with CInt before being stored as INT32. A fractional value is
            ' rounded, with halves going to the even neighbour (2.5 becomes 2, 3.5 becomes 4).
            hdf5_write_integer_H5T_NATIVE_INT32(MESURE_groupId_A, "SMOOTH PARAM", CInt(l_Scan.Smooth_Fit_Param))
            hdf5_write_integer_H5T_NATIVE_INT32(MESURE_groupId_A, "LORENTZ POL.", l_Scan.Lorentz_Polarisation)
            hdf5_write_integer_H5T_NATIVE_INT32(MESURE_groupId_A, "ABSORBTION", l_Scan.Absorbtion_Correction)
            H5G.close(MESURE_groupId_A)
        End If

        '''   FITTING
        ''' =======
        If (tout_A = True) Then

            MESURE_groupId_A = H5G.create(PROF_Scan_fileId, "FITTING", 0)
            hdf5_write_integer_H5T_NATIVE_INT32(MESURE_groupId_A, "FITTING METHOD", l_Scan.laMethode)
            hdf5_write_single_H5T_NATIVE_FLOAT(MESURE_groupId_A, "R.O.I. BEGIN", l_Scan.ROI_deb)
            hdf5_write_single_H5T_NATIVE_FLOAT(MESURE_groupId_A, "R.O.I. END", l_Scan.ROI_fin)
            hdf5_write_integer_H5T_NATIVE_INT32(MESURE_groupId_A, "R.O.I. BEGIN INDEX", l_Scan.ROI_Indice_debut)
            hdf5_write_integer_H5T_NATIVE_INT32(MESURE_groupId_A, "R.O.I. END INDEX", l_Scan.ROI_Indice_fin)
            hdf5_write_single_H5T_NATIVE_FLOAT(MESURE_groupId_A, "WRP", l_Scan.Fit_Wrp)
            hdf5_write_single_H5T_NATIVE_FLOAT(MESURE_groupId_A, "WRP LOW", l_Scan.Fit_Wrp_bas)
            hdf5_write_single_H5T_NATIVE_FLOAT(MESURE_groupId_A, "R EXP", l_Scan.Fit_R_exp)
            hdf5_write_integer_H5T_NATIVE_INT32(MESURE_groupId_A, "NB LOOPS", l_Scan.Fit_Loops)
            hdf5_write_integer_H5T_NATIVE_INT32(MESURE_groupId_A, "NB BIG LOOPS", l_Scan.Fit_Big_Loops)
            hdf5_write_integer_H5T_NATIVE_INT32(MESURE_groupId_A, "NB CALLS", l_Scan.Fit_Nb_Calls)
            hdf5_write_single_H5T_NATIVE_FLOAT(MESURE_groupId_A, "PRECISION", l_Scan.Fit_precision)
            ' This count decides how many FIT PARAM PHASE_n subgroups are created here. The reader
            ' loops on the stored value, so it must match the number of filled entries in the
            ' per-phase fit arrays.
            hdf5_write_integer_H5T_NATIVE_INT32(MESURE_groupId_A, "NB PHASES", l_Scan.Fit_nb_phase)

            For i As Integer = 0 To l_Scan.Fit_nb_phase - 1 Step +1
                Dim groupId As Int64
                Dim table_1D_2_composantes_float() As Single
                ' Two-element buffer that pairs each fitted value (element 0) with its matching
                ' fit_delta value (element 1). The reader unpacks the pair in that same order.
                ReDim table_1D_2_composantes_float(1)
                ' The per-phase subgroup is nested inside FITTING and numbered from 1. The reader
                ' rebuilds the path as FITTING/FIT PARAM PHASE_n/.
                groupId = H5G.create(MESURE_groupId_A, "FIT PARAM PHASE_" & (i + 1).ToString, 0)

                'cell mesh parameters a, b, c
                table_1D_2_composantes_float(0) = l_Scan.Fit_param_a(i)
                table_1D_2_composantes_float(1) = l_Scan.fit_delta_param_a(i)
                ' The same buffer is refilled before every write. Each dataset gets the buffer's
                ' contents at the moment of the call, so the order of the fill and the write
                ' matters.
                hdf5_write_single_H5T_NATIVE_FLOAT_1Darray(groupId, "CELL a", table_1D_2_composantes_float)
                table_1D_2_composantes_float(0) = l_Scan.Fit_param_b(i)
                table_1D_2_composantes_float(1) = l_Scan.fit_delta_param_b(i)
                hdf5_write_single_H5T_NATIVE_FLOAT_1Darray(groupId, "CELL b", table_1D_2_composantes_float)
                table_1D_2_composantes_float(0) = l_Scan.Fit_param_c(i)
                table_1D_2_composantes_float(1) = l_Scan.fit_delta_param_c(i)
                hdf5_write_single_H5T_NATIVE_FLOAT_1Darray(groupId, "CELL c", table_1D_2_composantes_float)

                'cell mesh angles alpha, beta, gamma
                table_1D_2_composantes_float(0) = l_Scan.Fit_param_alpha(i)
                table_1D_2_composantes_float(1) = l_Scan.fit_delta_param_alpha(i)
                hdf5_write_single_H5T_NATIVE_FLOAT_1Darray(groupId, "CELL alpha", table_1D_2_composantes_float)
                table_1D_2_composantes_float(0) = l_Scan.Fit_param_beta(i)
                table_1D_2_composantes_float(1) = l_Scan.fit_delta_param_beta(i)
                hdf5_write_single_H5T_NATIVE_FLOAT_1Darray(groupId, "CELL beta", table_1D_2_composantes_float)
                table_1D_2_composantes_float(0) = l_Scan.Fit_param_gamma(i)
                table_1D_2_composantes_float(1) = l_Scan.fit_delta_param_gamma(i)
                hdf5_write_single_H5T_NATIVE_FLOAT_1Darray(groupId, "CELL gamma", table_1D_2_composantes_float)

                'Form factor
                table_1D_2_composantes_float(0) = l_Scan.Fit_fact_form(i)
                table_1D_2_composantes_float(1) = l_Scan.fit_delta_fact_form(i)
                hdf5_write_single_H5T_NATIVE_FLOAT_1Darray(groupId, "Form Factor", table_1D_2_composantes_float)

                ' Number of reflexion subgroups written for this phase. The reader trims this
                ' count to the second dimension of its Fit_peak_deb array.
                hdf5_write_integer_H5T_NATIVE_INT32(groupId, "NB REFLEXIONS", l_Scan.Fit_nb_planParPhase(i))

                ' Reflexions are indexed (phase i, reflexion k) in the two-dimensional fit arrays
                ' and numbered from 1 in the group names.
                For k As Integer = 0 To l_Scan.Fit_nb_planParPhase(i) - 1 Step +1
                    Dim groupId_2 As Int64
                    groupId_2 = H5G.create(groupId, "FIT PARAM REFLEXION_" & (k + 1).ToString, 0)
                    ' The buffer is reset to two elements here because the MILLER step below grows
                    ' it to three. Without the reset, every reflexion after the first would store
                    ' three-element arrays for R.O.I., PIC HEIGHT and FWHM.
                    ReDim table_1D_2_composantes_float(1)

                    'R.O.I. Begin and End 
                    table_1D_2_composantes_float(0) = l_Scan.Fit_peak_deb(i, k)
                    table_1D_2_composantes_float(1) = l_Scan.Fit_peak_fin(i, k)
                    ' Unlike the other pairs, this one holds the peak window's begin and end
                    ' rather than a value and its delta.
                    hdf5_write_single_H5T_NATIVE_FLOAT_1Darray(groupId_2, "R.O.I. BEGIN END", table_1D_2_composantes_float)

                    'Pic height
                    table_1D_2_composantes_float(0) = l_Scan.Fit_intens(i, k)
                    table_1D_2_composantes_float(1) = l_Scan.fit_delta_intens(i, k)
                    hdf5_write_single_H5T_NATIVE_FLOAT_1Darray(groupId_2, "PIC HEIGHT", table_1D_2_composantes_float)

                    'FWHM
                    table_1D_2_composantes_float(0) = l_Scan.Fit_FWHM(i, k)
                    table_1D_2_composantes_float(1) = l_Scan.fit_delta_FWHM(i, k)
                    hdf5_write_single_H5T_NATIVE_FLOAT_1Darray(groupId_2, "FWHM", table_1D_2_composantes_float)

                    'hkl
                    ReDim table_1D_2_composantes_float(2)
                    ' The buffer now holds three elements for the Miller indices. They are stored
                    ' as floats, and the reader converts each one back to an integer with CInt.
                    table_1D_2_composantes_float(0) = l_Scan.Fit_hkl(i, k, 0)
                    table_1D_2_composantes_float(1) = l_Scan.Fit_hkl(i, k, 1)
                    table_1D_2_composantes_float(2) = l_Scan.Fit_hkl(i, k, 3)
                    hdf5_write_single_H5T_NATIVE_FLOAT_1Darray(groupId_2, "MILLER", table_1D_2_composantes_float)

                    ' The reflexion group is closed before the next iteration reassigns groupId_2.
                    ' The phase group is closed only after all of its reflexions.
                    H5G.close(groupId_2)
                Next
                H5G.close(groupId)
            Next
            ' FITTING is closed last, after every nested phase and reflexion group inside it has
            ' been closed.
            H5G.close(MESURE_groupId_A)

        End If

        ''' DATA
        ''' =========
        If (tout_A = True) Then

            MESURE_groupId_A = H5G.create(PROF_Scan_fileId, "DATA", 0)
            ' With no points, DATA is created empty. This matches the reader, which reads the
            ' 2THETA-INTENS dataset only when NB DATA is above 0.
            If (l_Scan.Nb_Donnees_lu > 0) Then
                ' Upper bounds are inclusive, so for example 3 points give a 2 × 3 array with
                ' columns 0 to 2.
                ReDim table_de_valeurs_1D_2_composantes_float(1, CInt(l_Scan.Nb_Donnees_lu - 1))

                For i As Long = 0 To l_Scan.Nb_Donnees_lu - 1 Step +1
                    ' Deux_theta and X_intensTOUT each need at least Nb_Donnees_lu entries.
                    table_de_valeurs_1D_2_composantes_float(0, CInt(i)) = l_Scan.Deux_theta(CInt(i))
                    table_de_valeurs_1D_2_composantes_float(1, CInt(i)) = l_Scan.X_intensTOUT(CInt(i))
                Next
                hdf5_write_single_H5T_NATIVE_FLOAT_2Darray(MESURE_groupId_A, "2THETA-INTENS", table_de_valeurs_1D_2_composantes_float)
            End If
            H5G.close(MESURE_groupId_A)

        End If

    End Sub

    ''' <summary>
    ''' Rebuilds a Scan from the groups written by write_torvatro_hdf5_PROF_SCAN. Every path is built by
    ''' plain concatenation, so racine_group must end with "/". Several counts read from the file
    ''' are cut down to the size of the stored dataset, or of the array the new Scan already holds,
    ''' instead of being trusted as written.
    ''' </summary>
    Private Function read_torvatro_hdf5_PROF_SCAN(ByVal PROF_Scan_fileId As Int64, ByVal racine_group As String, Optional ByVal lindex As Integer = 0) As Scan

        ' Most fields are overwritten from the file. However, tube, the background zone arrays and
        ' the fit arrays are filled in place, so their capacity is whatever a new Scan starts
        ' with.
        Dim tmp_TORVATRO_Scan As New Scan
        ' Scratch string reused for every text item before it is copied into a char array.
        Dim tmp_Entete As String = ""
        Dim tmp_subGroup As String = ""

        ''' ========================================
        ''' read the HEADER of the PROF_Scan group
        ''' ========================================
        Dim tout_A As Boolean = True

        '''   HEADER
        If (tout_A = True) Then
            ' Paths are joined as text. For example, racine_group "/S1/" gives
            ' "/S1/HEADER/type_scan", and a root without the trailing "/" would run the names
            ' together.
            tmp_subGroup = racine_group & "HEADER/"
            tmp_TORVATRO_Scan.type_scan = hdf5_read_integer_H5T_NATIVE_INT(PROF_Scan_fileId, tmp_subGroup & "type_scan")
            tmp_TORVATRO_Scan.type_gonio = hdf5_read_integer_H5T_NATIVE_INT(PROF_Scan_fileId, tmp_subGroup & "type_gonio")
            tmp_TORVATRO_Scan.type_optics = hdf5_read_integer_H5T_NATIVE_INT(PROF_Scan_fileId, tmp_subGroup & "type_optics")
            tmp_TORVATRO_Scan.type_detector = hdf5_read_integer_H5T_NATIVE_INT(PROF_Scan_fileId, tmp_subGroup & "type_detector")
            ' The char array is sized to the string's length; an empty string gives ReDim (-1),
            ' which is a zero-length array, and the loop is skipped. Mid is 1-based, which is why
            ' it is called with i + 1.
            tmp_Entete = hdf5_read_string_H5T_STRING(PROF_Scan_fileId, tmp_subGroup & "Sample")
            ReDim tmp_TORVATRO_Scan.Echantillon(tmp_Entete.Length - 1)
            For i As Integer = 0 To tmp_Entete.Length - 1 Step +1
                tmp_TORVATRO_Scan.Echantillon(i) = CChar(Mid(tmp_Entete, (i + 1), 1))
            Next
            tmp_Entete = hdf5_read_string_H5T_STRING(PROF_Scan_fileId, tmp_subGroup & "Comment_1")
            ReDim tmp_TORVATRO_Scan.Entete(tmp_Entete.Length - 1)
            For i As Integer = 0 To tmp_Entete.Length - 1 Step +1
                tmp_TORVATRO_Scan.Entete(i) = CChar(Mid(tmp_Entete, (i + 1), 1))
            Next
            tmp_Entete = hdf5_read_string_H5T_STRING(PROF_Scan_fileId, tmp_subGroup & "Comment_2")
            ReDim tmp_TORVATRO_Scan.Commentaires(tmp_Entete.Length - 1)
            For i As Integer = 0 To tmp_Entete.Length - 1 Step +1
                tmp_TORVATRO_Scan.Commentaires(i) = CChar(Mid(tmp_Entete, (i + 1), 1))
            Next
            tmp_TORVATRO_Scan.Num_Manip = hdf5_read_integer_H5T_NATIVE_INT(PROF_Scan_fileId, tmp_subGroup & "Data ID")
            ' CType from String to Char() produces a char array of the whole string. This gives
            ' the same result as the Mid loops above, in one step.
            tmp_TORVATRO_Scan.Datte = CType(hdf5_read_string_H5T_STRING(PROF_Scan_fileId, tmp_subGroup & "Date"), Char())
            tmp_TORVATRO_Scan.Heure = CType(hdf5_read_string_H5T_STRING(PROF_Scan_fileId, tmp_subGroup & "Time"), Char())
            tmp_TORVATRO_Scan.Origine_Data = hdf5_read_string_H5T_STRING(PROF_Scan_fileId, tmp_subGroup & "Data Origine")
            ' This value alone decides how many phases the PHASES section below reads back.
            tmp_TORVATRO_Scan.Nb_Phases = hdf5_read_integer_H5T_NATIVE_INT(PROF_Scan_fileId, tmp_subGroup & "NB Phases")
            tmp_TORVATRO_Scan.TimeStamp = hdf5_read_double_H5T_NATIVE_DOUBLE(PROF_Scan_fileId, tmp_subGroup & "Time Stamp")
            ' Read here because the DATA section relies on it. That section may later lower it to
            ' the size of the stored dataset.
            tmp_TORVATRO_Scan.Nb_Donnees_lu = hdf5_read_integer_H5T_NATIVE_INT(PROF_Scan_fileId, tmp_subGroup & "NB DATA")
            tmp_TORVATRO_Scan.Zone_Index = hdf5_read_integer_H5T_NATIVE_INT(PROF_Scan_fileId, tmp_subGroup & "Zone Index")
        End If

        '''   XRAY BEAM
        If (tout_A = True) Then

            tmp_subGroup = racine_group & "XRAY BEAM/"
            tmp_TORVATRO_Scan.Long_Onde_Moy = hdf5_read_double_H5T_NATIVE_DOUBLE(PROF_Scan_fileId, tmp_subGroup & "Mean Wave length")
            tmp_TORVATRO_Scan.Long_Onde_Ka1 = hdf5_read_double_H5T_NATIVE_DOUBLE(PROF_Scan_fileId, tmp_subGroup & "Wave length Ka1")
            tmp_TORVATRO_Scan.Long_Onde_Ka2 = hdf5_read_double_H5T_NATIVE_DOUBLE(PROF_Scan_fileId, tmp_subGroup & "Wave length Ka2")
            tmp_TORVATRO_Scan.Long_Onde_Kb = hdf5_read_double_H5T_NATIVE_DOUBLE(PROF_Scan_fileId, tmp_subGroup & "Wave length Kb")
            tmp_TORVATRO_Scan.Ratio_Long_Onde = hdf5_read_double_H5T_NATIVE_DOUBLE(PROF_Scan_fileId, tmp_subGroup & "Ka ratio")
            tmp_TORVATRO_Scan.Ratio_Long_Onde_Beta = hdf5_read_double_H5T_NATIVE_DOUBLE(PROF_Scan_fileId, tmp_subGroup & "Kb ratio")
            tmp_Entete = hdf5_read_string_H5T_STRING(PROF_Scan_fileId, tmp_subGroup & "Anode")
            ' The copy stops at the shorter of the two lengths and the array is not resized. For
            ' example, "Cu" read into a 4-slot tube fills slots 0 and 1 and leaves slots 2 and 3
            ' as they were. A stored string longer than the array loses its extra characters.
            For i As Integer = 0 To Math.Min(CInt(tmp_Entete.Length - 1), CInt(tmp_TORVATRO_Scan.tube.Length - 1)) Step +1
                tmp_TORVATRO_Scan.tube(i) = CChar(Mid(tmp_Entete, (i + 1), 1))
            Next
            tmp_TORVATRO_Scan.Unite_Long_Onde = CType(hdf5_read_string_H5T_STRING(PROF_Scan_fileId, tmp_subGroup & "Wave length unit"), Char())
            tmp_TORVATRO_Scan.kV = hdf5_read_double_H5T_NATIVE_DOUBLE(PROF_Scan_fileId, tmp_subGroup & "Xray_GV")
            tmp_TORVATRO_Scan.mA = hdf5_read_double_H5T_NATIVE_DOUBLE(PROF_Scan_fileId, tmp_subGroup & "Xray_GC")
            tmp_TORVATRO_Scan.largColl = hdf5_read_single_H5T_NATIVE_FLOAT(PROF_Scan_fileId, tmp_subGroup & "Beam width")
            tmp_TORVATRO_Scan.hautColl = hdf5_read_single_H5T_NATIVE_FLOAT(PROF_Scan_fileId, tmp_subGroup & "Beam heigth")

        End If

        ''' ========================================
        '''   PHASES
        ''' ========================================
        If (tout_A = True) Then
            ' Clearing first means the list ends up holding only the phases read from the file,
            ' added in order 1 to Nb_Phases.
            tmp_TORVATRO_Scan.Phases.Clear()
            For i As Integer = 0 To tmp_TORVATRO_Scan.Nb_Phases - 1 Step +1
                ' The root path and the 1-based phase number are passed on, and the helper builds
                ' the phase's own path from them.
                tmp_TORVATRO_Scan.Phases.Add(read_une_phase_dans_H5atex(PROF_Scan_fileId, racine_group, i + 1))
            Next
        End If

        ''' =======
        '''   GONIOMETER
        ''' =======

        If (tout_A = True) Then

            tmp_subGroup = racine_group & "GONIOMETER/"
            tmp_TORVATRO_Scan.Rayon_gonio = hdf5_read_single_H5T_NATIVE_FLOAT(PROF_Scan_fileId, tmp_subGroup & "Radius")
            tmp_TORVATRO_Scan.X_gonio = hdf5_read_single_H5T_NATIVE_FLOAT(PROF_Scan_fileId, tmp_subGroup & "Position X")
            tmp_TORVATRO_Scan.Y_gonio = hdf5_read_single_H5T_NATIVE_FLOAT(PROF_Scan_fileId, tmp_subGroup & "Position Y")
            tmp_TORVATRO_Scan.Z_gonio = hdf5_read_single_H5T_NATIVE_FLOAT(PROF_Scan_fileId, tmp_subGroup & "Position Z")

            tmp_TORVATRO_Scan.Osc_X_gonio = hdf5_read_single_H5T_NATIVE_FLOAT(PROF_Scan_fileId, tmp_subGroup & "Oscillation X")
            tmp_TORVATRO_Scan.Osc_Y_gonio = hdf5_read_single_H5T_NATIVE_FLOAT(PROF_Scan_fileId, tmp_subGroup & "Oscillation Y")
            tmp_TORVATRO_Scan.Osc_Z_gonio = hdf5_read_single_H5T_NATIVE_FLOAT(PROF_Scan_fileId, tmp_subGroup & "Oscillation Z")

            tmp_TORVATRO_Scan.Pas_Regulier = hdf5_read_boolean_H5T_NATIVE_HBOOL(PROF_Scan_fileId, tmp_subGroup & "Regular steps")
            tmp_TORVATRO_Scan.Theta_Lu_R4 = hdf5_read_single_H5T_NATIVE_FLOAT(PROF_Scan_fileId, tmp_subGroup & "Theta R4")

            tmp_TORVATRO_Scan.Pas2theta = hdf5_read_single_H5T_NATIVE_FLOAT(PROF_Scan_fileId, tmp_subGroup & "2Theta step")
            tmp_TORVATRO_Scan.Deux_theta_Ini = hdf5_read_single_H5T_NATIVE_FLOAT(PROF_Scan_fileId, tmp_subGroup & "2Theta start")
            tmp_TORVATRO_Scan.Deux_theta_Fin = hdf5_read_single_H5T_NATIVE_FLOAT(PROF_Scan_fileId, tmp_subGroup & "2Theta stop")
            tmp_TORVATRO_Scan.Temps_PPas = hdf5_read_single_H5T_NATIVE_FLOAT(PROF_Scan_fileId, tmp_subGroup & "Time per step")

            tmp_TORVATRO_Scan.Phi = hdf5_read_single_H5T_NATIVE_FLOAT(PROF_Scan_fileId, tmp_subGroup & "Phi")
            tmp_TORVATRO_Scan.Khi = hdf5_read_single_H5T_NATIVE_FLOAT(PROF_Scan_fileId, tmp_subGroup & "Khi")
            tmp_TORVATRO_Scan.Theta_Lu = hdf5_read_double_H5T_NATIVE_DOUBLE(PROF_Scan_fileId, tmp_subGroup & "Theta")

        End If

        ''' ========================================
        '''   CORRECTIONS
        ''' ========================================
        If (tout_A = True) Then

            tmp_subGroup = racine_group & "CORRECTIONS/"
            tmp_TORVATRO_Scan.BkGd_type = hdf5_read_integer_H5T_NATIVE_INT(PROF_Scan_fileId, tmp_subGroup & "BACKGROUND TYPE")
            tmp_TORVATRO_Scan.BkGd_degree = hdf5_read_integer_H5T_NATIVE_INT(PROF_Scan_fileId, tmp_subGroup & "BACKGROUND DEGREE")
            ' The count is read before the table, and the table is opened only when the count is
            ' positive.
            Dim tmp_Nb_zones As Integer = hdf5_read_integer_H5T_NATIVE_INT(PROF_Scan_fileId, tmp_subGroup & "NB BKG ZONES")
            If (tmp_Nb_zones > 0) Then
                Dim tmp_tbl(,) As Integer = hdf5_read_integer_H5T_NATIVE_INT_2Darray(PROF_Scan_fileId, tmp_subGroup & "BKG ZONES")
                ' A table with fewer than 2 rows yields no zones. A count larger than the table's
                ' width is cut down: for example, NB BKG ZONES = 5 with a 2 × 3 table reads 3
                ' zones.
                If (tmp_tbl.GetLength(0) < 2) Then
                    tmp_Nb_zones = 0
                ElseIf (tmp_Nb_zones > tmp_tbl.GetLength(1)) Then
                    tmp_Nb_zones = tmp_tbl.GetLength(1)
                End If
                For j As Integer = 0 To tmp_Nb_zones - 1 Step +1
                    ' The zone arrays of the new Scan are written in place, so they must already
                    ' hold at least tmp_Nb_zones entries.
                    tmp_TORVATRO_Scan.BkGd_zones_debut(j) = tmp_tbl(0, j)
                    tmp_TORVATRO_Scan.BkGd_zones_fin(j) = tmp_tbl(1, j)
                Next
            End If
            tmp_TORVATRO_Scan.Strip_K_alpha2 = hdf5_read_integer_H5T_NATIVE_INT(PROF_Scan_fileId, tmp_subGroup & "STRIP Kalpha")
            ' The stored value is an integer, so any fraction it had before writing was already
            ' rounded away.
            tmp_TORVATRO_Scan.Smooth_Fit_Param = hdf5_read_integer_H5T_NATIVE_INT(PROF_Scan_fileId, tmp_subGroup & "SMOOTH PARAM")
            tmp_TORVATRO_Scan.Lorentz_Polarisation = hdf5_read_integer_H5T_NATIVE_INT(PROF_Scan_fileId, tmp_subGroup & "LORENTZ POL.")
            tmp_TORVATRO_Scan.Absorbtion_Correction = hdf5_read_integer_H5T_NATIVE_INT(PROF_Scan_fileId, tmp_subGroup & "ABSORBTION")
        End If

        ''' ========================================
        '''   FITTING
        ''' ========================================
        If (tout_A = True) Then

            tmp_subGroup = racine_group & "FITTING/"
            tmp_TORVATRO_Scan.laMethode = hdf5_read_integer_H5T_NATIVE_INT(PROF_Scan_fileId, tmp_subGroup & "FITTING METHOD")
            tmp_TORVATRO_Scan.ROI_deb = hdf5_read_single_H5T_NATIVE_FLOAT(PROF_Scan_fileId, tmp_subGroup & "R.O.I. BEGIN")
            tmp_TORVATRO_Scan.ROI_fin = hdf5_read_single_H5T_NATIVE_FLOAT(PROF_Scan_fileId, tmp_subGroup & "R.O.I. END")
            tmp_TORVATRO_Scan.ROI_Indice_debut = hdf5_read_integer_H5T_NATIVE_INT(PROF_Scan_fileId, tmp_subGroup & "R.O.I. BEGIN INDEX")
            tmp_TORVATRO_Scan.ROI_Indice_fin = hdf5_read_integer_H5T_NATIVE_INT(PROF_Scan_fileId, tmp_subGroup & "R.O.I. END INDEX")
            tmp_TORVATRO_Scan.Fit_Wrp = hdf5_read_single_H5T_NATIVE_FLOAT(PROF_Scan_fileId, tmp_subGroup & "WRP")
            tmp_TORVATRO_Scan.Fit_Wrp_bas = hdf5_read_single_H5T_NATIVE_FLOAT(PROF_Scan_fileId, tmp_subGroup & "WRP LOW")
            tmp_TORVATRO_Scan.Fit_R_exp = hdf5_read_single_H5T_NATIVE_FLOAT(PROF_Scan_fileId, tmp_subGroup & "R EXP")
            tmp_TORVATRO_Scan.Fit_Loops = hdf5_read_integer_H5T_NATIVE_INT(PROF_Scan_fileId, tmp_subGroup & "NB LOOPS")
            tmp_TORVATRO_Scan.Fit_Big_Loops = hdf5_read_integer_H5T_NATIVE_INT(PROF_Scan_fileId, tmp_subGroup & "NB BIG LOOPS")
            tmp_TORVATRO_Scan.Fit_Nb_Calls = hdf5_read_integer_H5T_NATIVE_INT(PROF_Scan_fileId, tmp_subGroup & "NB CALLS")
            tmp_TORVATRO_Scan.Fit_precision = hdf5_read_single_H5T_NATIVE_FLOAT(PROF_Scan_fileId, tmp_subGroup & "PRECISION")
            ' The stored count drives how many FIT PARAM PHASE_n subgroups are read back.
            tmp_TORVATRO_Scan.Fit_nb_phase = hdf5_read_integer_H5T_NATIVE_INT(PROF_Scan_fileId, tmp_subGroup & "NB PHASES")

            For i As Integer = 0 To tmp_TORVATRO_Scan.Fit_nb_phase - 1 Step +1
                Dim tmp_table_1D_2_composantes_float() As Single
                ' For example, phase index 1 uses racine_group & "FITTING/FIT PARAM PHASE_2/".
                tmp_subGroup = racine_group & "FITTING/" & "FIT PARAM PHASE_" & (i + 1).ToString & "/"

                'cell mesh parameters a, b, c
                tmp_table_1D_2_composantes_float = hdf5_read_single_H5T_NATIVE_FLOAT_1Darray(PROF_Scan_fileId, tmp_subGroup & "CELL a")
                ' Element 0 is the fitted value and element 1 is its delta, which is the order the
                ' writer packed them in.
                tmp_TORVATRO_Scan.Fit_param_a(i) = tmp_table_1D_2_composantes_float(0)
                tmp_TORVATRO_Scan.fit_delta_param_a(i) = tmp_table_1D_2_composantes_float(1)
                tmp_table_1D_2_composantes_float = hdf5_read_single_H5T_NATIVE_FLOAT_1Darray(PROF_Scan_fileId, tmp_subGroup & "CELL b")
                tmp_TORVATRO_Scan.Fit_param_b(i) = tmp_table_1D_2_composantes_float(0)
                tmp_TORVATRO_Scan.fit_delta_param_b(i) = tmp_table_1D_2_composantes_float(1)
                tmp_table_1D_2_composantes_float = hdf5_read_single_H5T_NATIVE_FLOAT_1Darray(PROF_Scan_fileId, tmp_subGroup & "CELL c")
                tmp_TORVATRO_Scan.Fit_param_c(i) = tmp_table_1D_2_composantes_float(0)
                tmp_TORVATRO_Scan.fit_delta_param_c(i) = tmp_table_1D_2_composantes_float(1)

                'cell mesh angles alpha, beta, gamma
                tmp_table_1D_2_composantes_float = hdf5_read_single_H5T_NATIVE_FLOAT_1Darray(PROF_Scan_fileId, tmp_subGroup & "CELL alpha")
                tmp_TORVATRO_Scan.Fit_param_alpha(i) = tmp_table_1D_2_composantes_float(0)
                tmp_TORVATRO_Scan.fit_delta_param_alpha(i) = tmp_table_1D_2_composantes_float(1)
                tmp_table_1D_2_composantes_float = hdf5_read_single_H5T_NATIVE_FLOAT_1Darray(PROF_Scan_fileId, tmp_subGroup & "CELL beta")
                tmp_TORVATRO_Scan.Fit_param_beta(i) = tmp_table_1D_2_composantes_float(0)
                tmp_TORVATRO_Scan.fit_delta_param_beta(i) = tmp_table_1D_2_composantes_float(1)
                tmp_table_1D_2_composantes_float = hdf5_read_single_H5T_NATIVE_FLOAT_1Darray(PROF_Scan_fileId, tmp_subGroup & "CELL gamma")
                tmp_TORVATRO_Scan.Fit_param_gamma(i) = tmp_table_1D_2_composantes_float(0)
                tmp_TORVATRO_Scan.fit_delta_param_gamma(i) = tmp_table_1D_2_composantes_float(1)

                'Form Factor
                tmp_table_1D_2_composantes_float = hdf5_read_single_H5T_NATIVE_FLOAT_1Darray(PROF_Scan_fileId, tmp_subGroup & "Form Factor")
                tmp_TORVATRO_Scan.Fit_fact_form(i) = tmp_table_1D_2_composantes_float(0)
                tmp_TORVATRO_Scan.fit_delta_fact_form(i) = tmp_table_1D_2_composantes_float(1)

                tmp_TORVATRO_Scan.Fit_nb_planParPhase(i) = hdf5_read_integer_H5T_NATIVE_INT(PROF_Scan_fileId, tmp_subGroup & "NB REFLEXIONS")
                ' The reflexion count is cut down to the capacity of the fit arrays. For example,
                ' 12 stored reflexions with a second dimension of 10 reads only reflexions 1 to
                ' 10, and the trimmed count is what remains in Fit_nb_planParPhase.
                If (tmp_TORVATRO_Scan.Fit_nb_planParPhase(i) > tmp_TORVATRO_Scan.Fit_peak_deb.GetLength(1)) Then
                    tmp_TORVATRO_Scan.Fit_nb_planParPhase(i) = tmp_TORVATRO_Scan.Fit_peak_deb.GetLength(1)
                End If

                For k As Integer = 0 To tmp_TORVATRO_Scan.Fit_nb_planParPhase(i) - 1 Step +1
                    ' The path is rebuilt for each reflexion, for example FITTING/FIT PARAM
                    ' PHASE_1/FIT PARAM REFLEXION_3/.
                    tmp_subGroup = racine_group & "FITTING/" & "FIT PARAM PHASE_" & (i + 1).ToString & "/FIT PARAM REFLEXION_" & (k + 1).ToString & "/"

                    'R.O.I. Begin and End
                    tmp_table_1D_2_composantes_float = hdf5_read_single_H5T_NATIVE_FLOAT_1Darray(PROF_Scan_fileId, tmp_subGroup & "R.O.I. BEGIN END")
                    tmp_TORVATRO_Scan.Fit_peak_deb(i, k) = tmp_table_1D_2_composantes_float(0)
                    tmp_TORVATRO_Scan.Fit_peak_fin(i, k) = tmp_table_1D_2_composantes_float(1)

                    'Pic height
                    tmp_table_1D_2_composantes_float = hdf5_read_single_H5T_NATIVE_FLOAT_1Darray(PROF_Scan_fileId, tmp_subGroup & "PIC HEIGHT")
                    tmp_TORVATRO_Scan.Fit_intens(i, k) = tmp_table_1D_2_composantes_float(0)
                    tmp_TORVATRO_Scan.fit_delta_intens(i, k) = tmp_table_1D_2_composantes_float(1)

                    'FWHM
                    tmp_table_1D_2_composantes_float = hdf5_read_single_H5T_NATIVE_FLOAT_1Darray(PROF_Scan_fileId, tmp_subGroup & "FWHM")
                    tmp_TORVATRO_Scan.Fit_FWHM(i, k) = tmp_table_1D_2_composantes_float(0)
                    tmp_TORVATRO_Scan.fit_delta_FWHM(i, k) = tmp_table_1D_2_composantes_float(1)

                    'hkl
                    tmp_table_1D_2_composantes_float = hdf5_read_single_H5T_NATIVE_FLOAT_1Darray(PROF_Scan_fileId, tmp_subGroup & "MILLER")
                    ' CInt rounds each float to the nearest integer, with halves going to even. A
                    ' stored 2.0 becomes 2, and 2.5 would also become 2.
                    tmp_TORVATRO_Scan.Fit_hkl(i, k, 0) = CInt(tmp_table_1D_2_composantes_float(0))
                    tmp_TORVATRO_Scan.Fit_hkl(i, k, 1) = CInt(tmp_table_1D_2_composantes_float(1))
                    tmp_TORVATRO_Scan.Fit_hkl(i, k, 3) = CInt(tmp_table_1D_2_composantes_float(2))

                Next
            Next
        End If

        ''' ========================================
        '''   DATA
        ''' ========================================
        If (tout_A = True) Then
            Dim tmp_table_de_valeurs_1D_2_composantes_float(,) As Single

            tmp_subGroup = racine_group & "DATA/"
            ' The dataset is opened only when the header count is positive, matching the writer,
            ' which leaves DATA empty when there are no points.
            If (tmp_TORVATRO_Scan.Nb_Donnees_lu > 0) Then
                tmp_table_de_valeurs_1D_2_composantes_float = hdf5_read_single_H5T_NATIVE_FLOAT_2Darray(PROF_Scan_fileId, tmp_subGroup & "2THETA-INTENS")
                ' A table with fewer than 2 rows sets the count to 0, and a table narrower than
                ' the count lowers it. For example, NB DATA = 1000 with a 2 × 800 table reads 800
                ' points.
                If (tmp_table_de_valeurs_1D_2_composantes_float.GetLength(0) < 2) Then
                    tmp_TORVATRO_Scan.Nb_Donnees_lu = 0
                ElseIf (tmp_table_de_valeurs_1D_2_composantes_float.GetLength(1) < tmp_TORVATRO_Scan.Nb_Donnees_lu) Then
                    tmp_TORVATRO_Scan.Nb_Donnees_lu = tmp_table_de_valeurs_1D_2_composantes_float.GetLength(1)
                End If
                ' Both arrays are sized from the possibly lowered count. A count of 0 gives ReDim
                ' (-1), which makes empty arrays, and the copy loop is skipped.
                ReDim tmp_TORVATRO_Scan.Deux_theta(CInt(tmp_TORVATRO_Scan.Nb_Donnees_lu - 1))
                ReDim tmp_TORVATRO_Scan.X_intensTOUT(CInt(tmp_TORVATRO_Scan.Nb_Donnees_lu - 1))

                For i As Long = 0 To tmp_TORVATRO_Scan.Nb_Donnees_lu - 1 Step +1
                    tmp_TORVATRO_Scan.Deux_theta(CInt(i)) = tmp_table_de_valeurs_1D_2_composantes_float(0, CInt(i))
                    tmp_TORVATRO_Scan.X_intensTOUT(CInt(i)) = tmp_table_de_valeurs_1D_2_composantes_float(1, CInt(i))
                Next
            End If
        End If

        ' The Scan returned is a fresh object built from the file, not the one that was written.
        Return tmp_TORVATRO_Scan
    End Function
End Module
