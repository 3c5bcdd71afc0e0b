Imports System
Imports NationalInstruments.DAQmx
Imports Microsoft.VisualBasic.ControlChars
Imports System.Windows.Forms
Imports System.IO
Imports System.IO.Directory


Partial Public Class Jalrotec
    Inherits System.Windows.Forms.Form

    '###RESERVED FOR Public Variables open File


    ''' <summary>
    ''' Computes each component's share on the 3° box ODF. The ODF coefficients come from
    ''' Lo_xipf_JALROTEC, the sample symmetry from CB_SampleSym, and the results go into
    ''' lo_Components_Box_JALROTEC.
    ''' </summary>
    Private Sub Calcul_composantes_num_JALROTEC()

        Dim Nb_Comp, k, ii, L, Nbpts As Integer
        Dim phi1, PHI2, PHI3, som, MIS(,) As Single
        Dim ang_deso(), KS_m(,), KS_l(,) As Single
        Dim nbpts2, hh, jj As Integer
        Dim Nbplans_hkl As Integer
        Dim dt_g As DataTable
        Dim matrices_KS_g(,,) As Single

        '/// VIDER CE QUI RESTE
        For II = lo_ODF_Sections_Box_JALROTEC.Les_Sections.Count To 1 Step -1  ' générer plan des sections
            ' Removing from the last index down keeps the lower indices valid while the list
            ' empties, so no stale sections remain before the recalculation.
            lo_ODF_Sections_Box_JALROTEC.Les_Sections.RemoveAt(II - 1)
        Next
        '//////////////////////////////////////
        With lo_ODF_Sections_Box_JALROTEC

            .Pas_Phi1 = 3.0F
            .Pas_Phi0 = 3.0F
            .Pas_Phi2 = 3.0F

            .Type = 1

            .Phi1_Limit = 360.0F
            .Phi0_Limit = 90.0F
            .Phi2_Limit = 90.0F

            ' Both ends of each range are included: 360 / 3 + 1 = 121 values of phi1, and 90 / 3 +
            ' 1 = 31 values each of Phi0 and Phi2.
            .Nb_Phi1 = .Phi1_Limit / .Pas_Phi1 + 1
            .Nb_Phi0 = .Phi0_Limit / .Pas_Phi0 + 1
            .Nb_Phi2 = .Phi2_Limit / .Pas_Phi2 + 1

            '**************************************************************
            '*** Creer l'harmoniques pour le calcul des sections en cliccking
            .l_ODF.Isotropic_Part = Lo_xipf_JALROTEC.l_ODF.Isotropic_Part
            .l_ODF.Lmaxp = Lo_xipf_JALROTEC.l_ODF.Lmaxp
            .l_ODF.lmaxpp = Lo_xipf_JALROTEC.l_ODF.lmaxpp
            .l_ODF.lmaxi = Lo_xipf_JALROTEC.l_ODF.lmaxi
            ' The sample symmetry of the box ODF follows the combo box, which is also what selects
            ' the variants below.
            .l_ODF.Sample_Symetry = CB_SampleSym.SelectedItem
            .l_ODF.CLMN_R = Lo_xipf_JALROTEC.l_ODF.CLMN_R.Clone
            .l_ODF.CLMN_I = Lo_xipf_JALROTEC.l_ODF.CLMN_I.Clone
            .l_ODF.la_phase = Lo_xipf_JALROTEC.Lo_Sample.la_Phase
            '**************************************************************

        End With
        '##############################################

        '## CALCUL LES COMPOSANTES num
        lo_ODF_Sections_Box_JALROTEC.Calcul_Sections_CLMN_VB(mypath, FILE_DATA(0).folder)


        'Calcul_Composantes fait avec CLCMN
        Nb_Comp = lo_Components_JALROTEC.Count

        ReDim ang_deso(Nb_Comp - 1)

        ReDim KS_l(2, 2)
        ReDim KS_m(2, 2)

        I_Step_G = 1

        debut_PGB("Numerical evaluation of the Volume Fraction in progress", I_Step_G, N_Step_G)

        ' Symmetry matrices of the phase's crystal system. Ang_Deso_Jalrotec receives all of them
        ' for each misorientation.
        dt_g = SymMatLoad(lo_ODF_Sections_JALROTEC.l_ODF.la_phase.SystemCrist)

        Nbplans_hkl = dt_g.Rows.Count
        ReDim matrices_KS_g(2, 2, Nbplans_hkl - 1)
        ' Each row holds one 3×3 matrix in row-major order: columns 0-2 give row 0, 3-5 row 1, 6-8
        ' row 2.
        For II = 0 To Nbplans_hkl - 1
            matrices_KS_g(0, 0, II) = dt_g.Rows(II)(0)
            matrices_KS_g(0, 1, II) = dt_g.Rows(II)(1)
            matrices_KS_g(0, 2, II) = dt_g.Rows(II)(2)

            matrices_KS_g(1, 0, II) = dt_g.Rows(II)(3)
            matrices_KS_g(1, 1, II) = dt_g.Rows(II)(4)
            matrices_KS_g(1, 2, II) = dt_g.Rows(II)(5)

            matrices_KS_g(2, 0, II) = dt_g.Rows(II)(6)
            matrices_KS_g(2, 1, II) = dt_g.Rows(II)(7)
            matrices_KS_g(2, 2, II) = dt_g.Rows(II)(8)
        Next


        ' Volumes are written into these copies, not into lo_Components_JALROTEC. The list is
        ' emptied first so each run starts from fresh copies of the current components.
        lo_Components_Box_JALROTEC.Clear()

        Dim o As Texture_Component
        For Each comp In lo_Components_JALROTEC
            o = New Texture_Component
            o = comp.DeepClone
            lo_Components_Box_JALROTEC.Add(o)
        Next

        For Each COMP In lo_Components_Box_JALROTEC  '###lo_Components_JALROTEC###  ''' attention aux deux LISTE différentes
            ' k only drives the progress bar, from 1 to Nb_Comp.
            k = k + 1          'Global compteur de Composante
            active_PGB(k, Nb_Comp, I_Step_G, N_Step_G)

            'On retourne les orientation equivalentes en fonction de la symetrie de l'echantillon
            Select Case CB_SampleSym.SelectedItem
                Case "NONE", "none", "None", "TRIC", "Tric", "ANORT", "Triclinic"
                    nbpts2 = 1
                    ReDim MIS(nbpts2 - 1, 2)
                    MIS(0, 0) = COMP.Euler(0)        'Euler corresponding to the component in
                    MIS(0, 1) = COMP.Euler(1)        'the reference is calculated
                    MIS(0, 2) = COMP.Euler(2)
                    ' Full phi1 range: 360 / 3 + 1 = 121 steps.
                    Nbpts = 360.0F / lo_ODF_Sections_Box_JALROTEC.Pas_Phi1 + 1
                Case "Monoclinic / X"
                    nbpts2 = 2
                    ReDim MIS(nbpts2 - 1, 2)
                    MIS(0, 0) = COMP.Euler(0)        'Euler corresponding to the component in
                    MIS(0, 1) = COMP.Euler(1)        'the reference is calculated
                    MIS(0, 2) = COMP.Euler(2)
                    MIS(1, 0) = 360.0F - COMP.Euler(0)    'corresponding orientation
                    MIS(1, 1) = 180.0F - COMP.Euler(1)
                    MIS(1, 2) = COMP.Euler(2)
                    ' The scan stops at phi1 = 180: 180 / 3 + 1 = 61 steps.
                    Nbpts = 180.0F / lo_ODF_Sections_Box_JALROTEC.Pas_Phi1 + 1
                Case "Monoclinic / Y"
                    nbpts2 = 2
                    ReDim MIS(nbpts2 - 1, 2)
                    MIS(0, 0) = COMP.Euler(0)        'Euler corresponding to the component in
                    MIS(0, 1) = COMP.Euler(1)        'the reference is calculated
                    MIS(0, 2) = COMP.Euler(2)
                    MIS(1, 0) = 180.0F - COMP.Euler(0)    'corresponding orientation
                    MIS(1, 1) = 180.0F - COMP.Euler(1)
                    MIS(1, 2) = COMP.Euler(2)
                    Nbpts = 180.0F / lo_ODF_Sections_Box_JALROTEC.Pas_Phi1 + 1
                Case "Monoclinic / Z"
                    nbpts2 = 2
                    ReDim MIS(nbpts2 - 1, 2)
                    MIS(0, 0) = COMP.Euler(0)        'Euler corresponding to the component in
                    MIS(0, 1) = COMP.Euler(1)        'the reference is calculated
                    MIS(0, 2) = COMP.Euler(2)
                    ' Mod keeps the added 180 from stacking on an angle already past 360.
                    MIS(1, 0) = 180.0F + (COMP.Euler(0) Mod 360.0F)
                    MIS(1, 1) = COMP.Euler(1)
                    MIS(1, 2) = COMP.Euler(2)
                    Nbpts = 180.0F / lo_ODF_Sections_Box_JALROTEC.Pas_Phi1 + 1
                Case "Orthorhombic", "ORTH", "Orth"
                    nbpts2 = 4
                    ReDim MIS(nbpts2 - 1, 2)
                    MIS(0, 0) = COMP.Euler(0)        'Euler corresponding to the component in
                    MIS(0, 1) = COMP.Euler(1)        'the reference is calculated
                    MIS(0, 2) = COMP.Euler(2)
                    MIS(1, 0) = 360.0F - COMP.Euler(0)    'corresponding orientation
                    MIS(1, 1) = 180.0F - COMP.Euler(1)
                    MIS(1, 2) = COMP.Euler(2)
                    MIS(2, 0) = 180.0F - COMP.Euler(0)    'corresponding orientation
                    MIS(2, 1) = 180.0F - COMP.Euler(1)
                    MIS(2, 2) = COMP.Euler(2)
                    MIS(3, 0) = 180.0F + (COMP.Euler(0) Mod 360.0F)
                    MIS(3, 1) = COMP.Euler(1)
                    MIS(3, 2) = COMP.Euler(2)
                    Nbpts = 360.0F / lo_ODF_Sections_Box_JALROTEC.Pas_Phi1 + 1
                Case Else
                    nbpts2 = 1
                    ReDim MIS(nbpts2 - 1, 2)
                    MIS(0, 0) = COMP.Euler(0)        'Euler corresponding to the component in
                    MIS(0, 1) = COMP.Euler(1)        'the reference is calculated
                    MIS(0, 2) = COMP.Euler(2)
                    Nbpts = 360.0F / lo_ODF_Sections_Box_JALROTEC.Pas_Phi1 + 1
            End Select

            'CALCUL de L'ANGLE DE DESOR
            COMP.Volume = 0.0
            som = 0.0
            ReDim ang_deso(nbpts2 - 1)
            For L = 1 To Nbpts
                ' Grid angles are built in degrees from the step and scaled by rad before EULER.
                phi1 = (L - 1) * lo_ODF_Sections_Box_JALROTEC.Pas_Phi1 * rad
                For II = 1 To lo_ODF_Sections_Box_JALROTEC.Nb_Phi0
                    PHI2 = (II - 1) * lo_ODF_Sections_Box_JALROTEC.Pas_Phi0 * rad
                    For Jj = 1 To lo_ODF_Sections_Box_JALROTEC.Nb_Phi2
                        Phi3 = (Jj - 1) * lo_ODF_Sections_Box_JALROTEC.Pas_Phi2 * rad


                        ' The grid matrix depends only on L, II and Jj, so it is built once and
                        ' then compared with every variant.
                        KS_l = EULER(phi1, PHI2, Phi3)


                        For hh = 0 To nbpts2 - 1
                            'on calcule l'angle de desorientation / chaque variante du composant

                            KS_m = EULER(MIS(hh, 0) * rad, MIS(hh, 1) * rad, MIS(hh, 2) * rad)

                            ' Holds one misorientation per variant. Only the minimum is used
                            ' below.
                            ang_deso(hh) = Ang_Deso_Jalrotec(KS_l, KS_m, matrices_KS_g)


                        Next

                        ' A grid point counts when its nearest symmetric variant lies within
                        ' Spread plus a tolerance of Pas_Phi1 / π (3 / π ≈ 0.95 with the 3° step
                        ' set above), so a point near several variants is added once.
                        If ang_deso.Min <= COMP.Spread + lo_ODF_Sections_Box_JALROTEC.Pas_Phi1 / Math.PI Then
                            COMP.Volume += lo_ODF_Sections_Box_JALROTEC.fgtdg(L, II, Jj)
                        End If
                        ' som sums fgtdg over every grid point visited, so Volume / som * 100 is a
                        ' percentage. If every point passes the test the share is 100. If som
                        ' stays 0 the Single division gives NaN or Infinity.
                        som += lo_ODF_Sections_Box_JALROTEC.fgtdg(L, II, Jj)
                    Next
                Next
            Next
            'Pourcentage du composant
            COMP.Volume = COMP.Volume / som * 100

        Next
        fin_PGB()
    End Sub

    ''' <summary>
    ''' Computes each component's share on lo_ODF_Sections_JALROTEC, with the section type taken
    ''' from ComboBoxType_Sections.
    ''' </summary>
    Private Sub Calcul_composantes_num_JALROTEC_2()
        Nettoyage_Lecture_Euler()

        Dim Nb_Comp, k, ii, L, Nbpts As Integer
        Dim phi1, PHI2, PHI3, som As Single
        Dim ang_deso(), KS_m(,), KS_l(,) As Single
        Dim tmp_List1 As List(Of Texture_Component)
        Dim hh, jj As Integer
        Dim tmpx, tmpy As Single
        Dim Nbplans_hkl As Integer
        Dim dt_g As DataTable
        Dim matrices_KS_g(,,) As Single

        With lo_ODF_Sections_JALROTEC

            .Pas_Phi1 = 3.0F
            .Pas_Phi0 = 3.0F
            .Pas_Phi2 = 3.0F
            ' The section type here is the combo box index, not a fixed value.
            .Type = ComboBoxType_Sections.SelectedIndex
            .Phi1_Limit = 360.0F
            .Phi0_Limit = 90.0F
            .Phi2_Limit = 90.0F
            .Nb_Phi1 = .Phi1_Limit / .Pas_Phi1 + 1.0F
            .Nb_Phi0 = .Phi0_Limit / .Pas_Phi0 + 1.0F
            .Nb_Phi2 = .Phi2_Limit / .Pas_Phi2 + 1.0F

        End With
        '##############################################
        lo_ODF_Sections_JALROTEC.Calcul_Sections_CLMN_VB(mypath, FILE_DATA(0).folder)

        tmp_List1 = New List(Of Texture_Component)


        'Calcul_Composantes fait avec CLCMN
        Nb_Comp = lo_Components_JALROTEC.Count
        ReDim ang_deso(Nb_Comp - 1)

        ReDim KS_l(2, 2)
        ReDim KS_m(2, 2)

        I_Step_G = 1

        debut_PGB("Volume Fraction Calculation In progress", I_Step_G, N_Step_G)

        dt_g = SymMatLoad(lo_ODF_Sections_JALROTEC.l_ODF.la_phase.SystemCrist)

        Nbplans_hkl = dt_g.Rows.Count
        ReDim matrices_KS_g(2, 2, Nbplans_hkl - 1)
        For II = 0 To Nbplans_hkl - 1
            matrices_KS_g(0, 0, II) = dt_g.Rows(II)(0)
            matrices_KS_g(0, 1, II) = dt_g.Rows(II)(1)
            matrices_KS_g(0, 2, II) = dt_g.Rows(II)(2)

            matrices_KS_g(1, 0, II) = dt_g.Rows(II)(3)
            matrices_KS_g(1, 1, II) = dt_g.Rows(II)(4)
            matrices_KS_g(1, 2, II) = dt_g.Rows(II)(5)

            matrices_KS_g(2, 0, II) = dt_g.Rows(II)(6)
            matrices_KS_g(2, 1, II) = dt_g.Rows(II)(7)
            matrices_KS_g(2, 2, II) = dt_g.Rows(II)(8)
        Next


        Dim o As Texture_Component
        For Each comp In lo_Components_JALROTEC
            o = New Texture_Component
            o = comp.DeepClone
            lo_Components_Box_JALROTEC.Add(o)
        Next

        For Each COMP In lo_Components_Box_JALROTEC  '###lo_Components_JALROTEC###  ''' attention aux deux LISTE différentes
            ' Emptied per component so variants of earlier components are not tested again.
            tmp_List1.Clear()
            ' The variant copies made below start from zero volume.
            COMP.Volume = 0.0
            k = k + 1          'Global compteur de Composante

            active_PGB(k, Nb_Comp, I_Step_G, N_Step_G)

            'On retourne les orientation equivalentes en fonction de la symetrie de l'echantillon
            Select Case CB_SampleSym.SelectedItem
                Case "NONE", "none", "None", "TRIC", "Tric", "ANORT", "Triclinic"
                    tmp_List1.Add(COMP)
                    Nbpts = 360.0F / lo_ODF_Sections_JALROTEC.Pas_Phi1 + 1
                Case "Monoclinic / X"
                    tmp_List1.Add(COMP)
                    o = COMP.DeepClone
                    o.Euler(0) = 360.0F - COMP.Euler(0)
                    o.Euler(1) = 180.0F - COMP.Euler(1)
                    tmp_List1.Add(o)
                    Nbpts = 180.0F / lo_ODF_Sections_JALROTEC.Pas_Phi1 + 1
                Case "Monoclinic / Y"
                    tmp_List1.Add(COMP)
                    o = COMP.DeepClone
                    o.Euler(0) = 180.0F - COMP.Euler(0)
                    o.Euler(1) = 180.0F - COMP.Euler(1)
                    tmp_List1.Add(o)
                    Nbpts = 180.0F / lo_ODF_Sections_JALROTEC.Pas_Phi1 + 1
                Case "Monoclinic / Z"
                    tmp_List1.Add(COMP)
                    o = COMP.DeepClone
                    o.Euler(0) = 180.0F + (COMP.Euler(0) Mod 360.0F)
                    tmp_List1.Add(o)
                    Nbpts = 180.0F / lo_ODF_Sections_JALROTEC.Pas_Phi1 + 1
                Case "Orthorhombic", "ORTH", "Orth"
                    tmp_List1.Add(COMP)
                    ' The original angles are kept in tmpx and tmpy; each variant is a copy of
                    ' COMP.
                    tmpx = COMP.Euler(0)
                    tmpy = COMP.Euler(1)
                    o = COMP.DeepClone
                    o.Euler(0) = 360.0F - tmpx
                    o.Euler(1) = 180.0F - tmpy
                    tmp_List1.Add(o)
                    o = COMP.DeepClone
                    o.Euler(0) = 180.0F - tmpx
                    o.Euler(1) = 180.0F - tmpy
                    tmp_List1.Add(o)
                    o = COMP.DeepClone
                    o.Euler(0) = 180.0F + (tmpx Mod 360.0F)
                    tmp_List1.Add(o)
                    Nbpts = 360.0F / lo_ODF_Sections_JALROTEC.Pas_Phi1 + 1
                Case Else
                    tmp_List1.Add(COMP)
                    Nbpts = 360.0F / lo_ODF_Sections_JALROTEC.Pas_Phi1 + 1
            End Select

            'CALCUL de L'ANGLE DE DESOR
            COMP.Volume = 0.0
            som = 0.0
            ' Sized to the number of variants of this component.
            ReDim ang_deso(tmp_List1.Count - 1)
            For L = 1 To Nbpts
                phi1 = (L - 1) * lo_ODF_Sections_JALROTEC.Pas_Phi1 * rad
                For II = 1 To lo_ODF_Sections_JALROTEC.Nb_Phi0
                    PHI2 = (II - 1) * lo_ODF_Sections_JALROTEC.Pas_Phi0 * rad
                    For Jj = 1 To lo_ODF_Sections_JALROTEC.Nb_Phi2
                        Phi3 = (Jj - 1) * lo_ODF_Sections_JALROTEC.Pas_Phi2 * rad

                        KS_l = EULER(phi1, PHI2, Phi3)

                        For hh = 0 To tmp_List1.Count - 1
                            'on calcule l'angle de desorientation / chaque variante du composant
                            KS_m = EULER(tmp_List1(hh).Euler(0) * rad, tmp_List1(hh).Euler(1) * rad, tmp_List1(hh).Euler(2) * rad)

                            ang_deso(hh) = Ang_Deso_Jalrotec(KS_l, KS_m, matrices_KS_g)

                            ' Unlike the first method, the test is strict and has no step
                            ' tolerance.
                            If ang_deso(hh) < tmp_List1(hh).Spread Then
                                tmp_List1(hh).Volume += lo_ODF_Sections_JALROTEC.fgtdg(L, II, Jj)
                            End If

                        Next
                        ' The denominator covers every grid point visited, whichever variant
                        ' matched.
                        som += lo_ODF_Sections_JALROTEC.fgtdg(L, II, Jj)
                    Next
                Next
            Next
            'Pourcentage du composant
            ' Entry 0 is COMP itself, whose volume is already counted.
            For hh = 1 To tmp_List1.Count - 1
                COMP.Volume += tmp_List1(hh).Volume
            Next
            COMP.Volume = COMP.Volume / som * 100
        Next
        fin_PGB()
    End Sub

End Class
