' Stores a PROF profile as a tree of HDF5 groups and reads it back into a new PROF. The writer
' creates one root group named from an index and the tag "PROF". It fills it with HEADER, XRAY
' PARAMETER, GONIOMETER, PHASES and SCANS, plus MES FILE and STRAIN when the profile's flags call
' for them, and hands each phase and each scan to its own write helper. The reader finds datasets
' by absolute paths under "/<dataset name>/". Header values it reads first (counts, type_gonio,
' type_scan) decide how many phases and scans it fetches and which optional groups it reads. Both
' methods share a local withGroup switch that must agree so that reader and writer see the same
' sections.
Option Strict Off
Option Explicit On

Imports HDF.PInvoke

Partial Module TORVATRO_HDF5


#Region "WRITE PROF"
    ''' <summary>
    ''' Writes one profile below fileId as a new root group. The file must already be open for
    ''' writing and stays open, because only the groups created here are closed. A negative lindex
    ''' asks for the index to be derived from the groups already at the file root.
    ''' </summary>
    Public Sub write_torvatro_hdf5_PROF(ByVal fileId As Int64, ByVal l_Prof As PROF, ByVal lindex As Integer)

        ' read_torvatro_hdf5_PROF has the same switch. Both must pick the same sections, or the reader
        ' will look up groups the writer never created.
        Dim withGroup As Boolean = True
        ' Only a negative value triggers the lookup; zero and positive indices are used as given.
        ' A caller-supplied index must not name an existing group, because H5G.create refuses a
        ' link name that already exists.
        If lindex < 0 Then
            Dim L_group As New List(Of String)
            ' Collects the names of the root groups into L_group; get_last_number_listgroup then
            ' turns that list into the index used for the new group.
            ListerGroupesRacineHDF5_id(fileId, "/", L_group)
            lindex = get_last_number_listgroup(L_group)
        End If
        Dim index As Integer = lindex
        ' The group name joins the index and this tag with an underscore, so index 3 gives
        ' "/3_PROF". The reader receives the part after the slash as nomdudataset.
        Dim lotypeDataset As String = "PROF"

        ' Création du groupe PROF dans le fichier HDF5.Cela correspond à la création de la structure de données hiérarchique.
        Dim groupId As Int64 = H5G.create(fileId, "/" + index.ToString + "_" + lotypeDataset, 0, 0, 0)

#Region "HEADER"

        ' The reader relies on type_gonio, type_scan, Nb Phases and Number of scans from this
        ' group to decide what else to read, so these names and types must stay stable.
        If withGroup = True Then

            'Création d'un groupe "HEADER" pour contenir les métadonnées du profil.
            Dim headerGroupId As Int64 = H5G.create(groupId, "HEADER", 0, 0, 0)

            'Sample info
            hdf5_write_string_H5T_STRING(headerGroupId, "Sample", l_Prof.Echantillon)
            ' Datasets are found by path when reading. Each name here must match the string in
            ' read_torvatro_hdf5_PROF exactly, including spaces and case.
            hdf5_write_string_H5T_STRING(headerGroupId, "User", l_Prof.User)
            ' Entete and Commentaires are handed over as they are; the reader rebuilds them
            ' character by character into Char arrays.
            hdf5_write_string_H5T_STRING(headerGroupId, "Comment_1", l_Prof.Entete)
            hdf5_write_string_H5T_STRING(headerGroupId, "Comment_2", l_Prof.Commentaires)
            ' Integers go out as 32-bit native ints, which the reader fetches with
            ' hdf5_read_integer_H5T_NATIVE_INT.
            hdf5_write_integer_H5T_NATIVE_INT32(headerGroupId, "Data ID", l_Prof.Num_Manip)
            hdf5_write_string_H5T_STRING(headerGroupId, "Date", l_Prof.Datte)
            hdf5_write_string_H5T_STRING(headerGroupId, "Time", l_Prof.Heure)
            hdf5_write_string_H5T_STRING(headerGroupId, "Data Origine", l_Prof.Origine_Data)

            'Prof Info
            hdf5_write_integer_H5T_NATIVE_INT32(headerGroupId, "type_scan", l_Prof.type_scan)
            hdf5_write_integer_H5T_NATIVE_INT32(headerGroupId, "type_gonio", l_Prof.type_gonio)
            hdf5_write_integer_H5T_NATIVE_INT32(headerGroupId, "type_optics", l_Prof.type_optics)
            hdf5_write_integer_H5T_NATIVE_INT32(headerGroupId, "type_detector", l_Prof.type_detector)

            ' Nb Phases should equal les_Phases.Count, because the writer loops over the list
            ' while the reader loops over this stored count.
            hdf5_write_integer_H5T_NATIVE_INT32(headerGroupId, "Nb Phases", l_Prof.Nb_Phases)
            hdf5_write_integer_H5T_NATIVE_INT32(headerGroupId, "Number of scans", l_Prof.Nb_Scans)
            hdf5_write_integer_H5T_NATIVE_INT32(headerGroupId, "Number of zones", l_Prof.NB_Zones)

            'Fermeture du groupe "HEADER" dans le fichier HDF5.
            H5G.close(headerGroupId)

        End If

#End Region

#Region "XRAY"
        ' Wavelengths and ratios are stored as doubles and beam sizes as singles; each matching
        ' reader call must use the same type helper as here.
        If withGroup = True Then

            ' Création d'un groupe "XRAY PARAMETER" pour contenir les paramètres de rayonnement X.
            Dim xrayGroupId As Int64 = H5G.create(groupId, "XRAY PARAMETER", 0, 0, 0)

            'X-Ray
            hdf5_write_double_H5T_NATIVE_DOUBLE(xrayGroupId, "Mean Wave length", l_Prof.Long_Onde_Moy)
            ' The Ka1, Ka2 and Kb wavelengths and the two ratios are separate scalars, each
            ' matched by its exact name in the reader.
            hdf5_write_double_H5T_NATIVE_DOUBLE(xrayGroupId, "Wave length Ka1", l_Prof.Long_Onde_Ka1)
            hdf5_write_double_H5T_NATIVE_DOUBLE(xrayGroupId, "Wave length Ka2", l_Prof.Long_Onde_Ka2)
            hdf5_write_double_H5T_NATIVE_DOUBLE(xrayGroupId, "Wave length Kb", l_Prof.Long_Onde_Kb)
            hdf5_write_double_H5T_NATIVE_DOUBLE(xrayGroupId, "Wave length used", l_Prof.Long_Onde_Used)
            hdf5_write_double_H5T_NATIVE_DOUBLE(xrayGroupId, "Ka ratio", l_Prof.Ratio_Long_Onde)
            hdf5_write_double_H5T_NATIVE_DOUBLE(xrayGroupId, "Kb ratio", l_Prof.Ratio_Long_Onde_Beta)

            ' tube is a character array, so the loop joins its characters into one String for the
            ' string helper. An empty array gives an empty string, and the reader casts the string
            ' back to Char().
            Dim ladtring As String = ""
            For i As Integer = 0 To l_Prof.tube.Length - 1
                ladtring += CStr(l_Prof.tube(i))
            Next
            hdf5_write_string_H5T_STRING(xrayGroupId, "Anode", ladtring)

            ' The same variable is reused, so it must be cleared first; otherwise the unit text
            ' would be appended to the anode text.
            ladtring = ""
            For i As Integer = 0 To l_Prof.Unite_Long_Onde.Length - 1
                ladtring += CStr(l_Prof.Unite_Long_Onde(i))
            Next
            hdf5_write_string_H5T_STRING(xrayGroupId, "Wave length unit", ladtring)
            ' kV and mA are stored under the names Xray_GV and Xray_GC, and the reader looks them
            ' up under those same names.
            hdf5_write_integer_H5T_NATIVE_INT32(xrayGroupId, "Xray_GV", l_Prof.kV)
            hdf5_write_integer_H5T_NATIVE_INT32(xrayGroupId, "Xray_GC", l_Prof.mA)
            hdf5_write_single_H5T_NATIVE_FLOAT(xrayGroupId, "Beam width", l_Prof.largColl)
            hdf5_write_single_H5T_NATIVE_FLOAT(xrayGroupId, "Beam heigth", l_Prof.hautColl)


            'Fermeture du groupe "XRAY PARAMETER" dans le fichier HDF5.
            H5G.close(xrayGroupId)

        End If

#End Region

#Region "GONIO"
        If withGroup = True Then

            ' Création d'un groupe "GONIOMETER" pour contenir les paramètres du goniomètre.
            Dim gonioGroupId As Int64 = H5G.create(groupId, "GONIOMETER", 0, 0, 0)

            'Goniometer
            hdf5_write_single_H5T_NATIVE_FLOAT(gonioGroupId, "Radius", l_Prof.Rayon_gonio)
            ' Position and oscillation are written as three separate singles per axis rather than
            ' as arrays.
            hdf5_write_single_H5T_NATIVE_FLOAT(gonioGroupId, "Position X", l_Prof.X_gonio)
            hdf5_write_single_H5T_NATIVE_FLOAT(gonioGroupId, "Position Y", l_Prof.Y_gonio)
            hdf5_write_single_H5T_NATIVE_FLOAT(gonioGroupId, "Position Z", l_Prof.Z_gonio)
            hdf5_write_single_H5T_NATIVE_FLOAT(gonioGroupId, "Oscillation X", l_Prof.Osc_X_gonio)
            hdf5_write_single_H5T_NATIVE_FLOAT(gonioGroupId, "Oscillation Y", l_Prof.Osc_Y_gonio)
            hdf5_write_single_H5T_NATIVE_FLOAT(gonioGroupId, "Oscillation Z", l_Prof.Osc_Z_gonio)

            ' The three Pulstec datasets exist only when type_gonio is 101. The reader tests the
            ' same value, read back from HEADER, before looking them up, so the two tests must
            ' stay in step.
            If l_Prof.type_gonio = 101 Then
                hdf5_write_single_H5T_NATIVE_FLOAT(gonioGroupId, "Pulstec Theta", l_Prof.Theta_Pulstec)
                hdf5_write_single_H5T_NATIVE_FLOAT(gonioGroupId, "Pulstec Z", l_Prof.Z_Pulstec)
                hdf5_write_single_H5T_NATIVE_FLOAT(gonioGroupId, "Pulstec Phi", l_Prof.Phi_Pulstec)
            End If

            H5G.close(gonioGroupId)

        End If
#End Region

#Region "LES PHASES"
        If withGroup = True Then

            ' Création d'un groupe "PHASES" pour contenir les phases.
            Dim phasGI_Id As Int64 = H5G.create(groupId, "PHASES", 0, 0, 0)

            ' Each phase goes into a child group named by its 1-based position, so the first list
            ' entry becomes "1". The reader passes lap + 1 to read_une_phase_dans_H5atex for the
            ' same reason. An empty list leaves PHASES as an empty group.
            For lap As Integer = 0 To l_Prof.les_Phases.Count - 1
                write_une_phase_dans_H5atex(phasGI_Id, (lap + 1).ToString, l_Prof.les_Phases(lap))
            Next

            'Fermeture du groupe "PHASES" dans le fichier HDF5.
            H5G.close(phasGI_Id)

        End If
#End Region

#Region "PARAMETERS"
        If withGroup = False Then

            ' Création d'un groupe "PARAMETERS" pour contenir les test_Param.
            Dim paramGroupId As Int64 = H5G.create(groupId, "PARAMETERS", 0, 0, 0)

            hdf5_write_integer_H5T_NATIVE_INT32(paramGroupId, "Number of scans", l_Prof.Nb_Scans)
            hdf5_write_integer_H5T_NATIVE_INT32(paramGroupId, "Selected scan", l_Prof.le_scan_marque)

            hdf5_write_integer_H5T_NATIVE_INT32(paramGroupId, "Number of points in the scans", CInt(l_Prof.Nb_Donnees_lu))

            Dim KhiPhi(1, l_Prof.khi.Length - 1) As Single

            For p As Integer = 0 To l_Prof.khi.Length - 1
                KhiPhi(0, p) = l_Prof.khi(p)
                KhiPhi(1, p) = l_Prof.phi(p)
            Next
            hdf5_write_single_H5T_NATIVE_FLOAT_2Darray(paramGroupId, "Khi Phi", KhiPhi)
            hdf5_write_double_H5T_NATIVE_DOUBLE(paramGroupId, "Theta", l_Prof.Theta_Lu)
            hdf5_write_single_H5T_NATIVE_FLOAT_1Darray(paramGroupId, "2Theta", l_Prof.Deux_theta)

            hdf5_write_integer_H5T_NATIVE_INT32(paramGroupId, "Calibration code", l_Prof.Code_Calibration)
            hdf5_write_integer_H5T_NATIVE_INT32(paramGroupId, "Calibration degree", l_Prof.Degre_Calibration)
            hdf5_write_double_H5T_NATIVE_DOUBLE_1Darray(paramGroupId, "Calibration coeff", l_Prof.Coef_Calibration)

            hdf5_write_integer_H5T_NATIVE_INT32(paramGroupId, "Nb data", CInt(l_Prof.Nb_Donnees_lu))
            hdf5_write_integer_H5T_NATIVE_INT32(paramGroupId, "R.O.I. Begin", l_Prof.ROI_deb)
            hdf5_write_integer_H5T_NATIVE_INT32(paramGroupId, "R.O.I. End", l_Prof.ROI_fin)
            hdf5_write_single_H5T_NATIVE_FLOAT_1Darray(paramGroupId, "Bin_X", l_Prof.BIN_X)
            hdf5_write_single_H5T_NATIVE_FLOAT_1Darray(paramGroupId, "Bin_Y", l_Prof.BIN_Y)
            hdf5_write_single_H5T_NATIVE_FLOAT_1Darray(paramGroupId, "Smooth Code", l_Prof.I_Smooth)

            hdf5_write_integer_H5T_NATIVE_INT32(paramGroupId, "Strain", l_Prof.Avec_Strain)
            H5G.close(paramGroupId)

        End If
#End Region

#Region "SCANS"
        If withGroup = True Then

            ' Création d'un groupe "SCANS" pour contenir les données des scans de profil.
            Dim ScansGroupId As Int64 = H5G.create(groupId, "SCANS", 0, 0, 0)

            ' Écrire chaque "scan" individuel dans le groupe HDF5.
            For csca As Integer = 0 To l_Prof.Nb_Scans - 1
                ' Reports progress as csca against the last index Nb_Scans - 1; with a single scan
                ' both values are 0.
                Public_Functions.active_PGB(csca, l_Prof.Nb_Scans - 1, 0, 0)
                ' Scans are named from 1, so scan index 0 is stored as "SCAN_1". The loop runs up
                ' to Nb_Scans rather than les_scans.Count, so the list must hold at least Nb_Scans
                ' entries.
                Dim ScanGroupId As Int64 = H5G.create(ScansGroupId, "SCAN_" + (csca + 1).ToString, 0, 0, 0)
                'call to write scan
                write_torvatro_hdf5_PROF_SCAN(ScanGroupId, l_Prof.les_scans(csca), csca)
                'Fermeture du groupe  " Scan" dans le fichier HDF5.
                H5G.close(ScanGroupId)
            Next

            ' Création des groupes "SUM" et "FIT" pour contenir les données de la somme et du fit des scans de profil.
            Dim sumGroupId As Int64 = H5G.create(ScansGroupId, "SUM", 0, 0, 0)
            ' The sum and the fit use the same scan writer as single scans, with 1 as the index.
            ' They sit beside the SCAN_n groups, so counting the children of SCANS does not give
            ' the scan count; the reader uses Number of scans instead.
            write_torvatro_hdf5_PROF_SCAN(sumGroupId, l_Prof.La_Somme, 1)
            H5G.close(sumGroupId)
            Dim fitpropGroupId As Int64 = H5G.create(ScansGroupId, "FIT", 0, 0, 0)
            write_torvatro_hdf5_PROF_SCAN(fitpropGroupId, l_Prof.Le_Fit, 1)
            H5G.close(fitpropGroupId)

            'Fermeture du groupe "Scans" dans le fichier HDF5.
            H5G.close(ScansGroupId)

        End If
#End Region

#Region "FICHIER .MES"
        If withGroup = True Then

            ' A MES FILE group is created only for type_scan 1011. This test runs before the
            ' STRAIN block below can change type_scan, and the reader tests the header value in
            ' the same order.
            If l_Prof.type_scan = 1011 Then
                Dim MesGroupId As Int64 = H5G.create(groupId, "MES FILE", 0, 0, 0)

                ' The index array and the file-name array are stored side by side; the reader
                ' restores both from these two names.
                hdf5_write_long_H5T_NATIVE_INT64_1Darray(MesGroupId, "MES Index", l_Prof.Fich_MES_Index)
                hdf5_write_string_H5T_STRING_1Darray(MesGroupId, "MES Files", l_Prof.Fich_MES_Nom)
                H5G.close(MesGroupId)
            End If
        End If
#End Region

#Region "STRAIN"
        If withGroup = True Then
            ' STRAIN is written only when Avec_Strain is 1. The reader takes the presence of this
            ' group as the signal to turn strain on.
            If l_Prof.Avec_Strain = 1 Then

                ' HEADER already holds the original type_scan, so this change affects only the
                ' in-memory profile. The reader applies the same value, 101, once it finds a
                ' STRAIN group.
                l_Prof.type_scan = 101

                Dim StrainGroupId As Int64 = H5G.create(groupId, "STRAIN", 0, 0, 0)

                ' Strain scalars are stored as singles and the calibration coefficients as a
                ' double array, matching the reader's calls.
                hdf5_write_single_H5T_NATIVE_FLOAT(StrainGroupId, "Elasticity NU", l_Prof.Les_Strains.Elas_Isotrop_Nu)
                hdf5_write_single_H5T_NATIVE_FLOAT(StrainGroupId, "Elasticity E", l_Prof.Les_Strains.Elas_Isotrop_E)
                hdf5_write_single_H5T_NATIVE_FLOAT(StrainGroupId, "INCIDENCE ANGLE", l_Prof.Les_Strains.Incidence_Angle)
                hdf5_write_single_H5T_NATIVE_FLOAT(StrainGroupId, "SAMPLE DETECTOR DISTANCE", l_Prof.Les_Strains.Distance_Detec_Sample)

                hdf5_write_double_H5T_NATIVE_DOUBLE_1Darray(StrainGroupId, "CALIBRATION COEFF", l_Prof.Les_Strains.Coeff_Calibration_Pulstec)

                ' Phase and reflexion ids are stored as integers, next to the alpha range, which
                ' is written as singles.
                hdf5_write_integer_H5T_NATIVE_INT32(StrainGroupId, "PHASE ID", l_Prof.Les_Strains.Quelle_Phase)
                hdf5_write_integer_H5T_NATIVE_INT32(StrainGroupId, "REFLEXION ID", l_Prof.Les_Strains.Quel_Plan)
                hdf5_write_single_H5T_NATIVE_FLOAT(StrainGroupId, "ALPHA BEGIN", l_Prof.Les_Strains.Alpha_deb)
                hdf5_write_single_H5T_NATIVE_FLOAT(StrainGroupId, "ALPHA END", l_Prof.Les_Strains.Alpha_fin)
                hdf5_write_integer_H5T_NATIVE_INT32(StrainGroupId, "SPIRAL CORRECTION", l_Prof.Les_Strains.Corr_Spirale)

                ' Fermeture du groupe "STRAIN" dans le fichier HDF5.
                H5G.close(StrainGroupId)
            End If
        End If
#End Region

        'Fermeture du groupe "profil" dans le fichier HDF5.
        H5G.close(groupId)

    End Sub


    ''' <summary>
    ''' Builds a new PROF from the profile stored under "/nomdudataset/" in the named file; for
    ''' example, "3_PROF" leads to datasets such as "/3_PROF/HEADER/Sample". The file is opened
    ''' several times: once for the header sections, once per scan, and once more for the sum, the
    ''' fit and the optional groups.
    ''' </summary>
    Public Function read_torvatro_hdf5_PROF(ByVal filename As String, ByVal nomdudataset As String) As PROF

        ' The file name goes through the UTF-8 open helper and is opened read-only. The same name
        ' is opened again for each scan below.
        Dim fileId As Int64 = HDF5Compat.H5FOpenUTF8(filename, H5F.ACC_RDONLY, Nothing)

        ' Must hold the same value as the switch in write_torvatro_hdf5_PROF, so that both sides
        ' agree on which groups exist.
        Dim withGroup As Boolean = True

        ' Each path below is built as folderpath + Groupstr + varstring + dataset name, and
        ' Groupstr and varstring are reset at the start of each section.
        Dim folderpath As String = "/" + nomdudataset + "/"
        Dim Groupstr As String = ""
        Dim varstring As String = ""
        Dim AlldsString As String = folderpath + Groupstr + varstring

        ' Fields that are not read below keep the defaults of a new PROF.
        Dim tmp_Profil As New PROF

#Region " ENTETE"
        ' Called with the file id alone, not with folderpath, before any profile section is read.
        read_enetete_dans_H5atex(fileId)
#End Region

        ' Starts the progress display that the scan loop advances and fin_PGB ends.
        Public_Functions.debut_PGB("reading Profiles", 0, 0)

#Region "HEADER"

        ' HEADER is read first because later sections depend on the type_gonio, Nb_Phases,
        ' Nb_Scans and type_scan values read here.
        If withGroup = True Then

            Groupstr = "HEADER/" : varstring = ""
            AlldsString = folderpath + Groupstr + varstring

            ' Echantillon, Datte, Heure, tube and Unite_Long_Onde are Char arrays, so the string
            ' is cast directly; User and Origine_Data stay strings.
            tmp_Profil.Echantillon = CType(hdf5_read_string_H5T_STRING(fileId, AlldsString + "Sample"), Char())
            tmp_Profil.User = hdf5_read_string_H5T_STRING(fileId, AlldsString + "User")

            ' Entete is rebuilt character by character with Mid, which counts from 1, hence i + 1.
            ' For "ab" the array holds 'a' and 'b'. For an empty string, ReDim to -1 gives an
            ' empty array and the loop does not run.
            Dim laString As String = hdf5_read_string_H5T_STRING(fileId, AlldsString + "Comment_1")
            ReDim tmp_Profil.Entete(laString.Length - 1)
            For i As Integer = 0 To laString.Length - 1
                tmp_Profil.Entete(i) = CType(Mid(laString, i + 1, 1), Char)
            Next

            ' Commentaires is filled the same way, with its own ReDim so that the array length
            ' equals the text length.
            laString = hdf5_read_string_H5T_STRING(fileId, AlldsString + "Comment_2")
            ReDim tmp_Profil.Commentaires(laString.Length - 1)
            For i As Integer = 0 To laString.Length - 1
                tmp_Profil.Commentaires(i) = CType(Mid(laString, i + 1, 1), Char)
            Next

            tmp_Profil.Num_Manip = hdf5_read_integer_H5T_NATIVE_INT(fileId, AlldsString + "Data ID")
            tmp_Profil.Datte = CType(hdf5_read_string_H5T_STRING(fileId, AlldsString + "Date"), Char())
            tmp_Profil.Heure = CType(hdf5_read_string_H5T_STRING(fileId, AlldsString + "Time"), Char())
            tmp_Profil.Origine_Data = hdf5_read_string_H5T_STRING(fileId, AlldsString + "Data Origine")

            ' type_scan and type_gonio read here later gate the MES FILE group and the Pulstec
            ' fields.
            tmp_Profil.type_scan = hdf5_read_integer_H5T_NATIVE_INT(fileId, AlldsString + "type_scan")
            tmp_Profil.type_gonio = hdf5_read_integer_H5T_NATIVE_INT(fileId, AlldsString + "type_gonio")
            tmp_Profil.type_optics = hdf5_read_integer_H5T_NATIVE_INT(fileId, AlldsString + "type_optics")
            tmp_Profil.type_detector = hdf5_read_integer_H5T_NATIVE_INT(fileId, AlldsString + "type_detector")

            tmp_Profil.laMethode = hdf5_read_integer_H5T_NATIVE_INT(fileId, AlldsString + "Method")
            ' These counts drive the phase and scan loops below; a count of zero skips its loop
            ' and leaves the list empty.
            tmp_Profil.Nb_Phases = hdf5_read_integer_H5T_NATIVE_INT(fileId, AlldsString + "Nb Phases")
            tmp_Profil.Nb_Scans = hdf5_read_integer_H5T_NATIVE_INT(fileId, AlldsString + "Number of scans")
            tmp_Profil.NB_Zones = hdf5_read_integer_H5T_NATIVE_INT(fileId, AlldsString + "Number of zones")

        End If

#End Region

#Region "XRAY"
        If withGroup = True Then

            ' XRAY values are read with the types used when writing: doubles for wavelengths and
            ' ratios, singles for beam sizes.
            Groupstr = "XRAY PARAMETER/" : varstring = ""
            AlldsString = folderpath + Groupstr + varstring

            tmp_Profil.Long_Onde_Moy = hdf5_read_double_H5T_NATIVE_DOUBLE(fileId, AlldsString + "Mean Wave length")
            tmp_Profil.Long_Onde_Ka1 = hdf5_read_double_H5T_NATIVE_DOUBLE(fileId, AlldsString + "Wave length Ka1")
            tmp_Profil.Long_Onde_Ka2 = hdf5_read_double_H5T_NATIVE_DOUBLE(fileId, AlldsString + "Wave length Ka2")
            tmp_Profil.Long_Onde_Kb = hdf5_read_double_H5T_NATIVE_DOUBLE(fileId, AlldsString + "Wave length Kb")
            tmp_Profil.Long_Onde_Used = hdf5_read_double_H5T_NATIVE_DOUBLE(fileId, AlldsString + "Wave length used")
            tmp_Profil.Ratio_Long_Onde = hdf5_read_double_H5T_NATIVE_DOUBLE(fileId, AlldsString + "Ka ratio")
            tmp_Profil.Ratio_Long_Onde_Beta = hdf5_read_double_H5T_NATIVE_DOUBLE(fileId, AlldsString + "Kb ratio")

            ' The stored strings are cast back into the Char arrays that the writer had joined.
            tmp_Profil.tube = CType(hdf5_read_string_H5T_STRING(fileId, AlldsString + "Anode"), Char())
            tmp_Profil.Unite_Long_Onde = CType(hdf5_read_string_H5T_STRING(fileId, AlldsString + "Wave length unit"), Char())
            tmp_Profil.kV = hdf5_read_integer_H5T_NATIVE_INT(fileId, AlldsString + "Xray_GV")
            tmp_Profil.mA = hdf5_read_integer_H5T_NATIVE_INT(fileId, AlldsString + "Xray_GC")
            tmp_Profil.largColl = hdf5_read_single_H5T_NATIVE_FLOAT(fileId, AlldsString + "Beam width")
            tmp_Profil.hautColl = hdf5_read_single_H5T_NATIVE_FLOAT(fileId, AlldsString + "Beam heigth")

        End If
#End Region

#Region "GONIO"
        If withGroup = True Then

            Groupstr = "GONIOMETER/" : varstring = ""
            AlldsString = folderpath + Groupstr + varstring

            tmp_Profil.Rayon_gonio = hdf5_read_single_H5T_NATIVE_FLOAT(fileId, AlldsString + "Radius")
            tmp_Profil.X_gonio = hdf5_read_single_H5T_NATIVE_FLOAT(fileId, AlldsString + "Position X")
            tmp_Profil.Y_gonio = hdf5_read_single_H5T_NATIVE_FLOAT(fileId, AlldsString + "Position Y")
            tmp_Profil.Z_gonio = hdf5_read_single_H5T_NATIVE_FLOAT(fileId, AlldsString + "Position Z")
            tmp_Profil.Osc_X_gonio = hdf5_read_single_H5T_NATIVE_FLOAT(fileId, AlldsString + "Oscillation X")
            tmp_Profil.Osc_Y_gonio = hdf5_read_single_H5T_NATIVE_FLOAT(fileId, AlldsString + "Oscillation Y")
            tmp_Profil.Osc_Z_gonio = hdf5_read_single_H5T_NATIVE_FLOAT(fileId, AlldsString + "Oscillation Z")

            ' Depends on type_gonio having been read from HEADER above; for any other value the
            ' Pulstec fields keep their defaults.
            If tmp_Profil.type_gonio = 101 Then
                tmp_Profil.Theta_Pulstec = hdf5_read_single_H5T_NATIVE_FLOAT(fileId, AlldsString + "Pulstec Theta")
                tmp_Profil.Z_Pulstec = hdf5_read_single_H5T_NATIVE_FLOAT(fileId, AlldsString + "Pulstec Z")
                tmp_Profil.Phi_Pulstec = hdf5_read_single_H5T_NATIVE_FLOAT(fileId, AlldsString + "Pulstec Phi")

            End If

        End If

#End Region

#Region "LES PHASES"
        If withGroup = True Then


            ' The list is cleared so that it holds only phases from this file. Then one phase per
            ' count is read, using the 1-based number that names its group under PHASES.
            tmp_Profil.les_Phases.Clear()

            For lap As Integer = 0 To tmp_Profil.Nb_Phases - 1
                tmp_Profil.les_Phases.Add(read_une_phase_dans_H5atex(fileId, folderpath, lap + 1))
            Next

        End If

#End Region

#Region "PARAMETERS"
        If withGroup = False Then
            Groupstr = "PARAMETERS/" : varstring = ""
            AlldsString = folderpath + Groupstr + varstring

            tmp_Profil.Nb_Scans = hdf5_read_integer_H5T_NATIVE_INT(fileId, AlldsString + "Number of scans")
            tmp_Profil.le_scan_marque = hdf5_read_integer_H5T_NATIVE_INT(fileId, AlldsString + "Selected scan")
            tmp_Profil.Nb_Donnees_lu = hdf5_read_integer_H5T_NATIVE_INT(fileId, AlldsString + "Number of points in the scans")
            Dim KhiPhi(,) As Single = hdf5_read_single_H5T_NATIVE_FLOAT_2Darray(fileId, AlldsString + "Khi Phi")
            For p As Integer = 0 To KhiPhi.GetLength(1) - 1
                tmp_Profil.khi(p) = KhiPhi(0, p)
                tmp_Profil.phi(p) = KhiPhi(1, p)
            Next
            tmp_Profil.Theta_Lu = hdf5_read_double_H5T_NATIVE_DOUBLE(fileId, AlldsString + "Theta")
            tmp_Profil.Deux_theta = hdf5_read_single_H5T_NATIVE_FLOAT_1Darray(fileId, AlldsString + "2Theta")
            tmp_Profil.Code_Calibration = hdf5_read_integer_H5T_NATIVE_INT(fileId, AlldsString + "Code_Calibration")
            tmp_Profil.Degre_Calibration = hdf5_read_integer_H5T_NATIVE_INT(fileId, AlldsString + "Degre_Calibration")
            tmp_Profil.Coef_Calibration = hdf5_read_double_H5T_NATIVE_DOUBLE_1Darray(fileId, AlldsString + "Calibration coeff")

            tmp_Profil.Nb_Donnees_lu = hdf5_read_integer_H5T_NATIVE_INT(fileId, AlldsString + "Nb data")
            tmp_Profil.ROI_deb = hdf5_read_integer_H5T_NATIVE_INT(fileId, AlldsString + "R.O.I. Begin")
            tmp_Profil.ROI_fin = hdf5_read_integer_H5T_NATIVE_INT(fileId, AlldsString + "R.O.I. End")
            tmp_Profil.BIN_X = hdf5_read_single_H5T_NATIVE_FLOAT_1Darray(fileId, AlldsString + "Bin_X")
            tmp_Profil.BIN_Y = hdf5_read_single_H5T_NATIVE_FLOAT_1Darray(fileId, AlldsString + "Bin_Y")
            tmp_Profil.I_Smooth = hdf5_read_single_H5T_NATIVE_FLOAT_1Darray(fileId, AlldsString + "Smooth Code")

            tmp_Profil.Avec_Strain = hdf5_read_integer_H5T_NATIVE_INT(fileId, AlldsString + "Strain")

        End If
#End Region

        ' Objects opened through fileId are closed before the scan loop, which opens the file
        ' again for each scan.
        h5_function_viewer.H5_CloseAllObjects(fileId)
#Region "SCANS"
        If withGroup = True Then

            Groupstr = "SCANS/" : varstring = ""
            AlldsString = folderpath + Groupstr + varstring

            ' les_scans is emptied, and khi and phi get one slot per scan. With Nb_Scans at 0 the
            ' arrays become empty and the loop below does not run.
            tmp_Profil.les_scans.Clear()
            ReDim tmp_Profil.khi(tmp_Profil.Nb_Scans - 1)
            ReDim tmp_Profil.phi(tmp_Profil.Nb_Scans - 1)

            Dim tmp_scan As Scan
            For csca As Integer = 0 To tmp_Profil.Nb_Scans - 1
                ' Each scan gets its own read-only handle, which is closed together with its
                ' objects at the end of the same iteration.
                Dim fileIdy As Int64 = HDF5Compat.H5FOpenUTF8(filename, H5F.ACC_RDONLY, Nothing)
                ' Progress is reported as the scan index against the last index, as in the writer.
                Public_Functions.active_PGB(csca, tmp_Profil.Nb_Scans - 1, 0, 0)

                ' The path mirrors the writer's naming; for example, csca 0 reads
                ' "/3_PROF/SCANS/SCAN_1/".
                Groupstr = "SCANS/" : varstring = "SCAN_" + (csca + 1).ToString + "/"
                AlldsString = folderpath + Groupstr + varstring

                ' The new Scan is replaced at once by the value that read_torvatro_hdf5_PROF_SCAN
                ' returns.
                tmp_scan = New Scan
                tmp_scan = read_torvatro_hdf5_PROF_SCAN(fileIdy, AlldsString, csca)
                tmp_Profil.les_scans.Add(tmp_scan)

                ' khi and phi are filled from each scan's own Khi and Phi, so the profile-level
                ' arrays follow scan order.
                tmp_Profil.khi(csca) = tmp_scan.Khi
                tmp_Profil.phi(csca) = tmp_scan.Phi
                h5_function_viewer.H5_CloseAllObjects(fileIdy)
            Next

            ' fileId was closed before the loop, so it is reopened here. This handle serves SUM,
            ' FIT and the optional groups and is closed at the end.
            fileId = HDF5Compat.H5FOpenUTF8(filename, H5F.ACC_RDONLY, Nothing)


            ' SUM and FIT are read with the same scan reader and index 1 that were used when
            ' writing them.
            Groupstr = "SCANS/" : varstring = "SUM/"
            AlldsString = folderpath + Groupstr + varstring
            tmp_Profil.La_Somme = read_torvatro_hdf5_PROF_SCAN(fileId, AlldsString, 1)

            Groupstr = "SCANS/" : varstring = "FIT/"
            AlldsString = folderpath + Groupstr + varstring
            tmp_Profil.Le_Fit = read_torvatro_hdf5_PROF_SCAN(fileId, AlldsString, 1)

        End If
#End Region

        If withGroup = True Then

#Region "MES FILE"
            ' Tests the type_scan value from HEADER. The strain override to 101 comes after this
            ' test, so it cannot hide a MES FILE group.
            If tmp_Profil.type_scan = 1011 Then
                Groupstr = "MES FILE/" : varstring = ""
                AlldsString = folderpath + Groupstr + varstring
                ' Restores the index array and the file-name array from the two names the writer
                ' used.
                tmp_Profil.Fich_MES_Index = hdf5_read_long_H5T_NATIVE_INT64_1Darray(fileId, AlldsString + "MES Index")
                tmp_Profil.Fich_MES_Nom = hdf5_read_string_H5T_STRING_1Darray(fileId, AlldsString + "MES Files")
            End If
#End Region


#Region "STRAIN"
            ' The presence of the STRAIN group turns strain on. H5L.exists returns a positive
            ' value when the link exists, zero when it does not and a negative value on error, so
            ' only a found group sets Avec_Strain.
            If H5L.exists(fileId, folderpath + "STRAIN") > 0 Then tmp_Profil.Avec_Strain = 1
            If tmp_Profil.Avec_Strain = 1 Then

                ' Matches the writer, which sets type_scan to 101 whenever it stores strain; for
                ' strain profiles the HEADER value of type_scan is replaced.
                tmp_Profil.type_scan = 101

                Groupstr = "STRAIN/" : varstring = ""
                AlldsString = folderpath + Groupstr + varstring

                ' Each strain dataset is read with the same type used when writing it: singles for
                ' scalars, a double array for the coefficients, integers for the ids and the
                ' spiral flag.
                tmp_Profil.Les_Strains.Elas_Isotrop_Nu = hdf5_read_single_H5T_NATIVE_FLOAT(fileId, AlldsString + "Elasticity NU")
                tmp_Profil.Les_Strains.Elas_Isotrop_E = hdf5_read_single_H5T_NATIVE_FLOAT(fileId, AlldsString + "Elasticity E")
                tmp_Profil.Les_Strains.Incidence_Angle = hdf5_read_single_H5T_NATIVE_FLOAT(fileId, AlldsString + "INCIDENCE ANGLE")
                tmp_Profil.Les_Strains.Distance_Detec_Sample = hdf5_read_single_H5T_NATIVE_FLOAT(fileId, AlldsString + "SAMPLE DETECTOR DISTANCE")
                tmp_Profil.Les_Strains.Coeff_Calibration_Pulstec = hdf5_read_double_H5T_NATIVE_DOUBLE_1Darray(fileId, AlldsString + "CALIBRATION COEFF")
                tmp_Profil.Les_Strains.Quelle_Phase = hdf5_read_integer_H5T_NATIVE_INT(fileId, AlldsString + "PHASE ID")
                tmp_Profil.Les_Strains.Quel_Plan = hdf5_read_integer_H5T_NATIVE_INT(fileId, AlldsString + "REFLEXION ID")
                tmp_Profil.Les_Strains.Alpha_deb = hdf5_read_single_H5T_NATIVE_FLOAT(fileId, AlldsString + "ALPHA BEGIN")
                tmp_Profil.Les_Strains.Alpha_fin = hdf5_read_single_H5T_NATIVE_FLOAT(fileId, AlldsString + "ALPHA END")
                tmp_Profil.Les_Strains.Corr_Spirale = hdf5_read_integer_H5T_NATIVE_INT(fileId, AlldsString + "SPIRAL CORRECTION")

            End If
#End Region

        End If


        ' Fermeture de tous les groupes et fichiers HDF5.
        h5_function_viewer.H5_CloseAllObjects(fileId)


        ' Ends the progress display started before the header was read.
        Public_Functions.fin_PGB()

        Return tmp_Profil

    End Function
#End Region


End Module
