' Compares two texture data sets on the COMPARE form, each given as a type code (CLMN, ORLI, EBSD
' or E_3D), and finds the rotation that best matches one against the other. calcul_ODF_Compare
' first calls Verifie to check and set up the parameters. It then builds the shared fields
' lo_ODF_Sections_compare_1 and lo_ODF_Sections_compare_2, one Euler_Section per data set, filled
' from the data set's own values or from the form controls. Calcul_ODF_Convolution_VB must run
' after both sections exist: it passes their coefficients to a Texturex_Fortran run and shows the
' resulting best rotation in Label319.
Partial Public Class COMPARE
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Builds one section set per data set, always data set 1 first. For CLMN the values come from
    ''' lo_odf_compare_N. For ORLI and EBSD, orientations come from the shared Lo_xipf_trace and
    ''' ranks and options come from the NUD_*_Compare controls. Every branch sets Type = 1 and the
    ''' same Pas_* and *MaxVal values, so both results use one grid.
    ''' </summary>
    Private Sub calcul_ODF_Compare(lecode_type_data_1 As String, lecode_type_data_2 As String)

        'vérification de la concordance entre les données pour garantir la possibilité d'un calcul sur les deux données
        Verifie(lecode_type_data_1, lecode_type_data_2)
        If lecode_type_data_1 = "CLMN" And lecode_type_data_2 = "CLMN" Then
            ' Two CLMN sets with different even or odd ranks abort here, after Verifie has shown
            ' its message, so no section is built for either set.
            If lo_odf_compare_1.lmaxpp <> lo_odf_compare_2.lmaxpp Or lo_odf_compare_1.lmaxi <> lo_odf_compare_2.lmaxi Then Exit Sub
        End If

        'Calcul de la section euler phi1 pour les premières données
        Select Case lecode_type_data_1
            Case "CLMN"

                'Nouvelle version de lecode utilise l_ODF pour stocker toute l'info
                Call Put_Param_CLMN(lo_odf_compare_1.lmaxpp, lo_odf_compare_1.lmaxi, lo_odf_compare_1.Isotropic_Part, lo_odf_compare_1.Gauss_Phi_0, lo_odf_compare_1.Sample_Symetry, lo_odf_compare_1.Boxing, lo_odf_compare_1.Box_Size)

                'Calcul_Sections_CLMN_VB Methode du BaSTeX5.0
                'Lecture des sections
                lo_ODF_Sections_compare_1 = New Euler_Section
                With lo_ODF_Sections_compare_1
                    ' In this branch the section takes lo_odf_compare_1 itself as its l_ODF, so
                    ' its coefficients are what Calcul_ODF_Convolution_VB later reads as data set
                    ' 1.
                    .l_ODF = lo_odf_compare_1
                    .Type = 1
                    .Pas_Phi1 = 3.0
                    .Pas_Phi0 = 3.0
                    .Pas_Phi2 = 3.0
                    .Phi1MaxVal = -360.0
                    .Phi0MaxVal = -180.0
                    .Phi2MaxVal = -360.0
                End With
                ' CLMN sets go through Calcul_Sections_CLMN_VB; the ORLI, EBSD and E_3D branches
                ' below use Calcul_Sections_VB.
                lo_ODF_Sections_compare_1.Calcul_Sections_CLMN_VB(mypath, DirName_TORVATRO_compare)
            Case "ORLI"
                'Calcul_Sections_VB Methode du Double Axe Filtré normal
                '  Calcul_Sections(Version déjà utilisée à ce jour, validée)
                lo_ODF_Sections_compare_1 = New Euler_Section

                ' Lo_xipf_trace is a shared field; each ORLI, EBSD or E_3D branch reads from
                ' whatever it holds at that moment.
                Lo_xipf_trace = func_ORLI_to_XIPF(orli_1)


                With lo_ODF_Sections_compare_1
                    ' Each orientation and weight array is cloned rather than shared with
                    ' Lo_xipf_trace, which the data set 2 branches may reassign.
                    .Euler_Phi1 = Lo_xipf_trace.Euler_Phi1.Clone
                    .Euler_Phi = Lo_xipf_trace.Euler_Phi.Clone
                    .Euler_Phi2 = Lo_xipf_trace.Euler_Phi2.Clone
                    .Poids = Lo_xipf_trace.Poids.Clone
                    .current_Map_Value = Lo_xipf_trace.current_Map_Value.Clone

                    ' ORLI and EBSD carry no expansion parameters of their own, so they are read
                    ' from the compare controls. Verifie has already called Put_Param_CLMN when
                    ' the other set is CLMN.
                    .l_ODF.lmaxpp = NUD_rang_pair_Compare.Value
                    .l_ODF.lmaxi = NUD_rang_impair_Compare.Value
                    .l_ODF.Isotropic_Part = NUD_Isotropic_Part_Compare.Value
                    .l_ODF.Box_Size = NUD_Box_Compare.Value
                    ' Boxing is on when the selected method text contains "Boxing" anywhere; with
                    ' no selection, InStr returns 0 and Boxing is False.
                    If InStr(CB_method_compare.SelectedItem, "Boxing") > 0 Then .l_ODF.Boxing = True Else .l_ODF.Boxing = False
                    .l_ODF.Gauss_Phi_0 = NUD_Gauss_Compare.Value
                    .l_ODF.Sample_Symetry = CB_Sample_Sym_Compare.SelectedItem

                    .l_ODF.la_phase = orli_1.laphase

                    .Type = 1
                    .Pas_Phi1 = 3.0
                    .Pas_Phi0 = 3.0
                    .Pas_Phi2 = 3.0
                    .Phi1MaxVal = -360.0
                    .Phi0MaxVal = -180.0
                    .Phi2MaxVal = -360.0
                End With

                lo_ODF_Sections_compare_1.Calcul_Sections_VB(mypath, DirName_TORVATRO_compare)

            Case "EBSD"
                'Calcul_Sections_VB Methode du Double Axe Filtré normal
                '  Calcul_Sections(Version déjà utilisée à ce jour, validée)
                lo_ODF_Sections_compare_1 = New Euler_Section

                ' NUD_Phase_Compare is passed to Func_EBSD_to_XIPF as is, but indexes les_phases
                ' minus one below.
                Lo_xipf_trace = Func_EBSD_to_XIPF(NUD_Phase_Compare.Value, EBSD_1)


                With lo_ODF_Sections_compare_1
                    .Euler_Phi1 = Lo_xipf_trace.Euler_Phi1.Clone
                    .Euler_Phi = Lo_xipf_trace.Euler_Phi.Clone
                    .Euler_Phi2 = Lo_xipf_trace.Euler_Phi2.Clone
                    .Poids = Lo_xipf_trace.Poids.Clone
                    .current_Map_Value = Lo_xipf_trace.current_Map_Value.Clone

                    .l_ODF.lmaxpp = NUD_rang_pair_Compare.Value
                    .l_ODF.lmaxi = NUD_rang_impair_Compare.Value
                    .l_ODF.Isotropic_Part = NUD_Isotropic_Part_Compare.Value
                    .l_ODF.Box_Size = NUD_Box_Compare.Value
                    If InStr(CB_method_compare.SelectedItem, "Boxing") > 0 Then .l_ODF.Boxing = True Else .l_ODF.Boxing = False
                    .l_ODF.Gauss_Phi_0 = NUD_Gauss_Compare.Value
                    .l_ODF.Sample_Symetry = CB_Sample_Sym_Compare.SelectedItem

                    ' The phase control counts from 1 and les_phases from 0, so a control value of
                    ' 1 selects les_phases(0).
                    .l_ODF.la_phase = EBSD_1.les_phases(NUD_Phase_Compare.Value - 1)

                    .Type = 1
                    .Pas_Phi1 = 3.0
                    .Pas_Phi0 = 3.0
                    .Pas_Phi2 = 3.0
                    .Phi1MaxVal = -360.0
                    .Phi0MaxVal = -180.0
                    .Phi2MaxVal = -360.0
                End With

                lo_ODF_Sections_compare_1.Calcul_Sections_VB(mypath, DirName_TORVATRO_compare)

            Case "E_3D"
                'convertir l_ODF
                lo_ODF_Sections_compare_1 = New Euler_Section

                ' This branch does not assign Lo_xipf_trace, so it relies on that field already
                ' holding the E_3D orientations and l_ODF.
                Call ODF_CLMN.Read_Param_CLMN("compare")


                With lo_ODF_Sections_compare_1
                    .Euler_Phi1 = Lo_xipf_trace.Euler_Phi1.Clone
                    .Euler_Phi = Lo_xipf_trace.Euler_Phi.Clone
                    .Euler_Phi2 = Lo_xipf_trace.Euler_Phi2.Clone
                    .Poids = Lo_xipf_trace.Poids.Clone
                    .current_Map_Value = Lo_xipf_trace.current_Map_Value.Clone

                    ' The section takes its l_ODF from Lo_xipf_trace; the lattice values below are
                    ' then written into that l_ODF's la_phase.
                    .l_ODF = Lo_xipf_trace.l_ODF
                    ' The six lattice values come from the lo_E_3D sym_* arrays at the 0-based
                    ' phase index, for example index 1 when the control shows 2.
                    .l_ODF.la_phase.latt_a = lo_E_3D.sym_a(NUD_Phase_Compare.Value - 1)
                    .l_ODF.la_phase.Latt_b = lo_E_3D.sym_b(NUD_Phase_Compare.Value - 1)
                    .l_ODF.la_phase.latt_c = lo_E_3D.sym_c(NUD_Phase_Compare.Value - 1)
                    .l_ODF.la_phase.latt_al = lo_E_3D.sym_al(NUD_Phase_Compare.Value - 1)
                    .l_ODF.la_phase.latt_be = lo_E_3D.sym_be(NUD_Phase_Compare.Value - 1)
                    .l_ODF.la_phase.latt_ga = lo_E_3D.sym_ga(NUD_Phase_Compare.Value - 1)
                    ' The crystal system is not read from the file but derived by detectsym from
                    ' the same six lattice values.
                    .l_ODF.la_phase.SystemCrist = detectsym(lo_E_3D.sym_a(NUD_Phase_Compare.Value - 1), lo_E_3D.sym_b(NUD_Phase_Compare.Value - 1), lo_E_3D.sym_c(NUD_Phase_Compare.Value - 1), lo_E_3D.sym_al(NUD_Phase_Compare.Value - 1), lo_E_3D.sym_be(NUD_Phase_Compare.Value - 1), lo_E_3D.sym_ga(NUD_Phase_Compare.Value - 1))

                    .Type = 1
                    .Pas_Phi1 = 3.0
                    .Pas_Phi0 = 3.0
                    .Pas_Phi2 = 3.0
                    .Phi1MaxVal = -360.0
                    .Phi0MaxVal = -180.0
                    .Phi2MaxVal = -360.0
                End With

                lo_ODF_Sections_compare_1.Calcul_Sections_VB(mypath, DirName_TORVATRO_compare)
        End Select

        'Calcul de la section euler phi1 pour les deuxièmes données
        Select Case lecode_type_data_2
            ' The same steps are repeated for data set 2. Put_Param_CLMN now receives data set 2's
            ' values, replacing those passed for set 1.
            Case "CLMN"
                'Nouvelle version de lecode utilise l_ODF pour stocker toute l'info

                Call Put_Param_CLMN(lo_odf_compare_2.lmaxpp, lo_odf_compare_2.lmaxi, lo_odf_compare_2.Isotropic_Part, lo_odf_compare_2.Gauss_Phi_0, lo_odf_compare_2.Sample_Symetry, lo_odf_compare_2.Boxing, lo_odf_compare_2.Box_Size)

                'Calcul_Sections_CLMN_VB Methode du BaSTeX5.0
                'Lecture des sections
                lo_ODF_Sections_compare_2 = New Euler_Section
                With lo_ODF_Sections_compare_2
                    ' As for set 1, lo_odf_compare_2 becomes the section's l_ODF, and its CLMN_R
                    ' and CLMN_I arrays are what the convolution reads as the second set.
                    .l_ODF = lo_odf_compare_2
                    .Type = 1
                    .Pas_Phi1 = 3.0
                    .Pas_Phi0 = 3.0
                    .Pas_Phi2 = 3.0
                    .Phi1MaxVal = -360.0
                    .Phi0MaxVal = -180.0
                    .Phi2MaxVal = -360.0
                End With
                lo_ODF_Sections_compare_2.Calcul_Sections_CLMN_VB(mypath, DirName_TORVATRO_compare)
            Case "ORLI"
                'Calcul_Sections_VB Methode du Double Axe Filtré normal
                '  Calcul_Sections(Version déjà utilisée à ce jour, validée)
                lo_ODF_Sections_compare_2 = New Euler_Section

                ' orli_2 replaces the shared Lo_xipf_trace; data set 1's section keeps its own
                ' cloned arrays.
                Lo_xipf_trace = func_ORLI_to_XIPF(orli_2)


                With lo_ODF_Sections_compare_2
                    .Euler_Phi1 = Lo_xipf_trace.Euler_Phi1.Clone
                    .Euler_Phi = Lo_xipf_trace.Euler_Phi.Clone
                    .Euler_Phi2 = Lo_xipf_trace.Euler_Phi2.Clone
                    .Poids = Lo_xipf_trace.Poids.Clone
                    .current_Map_Value = Lo_xipf_trace.current_Map_Value.Clone

                    ' These are the same compare controls read for data set 1, so two ORLI or EBSD
                    ' sets always get identical ranks and options.
                    .l_ODF.lmaxpp = NUD_rang_pair_Compare.Value
                    .l_ODF.lmaxi = NUD_rang_impair_Compare.Value
                    .l_ODF.Isotropic_Part = NUD_Isotropic_Part_Compare.Value
                    .l_ODF.Box_Size = NUD_Box_Compare.Value
                    If InStr(CB_method_compare.SelectedItem, "Boxing") > 0 Then .l_ODF.Boxing = True Else .l_ODF.Boxing = False
                    .l_ODF.Gauss_Phi_0 = NUD_Gauss_Compare.Value
                    .l_ODF.Sample_Symetry = CB_Sample_Sym_Compare.SelectedItem

                    .l_ODF.la_phase = orli_2.laphase


                    .Type = 1
                    .Pas_Phi1 = 3.0
                    .Pas_Phi0 = 3.0
                    .Pas_Phi2 = 3.0
                    .Phi1MaxVal = -360.0
                    .Phi0MaxVal = -180.0
                    .Phi2MaxVal = -360.0
                End With

                lo_ODF_Sections_compare_2.Calcul_Sections_VB(mypath, DirName_TORVATRO_compare)

            Case "EBSD"

                'Calcul_Sections_VB Methode du Double Axe Filtré normal
                '  Calcul_Sections(Version déjà utilisée à ce jour, validée)
                lo_ODF_Sections_compare_2 = New Euler_Section

                ' Both EBSD sets use the same NUD_Phase_Compare value, so the phase index must
                ' exist in EBSD_2 as well as in EBSD_1.
                Lo_xipf_trace = Func_EBSD_to_XIPF(NUD_Phase_Compare.Value, EBSD_2)


                With lo_ODF_Sections_compare_2
                    .Euler_Phi1 = Lo_xipf_trace.Euler_Phi1.Clone
                    .Euler_Phi = Lo_xipf_trace.Euler_Phi.Clone
                    .Euler_Phi2 = Lo_xipf_trace.Euler_Phi2.Clone
                    .Poids = Lo_xipf_trace.Poids.Clone
                    .current_Map_Value = Lo_xipf_trace.current_Map_Value.Clone

                    .l_ODF.lmaxpp = NUD_rang_pair_Compare.Value
                    .l_ODF.lmaxi = NUD_rang_impair_Compare.Value
                    .l_ODF.Isotropic_Part = NUD_Isotropic_Part_Compare.Value
                    .l_ODF.Box_Size = NUD_Box_Compare.Value
                    If InStr(CB_method_compare.SelectedItem, "Boxing") > 0 Then .l_ODF.Boxing = True Else .l_ODF.Boxing = False
                    .l_ODF.Gauss_Phi_0 = NUD_Gauss_Compare.Value
                    .l_ODF.Sample_Symetry = CB_Sample_Sym_Compare.SelectedItem

                    ' Same 1-based to 0-based shift as for data set 1, here taken from EBSD_2.
                    .l_ODF.la_phase = EBSD_2.les_phases(NUD_Phase_Compare.Value - 1)


                    .Type = 1
                    .Pas_Phi1 = 3.0
                    .Pas_Phi0 = 3.0
                    .Pas_Phi2 = 3.0
                    .Phi1MaxVal = -360.0
                    .Phi0MaxVal = -180.0
                    .Phi2MaxVal = -360.0
                End With

                lo_ODF_Sections_compare_2.Calcul_Sections_VB(mypath, DirName_TORVATRO_compare)
            Case "E_3D"
                'convertir l_ODF
                lo_ODF_Sections_compare_2 = New Euler_Section

                ' As for data set 1, this branch does not refill Lo_xipf_trace, so an E_3D set 2
                ' reads whatever the earlier steps left there.
                Call ODF_CLMN.Read_Param_CLMN("compare")


                With lo_ODF_Sections_compare_2
                    .Euler_Phi1 = Lo_xipf_trace.Euler_Phi1.Clone
                    .Euler_Phi = Lo_xipf_trace.Euler_Phi.Clone
                    .Euler_Phi2 = Lo_xipf_trace.Euler_Phi2.Clone
                    .Poids = Lo_xipf_trace.Poids.Clone
                    .current_Map_Value = Lo_xipf_trace.current_Map_Value.Clone

                    .l_ODF = Lo_xipf_trace.l_ODF
                    .l_ODF.la_phase.latt_a = lo_E_3D.sym_a(NUD_Phase_Compare.Value - 1)
                    .l_ODF.la_phase.Latt_b = lo_E_3D.sym_b(NUD_Phase_Compare.Value - 1)
                    .l_ODF.la_phase.latt_c = lo_E_3D.sym_c(NUD_Phase_Compare.Value - 1)
                    .l_ODF.la_phase.latt_al = lo_E_3D.sym_al(NUD_Phase_Compare.Value - 1)
                    .l_ODF.la_phase.latt_be = lo_E_3D.sym_be(NUD_Phase_Compare.Value - 1)
                    .l_ODF.la_phase.latt_ga = lo_E_3D.sym_ga(NUD_Phase_Compare.Value - 1)
                    .l_ODF.la_phase.SystemCrist = detectsym(lo_E_3D.sym_a(NUD_Phase_Compare.Value - 1), lo_E_3D.sym_b(NUD_Phase_Compare.Value - 1), lo_E_3D.sym_c(NUD_Phase_Compare.Value - 1), lo_E_3D.sym_al(NUD_Phase_Compare.Value - 1), lo_E_3D.sym_be(NUD_Phase_Compare.Value - 1), lo_E_3D.sym_ga(NUD_Phase_Compare.Value - 1))
                    .Type = 1
                    .Pas_Phi1 = 3.0
                    .Pas_Phi0 = 3.0
                    .Pas_Phi2 = 3.0
                    .Phi1MaxVal = -360.0
                    .Phi0MaxVal = -180.0
                    .Phi2MaxVal = -360.0
                End With

                lo_ODF_Sections_compare_2.Calcul_Sections_VB(mypath, DirName_TORVATRO_compare)
        End Select

    End Sub

    ''' <summary>
    ''' Checks and prepares the parameters by type pair. Whenever one or both sets are CLMN, the
    ''' CLMN set's parameters go to Put_Param_CLMN (set 1 when both are CLMN), followed by
    ''' Disable_Param_CLMN. The arguments are ByRef but are never changed here.
    ''' </summary>
    Private Sub Verifie(ByRef lecode_type_data_1 As String, ByRef lecode_type_data_2 As String)

        If lecode_type_data_1 = "CLMN" And lecode_type_data_2 = "CLMN" Then
            'vérifier que les données correspondent pour les deux sets de CLMN
            If lo_odf_compare_1.lmaxpp = lo_odf_compare_2.lmaxpp And lo_odf_compare_1.lmaxi = lo_odf_compare_2.lmaxi Then

            Else
                'message pour bien informer qu'il faut rentrer des données équivalentes pour les deux sets de CLMN
                Dim result1 As DialogResult
                Dim Mssg As String
                Mssg = "The developpement ranks have to be equal for the two data sets, please check the input parameters"
                Dim Boo1, Boo2 As Boolean
                Boo1 = False
                Boo2 = False
                Dim msg As New MessageBox(Mssg, Boo1, Boo2, "info")


                ' Every dialog result leads to Exit Sub, so the choice has no effect. The caller
                ' performs the actual stop by repeating the rank check.
                result1 = msg.ShowDialog()

                If result1 = Windows.Forms.DialogResult.Yes Then
                    Exit Sub
                ElseIf result1 = Windows.Forms.DialogResult.No Then
                    Exit Sub
                Else
                    Exit Sub

                End If

                Exit Sub
            End If

            'mise en forme des paramètres des sets de CLMN
            Call Put_Param_CLMN(lo_odf_compare_1.lmaxpp, lo_odf_compare_1.lmaxi, lo_odf_compare_1.Isotropic_Part, lo_odf_compare_1.Gauss_Phi_0, lo_odf_compare_1.Sample_Symetry, lo_odf_compare_1.Boxing, lo_odf_compare_1.Box_Size)
            ' Disable_Param_CLMN follows Put_Param_CLMN in every branch here, after the values
            ' have been pushed.
            Call Disable_Param_CLMN()
            'si le premier est CLMN et le deuxieme est un fichier d'orientation alors on applique le bloc d'instruction suivant
            'Dans la suite du code, des vérifications pour les autres cas sont effectuées
        End If

        ' With CLMN first and an orientation file second, the CLMN set's values drive the shared
        ' parameters.
        If lecode_type_data_1 = "CLMN" And (lecode_type_data_2 = "ORLI" Or lecode_type_data_2 = "EBSD" Or lecode_type_data_2 = "E_3D") Then
            Call Put_Param_CLMN(lo_odf_compare_1.lmaxpp, lo_odf_compare_1.lmaxi, lo_odf_compare_1.Isotropic_Part, lo_odf_compare_1.Gauss_Phi_0, lo_odf_compare_1.Sample_Symetry, lo_odf_compare_1.Boxing, lo_odf_compare_1.Box_Size)
            Call Disable_Param_CLMN()
        End If

        ' Mirror case: with the CLMN set second, its values from lo_odf_compare_2 are used
        ' instead.
        If (lecode_type_data_1 = "ORLI" Or lecode_type_data_1 = "EBSD" Or lecode_type_data_1 = "E_3D") And lecode_type_data_2 = "CLMN" Then
            Call Put_Param_CLMN(lo_odf_compare_2.lmaxpp, lo_odf_compare_2.lmaxi, lo_odf_compare_2.Isotropic_Part, lo_odf_compare_2.Gauss_Phi_0, lo_odf_compare_2.Sample_Symetry, lo_odf_compare_2.Boxing, lo_odf_compare_2.Box_Size)
            Call Disable_Param_CLMN()
        End If

        If (lecode_type_data_1 = "ORLI" Or lecode_type_data_1 = "EBSD" Or lecode_type_data_1 = "E_3D") And (lecode_type_data_2 = "ORLI" Or lecode_type_data_2 = "EBSD" Or lecode_type_data_2 = "E_3D") Then
        End If
    End Sub

    ''' <summary>
    ''' Runs the texture comparison between the two section sets built by calcul_ODF_Compare; both
    ''' lo_ODF_Sections_compare fields must already be set. Every scalar option comes from data set
    ''' 1's l_ODF. Data set 2 contributes only its coefficients, as the Simu arrays.
    ''' </summary>
    Public Sub Calcul_ODF_Convolution_VB()
        Dim localangle = New Texturex_Fortran

        ' This overwrites the shared DirName_TORVATRO, so anything that reads it afterwards sees the
        ' compare folder.
        DirName_TORVATRO = DirName_TORVATRO_compare
        'Calcul des angles par méthode tex

        'calcul des triplés de rotation
        '************************************************************************************************
        '            Etape 2 : calcul des angles d'Euler de rotation
        '************************************************************************************************

        With localangle
            .Ecriture_Log = 2
            .From_CLM = 21
            ' Texturex_Fortran takes boxing as an integer flag, so True becomes 1 and False
            ' becomes 0.
            If lo_ODF_Sections_compare_1.l_ODF.Boxing Then .Boxing = 1 Else .Boxing = 0
            .Boxing_Step = lo_ODF_Sections_compare_1.l_ODF.Box_Size
            .Angular_Step = 5.0
            .Gauss_Phi0 = lo_ODF_Sections_compare_1.l_ODF.Gauss_Phi_0
            .Isotropic_part = lo_ODF_Sections_compare_1.l_ODF.Isotropic_Part
            .Lmaxp = lo_ODF_Sections_compare_1.l_ODF.lmaxpp
            .lmaxi = lo_ODF_Sections_compare_1.l_ODF.lmaxi
            ' The sample symmetry comes from Lo_Sample, not from l_ODF.Sample_Symetry. Only the
            ' listed spellings map to a specific code; any other text, like an empty one, falls
            ' through to TRIC.
            Select Case lo_ODF_Sections_compare_1.Lo_Sample.Sample_Symmetry
                Case "Triclinic", "None", "NONE", "none"
                    .TSymE = "TRIC"
                Case "Monoclinic / X", "MONOCLINIC / X"
                    .TSymE = "MONX"
                Case "Monoclinic / Y", "MONOCLINIC / Y"
                    .TSymE = "MONY"
                Case "Monoclinic / Z", "MONOCLINIC / Z"
                    .TSymE = "MONZ"
                Case "Orthorhombic"
                    .TSymE = "ORTH"
                Case "Axisymmetric / Z", "AXISYMMETRIC / Z"
                    .TSymE = "AXIZ"
                Case Else
                    .TSymE = "TRIC"
            End Select
            .Code_FDP_ODF = 6
            .Code_Convolution = 1
            ' The convolution grid runs from 0 to 360 for Phi1 and from 0 to 90 for Phi0 and Phi2,
            ' all with a step of 5.
            .Phi1_Conv_ini = 0.0
            .Phi1_Conv_fin = 360.0
            .Phi1_Conv_pas = 5.0
            .Phi0_Conv_ini = 0.0
            .Phi0_Conv_fin = 90.0
            .Phi0_Conv_pas = 5.0
            .Phi2_Conv_ini = 0.0
            .Phi2_Conv_fin = 90.0
            .Phi2_Conv_pas = 5.0
            Dim li As Long = -1
            Dim l As Integer
            ' The flat index li runs fastest over l, then lm, then n, giving li = (n-1)*2116 +
            ' (lm-1)*46 + (l-1). For example l=1, lm=2, n=1 gives 46, and n=2, lm=1, l=1 gives
            ' 2116. There are 47*46*46 = 99452 positions, so all four CLMN arrays need indices 0
            ' to 99451.
            For n = 1 To 47
                For lm = 1 To 46
                    For l = 1 To 46
                        li = li + 1
                        ' The same li value indexes both data sets, so their coefficients line up
                        ' entry for entry: set 1 goes to Coef_C and Coef_CI, set 2 to the _Simu
                        ' arrays.
                        .Coef_C(l, lm, n) = lo_ODF_Sections_compare_1.l_ODF.CLMN_R(li)
                        .Coef_CI(l, lm, n) = lo_ODF_Sections_compare_1.l_ODF.CLMN_I(li)
                        .Coef_C_Simu(l, lm, n) = lo_ODF_Sections_compare_2.l_ODF.CLMN_R(li)
                        .Coef_CI_Simu(l, lm, n) = lo_ODF_Sections_compare_2.l_ODF.CLMN_I(li)
                    Next
                Next
            Next
            ' Only data set 1's phase is passed; data set 2's la_phase is not read here.
            .la_Phase = lo_ODF_Sections_compare_1.l_ODF.la_phase

        End With

        Dim LocalmaxP = localangle.Lmaxp

        ' The progress bar is opened before Calcul_Texture and closed by fin_PGB once it returns.
        Call debut_PGB("Texture calculation in progress", 0, 0)

        Call localangle.Calcul_Texture

        Call fin_PGB()

        ' Phi1_Rot_C, Phi_Rot_C and Phi2_Rot_C hold the rotation that Calcul_Texture found; they
        ' are read only after the run.
        Dim Phirot1value = localangle.Phi1_Rot_C
        Dim PHIRot0value = localangle.Phi_Rot_C
        Dim PHIRot2value = localangle.Phi2_Rot_C

        ' The "###.00" format keeps two decimals and drops a zero integer part, so 12.5 shows as
        ' "12.50" and 0.5 shows as ".50".
        Label319.Text = "Best Rotation: " + Phirot1value.ToString("###.00") & "; " & PHIRot0value.ToString("###.00") & "; " & PHIRot2value.ToString("###.00")
        Label319.Visible = True

    End Sub

    ''' <summary>
    ''' The button does none of the work itself; it hands control straight to makecorrelation.
    ''' </summary>
    Private Sub Btn_Compare_Exe_Click(sender As Object, e As EventArgs) Handles Btn_Compare_Exe.Click
        makecorrelation()
    End Sub


End Class
