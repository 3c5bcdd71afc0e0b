' Saves two kinds of experiment record in an HDF5 file and loads them back: EXPF pole-figure sets
' and RAMA Raman maps. Each writer works on a file id that the caller has already opened. It
' creates a root group "/<index>_EXPF" or "/<index>_RAMA", fills HEADER and data subgroups through
' the module's typed write helpers, and closes each group it creates, but never the file. Each
' reader opens the file read-only by name and reads the same paths as absolute strings. It then
' closes every open object through H5_CloseAllObjects before returning. Readers depend on exact
' dataset names and on counts and flags stored beside the data, so writer and reader must change
' together. The RAMA reader also derives clamped counts, normalised profiles, per-pixel sums and a
' mean profile from the stored arrays.
Imports HDF.PInvoke

Partial Module TORVATRO_HDF5
    '==============================================================================================
    '   EXPF
    '==============================================================================================
    Public Sub write_torvatro_hdf5_EXPF(ByVal fileId As Long, ByVal l_EXPF As EXPF, ByVal lindex As Integer)
        Dim Nom_Dataset As String
        Dim tmp_string As String

        Dim type_de_donnees As Long
        Dim simple_test_donnees As Long
        Dim test_donnees As Long
        Dim status As Integer

        Dim id_dataset As Long

        Dim group_H, group_PF, group_p As Long

        'Paramètres pour écrire les data
        Dim rank As Integer
        Dim croom() As Long
        Dim Dims() As Long

        Dim tab_hkl(3) As Integer

        Dim nelements As Integer
        Dim memdata() As Integer
        Dim memtype_id As Long
        Dim nstrings As Integer

        Dim longueur As Integer
        Dim tmp_longueur As Integer
        Dim tmp_string_char As Object
        Dim vname As String
        Dim tmp_group_long As Long

        Dim ecriture_en_oui As Boolean
        ' The flag is set to True and never changed, so every block it guards below runs.
        ecriture_en_oui = True

        '===============================================================================

        If lindex < 0 Then
            ' A negative lindex asks for the index to be chosen from the names of the groups
            ' already at the file root. get_last_number_listgroup picks it from that list, so a
            ' caller that passes 0 or more bypasses this lookup entirely.
            Dim list_of_group_name As New List(Of String)
            ListerGroupesRacineHDF5_id(fileId, "/", list_of_group_name)
            lindex = TORVATRO.get_last_number_listgroup(list_of_group_name)
        End If
        Dim tmp1_lindex As Integer
        Dim tmp1_type_exp As String
        tmp1_lindex = lindex
        tmp1_type_exp = "EXPF"
        Dim group_datav2 As Long
        Dim tmp_nomgroup As String
        ' The three zeros take the place of H5P.DEFAULT, which is 0 in HDF.PInvoke, for the link,
        ' creation and access property lists. H5G.create makes a new group and does not open an
        ' existing one, so "/<index>_EXPF" must not already exist in the file. With index 3 the
        ' name is "/3_EXPF", which is the nomdudataset value the reader later expects as "3_EXPF".
        group_datav2 = H5G.create(fileId, "/" + tmp1_lindex.ToString + "_" + tmp1_type_exp, 0, 0, 0)

        ' With a null or empty List_PF only the empty "/<index>_EXPF" group is created; HEADER,
        ' PHASES and POLE FIGURES are not written.
        If l_EXPF.List_PF IsNot Nothing Then
            If l_EXPF.List_PF.Count >= 1 Then

                'header
                If ecriture_en_oui Then
                    ' HEADER holds scalar strings and the figure count. The reader fetches each of
                    ' them by the exact dataset name used here.
                    group_H = H5G.create(group_datav2, "HEADER", 0, 0, 0)

                    TORVATRO_HDF5.hdf5_write_string_H5T_STRING(group_H, "Sample", l_EXPF.Sample)
                    TORVATRO_HDF5.hdf5_write_string_H5T_STRING(group_H, "User", l_EXPF.User)
                    TORVATRO_HDF5.hdf5_write_string_H5T_STRING(group_H, "Comment", l_EXPF.Comment)
                    ' Datte is stored under "Date" and Heure under "Time". The reader maps these
                    ' names back to the same fields.
                    TORVATRO_HDF5.hdf5_write_string_H5T_STRING(group_H, "Date", l_EXPF.Datte)
                    TORVATRO_HDF5.hdf5_write_string_H5T_STRING(group_H, "Time", l_EXPF.Heure)
                    TORVATRO_HDF5.hdf5_write_string_H5T_STRING(group_H, "Data Origine", l_EXPF.Origine_Data)
                    TORVATRO_HDF5.hdf5_write_string_H5T_STRING(group_H, "Goniometer", l_EXPF.Type_Gonio)
                    TORVATRO_HDF5.hdf5_write_string_H5T_STRING(group_H, "Optics", l_EXPF.Type_Optics)
                    TORVATRO_HDF5.hdf5_write_string_H5T_STRING(group_H, "Detector", l_EXPF.Type_Detector)

                    ' The reader loops over this count rather than over the stored subgroups, so
                    ' it must equal the number of "_n" groups written below.
                    TORVATRO_HDF5.hdf5_write_integer_H5T_NATIVE_INT32(group_H, "Number of Pole Figures", l_EXPF.List_PF.Count)

                    ' group_H is closed here before the same variable is reused for the PHASES and
                    ' POLE FIGURES groups.
                    H5G.close(group_H)
                End If
                '===============================================================================
                'Phase
                If ecriture_en_oui Then
                    group_H = H5G.create(group_datav2, "PHASES", 0, 0, 0)
                    ' The reader calls read_une_phase_dans_H5atex with the dataset root and index
                    ' 1, so this name has to stay "1".
                    write_une_phase_dans_H5atex(group_H, "1", l_EXPF.la_phase)
                    H5G.close(group_H)
                End If

                'Pole_Figure
                '===============================================================================
                If ecriture_en_oui Then
                    ' POLE FIGURES receives one subgroup for each entry of List_PF, in list order.
                    group_H = H5G.create(group_datav2, "POLE FIGURES", 0, 0, 0)
                    For i = 0 To l_EXPF.List_PF.Count - 1
                        ' Subgroups are 1-based ("_1", "_2", ...), matching the names the reader
                        ' builds.
                        group_PF = H5G.create(group_H, "_" + (i + 1).ToString, 0, 0, 0)

                        ' Type is written first in each subgroup because the reader checks it
                        ' before reading Miller to choose the array layout.
                        TORVATRO_HDF5.hdf5_write_string_H5T_STRING(group_PF, "Type", l_EXPF.List_PF(i).PF_Type)
                        ' MXP figures store only the first row of hkl_multi as the four Miller
                        ' values; the reader restores them into that row.
                        If l_EXPF.List_PF(i).PF_Type = "MXP" Then
                            ' hkl_multi must hold at least row 0 with columns 0 to 3, or this
                            ' indexing throws before anything is written for the figure.
                            TORVATRO_HDF5.hdf5_write_integer_H5T_NATIVE_INT_1Darray(group_PF, "Miller", New Integer() {l_EXPF.List_PF(i).hkl_multi(0, 0), l_EXPF.List_PF(i).hkl_multi(0, 1), l_EXPF.List_PF(i).hkl_multi(0, 2), l_EXPF.List_PF(i).hkl_multi(0, 3)})
                        Else
                            ' tab_hkl has four elements (upper bound 3), so hkl must provide at
                            ' least indices 0 to 3.
                            tab_hkl(0) = l_EXPF.List_PF(i).hkl(0)
                            tab_hkl(1) = l_EXPF.List_PF(i).hkl(1)
                            tab_hkl(2) = l_EXPF.List_PF(i).hkl(2)
                            tab_hkl(3) = l_EXPF.List_PF(i).hkl(3)
                            TORVATRO_HDF5.hdf5_write_integer_H5T_NATIVE_INT_1Darray(group_PF, "Miller", tab_hkl)
                        End If

                        ' SETTINGS goes into group_p, which is closed before the same variable is
                        ' reused for DATA.
                        group_p = H5G.create(group_PF, "SETTINGS", 0, 0, 0)
                        TORVATRO_HDF5.hdf5_write_boolean_H5T_NATIVE_HBOOL(group_p, "Regular Grid", l_EXPF.List_PF(i).Regular_Grid)
                        TORVATRO_HDF5.hdf5_write_boolean_H5T_NATIVE_HBOOL(group_p, "Canal BkG", l_EXPF.List_PF(i).Canal_BKG)

                        TORVATRO_HDF5.hdf5_write_single_H5T_NATIVE_FLOAT(group_p, "2Theta", l_EXPF.List_PF(i).tet2)
                        TORVATRO_HDF5.hdf5_write_single_H5T_NATIVE_FLOAT(group_p, "Theta", l_EXPF.List_PF(i).tet)

                        ' The inf value is stored under "Right" and the sup value under "Left".
                        ' The reader uses the same pairing, so rename both sides together.
                        TORVATRO_HDF5.hdf5_write_single_H5T_NATIVE_FLOAT(group_p, "2Theta BkG Right", l_EXPF.List_PF(i).tet2bdf_inf)
                        TORVATRO_HDF5.hdf5_write_single_H5T_NATIVE_FLOAT(group_p, "2Theta BkG Left", l_EXPF.List_PF(i).tet2bdf_sup)

                        TORVATRO_HDF5.hdf5_write_single_H5T_NATIVE_FLOAT(group_p, "Khi Step", l_EXPF.List_PF(i).PasKhi)
                        TORVATRO_HDF5.hdf5_write_single_H5T_NATIVE_FLOAT(group_p, "Phi Step", l_EXPF.List_PF(i).PasPhi)

                        ' Nbe_Cour is stored as "Nb of Khi" and Nbe_Cases as "Nb of Phi". The
                        ' reader fills the same fields from these names.
                        TORVATRO_HDF5.hdf5_write_integer_H5T_NATIVE_INT32(group_p, "Nb of Khi", l_EXPF.List_PF(i).Nbe_Cour)
                        TORVATRO_HDF5.hdf5_write_integer_H5T_NATIVE_INT32(group_p, "Nb of Phi", l_EXPF.List_PF(i).Nbe_Cases)

                        TORVATRO_HDF5.hdf5_write_integer_H5T_NATIVE_INT32(group_p, "Advanced Corrections", l_EXPF.List_PF(i).Advanced_Corrections)

                        TORVATRO_HDF5.hdf5_write_single_H5T_NATIVE_FLOAT(group_p, "Beam Height", l_EXPF.List_PF(i).Collimateur_Hauteur)
                        TORVATRO_HDF5.hdf5_write_single_H5T_NATIVE_FLOAT(group_p, "Beam Width", l_EXPF.List_PF(i).Collimateur_Largeur)
                        TORVATRO_HDF5.hdf5_write_single_H5T_NATIVE_FLOAT(group_p, "Slits Height", l_EXPF.List_PF(i).Fentes_Hauteur)
                        ' HDF5 names are case-sensitive, and the reader asks for "slits Width"
                        ' with the same lower-case s.
                        TORVATRO_HDF5.hdf5_write_single_H5T_NATIVE_FLOAT(group_p, "slits Width", l_EXPF.List_PF(i).Fentes_Largeur)

                        H5G.close(group_p)

                        'grille regulière
                        group_p = H5G.create(group_PF, "DATA", 0, 0, 0)
                        ' The reader picks the same branch from the stored Regular Grid flag, so
                        ' the flag and the kind of arrays written must agree.
                        If l_EXPF.List_PF(i).Regular_Grid = True Then
                            ' On the regular grid each quantity is a 2D array. Khi, Phi,
                            ' Intensity, both background arrays and the correction coefficients
                            ' are all written, so the reader finds all six names.
                            TORVATRO_HDF5.hdf5_write_single_H5T_NATIVE_FLOAT_2Darray(group_p, "Khi", l_EXPF.List_PF(i).khi_reg)
                            TORVATRO_HDF5.hdf5_write_single_H5T_NATIVE_FLOAT_2Darray(group_p, "Phi", l_EXPF.List_PF(i).Phi_reg)
                            TORVATRO_HDF5.hdf5_write_single_H5T_NATIVE_FLOAT_2Darray(group_p, "Intensity", l_EXPF.List_PF(i).intensite_reg)
                            ' Here inf is stored under "Left" and sup under "Right", the reverse
                            ' of the SETTINGS pairing. The reader mirrors this exactly.
                            TORVATRO_HDF5.hdf5_write_single_H5T_NATIVE_FLOAT_2Darray(group_p, "BkG Left", l_EXPF.List_PF(i).bdf_inf_reg)
                            TORVATRO_HDF5.hdf5_write_single_H5T_NATIVE_FLOAT_2Darray(group_p, "BkG Right", l_EXPF.List_PF(i).bdf_sup_reg)
                            TORVATRO_HDF5.hdf5_write_single_H5T_NATIVE_FLOAT_2Darray(group_p, "Correction Coef.", l_EXPF.List_PF(i).Coef_Cor_reg)
                        Else
                            Dim nombre_de_lignes As Integer
                            nombre_de_lignes = System.Linq.Enumerable.Count(l_EXPF.List_PF(i).khi_crm)
                            ' Nb of Values is written from nbpo_crm, not derived from the array
                            ' lengths.
                            TORVATRO_HDF5.hdf5_write_integer_H5T_NATIVE_INT32(group_p, "Nb of Values", l_EXPF.List_PF(i).nbpo_crm)
                            ' Off the regular grid each quantity is a 1D array, and all eleven
                            ' names below are written together for the reader.
                            TORVATRO_HDF5.hdf5_write_single_H5T_NATIVE_FLOAT_1Darray(group_p, "Khi", l_EXPF.List_PF(i).khi_crm)
                            TORVATRO_HDF5.hdf5_write_single_H5T_NATIVE_FLOAT_1Darray(group_p, "Phi", l_EXPF.List_PF(i).phi_crm)
                            TORVATRO_HDF5.hdf5_write_single_H5T_NATIVE_FLOAT_1Darray(group_p, "Delta Khi", l_EXPF.List_PF(i).dkhi_crm)
                            TORVATRO_HDF5.hdf5_write_single_H5T_NATIVE_FLOAT_1Darray(group_p, "Delta Phi", l_EXPF.List_PF(i).dphi_crm)
                            TORVATRO_HDF5.hdf5_write_single_H5T_NATIVE_FLOAT_1Darray(group_p, "Intensity", l_EXPF.List_PF(i).Int_crm)
                            TORVATRO_HDF5.hdf5_write_single_H5T_NATIVE_FLOAT_1Darray(group_p, "2Theta", l_EXPF.List_PF(i).d2T_crm)
                            TORVATRO_HDF5.hdf5_write_single_H5T_NATIVE_FLOAT_1Darray(group_p, "FWHM", l_EXPF.List_PF(i).FWHM_crm)
                            TORVATRO_HDF5.hdf5_write_single_H5T_NATIVE_FLOAT_1Darray(group_p, "Form Factor", l_EXPF.List_PF(i).FormFact_crm)
                            TORVATRO_HDF5.hdf5_write_single_H5T_NATIVE_FLOAT_1Darray(group_p, "Dyssymetry", l_EXPF.List_PF(i).Dyss_crm)
                            TORVATRO_HDF5.hdf5_write_single_H5T_NATIVE_FLOAT_1Darray(group_p, "BKG", l_EXPF.List_PF(i).BkG_crm)
                            TORVATRO_HDF5.hdf5_write_single_H5T_NATIVE_FLOAT_1Darray(group_p, "WRP", l_EXPF.List_PF(i).WRP_crm)
                        End If
                        ' Handles are closed per figure so they do not build up across the loop.
                        H5G.close(group_p)
                        H5G.close(group_PF)
                    Next
                    ' POLE FIGURES is closed after the loop. If List_PF has a single entry, the
                    ' loop runs once and "_1" is the only subgroup.
                    H5G.close(group_H)
                End If

            End If

        End If
        ' The root group is closed on every path, including the empty-list case. The file handle
        ' stays open and remains the caller's to close.
        H5G.close(group_datav2)
    End Sub
    Public Function read_torvatro_hdf5_EXPF(ByVal filename As String, ByVal nomdudataset As String) As EXPF
        ' The file is opened by name with read-only access, so nothing here changes it. The same
        ' fileId is passed to every read helper, and every path given to them is absolute from the
        ' file root.
        Dim fileId As Long = HDF5Compat.H5FOpenUTF8(filename, H5F.ACC_RDONLY, H5P.DEFAULT)

        Dim lire_tout As Integer
        ' lire_tout is set to 1 and never changed, so the HEADER, PHASES and pole-figure blocks
        ' all run.
        lire_tout = 1

        Dim tmp1_type_exp As String
        Dim tmp1_index As Integer
        tmp1_type_exp = "EXPF"
        tmp1_index = 1

        Dim tmp_nomgroup As String
        ' Paths are absolute: "/" + the dataset group name + "/". For a group written with index 3
        ' this gives, for example, "/3_EXPF/HEADER/Sample".
        tmp_nomgroup = "/" + nomdudataset + "/"

        Dim nomgroup1 As String
        Dim sousgroup1 As String
        Dim nomdataset As String
        nomgroup1 = ""
        sousgroup1 = ""
        nomdataset = tmp_nomgroup & nomgroup1 & sousgroup1

        Dim l_EXPF As New EXPF

        ' List_PF starts empty and non-null, so a stored count of 0 returns an EXPF with an empty
        ' list rather than Nothing.
        l_EXPF.List_PF = New List(Of Pole_Figure)

        'read header
        read_enetete_dans_H5atex(fileId)

        'Header
        '==========================================================================================================================================
        If lire_tout <> 0 Then
            nomgroup1 = "HEADER/"
            sousgroup1 = ""
            nomdataset = tmp_nomgroup & nomgroup1 & sousgroup1

            ' Each name is appended to the HEADER path. For nomdudataset "3_EXPF" this reads
            ' "/3_EXPF/HEADER/Sample".
            l_EXPF.Sample = TORVATRO_HDF5.hdf5_read_string_H5T_STRING(fileId, nomdataset & "Sample")
            l_EXPF.User = TORVATRO_HDF5.hdf5_read_string_H5T_STRING(fileId, nomdataset & "User")
            l_EXPF.Comment = TORVATRO_HDF5.hdf5_read_string_H5T_STRING(fileId, nomdataset & "Comment")

            l_EXPF.Datte = TORVATRO_HDF5.hdf5_read_string_H5T_STRING(fileId, nomdataset & "Date")
            l_EXPF.Heure = TORVATRO_HDF5.hdf5_read_string_H5T_STRING(fileId, nomdataset & "Time")
            l_EXPF.Origine_Data = TORVATRO_HDF5.hdf5_read_string_H5T_STRING(fileId, nomdataset & "Data Origine")

            l_EXPF.Type_Gonio = TORVATRO_HDF5.hdf5_read_string_H5T_STRING(fileId, nomdataset & "Goniometer")
            l_EXPF.Type_Optics = TORVATRO_HDF5.hdf5_read_string_H5T_STRING(fileId, nomdataset & "Optics")
            l_EXPF.Type_Detector = TORVATRO_HDF5.hdf5_read_string_H5T_STRING(fileId, nomdataset & "Detector")

            ' This count drives the pole-figure loop below; the number of figures is not
            ' re-derived from the groups present in the file.
            l_EXPF.Nb_Pole_Fig = TORVATRO_HDF5.hdf5_read_integer_H5T_NATIVE_INT(fileId, nomdataset & "Number of Pole Figures")
        End If

        'PHASES
        '==========================================================================================================================================
        If lire_tout <> 0 Then
            ' The writer stores a single phase under PHASES with the name "1".
            l_EXPF.la_phase = read_une_phase_dans_H5atex(fileId, tmp_nomgroup, 1)
        End If

        'PFs
        '==========================================================================================================================================
        If lire_tout <> 0 Then
            nomgroup1 = "POLE FIGURES/"
            sousgroup1 = ""
            nomdataset = tmp_nomgroup & nomgroup1 & sousgroup1

            ' With Nb_Pole_Fig at 0 the loop body never runs. With 2 it reads "_1" and then "_2".
            For j = 0 To l_EXPF.Nb_Pole_Fig - 1

                nomgroup1 = "POLE FIGURES/"
                ' For j = 0 this gives "_1/", matching the 1-based subgroup names the writer
                ' creates, so the full prefix is "/3_EXPF/POLE FIGURES/_1/".
                sousgroup1 = "_" + (j + 1).ToString & "/"
                nomdataset = tmp_nomgroup & nomgroup1 & sousgroup1

                ' A new Pole_Figure is built on each pass, so every list entry is a separate
                ' object.
                Dim la_PF As New Pole_Figure

                la_PF.PF_Type = TORVATRO_HDF5.hdf5_read_string_H5T_STRING(fileId, nomdataset & "Type")

                If la_PF.PF_Type = "MXP" Then
                    Dim tmp_hkl() As Integer
                    ' For MXP the four values go into row 0 of hkl_multi, mirroring the writer, so
                    ' the stored array must hold at least four values.
                    tmp_hkl = TORVATRO_HDF5.hdf5_read_integer_H5T_NATIVE_INT_1Darray(fileId, nomdataset & "Miller")
                    ' Filling row 0 requires hkl_multi to be allocated already on the new
                    ' Pole_Figure. Indexing a Nothing array here would throw and abort the whole
                    ' load.
                    la_PF.hkl_multi(0, 0) = tmp_hkl(0)
                    la_PF.hkl_multi(0, 1) = tmp_hkl(1)
                    la_PF.hkl_multi(0, 2) = tmp_hkl(2)
                    la_PF.hkl_multi(0, 3) = tmp_hkl(3)
                Else
                    ' Other types take the whole stored array as hkl.
                    la_PF.hkl = TORVATRO_HDF5.hdf5_read_integer_H5T_NATIVE_INT_1Darray(fileId, nomdataset & "Miller")
                End If

                nomgroup1 = "POLE FIGURES/"
                ' For j = 1 the settings prefix becomes "/3_EXPF/POLE FIGURES/_2/SETTINGS/".
                sousgroup1 = "_" + (j + 1).ToString & "/SETTINGS/"
                nomdataset = tmp_nomgroup & nomgroup1 & sousgroup1

                ' SETTINGS is read before DATA because Regular Grid selects which DATA arrays are
                ' present.
                la_PF.Regular_Grid = TORVATRO_HDF5.hdf5_read_boolean_H5T_NATIVE_HBOOL(fileId, nomdataset & "Regular Grid")
                la_PF.Canal_BKG = TORVATRO_HDF5.hdf5_read_boolean_H5T_NATIVE_HBOOL(fileId, nomdataset & "Canal BkG")

                la_PF.tet2 = TORVATRO_HDF5.hdf5_read_single_H5T_NATIVE_FLOAT(fileId, nomdataset & "2Theta")
                la_PF.tet = TORVATRO_HDF5.hdf5_read_single_H5T_NATIVE_FLOAT(fileId, nomdataset & "Theta")

                la_PF.tet2bdf_inf = TORVATRO_HDF5.hdf5_read_single_H5T_NATIVE_FLOAT(fileId, nomdataset & "2Theta BkG Right")
                la_PF.tet2bdf_sup = TORVATRO_HDF5.hdf5_read_single_H5T_NATIVE_FLOAT(fileId, nomdataset & "2Theta BkG Left")

                la_PF.PasKhi = TORVATRO_HDF5.hdf5_read_single_H5T_NATIVE_FLOAT(fileId, nomdataset & "Khi Step")
                la_PF.PasPhi = TORVATRO_HDF5.hdf5_read_single_H5T_NATIVE_FLOAT(fileId, nomdataset & "Phi Step")

                ' The two grid counts are read back from the names under which the writer stored
                ' Nbe_Cour and Nbe_Cases.
                la_PF.Nbe_Cour = TORVATRO_HDF5.hdf5_read_integer_H5T_NATIVE_INT(fileId, nomdataset & "Nb of Khi")
                la_PF.Nbe_Cases = TORVATRO_HDF5.hdf5_read_integer_H5T_NATIVE_INT(fileId, nomdataset & "Nb of Phi")

                la_PF.Advanced_Corrections = TORVATRO_HDF5.hdf5_read_integer_H5T_NATIVE_INT(fileId, nomdataset & "Advanced Corrections")

                la_PF.Collimateur_Hauteur = TORVATRO_HDF5.hdf5_read_single_H5T_NATIVE_FLOAT(fileId, nomdataset & "Beam Height")
                la_PF.Collimateur_Largeur = TORVATRO_HDF5.hdf5_read_single_H5T_NATIVE_FLOAT(fileId, nomdataset & "Beam Width")
                la_PF.Fentes_Hauteur = TORVATRO_HDF5.hdf5_read_single_H5T_NATIVE_FLOAT(fileId, nomdataset & "Slits Height")
                la_PF.Fentes_Largeur = TORVATRO_HDF5.hdf5_read_single_H5T_NATIVE_FLOAT(fileId, nomdataset & "slits Width")

                nomgroup1 = "POLE FIGURES/"
                ' DATA sits beside SETTINGS in the same "_<j+1>" subgroup.
                sousgroup1 = "_" + (j + 1).ToString & "/DATA/"
                nomdataset = tmp_nomgroup & nomgroup1 & sousgroup1

                If la_PF.Regular_Grid = True Then
                    la_PF.khi_reg = TORVATRO_HDF5.hdf5_read_single_H5T_NATIVE_FLOAT_2Darray(fileId, nomdataset & "Khi")
                    la_PF.Phi_reg = TORVATRO_HDF5.hdf5_read_single_H5T_NATIVE_FLOAT_2Darray(fileId, nomdataset & "Phi")
                    la_PF.intensite_reg = TORVATRO_HDF5.hdf5_read_single_H5T_NATIVE_FLOAT_2Darray(fileId, nomdataset & "Intensity")
                    la_PF.bdf_inf_reg = TORVATRO_HDF5.hdf5_read_single_H5T_NATIVE_FLOAT_2Darray(fileId, nomdataset & "BkG Left")
                    la_PF.bdf_sup_reg = TORVATRO_HDF5.hdf5_read_single_H5T_NATIVE_FLOAT_2Darray(fileId, nomdataset & "BkG Right")
                    la_PF.Coef_Cor_reg = TORVATRO_HDF5.hdf5_read_single_H5T_NATIVE_FLOAT_2Darray(fileId, nomdataset & "Correction Coef.")
                Else
                    ' nbpo_crm is taken as stored and is not compared with the lengths of the
                    ' arrays read after it.
                    la_PF.nbpo_crm = TORVATRO_HDF5.hdf5_read_integer_H5T_NATIVE_INT(fileId, nomdataset & "Nb of Values")
                    la_PF.khi_crm = TORVATRO_HDF5.hdf5_read_single_H5T_NATIVE_FLOAT_1Darray(fileId, nomdataset & "Khi")
                    la_PF.phi_crm = TORVATRO_HDF5.hdf5_read_single_H5T_NATIVE_FLOAT_1Darray(fileId, nomdataset & "Phi")
                    la_PF.dkhi_crm = TORVATRO_HDF5.hdf5_read_single_H5T_NATIVE_FLOAT_1Darray(fileId, nomdataset & "Delta Khi")
                    la_PF.dphi_crm = TORVATRO_HDF5.hdf5_read_single_H5T_NATIVE_FLOAT_1Darray(fileId, nomdataset & "Delta Phi")
                    la_PF.Int_crm = TORVATRO_HDF5.hdf5_read_single_H5T_NATIVE_FLOAT_1Darray(fileId, nomdataset & "Intensity")
                    la_PF.d2T_crm = TORVATRO_HDF5.hdf5_read_single_H5T_NATIVE_FLOAT_1Darray(fileId, nomdataset & "2Theta")
                    la_PF.FWHM_crm = TORVATRO_HDF5.hdf5_read_single_H5T_NATIVE_FLOAT_1Darray(fileId, nomdataset & "FWHM")
                    la_PF.FormFact_crm = TORVATRO_HDF5.hdf5_read_single_H5T_NATIVE_FLOAT_1Darray(fileId, nomdataset & "Form Factor")
                    ' The reading order differs from the writing order. That is harmless because
                    ' each dataset is opened by its full path.
                    la_PF.BkG_crm = TORVATRO_HDF5.hdf5_read_single_H5T_NATIVE_FLOAT_1Darray(fileId, nomdataset & "BKG")
                    la_PF.Dyss_crm = TORVATRO_HDF5.hdf5_read_single_H5T_NATIVE_FLOAT_1Darray(fileId, nomdataset & "Dyssymetry")
                    la_PF.WRP_crm = TORVATRO_HDF5.hdf5_read_single_H5T_NATIVE_FLOAT_1Darray(fileId, nomdataset & "WRP")
                End If

                ' Figures are appended in loop order, so list position j always holds subgroup
                ' "_<j+1>".
                l_EXPF.List_PF.Add(la_PF)

            Next
        End If

        'Close ALL
        '===============================
        Call h5_function_viewer.H5_CloseAllObjects(fileId)

        ' The file objects are already closed, so the returned EXPF holds only in-memory values.
        Return l_EXPF
    End Function

    '==============================================================================================
    '   RAMA
    '==============================================================================================
    Public Sub write_torvatro_hdf5_RAMA(ByVal fileId As Long, ByVal lRAMA As RAMA, ByVal lindex As Integer)
        Dim Nom_Dataset As String
        Dim tmp_string As String

        Dim type_de_donnees As Long
        Dim simple_test_donnees As Long
        Dim test_donnees As Long
        Dim status As Integer

        Dim id_dataset As Long

        Dim group_H, group_PF, group_p As Long

        'Paramètres pour écrire les data
        Dim rank As Integer
        Dim croom() As Long
        Dim Dims() As Long
        Dim nelements As Integer
        Dim memdata() As Integer
        Dim memtype_id As Long
        Dim nstrings As Integer

        Dim longueur As Integer
        Dim tmp_longueur As Integer
        Dim tmp_string_char As Object
        Dim vname As String
        Dim tmp_group_long As Long

        Dim ecriture_en_oui As Boolean
        ' As in the EXPF writer, the flag stays True and both the HEADER and DATA blocks are
        ' written.
        ecriture_en_oui = True

        '===============================================================================

        If lindex < 0 Then
            ' The same root-name lookup as for EXPF picks the index when lindex is negative.
            Dim list_of_group_name As New List(Of String)
            ListerGroupesRacineHDF5_id(fileId, "/", list_of_group_name)
            lindex = TORVATRO.get_last_number_listgroup(list_of_group_name)
        End If
        Dim tmp1_lindex As Integer
        Dim tmp1_type_exp As String
        tmp1_lindex = lindex
        tmp1_type_exp = "RAMA"
        Dim group_datav2 As Long
        Dim tmp_nomgroup As String
        ' Unlike the EXPF writer, nothing here checks the input first. HEADER and DATA are always
        ' written, so every array used below must be set.
        group_datav2 = H5G.create(fileId, "/" + tmp1_lindex.ToString + "_" + tmp1_type_exp, 0, 0, 0)

        'header
        If ecriture_en_oui Then
            group_H = H5G.create(group_datav2, "HEADER", 0, 0, 0)

            TORVATRO_HDF5.hdf5_write_string_H5T_STRING(group_H, "Comment", lRAMA.Comment)
            ' NbpixX, NbpixY and the total Nbpix are stored separately. Nothing here checks that
            ' the total equals X times Y. The reader later clamps Nbpix to the rows of
            ' y_profile_orig.
            TORVATRO_HDF5.hdf5_write_integer_H5T_NATIVE_INT32(group_H, "Nb_Pixel_X", lRAMA.NbpixX)
            TORVATRO_HDF5.hdf5_write_integer_H5T_NATIVE_INT32(group_H, "Nb_Pixel_Y", lRAMA.NbpixY)
            TORVATRO_HDF5.hdf5_write_integer_H5T_NATIVE_INT32(group_H, "Nb_Pixel_Total", lRAMA.Nbpix)
            TORVATRO_HDF5.hdf5_write_single_H5T_NATIVE_FLOAT(group_H, "StepX", lRAMA.stepX)
            TORVATRO_HDF5.hdf5_write_single_H5T_NATIVE_FLOAT(group_H, "StepY", lRAMA.stepY)
            ' The X and Y limits are stored as given and read back unchanged.
            TORVATRO_HDF5.hdf5_write_single_H5T_NATIVE_FLOAT(group_H, "leminX", lRAMA.leminX)
            TORVATRO_HDF5.hdf5_write_single_H5T_NATIVE_FLOAT(group_H, "lemaxX", lRAMA.lemaxX)
            TORVATRO_HDF5.hdf5_write_single_H5T_NATIVE_FLOAT(group_H, "leminY", lRAMA.leminY)
            TORVATRO_HDF5.hdf5_write_single_H5T_NATIVE_FLOAT(group_H, "lemaxY", lRAMA.lemaxY)

            ' HEADER stores only the lengths of the DATA arrays, under the same names; the reader
            ' puts them into the *_Length fields. These arrays must not be Nothing here, or
            ' .Length throws.
            TORVATRO_HDF5.hdf5_write_integer_H5T_NATIVE_INT32(group_H, "x_position", lRAMA.x_position.Length)
            TORVATRO_HDF5.hdf5_write_integer_H5T_NATIVE_INT32(group_H, "y_position", lRAMA.y_position.Length)
            TORVATRO_HDF5.hdf5_write_integer_H5T_NATIVE_INT32(group_H, "x_profile", lRAMA.x_profile.Length)
            ' Dimension 0 of y_profile_orig is the pixel axis (Nbpix is clamped to it on reading),
            ' and dimension 1 is the shift axis.
            TORVATRO_HDF5.hdf5_write_integer_H5T_NATIVE_INT32(group_H, "y_profile_orig_nbpointmap", lRAMA.y_profile_orig.GetLength(0))
            TORVATRO_HDF5.hdf5_write_integer_H5T_NATIVE_INT32(group_H, "y_profile_orig_nbschift", lRAMA.y_profile_orig.GetLength(1))
            ' Nb_schift is saved as the caller's value. On reading it is limited by the stored
            ' arrays.
            TORVATRO_HDF5.hdf5_write_integer_H5T_NATIVE_INT32(group_H, "Nb_schift", lRAMA.Nb_schift)
            ' The image-present flag is stored as an integer. The reader reads it back but does
            ' not use it to decide whether to load the image.
            TORVATRO_HDF5.hdf5_write_integer_H5T_NATIVE_INT32(group_H, "is_image_recorded", lRAMA.image_video_presente)


            ' The list always holds exactly one bitmap, written whatever is_image_recorded says;
            ' the reader takes element 0.
            Dim list_image As New List(Of Bitmap)

            list_image.Add(lRAMA.image_video)

            ' The image list is written inside HEADER, so the reader looks for it at "HEADER/Image
            ' Raman".
            TORVATRO.write_imagelist(group_H, "Image Raman", list_image)

            H5G.close(group_H)
        End If

        'data
        If ecriture_en_oui Then
            ' DATA holds the arrays whose lengths HEADER recorded.
            group_H = H5G.create(group_datav2, "DATA", 0, 0, 0)
            TORVATRO_HDF5.hdf5_write_single_H5T_NATIVE_FLOAT_1Darray(group_H, "x_position", lRAMA.x_position)
            TORVATRO_HDF5.hdf5_write_single_H5T_NATIVE_FLOAT_1Darray(group_H, "y_position", lRAMA.y_position)
            TORVATRO_HDF5.hdf5_write_single_H5T_NATIVE_FLOAT_1Darray(group_H, "x_profile", lRAMA.x_profile)
            ' y_profile_orig is written as one 2D dataset with pixels on dimension 0 and shifts on
            ' dimension 1.
            TORVATRO_HDF5.hdf5_write_single_H5T_NATIVE_FLOAT_2Darray(group_H, "y_profile_orig", lRAMA.y_profile_orig)

            ' X_ram and Y_ram are written whole, and HEADER records no length for them.
            TORVATRO_HDF5.hdf5_write_single_H5T_NATIVE_FLOAT_1Darray(group_H, "X_ram", lRAMA.X_ram)
            TORVATRO_HDF5.hdf5_write_single_H5T_NATIVE_FLOAT_1Darray(group_H, "Y_ram", lRAMA.Y_ram)

            H5G.close(group_H)
        End If

        ' Only the RAMA root group is closed here; the file handle remains the caller's.
        H5G.close(group_datav2)
    End Sub
    Public Function read_torvatro_hdf5_RAMA(ByVal filename As String, ByVal nomdudataset As String) As RAMA
        ' The file is opened read-only by name, and all reads below use this id with absolute
        ' paths.
        Dim fileId As Long = HDF5Compat.H5FOpenUTF8(filename, H5F.ACC_RDONLY, H5P.DEFAULT)

        Dim lEBSD As New EBSD
        Dim read_all As Boolean
        ' read_all is True, so both the HEADER and DATA blocks run.
        read_all = True

        Dim tmp1_type_exp As String
        Dim tmp1_index As Integer
        tmp1_type_exp = "RAMA"
        tmp1_index = 1

        Dim tmp_nomgroup As String
        ' For nomdudataset "2_RAMA" the prefix is "/2_RAMA/", and header names follow "HEADER/".
        tmp_nomgroup = "/" + nomdudataset + "/"

        Dim nomgroup1 As String
        Dim sousgroup1 As String
        Dim nomdataset As String
        nomgroup1 = ""
        sousgroup1 = ""
        nomdataset = tmp_nomgroup & nomgroup1 & sousgroup1

        Dim lRaman As New RAMA

        'read header
        read_enetete_dans_H5atex(fileId)

        'header
        '==========================================================================================================================================
        Dim tmp_int As Integer

        If read_all Then

            nomgroup1 = "HEADER/"
            sousgroup1 = ""
            nomdataset = tmp_nomgroup & nomgroup1 & sousgroup1

            lRaman.Comment = TORVATRO_HDF5.hdf5_read_string_H5T_STRING(fileId, nomdataset & "Comment")

            lRaman.NbpixX = TORVATRO_HDF5.hdf5_read_integer_H5T_NATIVE_INT(fileId, nomdataset & "Nb_Pixel_X")
            lRaman.NbpixY = TORVATRO_HDF5.hdf5_read_integer_H5T_NATIVE_INT(fileId, nomdataset & "Nb_Pixel_Y")
            ' Nb_Pixel_Total is read as stored. It is clamped after DATA is loaded.
            lRaman.Nbpix = TORVATRO_HDF5.hdf5_read_integer_H5T_NATIVE_INT(fileId, nomdataset & "Nb_Pixel_Total")

            lRaman.stepX = TORVATRO_HDF5.hdf5_read_single_H5T_NATIVE_FLOAT(fileId, nomdataset & "StepX")
            lRaman.stepY = TORVATRO_HDF5.hdf5_read_single_H5T_NATIVE_FLOAT(fileId, nomdataset & "StepY")

            lRaman.leminX = TORVATRO_HDF5.hdf5_read_single_H5T_NATIVE_FLOAT(fileId, nomdataset & "leminX")
            lRaman.lemaxX = TORVATRO_HDF5.hdf5_read_single_H5T_NATIVE_FLOAT(fileId, nomdataset & "lemaxX")
            lRaman.leminY = TORVATRO_HDF5.hdf5_read_single_H5T_NATIVE_FLOAT(fileId, nomdataset & "leminY")
            lRaman.lemaxY = TORVATRO_HDF5.hdf5_read_single_H5T_NATIVE_FLOAT(fileId, nomdataset & "lemaxY")

            ' The dataset names here are the same as the DATA array names, but under HEADER they
            ' hold integers, namely the lengths the writer recorded.
            lRaman.x_position_Length = TORVATRO_HDF5.hdf5_read_integer_H5T_NATIVE_INT(fileId, nomdataset & "x_position")
            lRaman.y_position_Length = TORVATRO_HDF5.hdf5_read_integer_H5T_NATIVE_INT(fileId, nomdataset & "y_position")
            lRaman.x_profile_Length = TORVATRO_HDF5.hdf5_read_integer_H5T_NATIVE_INT(fileId, nomdataset & "x_profile")
            lRaman.y_profile_orig_nbpointmap = TORVATRO_HDF5.hdf5_read_integer_H5T_NATIVE_INT(fileId, nomdataset & "y_profile_orig_nbpointmap")
            lRaman.y_profile_orig_nbschift = TORVATRO_HDF5.hdf5_read_integer_H5T_NATIVE_INT(fileId, nomdataset & "y_profile_orig_nbschift")

            lRaman.Nb_schift = TORVATRO_HDF5.hdf5_read_integer_H5T_NATIVE_INT(fileId, nomdataset & "Nb_schift")
            ' This flag is only kept on the object. The image read below is attempted whatever its
            ' value.
            lRaman.image_video_presente = TORVATRO_HDF5.hdf5_read_integer_H5T_NATIVE_INT(fileId, nomdataset & "is_image_recorded")

            ' A missing or unreadable image must not stop the load. Any exception, including an
            ' empty list at index 0, is swallowed and image_video keeps its default.
            Try
                Dim list_image As New List(Of Bitmap)

                ' Failures in ReadImageList or in taking element 0 fall through to the empty
                ' Catch.
                list_image = TORVATRO.ReadImageList(fileId, nomdataset & "Image Raman")
                lRaman.image_video = list_image(0)
            Catch ex As Exception

            End Try
        End If

        'data
        '==========================================================================================================================================
        If read_all Then
            nomgroup1 = "DATA/"
            sousgroup1 = ""
            nomdataset = tmp_nomgroup & nomgroup1 & sousgroup1

            ' The DATA arrays are read whole, and their sizes come from the file, not from the
            ' header lengths.
            lRaman.x_position = TORVATRO_HDF5.hdf5_read_single_H5T_NATIVE_FLOAT_1Darray(fileId, nomdataset & "x_position")
            lRaman.y_position = TORVATRO_HDF5.hdf5_read_single_H5T_NATIVE_FLOAT_1Darray(fileId, nomdataset & "y_position")
            lRaman.x_profile = TORVATRO_HDF5.hdf5_read_single_H5T_NATIVE_FLOAT_1Darray(fileId, nomdataset & "x_profile")
            ' y_profile_orig is read whole; the header lengths read above are not used to size it.
            lRaman.y_profile_orig = TORVATRO_HDF5.hdf5_read_single_H5T_NATIVE_FLOAT_2Darray(fileId, nomdataset & "y_profile_orig")

            ' X_ram and Y_ram are loaded as stored and take no part in the derived values computed
            ' below.
            lRaman.X_ram = TORVATRO_HDF5.hdf5_read_single_H5T_NATIVE_FLOAT_1Darray(fileId, nomdataset & "X_ram")
            lRaman.Y_ram = TORVATRO_HDF5.hdf5_read_single_H5T_NATIVE_FLOAT_1Darray(fileId, nomdataset & "Y_ram")

        End If

        'etc
        '==========================================================================================================================================
        lRaman.Nbpix = Math.Max(0, Math.Min(lRaman.Nbpix, lRaman.y_profile_orig.GetLength(0)))
        ' The shift count is bounded by both the x_profile length and the columns of
        ' y_profile_orig. A header of 1024 with x_profile of length 1015 and 1024 columns gives
        ' 1015.
        lRaman.Nb_schift = Math.Max(0, Math.Min(lRaman.Nb_schift, Math.Min(lRaman.x_profile.Length, lRaman.y_profile_orig.GetLength(1))))

        ' Step is the span divided by Nb_schift, not by Nb_schift - 1: an x_profile running from
        ' 100 to 200 over 11 points gives 100 / 11 ≈ 9.09. Nb_schift must be at least 1, otherwise
        ' x_profile(-1) throws.
        lRaman.Pas_Shift = (lRaman.x_profile(lRaman.Nb_schift - 1) - lRaman.x_profile(0)) / lRaman.Nb_schift

        ' tmp is a Double, so the row and column sums accumulate in double precision before being
        ' stored back.
        Dim tmp As Double

        ' With Nbpix at 0 this ReDim to -1 makes an empty array and the loop does not run.
        ReDim lRaman.y_profile_sum_int(lRaman.Nbpix - 1)
        ' Total intensity per pixel is taken over the first Nb_schift shifts only; columns past
        ' the clamped count are ignored. Starting from column 0 requires Nb_schift >= 1.
        For k = 0 To lRaman.Nbpix - 1
            ' The sum starts from column 0 and adds columns 1 to Nb_schift - 1. For a row 2, 3, 5
            ' with Nb_schift 3 this gives 2 + 3 + 5 = 10.
            tmp = lRaman.y_profile_orig(k, 0)
            For c = 1 To lRaman.Nb_schift - 1
                tmp = tmp + lRaman.y_profile_orig(k, c)
            Next
            ' One total per pixel is kept. Zero totals select the flat 0.01 branch below.
            lRaman.y_profile_sum_int(k) = tmp
        Next

        ' These are the starting values for the range. If every pixel sum is 0 they are never
        ' updated and keep these extremes.
        lRaman.Le_max_max = Single.MinValue
        lRaman.Le_min_min = Single.MaxValue

        ' y_profile is sized to the clamped counts, Nbpix rows by Nb_schift columns. It is smaller
        ' than y_profile_orig when either count was reduced.
        ReDim lRaman.y_profile(lRaman.Nbpix - 1, lRaman.Nb_schift - 1)
        For k = 0 To lRaman.Nbpix - 1
            For c = 0 To lRaman.Nb_schift - 1
                ' A pixel whose summed intensity is 0 gets a flat 0.01 at every shift, which
                ' avoids the division. It is also left out of the min/max range.
                If lRaman.y_profile_sum_int(k) = 0 Then
                    lRaman.y_profile(k, c) = 0.01
                Else
                    ' Each value becomes its share of the pixel total times 10000, so every
                    ' non-zero row sums to 10000. For example, 5 out of a total of 200 gives 5 /
                    ' 200 * 10000 = 250.
                    lRaman.y_profile(k, c) = lRaman.y_profile_orig(k, c) / lRaman.y_profile_sum_int(k) * 100 * 100
                    ' Only normalised values from pixels with a non-zero total shape Le_min_min
                    ' and Le_max_max. Pixels set to 0.01 do not affect the range.
                    lRaman.Le_max_max = Math.Max(lRaman.Le_max_max, lRaman.y_profile(k, c))
                    lRaman.Le_min_min = Math.Min(lRaman.Le_min_min, lRaman.y_profile(k, c))
                End If
            Next
        Next

        ' y_somme holds one mean value per retained shift.
        ReDim lRaman.y_somme(lRaman.Nb_schift - 1)
        For c = 0 To lRaman.Nb_schift - 1
            ' The accumulator is reset for each shift column, so each mean uses only that column.
            tmp = 0
            For k = 0 To lRaman.Nbpix - 1
                ' For example, two pixels holding 250 and 0.01 at column c sum to 250.01, and the
                ' division below gives a mean of 125.005.
                tmp = tmp + lRaman.y_profile(k, c)
            Next
            ' Mean profile over all Nbpix pixels, including zero-sum pixels that hold 0.01. With
            ' Nbpix at 0 each entry is 0 / 0, which gives NaN.
            lRaman.y_somme(c) = tmp / lRaman.Nbpix
        Next

        'Close ALL
        '===============================
        Call h5_function_viewer.H5_CloseAllObjects(fileId)

        ' All file objects were closed just before, so the RAMA returned holds only in-memory
        ' arrays and values.
        Return lRaman
    End Function
End Module
