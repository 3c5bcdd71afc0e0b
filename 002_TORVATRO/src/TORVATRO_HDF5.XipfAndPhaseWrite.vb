' Writes an XIPF object (sample, phase, experimental pole figures and ODF) into a numbered HDF5
' group through HDF.PInvoke, and reads parts of such a group back by path.
' write_torvatro_hdf5_XIPF creates a root group "/<n>_XIPF", fills its HEADER, SAMPLE, PHASES,
' POLE FIGURES and ODF subgroups, and passes the phase to write_une_phase_dans_H5atex, which
' builds a nested tree of its own. In both writers each group is opened with H5G.create and closed
' with H5G.close by the method that made it, children before parents. read_torvatro_hdf5_XIPF does
' not walk the tree; it addresses datasets by full paths of the form
' "/<group>/<SECTION>/<dataset>" on a file it opens itself. Optional arrays are skipped when
' Nothing, so a reader has to tolerate absent datasets.
Imports System.IO
Imports HDF.PInvoke
Imports System.Runtime.InteropServices


Partial Module TORVATRO_HDF5

#Region "XIPF H5"

    ''' <summary>
    ''' fileId must be an open HDF5 file id, and lindex gives the number in the new group name; the
    ''' trailing zeros passed to each H5G.create select the default property lists.
    ''' </summary>
    Public Sub write_torvatro_hdf5_XIPF(fileId As Int64, L_XIPF As XIPF, lindex As Integer)
        ' all_header is fixed to True, so every "If all_header" block below runs and the XIPF
        ' group always gets all five sections.
        Dim all_header As Boolean = True
        ' on ajoute un groupe au fichier h5
        Dim ilast As Integer = lindex
        Dim istring As String = "XIPF"
        ' With lindex 3 the group is "/3_XIPF". A negative lindex takes the number from
        ' get_last_number_listgroup, applied to the names of the groups under the root. H5G.create
        ' fails on a name that already exists, so the number chosen must not already be in use.
        If lindex < 0 Then
            Dim liste_groupes As New List(Of String)
            ListerGroupesRacineHDF5_id(fileId, "/", liste_groupes)
            ilast = get_last_number_listgroup(liste_groupes)
        End If
        ' subgroupe_id_couranth5 is the parent of every section below and stays open until the
        ' last line of the method.
        Dim subgroupe_id_couranth5 As Int64 = H5G.create(fileId, "/" + ilast.ToString + "_" + istring, 0, 0, 0)
        If all_header Then
            Dim subgroup_header As Int64 = H5G.create(subgroupe_id_couranth5, "HEADER", 0, 0, 0)
            ' The sample name is written both here and under SAMPLE.
            hdf5_write_string_H5T_STRING(subgroup_header, "Name", L_XIPF.Lo_Sample.Nom)
            H5G.close(subgroup_header)
        End If

        If all_header Then
            Dim subgroup_sample_info As Int64 = H5G.create(subgroupe_id_couranth5, "SAMPLE", 0, 0, 0)
            hdf5_write_string_H5T_STRING(subgroup_sample_info, "Name", L_XIPF.Lo_Sample.Nom)
            hdf5_write_integer_H5T_NATIVE_INT32(subgroupe_id_couranth5, "Pole Figures Count", L_XIPF.NBpolefigure)
            If all_header Then
                ' The sample carries exactly one phase, which is stored under the name "1", so it
                ' ends up at PHASES/1.
                Dim subgroup_each_phase_info As Int64 = H5G.create(subgroupe_id_couranth5, "PHASES", 0, 0, 0)
                write_une_phase_dans_H5atex(subgroup_each_phase_info, "1", L_XIPF.Lo_Sample.la_Phase)
                H5G.close(subgroup_each_phase_info)
            End If
            hdf5_write_single_H5T_NATIVE_FLOAT(subgroupe_id_couranth5, "Width", L_XIPF.Lo_Sample.Width)
            hdf5_write_single_H5T_NATIVE_FLOAT(subgroupe_id_couranth5, "Height", L_XIPF.Lo_Sample.Height)
            hdf5_write_single_H5T_NATIVE_FLOAT(subgroupe_id_couranth5, "Thickness", L_XIPF.Lo_Sample.Thickness)
            hdf5_write_single_H5T_NATIVE_FLOAT(subgroupe_id_couranth5, "Coef_Abs", L_XIPF.Lo_Sample.Coef_Abs)
            hdf5_write_single_H5T_NATIVE_FLOAT(subgroupe_id_couranth5, "Rotation_Z", L_XIPF.Lo_Sample.Rotation_Z)
            hdf5_write_string_H5T_STRING(subgroupe_id_couranth5, "Sample_Symmetry", L_XIPF.Lo_Sample.Sample_Symmetry)
            H5G.close(subgroup_sample_info)
        End If

        If all_header Then
            Dim subgroup_pfs_list As Int64 = H5G.create(subgroupe_id_couranth5, "POLE FIGURES", 0, 0, 0)

            Dim i As Integer
            ' Only figures whose PF_Type is "EXP" are stored. i starts at VB's default of 0 and
            ' counts just these figures, so the types EXP, other, EXP give the subgroups "_1" and
            ' "_2" with no gap.
            For Each pf As Pole_Figure In L_XIPF.Les_figure_pole
                If pf.PF_Type = "EXP" Then
                    i = i + 1
                    ' Each figure gets its own subgroup "_1", "_2", ... so its datasets keep their names.
                    Dim subgroup_pfs_info As Int64 = H5G.create(subgroup_pfs_list, "_" + i.ToString, 0, 0, 0)

                    hdf5_write_boolean_H5T_NATIVE_HBOOL(subgroup_pfs_info, "Regular Grid", pf.Regular_Grid)
                    hdf5_write_string_H5T_STRING(subgroup_pfs_info, "PF_Type", pf.PF_Type)
                    hdf5_write_boolean_H5T_NATIVE_HBOOL(subgroup_pfs_info, "Canal_BKG", pf.Canal_BKG)

                    ' New Integer(3) gives four elements (bounds 0 to 3). It receives the four
                    ' index entries from pf.hkl or from one row of pf.hkl_multi, and it is reused
                    ' from row to row.
                    Dim tab As Integer() = New Integer(3) {}

                    ' When PF_Type is "MXP", each row im of hkl_multi (columns 0 to 3) is written
                    ' as "Miller" together with its weight hkl_poids(im). A count of one or less
                    ' only shows a message box, and row 0 is copied into pf.hkl afterwards.
                    If pf.PF_Type = "MXP" Then
                        hdf5_write_integer_H5T_NATIVE_INT32(subgroup_pfs_info, "Nb Multiple PF", pf.hkl_multi_Nb)
                        If pf.hkl_multi_Nb > 1 Then
                            For im As Integer = 0 To pf.hkl_multi_Nb - 1
                                tab(0) = pf.hkl_multi(im, 0)
                                tab(1) = pf.hkl_multi(im, 1)
                                tab(2) = pf.hkl_multi(im, 2)
                                tab(3) = pf.hkl_multi(im, 3)
                                If pf.hkl_multi IsNot Nothing Then hdf5_write_single_H5T_NATIVE_INT_1Darray(subgroup_pfs_info, "Miller", tab)
                                hdf5_write_single_H5T_NATIVE_FLOAT(subgroup_pfs_info, "Multiple PF Weigth", pf.hkl_poids(im))
                            Next
                        Else
                            MsgBox("PB With mulitple (hkl)")
                        End If
                        pf.hkl(0) = pf.hkl_multi(0, 0)
                        pf.hkl(1) = pf.hkl_multi(0, 1)
                        pf.hkl(2) = pf.hkl_multi(0, 2)
                        pf.hkl(3) = pf.hkl_multi(0, 3)
                    Else
                        ' For a single reflection the four pf.hkl entries are copied into tab, so
                        ' pf.hkl must hold at least four entries here.
                        tab(0) = pf.hkl(0)
                        tab(1) = pf.hkl(1)
                        tab(2) = pf.hkl(2)
                        tab(3) = pf.hkl(3)
                        If pf.hkl IsNot Nothing Then hdf5_write_single_H5T_NATIVE_INT_1Darray(subgroup_pfs_info, "Miller", tab)
                    End If
                    hdf5_write_single_H5T_NATIVE_FLOAT(subgroup_pfs_info, "2Theta angle", pf.tet2)
                    hdf5_write_single_H5T_NATIVE_FLOAT(subgroup_pfs_info, "Theta angle", pf.tet)
                    hdf5_write_single_H5T_NATIVE_FLOAT(subgroup_pfs_info, "tet2bdf_inf", pf.tet2bdf_inf)
                    hdf5_write_single_H5T_NATIVE_FLOAT(subgroup_pfs_info, "tet2bdf_sup", pf.tet2bdf_sup)
                    hdf5_write_single_H5T_NATIVE_FLOAT(subgroup_pfs_info, "PasKhi", pf.PasKhi)
                    hdf5_write_single_H5T_NATIVE_FLOAT(subgroup_pfs_info, "PasPhi", pf.PasPhi)
                    hdf5_write_integer_H5T_NATIVE_INT32(subgroup_pfs_info, "Nbe_Cour", pf.Nbe_Cour)
                    hdf5_write_integer_H5T_NATIVE_INT32(subgroup_pfs_info, "Nbe_Cases", pf.Nbe_Cases)
                    ' Nbe_Data is computed here rather than taken from pf. For example, Nbe_Cases
                    ' 72 and Nbe_Cour 18 store 1296.
                    hdf5_write_integer_H5T_NATIVE_INT32(subgroup_pfs_info, "Nbe_Data", pf.Nbe_Cases * pf.Nbe_Cour)
                    hdf5_write_single_H5T_NATIVE_FLOAT(subgroup_pfs_info, "Temps_Pas", pf.Temps_Pas)
                    hdf5_write_single_H5T_NATIVE_FLOAT(subgroup_pfs_info, "Temps_BDF", pf.Temps_BDF)
                    hdf5_write_single_H5T_NATIVE_FLOAT(subgroup_pfs_info, "Temps_Defoc", pf.Temps_Defoc)
                    hdf5_write_integer_H5T_NATIVE_INT32(subgroup_pfs_info, "Advanced_Corrections", pf.Advanced_Corrections)
                    hdf5_write_single_H5T_NATIVE_FLOAT(subgroup_pfs_info, "Collimateur_Hauteur", pf.Collimateur_Hauteur)
                    hdf5_write_single_H5T_NATIVE_FLOAT(subgroup_pfs_info, "Collimateur_Largeur", pf.Collimateur_Largeur)
                    hdf5_write_single_H5T_NATIVE_FLOAT(subgroup_pfs_info, "Fentes_Hauteur", pf.Fentes_Hauteur)
                    hdf5_write_single_H5T_NATIVE_FLOAT(subgroup_pfs_info, "Fentes_Largeur", pf.Fentes_Largeur)


                    ' The layout depends on Regular_Grid. A regular grid stores 2D arrays with the
                    ' "_reg" suffix, and any other grid stores 1D per-point arrays with the "_crm"
                    ' suffix. Each array is written only when it is not Nothing, so a missing
                    ' array leaves no dataset at all.
                    If pf.Regular_Grid Then
                        If pf.khi_reg IsNot Nothing Then hdf5_write_single_H5T_NATIVE_FLOAT_2Darray(subgroup_pfs_info, "khi_reg", pf.khi_reg)
                        If pf.Phi_reg IsNot Nothing Then hdf5_write_single_H5T_NATIVE_FLOAT_2Darray(subgroup_pfs_info, "Phi_reg", pf.Phi_reg)
                        If pf.intensite_reg IsNot Nothing Then hdf5_write_single_H5T_NATIVE_FLOAT_2Darray(subgroup_pfs_info, "intensite_reg", pf.intensite_reg)
                        If pf.bdf_inf_reg IsNot Nothing Then hdf5_write_single_H5T_NATIVE_FLOAT_2Darray(subgroup_pfs_info, "bdf_inf_reg", pf.bdf_inf_reg)
                        If pf.bdf_sup_reg IsNot Nothing Then hdf5_write_single_H5T_NATIVE_FLOAT_2Darray(subgroup_pfs_info, "bdf_sup_reg", pf.bdf_sup_reg)
                        If pf.Coef_Cor_reg IsNot Nothing Then hdf5_write_single_H5T_NATIVE_FLOAT_2Darray(subgroup_pfs_info, "Coef_Cor_reg", pf.Coef_Cor_reg)
                    Else

                        ' nbpo_crm is written before the arrays, and it also sets the length of
                        ' s_dummy below.
                        hdf5_write_integer_H5T_NATIVE_INT32(subgroup_pfs_info, "nbpo_crm", pf.nbpo_crm)
                        ' If any one of d2T, FWHM, FormFact, Dyss or WRP is missing, none of those
                        ' five is written; only the five position and intensity arrays plus
                        ' s_dummy are stored.
                        If pf.d2T_crm Is Nothing Or pf.FWHM_crm Is Nothing Or pf.FormFact_crm Is Nothing Or pf.Dyss_crm Is Nothing Or pf.WRP_crm Is Nothing Then
                            ' s_dummy has nbpo_crm elements, all set to 1. With nbpo_crm 0 the
                            ' upper bound is -1 and VB creates an empty array, so the loop does
                            ' not run.
                            Dim s_dummy(pf.nbpo_crm - 1) As Single
                            For ii = 0 To pf.nbpo_crm - 1
                                s_dummy(ii) = 1
                            Next
                            If pf.phi_crm IsNot Nothing Then hdf5_write_single_H5T_NATIVE_FLOAT_1Darray(subgroup_pfs_info, "phi_crm", pf.phi_crm)
                            If pf.khi_crm IsNot Nothing Then hdf5_write_single_H5T_NATIVE_FLOAT_1Darray(subgroup_pfs_info, "khi_crm", pf.khi_crm)
                            If pf.dphi_crm IsNot Nothing Then hdf5_write_single_H5T_NATIVE_FLOAT_1Darray(subgroup_pfs_info, "dphi_crm", pf.dphi_crm)
                            If pf.dkhi_crm IsNot Nothing Then hdf5_write_single_H5T_NATIVE_FLOAT_1Darray(subgroup_pfs_info, "dkhi_crm", pf.dkhi_crm)
                            If pf.Int_crm IsNot Nothing Then hdf5_write_single_H5T_NATIVE_FLOAT_1Darray(subgroup_pfs_info, "Int_crm", pf.Int_crm)
                            If s_dummy IsNot Nothing Then hdf5_write_single_H5T_NATIVE_FLOAT_1Darray(subgroup_pfs_info, "s_dummy", s_dummy)
                            If s_dummy IsNot Nothing Then hdf5_write_single_H5T_NATIVE_FLOAT_1Darray(subgroup_pfs_info, "s_dummy", s_dummy)
                            If s_dummy IsNot Nothing Then hdf5_write_single_H5T_NATIVE_FLOAT_1Darray(subgroup_pfs_info, "s_dummy", s_dummy)
                            If s_dummy IsNot Nothing Then hdf5_write_single_H5T_NATIVE_FLOAT_1Darray(subgroup_pfs_info, "s_dummy", s_dummy)
                        Else
                            ' With all five arrays present, the datasets chosen depend on
                            ' Canal_BKG. True stores BkG_crm and False stores Dyss_crm, and the
                            ' other nine arrays are the same in both branches.
                            If pf.Canal_BKG = True Then
                                If pf.phi_crm IsNot Nothing Then hdf5_write_single_H5T_NATIVE_FLOAT_1Darray(subgroup_pfs_info, "phi_crm", pf.phi_crm)
                                If pf.khi_crm IsNot Nothing Then hdf5_write_single_H5T_NATIVE_FLOAT_1Darray(subgroup_pfs_info, "khi_crm", pf.khi_crm)
                                If pf.dphi_crm IsNot Nothing Then hdf5_write_single_H5T_NATIVE_FLOAT_1Darray(subgroup_pfs_info, "dphi_crm", pf.dphi_crm)
                                If pf.dkhi_crm IsNot Nothing Then hdf5_write_single_H5T_NATIVE_FLOAT_1Darray(subgroup_pfs_info, "dkhi_crm", pf.dkhi_crm)
                                If pf.Int_crm IsNot Nothing Then hdf5_write_single_H5T_NATIVE_FLOAT_1Darray(subgroup_pfs_info, "Int_crm", pf.Int_crm)
                                If pf.d2T_crm IsNot Nothing Then hdf5_write_single_H5T_NATIVE_FLOAT_1Darray(subgroup_pfs_info, "d2T_crm", pf.d2T_crm)
                                If pf.FWHM_crm IsNot Nothing Then hdf5_write_single_H5T_NATIVE_FLOAT_1Darray(subgroup_pfs_info, "FWHM_crm", pf.FWHM_crm)
                                If pf.FormFact_crm IsNot Nothing Then hdf5_write_single_H5T_NATIVE_FLOAT_1Darray(subgroup_pfs_info, "FormFact_crm", pf.FormFact_crm)
                                If pf.BkG_crm IsNot Nothing Then hdf5_write_single_H5T_NATIVE_FLOAT_1Darray(subgroup_pfs_info, "BkG_crm", pf.BkG_crm)
                                If pf.WRP_crm IsNot Nothing Then hdf5_write_single_H5T_NATIVE_FLOAT_1Darray(subgroup_pfs_info, "WRP_crm", pf.WRP_crm)
                            Else
                                If pf.phi_crm IsNot Nothing Then hdf5_write_single_H5T_NATIVE_FLOAT_1Darray(subgroup_pfs_info, "phi_crm", pf.phi_crm)
                                If pf.khi_crm IsNot Nothing Then hdf5_write_single_H5T_NATIVE_FLOAT_1Darray(subgroup_pfs_info, "khi_crm", pf.khi_crm)
                                If pf.dphi_crm IsNot Nothing Then hdf5_write_single_H5T_NATIVE_FLOAT_1Darray(subgroup_pfs_info, "dphi_crm", pf.dphi_crm)
                                If pf.dkhi_crm IsNot Nothing Then hdf5_write_single_H5T_NATIVE_FLOAT_1Darray(subgroup_pfs_info, "dkhi_crm", pf.dkhi_crm)
                                If pf.Int_crm IsNot Nothing Then hdf5_write_single_H5T_NATIVE_FLOAT_1Darray(subgroup_pfs_info, "Int_crm", pf.Int_crm)
                                If pf.d2T_crm IsNot Nothing Then hdf5_write_single_H5T_NATIVE_FLOAT_1Darray(subgroup_pfs_info, "d2T_crm", pf.d2T_crm)
                                If pf.FWHM_crm IsNot Nothing Then hdf5_write_single_H5T_NATIVE_FLOAT_1Darray(subgroup_pfs_info, "FWHM_crm", pf.FWHM_crm)
                                If pf.FormFact_crm IsNot Nothing Then hdf5_write_single_H5T_NATIVE_FLOAT_1Darray(subgroup_pfs_info, "FormFact_crm", pf.FormFact_crm)
                                If pf.Dyss_crm IsNot Nothing Then hdf5_write_single_H5T_NATIVE_FLOAT_1Darray(subgroup_pfs_info, "Dyss_crm", pf.Dyss_crm)
                                If pf.WRP_crm IsNot Nothing Then hdf5_write_single_H5T_NATIVE_FLOAT_1Darray(subgroup_pfs_info, "WRP_crm", pf.WRP_crm)
                            End If
                        End If
                    End If
                    ' Each figure's subgroup is closed inside the loop, before the next "_i" group
                    ' is created under subgroup_pfs_list.
                    H5G.close(subgroup_pfs_info)
                End If
            Next
            H5G.close(subgroup_pfs_list)
        End If
        If all_header Then
            ' The ODF section holds the expansion limits, the coefficient and spectrum arrays,
            ' quality figures and the per-figure comparison values. The coefficient and spectrum
            ' arrays are optional, while the scalars are always written.
            Dim subgroup_odf_info As Int64 = H5G.create(subgroupe_id_couranth5, "ODF", 0, 0, 0)
            hdf5_write_integer_H5T_NATIVE_INT32(subgroup_odf_info, "Lmaxp", L_XIPF.l_ODF.Lmaxp)
            hdf5_write_integer_H5T_NATIVE_INT32(subgroup_odf_info, "Lmaxpp", L_XIPF.l_ODF.lmaxpp)
            hdf5_write_integer_H5T_NATIVE_INT32(subgroup_odf_info, "lmaxi", L_XIPF.l_ODF.lmaxi)
            hdf5_write_boolean_H5T_NATIVE_HBOOL(subgroup_odf_info, "Boxing", L_XIPF.l_ODF.Boxing)
            hdf5_write_single_H5T_NATIVE_FLOAT(subgroup_odf_info, "Box_Size", L_XIPF.l_ODF.Box_Size)
            hdf5_write_single_H5T_NATIVE_FLOAT(subgroup_odf_info, "Isotropic_Part", L_XIPF.l_ODF.Isotropic_Part)
            If L_XIPF.l_ODF.CLMN_R IsNot Nothing Then hdf5_write_single_H5T_NATIVE_FLOAT_1Darray(subgroup_odf_info, "CLMN_R", L_XIPF.l_ODF.CLMN_R)
            If L_XIPF.l_ODF.CLMN_I IsNot Nothing Then hdf5_write_single_H5T_NATIVE_FLOAT_1Darray(subgroup_odf_info, "CLMN_I", L_XIPF.l_ODF.CLMN_I)
            If L_XIPF.l_ODF.Spectre_Reel IsNot Nothing Then hdf5_write_single_H5T_NATIVE_FLOAT_1Darray(subgroup_odf_info, "Spectre_Reel", L_XIPF.l_ODF.Spectre_Reel)
            If L_XIPF.l_ODF.Spectre_Imag IsNot Nothing Then hdf5_write_single_H5T_NATIVE_FLOAT_1Darray(subgroup_odf_info, "Spectre_Imag", L_XIPF.l_ODF.Spectre_Imag)
            hdf5_write_integer_H5T_NATIVE_INT32(subgroup_odf_info, "Nb_Iteration", L_XIPF.l_ODF.Nb_Iteration)
            hdf5_write_single_H5T_NATIVE_FLOAT(subgroup_odf_info, "Texture_Index", L_XIPF.l_ODF.Texture_Index)
            If L_XIPF.l_ODF.Sum_Neg_Values IsNot Nothing Then hdf5_write_single_H5T_NATIVE_FLOAT_1Darray(subgroup_odf_info, "Sum_Neg_Values", L_XIPF.l_ODF.Sum_Neg_Values)
            hdf5_write_single_H5T_NATIVE_FLOAT(subgroup_odf_info, "Fdeg_Max", L_XIPF.l_ODF.Fdeg_Max)
            hdf5_write_single_H5T_NATIVE_FLOAT(subgroup_odf_info, "Fdeg_Min", L_XIPF.l_ODF.Fdeg_Min)
            ' The grid parameters (three steps and three maxima) are written only when lmaxi is
            ' below -1000; otherwise no "_GRD" dataset appears.
            If L_XIPF.l_ODF.lmaxi < -1000 Then
                hdf5_write_single_H5T_NATIVE_FLOAT(subgroup_odf_info, "Step_Phi1_GRD", L_XIPF.l_ODF.Step_Phi1_GRD)
                hdf5_write_single_H5T_NATIVE_FLOAT(subgroup_odf_info, "Step_Phi_GRD", L_XIPF.l_ODF.Step_Phi_GRD)
                hdf5_write_single_H5T_NATIVE_FLOAT(subgroup_odf_info, "Step_Phi2_GRD", L_XIPF.l_ODF.Step_Phi2_GRD)
                hdf5_write_single_H5T_NATIVE_FLOAT(subgroup_odf_info, "Phi1_Max_GRD", L_XIPF.l_ODF.Phi1_Max_GRD)
                hdf5_write_single_H5T_NATIVE_FLOAT(subgroup_odf_info, "Phi_Max_GRD", L_XIPF.l_ODF.Phi_Max_GRD)
                hdf5_write_single_H5T_NATIVE_FLOAT(subgroup_odf_info, "Phi2_Max_GRD", L_XIPF.l_ODF.Phi2_Max_GRD)
                ' This is the number of grid nodes along an axis, taking the maximum over the
                ' step, rounded, plus one. Phi1_Max_GRD 90 with a step of 5 gives 18 + 0.5 = 18.5;
                ' CInt rounds half to even, giving 18, and adding 1 gives 19.
                Dim cur_i1 As Integer = CInt(L_XIPF.l_ODF.Phi1_Max_GRD / L_XIPF.l_ODF.Step_Phi1_GRD + 0.5) + 1
                Dim cur_i As Integer = CInt(L_XIPF.l_ODF.Phi_Max_GRD / L_XIPF.l_ODF.Step_Phi_GRD + 0.5) + 1
                Dim cur_i2 As Integer = CInt(L_XIPF.l_ODF.Phi2_Max_GRD / L_XIPF.l_ODF.Step_Phi2_GRD + 0.5) + 1
                For k = 1 To cur_i2
                    For j = 1 To cur_i
                        For a = 1 To cur_i1
                        Next
                    Next
                Next
            End If
            hdf5_write_boolean_H5T_NATIVE_HBOOL(subgroup_odf_info, "Extended", L_XIPF.l_ODF.Extended)
            ' A missing Origine is replaced by "unkown" before writing, so the string writer never
            ' receives Nothing. The replacement is assigned to L_XIPF.l_ODF.Origine.
            If L_XIPF.l_ODF.Origine Is Nothing Then L_XIPF.l_ODF.Origine = "unkown"
            hdf5_write_string_H5T_STRING(subgroup_odf_info, "Origine", L_XIPF.l_ODF.Origine)
            ' Nb_Fig_Exp is stored before the per-figure datasets so their count is known. hkl,
            ' Exp_Max, Exp_Min, Rec_Max, Rec_Min, Rp and RP1 must each hold at least this many
            ' entries.
            hdf5_write_integer_H5T_NATIVE_INT32(subgroup_odf_info, "Nb_Fig_Exp", L_XIPF.l_ODF.Nb_Fig_Exp)
            If L_XIPF.l_ODF.Nb_Fig_Exp > 0 Then
                ' Indices are 0-based but the names are 1-based. i = 0 writes "Miller_1",
                ' "Exp_Max_1" and so on up to "RP1_1".
                For i = 0 To L_XIPF.l_ODF.Nb_Fig_Exp - 1
                    hdf5_write_string_H5T_STRING(subgroup_odf_info, "Miller_" + (i + 1).ToString, L_XIPF.l_ODF.hkl(i))
                    hdf5_write_single_H5T_NATIVE_FLOAT(subgroup_odf_info, "Exp_Max_" + (i + 1).ToString, L_XIPF.l_ODF.Exp_Max(i))
                    hdf5_write_single_H5T_NATIVE_FLOAT(subgroup_odf_info, "Exp_Min_" + (i + 1).ToString, L_XIPF.l_ODF.Exp_Min(i))
                    hdf5_write_single_H5T_NATIVE_FLOAT(subgroup_odf_info, "Rec_Max_" + (i + 1).ToString, L_XIPF.l_ODF.Rec_Max(i))
                    hdf5_write_single_H5T_NATIVE_FLOAT(subgroup_odf_info, "Rec_Min_" + (i + 1).ToString, L_XIPF.l_ODF.Rec_Min(i))
                    hdf5_write_single_H5T_NATIVE_FLOAT(subgroup_odf_info, "Rp_" + (i + 1).ToString, L_XIPF.l_ODF.Rp(i))
                    hdf5_write_single_H5T_NATIVE_FLOAT(subgroup_odf_info, "RP1_" + (i + 1).ToString, L_XIPF.l_ODF.RP1(i))
                Next
            End If
            H5G.close(subgroup_odf_info)
        End If
        ' The parent is closed last, after all its section groups are closed.
        H5G.close(subgroupe_id_couranth5)
    End Sub

    ''' <summary>
    ''' nomdudataset is the name of a root group without slashes, such as "3_XIPF". Each dataset is
    ''' reached by concatenating "/" + nomdudataset + "/" with a section folder and a dataset name.
    ''' </summary>
    Public Function read_torvatro_hdf5_XIPF(filename As String, nomdudataset As String) As XIPF
        ' fid is the file id that every read below resolves its full path against.
        Dim fid As Int64 = HDF5Compat.H5FOpenUTF8(filename, 0UL, 0L)
        Dim all_header As Integer = 1
        ' For nomdudataset "3_XIPF", nom_fichier is "/3_XIPF/". SUITE1 then appends the section
        ' folder, such as "HEADER/", and SUITE2 stays empty.
        Dim nom_fichier = "/" + nomdudataset + "/"
        Dim SUITE1 = ""
        Dim SUITE2 = ""
        Dim nom_groupe = nom_fichier & SUITE1 & SUITE2
        Dim le_xipf As New XIPF
        read_enetete_dans_H5atex(fid)
        If all_header <> 0 Then
            SUITE1 = "HEADER/"
            SUITE2 = ""
            nom_groupe = nom_fichier & SUITE1 & SUITE2
            ' The resulting path is "/3_XIPF/HEADER/Name".
            le_xipf.Lo_Sample.Nom = hdf5_read_string_H5T_STRING(fid, nom_groupe & "Name")
            le_xipf.NBpolefigure = hdf5_read_integer_H5T_NATIVE_INT(fid, nom_groupe & "Pole Figures Count")
        End If
        If all_header <> 0 Then
            SUITE1 = "SAMPLE/"
            SUITE2 = ""
            nom_groupe = nom_fichier & SUITE1 & SUITE2

            le_xipf.Lo_Sample.Nom = hdf5_read_string_H5T_STRING(fid, nom_groupe & "Name")
            ' The phase is read from the XIPF group path with index 1, the name the writer gives
            ' its only phase under PHASES.
            le_xipf.Lo_Sample.la_Phase = read_une_phase_dans_H5atex(fid, nom_fichier, 1)
            le_xipf.Lo_Sample.Width = hdf5_read_single_H5T_NATIVE_FLOAT(fid, nom_groupe & "Width")
            le_xipf.Lo_Sample.Width = hdf5_read_single_H5T_NATIVE_FLOAT(fid, nom_groupe & "Height")
            le_xipf.Lo_Sample.Width = hdf5_read_single_H5T_NATIVE_FLOAT(fid, nom_groupe & "Thickness")
            le_xipf.Lo_Sample.Width = hdf5_read_single_H5T_NATIVE_FLOAT(fid, nom_groupe & "Coef_Abs")
            le_xipf.Lo_Sample.Width = hdf5_read_single_H5T_NATIVE_FLOAT(fid, nom_groupe & "Rotation_Z")
            le_xipf.Lo_Sample.Nom = hdf5_read_string_H5T_STRING(fid, nom_groupe & "Sample_Symmetry")
        End If
        If all_header <> 0 Then
            ' The path prefix becomes "/3_XIPF/POLE FIGURES/", and NBpolefigure read from HEADER
            ' sets the loop range.
            SUITE1 = "POLE FIGURES/"
            SUITE2 = ""
            nom_groupe = nom_fichier & SUITE1 & SUITE2
            For i = 0 To le_xipf.NBpolefigure - 1
            Next

        End If
        Return Nothing
    End Function

    ''' <summary>
    ''' The phase group is created under the id passed in, which is a Long (the same 64-bit type as
    ''' the other HDF5 ids). It holds the descriptive strings, a color, a crystallographic_info
    ''' subtree (lattice, then one group per element with its positions) and a properties group.
    ''' </summary>
    Public Sub write_une_phase_dans_H5atex(subgroup_EBSD_phases As Long, phase_index As String, laphase As Structure_Phase)
        ' The group name is phase_index as given, so "1" under the PHASES group gives "PHASES/1".
        Dim the_id_phase As Int64 = H5G.create(subgroup_EBSD_phases, phase_index.ToString, 0, 0, 0)
        hdf5_write_string_H5T_STRING(the_id_phase, "name", laphase.Nom)
        hdf5_write_string_H5T_STRING(the_id_phase, "chemical_formula", laphase.formule)
        ' The temperature is narrowed to Single with CSng and stored as a native float.
        hdf5_write_single_H5T_NATIVE_FLOAT(the_id_phase, "temperature", CSng(laphase.temperature))
        hdf5_write_string_H5T_STRING(the_id_phase, "source", laphase.source)
        hdf5_write_string_H5T_STRING(the_id_phase, "category", laphase.categorie_1)
        ' color(2) declares three elements, holding the R, G and B channels of laphase.couleur as
        ' a three-integer dataset.
        Dim color(2) As Integer
        color(0) = laphase.couleur.R
        color(1) = laphase.couleur.G
        color(2) = laphase.couleur.B
        hdf5_write_single_H5T_NATIVE_INT_1Darray(the_id_phase, "color", color)
        hdf5_write_string_H5T_STRING(the_id_phase, "hcp Convention", laphase.hexa_conv)

        ' The lattice scalars go into crystallographic_info next to space_group; "alpha", "beta"
        ' and "gamma" come from latt_al, latt_be and latt_ga.
        Dim the_id_phase_cryst_info As Int64 = H5G.create(the_id_phase, "crystallographic_info", 0, 0, 0)
        hdf5_write_integer_H5T_NATIVE_INT32(the_id_phase_cryst_info, "space_group", laphase.Spatial_Grp)
        hdf5_write_single_H5T_NATIVE_FLOAT(the_id_phase_cryst_info, "a", laphase.latt_a)
        hdf5_write_single_H5T_NATIVE_FLOAT(the_id_phase_cryst_info, "b", laphase.Latt_b)
        hdf5_write_single_H5T_NATIVE_FLOAT(the_id_phase_cryst_info, "c", laphase.latt_c)
        hdf5_write_single_H5T_NATIVE_FLOAT(the_id_phase_cryst_info, "alpha", laphase.latt_al)
        hdf5_write_single_H5T_NATIVE_FLOAT(the_id_phase_cryst_info, "beta", laphase.latt_be)
        hdf5_write_single_H5T_NATIVE_FLOAT(the_id_phase_cryst_info, "gamma", laphase.latt_ga)


        ' NbElement is written and then drives the loop. NomAtome, wyckoff_multi, wyckoff_letter,
        ' Occupancy and atom_position need at least that many entries, and 0 writes no Element
        ' groups.
        hdf5_write_integer_H5T_NATIVE_INT32(the_id_phase_cryst_info, "Nbelement", laphase.NbElement)
        For i As Integer = 0 To laphase.NbElement - 1
            ' Element groups are numbered from 1, so i = 0 becomes "Element_1".
            Dim the_id_element As Int64 = H5G.create(the_id_phase_cryst_info, "Element_" + (i + 1).ToString, 0, 0, 0)
            hdf5_write_string_H5T_STRING(the_id_element, "atome_name", laphase.NomAtome(i))
            hdf5_write_integer_H5T_NATIVE_INT32(the_id_element, "wyckoff_multi", laphase.wyckoff_multi(i))
            hdf5_write_string_H5T_STRING(the_id_element, "wyckoff_letter", laphase.wyckoff_letter(i))
            hdf5_write_single_H5T_NATIVE_FLOAT(the_id_element, "Occupancy", laphase.Occupancy(i))
            ' nb_positions records how many "X_Y_Z_" datasets follow in the element's positions
            ' group.
            hdf5_write_integer_H5T_NATIVE_INT32(the_id_element, "nb_positions", laphase.atom_position(i).Count)

            Dim subgroup_position As Int64 = H5G.create(the_id_element, "positions", 0, 0, 0)

            ' Each position becomes its own three-float dataset. For example, j = 0 writes X, Y
            ' and Z to "X_Y_Z_1".
            For j As Integer = 0 To laphase.atom_position(i).Count - 1
                Dim pos(2) As Single
                pos(0) = laphase.atom_position(i)(j).X
                pos(1) = laphase.atom_position(i)(j).Y
                pos(2) = laphase.atom_position(i)(j).Z
                hdf5_write_single_H5T_NATIVE_FLOAT_1Darray(subgroup_position, "X_Y_Z_" + (j + 1).ToString, pos)
            Next
            ' positions is closed before its element group, and the element group is closed before
            ' the next one is created.
            H5G.close(subgroup_position)

            H5G.close(the_id_element)
        Next
        H5G.close(the_id_phase_cryst_info)
        ' The properties group is always created, but each 2D table inside it is written only when
        ' not Nothing, so the group may be empty.
        Dim the_id_phase_properties As Int64 = H5G.create(the_id_phase, "properties", 0, 0, 0)
        If laphase.Elastic_Constants IsNot Nothing Then hdf5_write_single_H5T_NATIVE_FLOAT_2Darray(the_id_phase_properties, "Elastic_Constants", laphase.Elastic_Constants)
        If laphase.Mechanical_Loss_Coefficients_tan_delta IsNot Nothing Then hdf5_write_single_H5T_NATIVE_FLOAT_2Darray(the_id_phase_properties, "Mechanical_Loss_Coefficients_tan_delta", laphase.Mechanical_Loss_Coefficients_tan_delta)
        If laphase.Thermal_Expansion_coefficients_ustrain_per_C IsNot Nothing Then hdf5_write_single_H5T_NATIVE_FLOAT_2Darray(the_id_phase_properties, "Thermal_Expansion_coefficients_ustrain_per_C", laphase.Thermal_Expansion_coefficients_ustrain_per_C)
        If laphase.Thermal_Conductivity_W_per_m_per_C IsNot Nothing Then hdf5_write_single_H5T_NATIVE_FLOAT_2Darray(the_id_phase_properties, "Thermal_Conductivity_W_per_m_per_C", laphase.Thermal_Conductivity_W_per_m_per_C)
        If laphase.Electrical_Resistivity_uohm_cm IsNot Nothing Then hdf5_write_single_H5T_NATIVE_FLOAT_2Darray(the_id_phase_properties, "Electrical_Resistivity_uohm_cm", laphase.Electrical_Resistivity_uohm_cm)
        If laphase.piezo_electric IsNot Nothing Then hdf5_write_single_H5T_NATIVE_FLOAT_2Darray(the_id_phase_properties, "piezo_electric", laphase.piezo_electric)
        H5G.close(the_id_phase_properties)
        ' The phase group is closed last, after both of its subgroups are closed.
        H5G.close(the_id_phase)
    End Sub
#End Region ' XIPF H5

End Module
