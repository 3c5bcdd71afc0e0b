' Prepares experimental pole figures for correction, searches for the small sample rotation about
' Z that best fits a mirror-symmetric pattern, and expands texture components by sample symmetry
' so that their fitted volumes can be folded back onto the originals. Trouve_Z_rot writes its best
' rotation into NUD_Rotation_Z. Corrige_PF reads that control, CB_SampleSym and NUD_MaxDecli
' before it calls Correction_Fdp, so a rotation search run first feeds the correction.
' Calcul_composantes_CLMN_JALROTEC rebuilds lo_Components_CLMN_JALROTEC from
' lo_Components_JALROTEC on every run and passes it to Calcul_Composantes_VB. It then overwrites
' Volume and Fdeg on each entry of lo_Components_JALROTEC.
Partial Public Class Jalrotec
    Inherits System.Windows.Forms.Form

    Private Sub Corrige_PF()

        Dim Lo_pf As Pole_Figure
        ' Nb_Fig_Exp is reset and recounted in the loop, so after the call it equals the number of
        ' figures whose PF_Type is "EXP".
        Lo_xipf_JALROTEC.l_ODF.Nb_Fig_Exp = 0
        For Each Lo_pf In Lo_xipf_JALROTEC.Les_figure_pole
            ' Only EXP figures receive the fixed correction settings and the limit from
            ' NUD_MaxDecli. Figures of any other type are left as they are.
            If Lo_pf.PF_Type = "EXP" Then
                Lo_pf.Bruit_Fond = 1
                Lo_pf.Defocalisation = 2
                Lo_pf.Advanced_Corrections = 0
                Lo_pf.Max_Khi = NUD_MaxDecli.Value
                Lo_xipf_JALROTEC.l_ODF.Nb_Fig_Exp += 1
            End If
        Next

        ' Rotation and symmetry are stored before Correction_Fdp, because that call takes no
        ' arguments and can only see them through Lo_xipf_JALROTEC.
        Lo_xipf_JALROTEC.Lo_Sample.Rotation_Z = NUD_Rotation_Z.Value
        Lo_xipf_JALROTEC.Lo_Sample.Sample_Symmetry = CB_SampleSym.SelectedItem
        Lo_xipf_JALROTEC.Correction_Fdp()

        For Each Lo_pf In Lo_xipf_JALROTEC.Les_figure_pole
            ' Only COR figures get normalised and contour levels. The levels are computed after
            ' Normalise_FDP, so they use the Intens_Min, Intens_Max and Norme values present after
            ' that call.
            If Lo_pf.PF_Type = "COR" Then
                Lo_pf.Normalise_FDP()
                Lo_pf.Normalized = True
                For i = 0 To Lo_pf.Nb_Niveaux - 1
                    ' Levels start at 1.1 * Intens_Min and rise in steps of (0.9 * Intens_Max -
                    ' Intens_Min) / (Nb_Niveaux - 1). With Min 1, Max 10 and four levels this
                    ' gives 1.1, 3.77, 6.43 and 9.1 before scaling by Norme. With one level the
                    ' only level is 1.1 * Intens_Min.
                    Lo_pf.Levels(i) = (Lo_pf.Intens_Min * 1.1 + (Lo_pf.Intens_Max * 0.9 - Lo_pf.Intens_Min) / Math.Max(Lo_pf.Nb_Niveaux - 1, 1) * i)
                    Lo_pf.Levels(i) = Lo_pf.Levels(i) / Lo_pf.Norme
                Next
            End If
        Next
    End Sub
    ''' <summary>
    ''' Brute-force search over rotations from -5 to 5 in steps of 0.1. For each trial angle, every
    ''' EXP figure is rotated in azimuth by linear interpolation and scored by how far it departs
    ''' from its 180° shifted and mirrored copies. The angle with the smallest total score is kept.
    ''' </summary>
    Private Sub Trouve_Z_rot()

        Dim Lo_pf As Pole_Figure
        Dim I_collone As Integer

        Dim Rotation As Single
        Dim Angle_rot As Single
        Dim Profil(,) As Single
        Dim somme_Moy_section As Double
        Dim somme_Moy_pf As Double
        Dim Var_pds As Double
        Dim I_delta_K As Single

        Dim resi_min As Double
        Dim Val_rot_Z As Single

        ' The huge starting residual makes the first trial angle win unless its score is larger
        ' still.
        resi_min = 1.0E+125

        Val_rot_Z = 10000
        Rotation = -5
        Do
            Var_pds = 0#
            For Each Lo_pf In Lo_xipf_JALROTEC.Les_figure_pole
                If Lo_pf.PF_Type = "EXP" Then
                    I_delta_K = Lo_pf.PasPhi
                    ' Profil is 0-based but filled from index 1 in both dimensions, matching the
                    ' 1-based rows and columns read from intensite_reg.
                    ReDim Profil(Lo_pf.Nbe_Cour, Lo_pf.Nbe_Cases)
                    For j = 1 To Lo_pf.Nbe_Cour
                        For i = 1 To Lo_pf.Nbe_Cases
                            ' Column i sits at azimuth (i - 1) * PasPhi, and the sample is turned
                            ' by subtracting Rotation. With PasPhi 5 and Rotation -2, column 1
                            ' reads azimuth 2. That gives base column 1 and a result 2/5 of the
                            ' way toward column 2.
                            Angle_rot = (i - 1) * I_delta_K - Rotation
                            If Angle_rot < 0 Then Angle_rot = Angle_rot + 360
                            If Angle_rot > 360 Then Angle_rot = Angle_rot - 360
                            ' CInt rounds to the nearest integer, so the base column can lie above
                            ' Angle_rot. The offset used in the interpolation is then negative.
                            ' For example, azimuth 3 with step 5 gives column 2 and offset -2.
                            I_collone = CInt(Angle_rot / I_delta_K) + 1

                            ' Rotation stays within ±5, so a single shift by Nbe_Cases brings the
                            ' column back into 1 to Nbe_Cases.
                            If I_collone > Lo_pf.Nbe_Cases Then I_collone = I_collone - Lo_pf.Nbe_Cases
                            If I_collone < 1 Then I_collone = I_collone + Lo_pf.Nbe_Cases

                            ' Below the last column, the interpolation runs toward the next
                            ' column. At the last column it runs toward column 1, closing the
                            ' circle at 360.
                            If I_collone < Lo_pf.Nbe_Cases Then
                                Profil(j, i) = Lo_pf.intensite_reg(j, I_collone) + (Lo_pf.intensite_reg(j, I_collone + 1) - Lo_pf.intensite_reg(j, I_collone)) / I_delta_K * CSng(Math.IEEERemainder(Angle_rot - (I_collone - 1) * I_delta_K, 360))
                            Else
                                Profil(j, i) = Lo_pf.intensite_reg(j, I_collone) + (Lo_pf.intensite_reg(j, 1) - Lo_pf.intensite_reg(j, I_collone)) / I_delta_K * (Angle_rot - (I_collone - 1) * I_delta_K)
                            End If

                        Next
                    Next

                    somme_Moy_pf = 0
                    For j = 1 To Lo_pf.Nbe_Cour
                        somme_Moy_section = 0.0
                        ' The loop covers only the first quarter of the columns, because each of
                        ' them is compared with its three partners in the other quarters.
                        For k = 1 To CDbl(Lo_pf.Nbe_Cases / 4)
                            ' For column k, the partners are k + N/2 (half a turn away), N - k + 1
                            ' and N/2 - k + 1 (the two mirror positions). With N = 72 and k = 1,
                            ' columns 1, 37, 72 and 36 are compared.
                            somme_Moy_section = somme_Moy_section + ((Profil(j, CInt(k)) - Profil(j, CInt(k + Lo_pf.Nbe_Cases / 2))) ^ 2 + (Profil(j, CInt(k)) - Profil(j, CInt(Lo_pf.Nbe_Cases - k + 1))) ^ 2 + (Profil(j, CInt(k)) - Profil(j, CInt(Lo_pf.Nbe_Cases / 2 - k + 1))) ^ 2)
                        Next
                        somme_Moy_pf = somme_Moy_pf + somme_Moy_section
                    Next

                    ' Squared differences from every row of every EXP figure are summed into one
                    ' score per trial angle. With no EXP figure, the score stays 0 for every
                    ' angle.
                    Var_pds = Var_pds + somme_Moy_pf

                End If
            Next

            ' The strict comparison keeps the first angle among equal scores. With no EXP figure
            ' this is -5, so the control is set to 5.
            If Var_pds < resi_min Then
                resi_min = Var_pds
                Val_rot_Z = Rotation
            End If

            ' Rotation is a Single built up by repeated addition, so the trial angles are 0.1
            ' apart only as far as that arithmetic allows.
            Rotation = Rotation + 0.1

        Loop While Rotation <= 5

        ' The control receives the negated angle. Corrige_PF later copies this value into
        ' Sample.Rotation_Z.
        NUD_Rotation_Z.Value = -Val_rot_Z
    End Sub
    ''' <summary>
    ''' Expands each texture component into its sample-symmetry variants and gives each original a
    ''' weight from how many of those variants coincide. It then fits the expanded list and sums the
    ''' variant volumes back onto the originals.
    ''' </summary>
    Private Sub Calcul_composantes_CLMN_JALROTEC()
        Dim Mult_sym As Integer
        Dim j As Integer


        Dim lo_gO_A_B(2, 2) As Single
        Dim lo_gO_E(2, 2) As Single
        Dim gO_ANORT(,,) As Single
        Dim Tab_Resi() As Single
        Dim Tab_pond() As Single


        Dim data_table As DataTable
        ' Each row of the symmetry table holds one 3x3 matrix in row-major order in columns 0 to
        ' 8. These matrices are passed to every Ang_Deso_Jalrotec call below.
        data_table = SymMatLoad(lo_ODF_Sections_JALROTEC.l_ODF.la_phase.SystemCrist)
        Dim vol_sum As Integer
        Dim I_ele As Integer
        vol_sum = data_table.Rows.Count
        ReDim gO_ANORT(2, 2, vol_sum - 1)
        For i = 0 To vol_sum - 1
            gO_ANORT(0, 0, i) = data_table.Rows(i).Item(0)
            gO_ANORT(0, 1, i) = data_table.Rows(i).Item(1)
            gO_ANORT(0, 2, i) = data_table.Rows(i).Item(2)
            gO_ANORT(1, 0, i) = data_table.Rows(i).Item(3)
            gO_ANORT(1, 1, i) = data_table.Rows(i).Item(4)
            gO_ANORT(1, 2, i) = data_table.Rows(i).Item(5)
            gO_ANORT(2, 0, i) = data_table.Rows(i).Item(6)
            gO_ANORT(2, 1, i) = data_table.Rows(i).Item(7)
            gO_ANORT(2, 2, i) = data_table.Rows(i).Item(8)
        Next


        ' The expanded list is rebuilt on every run, and each entry of lo_Components_JALROTEC
        ' becomes Mult_sym consecutive copies.
        lo_Components_CLMN_JALROTEC.Clear()
        ReDim Tab_pond(lo_Components_JALROTEC.Count - 1)

        For Each Lo_Tex_Comp In lo_Components_JALROTEC
            ' Symmetry names not matched by any case fall to Case Else and are treated like no
            ' sample symmetry, with one copy and Mult_sym 1.
            Select Case CB_SampleSym.SelectedItem
                Case "NONE", "none", "None", "TRIC", "Tric", "ANORT", "Triclinic"
                    Mult_sym = 1
                    Dim Lo_new_Tex_cmp1 = New Texture_Component
                    Lo_new_Tex_cmp1 = Lo_Tex_Comp.DeepClone
                    lo_Components_CLMN_JALROTEC.Add(Lo_new_Tex_cmp1)

                Case "Monoclinic / X"
                    Mult_sym = 2
                    Dim Lo_new_Tex_cmp1 = New Texture_Component
                    Lo_new_Tex_cmp1 = Lo_Tex_Comp.DeepClone
                    lo_Components_CLMN_JALROTEC.Add(Lo_new_Tex_cmp1)
                    Dim new_ele As Texture_Component
                    new_ele = Lo_Tex_Comp.DeepClone

                    ' The variant keeps Euler(2) and changes only the first two angles. For
                    ' example, 30, 40 becomes 330, 140.
                    new_ele.Euler(0) = 360 - Lo_Tex_Comp.Euler(0)
                    new_ele.Euler(1) = 180 - Lo_Tex_Comp.Euler(1)

                    lo_Components_CLMN_JALROTEC.Add(new_ele)
                Case "Monoclinic / Y"
                    Mult_sym = 2
                    Dim Lo_new_Tex_cmp1 = New Texture_Component
                    Lo_new_Tex_cmp1 = Lo_Tex_Comp.DeepClone
                    lo_Components_CLMN_JALROTEC.Add(Lo_new_Tex_cmp1)
                    Dim new_ele As Texture_Component
                    new_ele = Lo_Tex_Comp.DeepClone
                    ' The variant keeps Euler(2). For example, 30, 40 becomes 150, 140.
                    new_ele.Euler(0) = 180 - Lo_Tex_Comp.Euler(0)
                    new_ele.Euler(1) = 180 - Lo_Tex_Comp.Euler(1)

                    lo_Components_CLMN_JALROTEC.Add(new_ele)
                Case "Monoclinic / Z"
                    Mult_sym = 2
                    Dim Lo_new_Tex_cmp1 = New Texture_Component
                    Lo_new_Tex_cmp1 = Lo_Tex_Comp.DeepClone
                    lo_Components_CLMN_JALROTEC.Add(Lo_new_Tex_cmp1)
                    Dim new_ele As Texture_Component
                    new_ele = Lo_Tex_Comp.DeepClone
                    ' Mod binds tighter than +, so this is 180 plus Euler(0) Mod 360. An Euler(0)
                    ' of 270 gives 450, not 90.
                    new_ele.Euler(0) = 180 + Lo_Tex_Comp.Euler(0) Mod 360
                    lo_Components_CLMN_JALROTEC.Add(new_ele)

                ' Four copies are made in a fixed order: the original, then the X, Y and Z
                ' variants built as in the monoclinic cases. The weight step below relies on this
                ' order.
                Case "Orthorhombic", "ORTH", "Orth"
                    Mult_sym = 4
                    Dim Lo_new_Tex_cmp = New Texture_Component
                    Lo_new_Tex_cmp = Lo_Tex_Comp.DeepClone
                    lo_Components_CLMN_JALROTEC.Add(Lo_new_Tex_cmp)
                    Dim new_ele As Texture_Component
                    new_ele = Lo_Tex_Comp.DeepClone
                    new_ele.Euler(0) = 360 - Lo_Tex_Comp.Euler(0)
                    new_ele.Euler(1) = 180 - Lo_Tex_Comp.Euler(1)
                    lo_Components_CLMN_JALROTEC.Add(new_ele)
                    new_ele = Lo_Tex_Comp.DeepClone
                    new_ele.Euler(0) = 180 - Lo_Tex_Comp.Euler(0)
                    new_ele.Euler(1) = 180 - Lo_Tex_Comp.Euler(1)

                    lo_Components_CLMN_JALROTEC.Add(new_ele)
                    new_ele = Lo_Tex_Comp.DeepClone
                    new_ele.Euler(0) = 180 + Lo_Tex_Comp.Euler(0) Mod 360
                    lo_Components_CLMN_JALROTEC.Add(new_ele)

                Case Else
                    Mult_sym = 1
                    Dim Lo_new_Tex_cmp1 = New Texture_Component
                    Lo_new_Tex_cmp1 = Lo_Tex_Comp.DeepClone
                    lo_Components_CLMN_JALROTEC.Add(Lo_new_Tex_cmp1)

            End Select
        Next

        I_ele = -1
        ' The copies of one component sit next to each other with the original first. Stepping by
        ' Mult_sym therefore lands on each original, and I_ele counts them in the order of
        ' lo_Components_JALROTEC. Mult_sym keeps the value from the last pass above, and every
        ' pass reads the same SelectedItem.
        For i = 0 To lo_Components_CLMN_JALROTEC.Count - 1 Step Mult_sym
            I_ele = I_ele + 1

            Select Case CB_SampleSym.SelectedItem
                Case "NONE", "none", "None", "TRIC", "Tric", "ANORT", "Triclinic"
                    Tab_pond(I_ele) = 1

                Case "Monoclinic / X"
                    ' The original and its single variant are compared through Ang_Deso_Jalrotec
                    ' with the crystal symmetry matrices. Below 0.1 they count as the same
                    ' orientation, and each copy is weighted 0.5.
                    lo_gO_A_B = EULER(lo_Components_CLMN_JALROTEC(i).Euler(0) * rad, lo_Components_CLMN_JALROTEC(i).Euler(1) * rad, lo_Components_CLMN_JALROTEC(i).Euler(2) * rad)
                    lo_gO_E = EULER(lo_Components_CLMN_JALROTEC(i + 1).Euler(0) * rad, lo_Components_CLMN_JALROTEC(i + 1).Euler(1) * rad, lo_Components_CLMN_JALROTEC(i + 1).Euler(2) * rad)
                    If Ang_Deso_Jalrotec(lo_gO_A_B, lo_gO_E, gO_ANORT) < 0.1 Then
                        Tab_pond(I_ele) = 0.5
                    Else
                        Tab_pond(I_ele) = 1
                    End If

                Case "Monoclinic / Y"
                    lo_gO_A_B = EULER(lo_Components_CLMN_JALROTEC(i).Euler(0) * rad, lo_Components_CLMN_JALROTEC(i).Euler(1) * rad, lo_Components_CLMN_JALROTEC(i).Euler(2) * rad)
                    lo_gO_E = EULER(lo_Components_CLMN_JALROTEC(i + 1).Euler(0) * rad, lo_Components_CLMN_JALROTEC(i + 1).Euler(1) * rad, lo_Components_CLMN_JALROTEC(i + 1).Euler(2) * rad)
                    If Ang_Deso_Jalrotec(lo_gO_A_B, lo_gO_E, gO_ANORT) < 0.1 Then
                        Tab_pond(I_ele) = 0.5
                    Else
                        Tab_pond(I_ele) = 1
                    End If

                Case "Monoclinic / Z"
                    lo_gO_A_B = EULER(lo_Components_CLMN_JALROTEC(i).Euler(0) * rad, lo_Components_CLMN_JALROTEC(i).Euler(1) * rad, lo_Components_CLMN_JALROTEC(i).Euler(2) * rad)
                    lo_gO_E = EULER(lo_Components_CLMN_JALROTEC(i + 1).Euler(0) * rad, lo_Components_CLMN_JALROTEC(i + 1).Euler(1) * rad, lo_Components_CLMN_JALROTEC(i + 1).Euler(2) * rad)
                    If Ang_Deso_Jalrotec(lo_gO_A_B, lo_gO_E, gO_ANORT) < 0.1 Then
                        Tab_pond(I_ele) = 0.5
                    Else
                        Tab_pond(I_ele) = 1
                    End If

                ' Tab_Resi holds the six pairwise values between the four copies: 0 is (0,1), 1 is
                ' (0,2), 2 is (0,3), 3 is (1,2), 4 is (1,3) and 5 is (2,3).
                Case "Orthorhombic", "ORTH", "Orth"
                    ReDim Tab_Resi(5)
                    lo_gO_A_B = EULER(lo_Components_CLMN_JALROTEC(i).Euler(0) * rad, lo_Components_CLMN_JALROTEC(i).Euler(1) * rad, lo_Components_CLMN_JALROTEC(i).Euler(2) * rad)
                    lo_gO_E = EULER(lo_Components_CLMN_JALROTEC(i + 1).Euler(0) * rad, lo_Components_CLMN_JALROTEC(i + 1).Euler(1) * rad, lo_Components_CLMN_JALROTEC(i + 1).Euler(2) * rad)
                    Tab_Resi(0) = (Ang_Deso_Jalrotec(lo_gO_A_B, lo_gO_E, gO_ANORT))

                    lo_gO_E = EULER(lo_Components_CLMN_JALROTEC(i + 2).Euler(0) * rad, lo_Components_CLMN_JALROTEC(i + 2).Euler(1) * rad, lo_Components_CLMN_JALROTEC(i + 2).Euler(2) * rad)
                    Tab_Resi(1) = (Ang_Deso_Jalrotec(lo_gO_A_B, lo_gO_E, gO_ANORT))

                    lo_gO_E = EULER(lo_Components_CLMN_JALROTEC(i + 3).Euler(0) * rad, lo_Components_CLMN_JALROTEC(i + 3).Euler(1) * rad, lo_Components_CLMN_JALROTEC(i + 3).Euler(2) * rad)
                    Tab_Resi(2) = (Ang_Deso_Jalrotec(lo_gO_A_B, lo_gO_E, gO_ANORT))

                    lo_gO_A_B = EULER(lo_Components_CLMN_JALROTEC(i + 1).Euler(0) * rad, lo_Components_CLMN_JALROTEC(i + 1).Euler(1) * rad, lo_Components_CLMN_JALROTEC(i + 1).Euler(2) * rad)
                    lo_gO_E = EULER(lo_Components_CLMN_JALROTEC(i + 2).Euler(0) * rad, lo_Components_CLMN_JALROTEC(i + 2).Euler(1) * rad, lo_Components_CLMN_JALROTEC(i + 2).Euler(2) * rad)
                    Tab_Resi(3) = (Ang_Deso_Jalrotec(lo_gO_A_B, lo_gO_E, gO_ANORT))

                    lo_gO_E = EULER(lo_Components_CLMN_JALROTEC(i + 3).Euler(0) * rad, lo_Components_CLMN_JALROTEC(i + 3).Euler(1) * rad, lo_Components_CLMN_JALROTEC(i + 3).Euler(2) * rad)
                    Tab_Resi(4) = (Ang_Deso_Jalrotec(lo_gO_A_B, lo_gO_E, gO_ANORT))

                    lo_gO_A_B = EULER(lo_Components_CLMN_JALROTEC(i + 2).Euler(0) * rad, lo_Components_CLMN_JALROTEC(i + 2).Euler(1) * rad, lo_Components_CLMN_JALROTEC(i + 2).Euler(2) * rad)
                    lo_gO_E = EULER(lo_Components_CLMN_JALROTEC(i + 3).Euler(0) * rad, lo_Components_CLMN_JALROTEC(i + 3).Euler(1) * rad, lo_Components_CLMN_JALROTEC(i + 3).Euler(2) * rad)
                    Tab_Resi(5) = (Ang_Deso_Jalrotec(lo_gO_A_B, lo_gO_E, gO_ANORT))
                    Tab_pond(I_ele) = 1

                    ' Any single coinciding pair lowers the weight from 1 to 0.75.
                    If Tab_Resi(0) < 0.1 Or Tab_Resi(1) < 0.1 Or Tab_Resi(2) < 0.1 Or Tab_Resi(3) < 0.1 Or Tab_Resi(4) < 0.1 Or Tab_Resi(5) < 0.1 Then
                        Tab_pond(I_ele) = 0.75
                    End If

                    ' And binds tighter than Or, so this is true when any two of the six pairs
                    ' coincide. For example, copies 0 and 1 matching and copies 2 and 3 matching
                    ' (entries 0 and 5) give 0.5.
                    If Tab_Resi(0) < 0.1 And Tab_Resi(1) < 0.1 Or
                                Tab_Resi(0) < 0.1 And Tab_Resi(2) < 0.1 Or
                                Tab_Resi(0) < 0.1 And Tab_Resi(3) < 0.1 Or
                                Tab_Resi(0) < 0.1 And Tab_Resi(4) < 0.1 Or
                                Tab_Resi(0) < 0.1 And Tab_Resi(5) < 0.1 Or
                                Tab_Resi(1) < 0.1 And Tab_Resi(2) < 0.1 Or
                                Tab_Resi(1) < 0.1 And Tab_Resi(3) < 0.1 Or
                                Tab_Resi(1) < 0.1 And Tab_Resi(4) < 0.1 Or
                                Tab_Resi(1) < 0.1 And Tab_Resi(5) < 0.1 Or
                                Tab_Resi(2) < 0.1 And Tab_Resi(3) < 0.1 Or
                                Tab_Resi(2) < 0.1 And Tab_Resi(4) < 0.1 Or
                                Tab_Resi(2) < 0.1 And Tab_Resi(5) < 0.1 Or
                                Tab_Resi(3) < 0.1 And Tab_Resi(4) < 0.1 Or
                                Tab_Resi(3) < 0.1 And Tab_Resi(5) < 0.1 Or
                                Tab_Resi(4) < 0.1 And Tab_Resi(5) < 0.1 Then
                        Tab_pond(I_ele) = 0.5
                    End If

                    ' Entries 0, 1 and 3 are the pairs among copies 0, 1 and 2. When all three
                    ' coincide, the weight drops to 0.25, overriding the earlier checks.
                    If Tab_Resi(0) < 0.1 And Tab_Resi(1) < 0.1 And
                        Tab_Resi(3) < 0.1 Then
                        Tab_pond(I_ele) = 0.25
                    End If

                Case Else
                    Tab_pond(I_ele) = 1
            End Select

        Next

        ' Volumes are zeroed because the loop below adds to them with +=.
        For Each protei In lo_Components_JALROTEC
            protei.Volume = 0
        Next

        ' The fit runs on the expanded list. Each copy's volume is read back from that list
        ' afterwards.
        Lo_xipf_JALROTEC.Calcul_Composantes_VB(TORVATRO.mypath, FILE_DATA(0).folder, lo_Components_CLMN_JALROTEC)
        I_ele = -1
        For j = 0 To lo_Components_CLMN_JALROTEC.Count - 1 Step Mult_sym
            I_ele = I_ele + 1
            For i = 0 To Mult_sym - 1
                ' Each original gets the weighted sum of its copies' volumes, with negative
                ' volumes clamped to 0. Fdeg is overwritten on each pass, so the last copy's value
                ' remains.
                lo_Components_JALROTEC(I_ele).volume += (Math.Max(0, lo_Components_CLMN_JALROTEC(j + i).volume) * Tab_pond(I_ele))
                lo_Components_JALROTEC(I_ele).Fdeg = lo_Components_CLMN_JALROTEC(j + i).Fdeg
            Next
        Next
    End Sub
End Class
