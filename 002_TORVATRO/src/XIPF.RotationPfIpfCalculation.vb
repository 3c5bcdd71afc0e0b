' Computes texture results from the series coefficients held in l_ODF, using the sample settings
' in Lo_Sample. There are three tasks: rotating the coefficients, computing recalculated pole
' figures, and computing inverse pole figures. Each method fills a fresh Texturex_Fortran object
' with the same block of settings (boxing, angular step, Gauss width, isotropic part, degree
' limits, sample symmetry code and the full coefficient cube), runs Calcul_Texture, and then
' copies outputs back into shared state. The methods differ in the Code_FDP_ODF value they set,
' the extra inputs they load and where they store the results. Every input must be set before
' Calcul_Texture runs, because the outputs are read only after it returns.
Partial Public Class XIPF


    Public Sub Calcul_CLMN_ROT_VB(ByVal Nom_Repertoire_Exe As String, ByVal Nom_Repertoire_Data As String, ByVal Phi1 As Single, ByVal Phi0 As Single, ByVal Phi2 As Single)

        Dim Texture As New Texturex_Fortran

        With Texture

            ' This value is set the same way in all three methods, so the calculation always
            ' starts from the stored coefficients rather than from other input.
            .From_CLM = 1 + 20

            ' Both branches pass the same Box_Size, and only the 0/1 flag differs, so the step
            ' reaches the calculation even when boxing is off.
            If l_ODF.Boxing Then
                .Boxing = 1
                .Boxing_Step = l_ODF.Box_Size
            Else
                .Boxing = 0
                .Boxing_Step = l_ODF.Box_Size
            End If

            .Angular_Step = 5
            .Gauss_Phi0 = l_ODF.Gauss_Phi_0
            .Isotropic_part = l_ODF.Isotropic_Part
            .Lmaxp = l_ODF.lmaxpp
            .lmaxi = l_ODF.lmaxi

            ' Only these exact spellings are matched, so a value such as "orthorhombic" in lower
            ' case, or any unknown string, falls through to the triclinic code.
            Select Case Lo_Sample.Sample_Symmetry
                Case "Triclinic", "TRICLINIC", "None", "NONE", "none"
                    .TSymE = "TRIC"
                Case "Monoclinic / X", "MONOCLINIC / X"
                    .TSymE = "MONX"
                Case "Monoclinic / Y", "MONOCLINIC / Y"
                    .TSymE = "MONY"
                Case "Monoclinic / Z", "MONOCLINIC / Z"
                    .TSymE = "MONZ"
                Case "Orthorhombic", "ORTHORHOMBIC"
                    .TSymE = "ORTH"
                Case "Axisymmetric / Z", "AXISYMMETRIC / Z"
                    .TSymE = "AXIZ"
                Case Else
                    .TSymE = "TRIC"
            End Select

            .Code_FDP_ODF = 5
            .Phi1_Rot_C = Phi1
            .Phi_Rot_C = Phi0
            .Phi2_Rot_C = Phi2

            ' The flat arrays are read in M-fastest, then N, then L order, so k = (L-1)*2116 +
            ' (N-1)*46 + (M-1). For example, M=1, N=1, L=2 gives k=2116, and the last element is
            ' k=99451 (47*2116-1). CLMN_R and CLMN_I must therefore hold at least 99452 values.
            Dim k As Long
            k = -1

            For L = 1 To 47
                For N = 1 To 46 'NMAXP
                    For M = 1 To 46
                        k = k + 1
                        .Coef_C(M, N, L) = l_ODF.CLMN_R(k)
                        .Coef_CI(M, N, L) = l_ODF.CLMN_I(k)
                    Next
                Next
            Next

            .la_Phase = Lo_Sample.la_Phase
            .i_phase = 1

        End With

        Dim LMAX_HL As Long
        LMAX_HL = Texture.Lmaxp


        '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        ''' appel des fonctions dans les .dll fortans au travers du module TEXTURE
        '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        debut_PGB("Texture calculation in progress", 0, 0)

        ' The rotation angles loaded above are applied here, and the rotated coefficients replace
        ' Coef_C and Coef_CI in the same object.
        Texture.Calcul_Texture()

        fin_PGB()

        ' The copy-back uses the same index order as the load, so each flat slot receives the
        ' rotated value of the coefficient it supplied. The coefficients stored in l_ODF are
        ' overwritten, not kept beside the rotated ones.
        With Texture

            Dim k As Long
            k = -1

            For L = 1 To 47
                For N = 1 To 46 'NMAXP
                    For M = 1 To 46
                        k = k + 1
                        l_ODF.CLMN_R(k) = .Coef_C(M, N, L)
                        l_ODF.CLMN_I(k) = .Coef_CI(M, N, L)
                    Next
                Next
            Next

            ' The "#.000" format gives three decimals and no leading zero below one, so 12.3456
            ' becomes "12.346" and 0.5 becomes ".500".
            .Comment_140_car = "Coef. rotated, Phi1=" & .Phi1_Rot_C.ToString("#.000") & ", Phi= " & .Phi_Rot_C.ToString("#.000") & ",  Phi2= " & .Phi2_Rot_C.ToString("#.000")

        End With

        ' The texture index and the extreme values are recomputed for the rotated coefficients and
        ' replace the previous ones in l_ODF.
        l_ODF.Texture_Index = Texture.TIndex
        l_ODF.Fdeg_Max = Texture.fgt_Max
        l_ODF.Fdeg_Min = Texture.fgt_Min
        l_ODF.la_phase = Texture.la_Phase

    End Sub

    Public Sub Calcul_PF_VB(ByVal Nom_Repertoire_Exe As String, ByVal Nom_Repertoire_Data As String)

        Dim Calcul_success As Boolean

        Dim rcode As Integer

        Dim Ir As Integer

        Dim Texture As New Texturex_Fortran

        With Texture

            .From_CLM = 1 + 20

            If l_ODF.Boxing Then
                .Boxing = 1
                .Boxing_Step = l_ODF.Box_Size
            Else
                .Boxing = 0
                .Boxing_Step = l_ODF.Box_Size
            End If

            .Angular_Step = 5
            .Gauss_Phi0 = l_ODF.Gauss_Phi_0
            .Isotropic_part = l_ODF.Isotropic_Part
            .Lmaxp = l_ODF.lmaxpp
            .lmaxi = l_ODF.lmaxi

            Select Case Lo_Sample.Sample_Symmetry
                Case "Triclinic", "TRICLINIC", "None", "NONE", "none"
                    .TSymE = "TRIC"
                Case "Monoclinic / X", "MONOCLINIC / X"
                    .TSymE = "MONX"
                Case "Monoclinic / Y", "MONOCLINIC / Y"
                    .TSymE = "MONY"
                Case "Monoclinic / Z", "MONOCLINIC / Z"
                    .TSymE = "MONZ"
                Case "Orthorhombic", "ORTHORHOMBIC"
                    .TSymE = "ORTH"
                Case "Axisymmetric / Z", "AXISYMMETRIC / Z"
                    .TSymE = "AXIZ"
                Case Else
                    .TSymE = "TRIC"
            End Select

            .Code_FDP_ODF = 1

            ' The figures marked "REC" are counted before IHKL is filled, so NbFigure already
            ' matches the number of columns written in the next loop.
            .NbFigure = 0
            For Each figure_pl In Les_figure_pole
                If figure_pl.PF_Type = "REC" Then
                    .NbFigure += 1
                End If
            Next

            ' Ir is 1-based and follows list order, so column Ir of IHKL belongs to the Ir-th REC
            ' figure.
            Ir = 0
            For Each figure_pl In Les_figure_pole

                If figure_pl.PF_Type = "REC" Then
                    Ir += 1
                    .IHKL(1, Ir) = figure_pl.hkl(0)
                    .IHKL(2, Ir) = figure_pl.hkl(1)
                    .IHKL(3, Ir) = figure_pl.hkl(3)
                End If

            Next

            ' The grid steps come from the first figure in the list, whatever its type, so
            ' Les_figure_pole must not be empty, or Item(0) throws.
            .Pas_Azimuth_deg = Les_figure_pole.Item(0).PasPhi
            .Pas_Decli_deg = Les_figure_pole.Item(0).PasKhi

            Dim k As Long
            k = -1

            For L = 1 To 47
                For N = 1 To 46 'NMAXP
                    For M = 1 To 46
                        k = k + 1
                        .Coef_C(M, N, L) = l_ODF.CLMN_R(k)
                        .Coef_CI(M, N, L) = l_ODF.CLMN_I(k)
                    Next
                Next
            Next

            .la_Phase = Lo_Sample.la_Phase
            .i_phase = 1

        End With

        Dim LMAX_HL As Long
        LMAX_HL = Texture.Lmaxp

        '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        ''' appel des fonctions dans les .dll fortans au travers du module TEXTURE
        '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        debut_PGB("Texture calculation in progress", 0, 0)

        Texture.Calcul_Texture()

        fin_PGB()

        ' The loop runs backwards so that RemoveAt does not shift the indices still to be visited.
        ' Afterwards only non-REC figures remain, and the new results are appended after them.
        For irec = Les_figure_pole.Count To 1 Step -1

            If Les_figure_pole(irec - 1).PF_Type = "REC" Then
                Call Les_figure_pole.RemoveAt(irec - 1)
            End If

        Next

        With Texture

            ' One new figure is built for each REC figure that was requested, in the same order as
            ' the IHKL columns loaded earlier.
            For Ir = 1 To .NbFigure

                Dim Figure_pole = New Pole_Figure
                Figure_pole.PF_Type = "REC"
                Figure_pole.Experimental = False
                Figure_pole.Regular_Grid = True
                Figure_pole.Norme = 1.0#
                Figure_pole.la_phase = Lo_Sample.la_Phase

                ' The display settings are copied from item 0. After the removal above, that is
                ' the first remaining non-REC figure if one exists. Otherwise, once the first new
                ' figure has been added, it becomes item 0.
                If Les_figure_pole.Count >= 1 Then
                    If Les_figure_pole(0).Les_Composantes IsNot Nothing Then

                        Figure_pole.Composantes_Taille = Les_figure_pole.Item(0).Composantes_Taille
                        Figure_pole.Plot_Composantes = Les_figure_pole.Item(0).Plot_Composantes
                        Figure_pole.Affiche_Composantes_Points = Les_figure_pole.Item(0).Affiche_Composantes_Points

                        Figure_pole.Les_Composantes = Les_figure_pole.Item(0).Les_Composantes
                        Figure_pole.la_ODF.lmaxpp = Les_figure_pole.Item(0).la_ODF.lmaxpp
                        Figure_pole.la_phase = Les_figure_pole.Item(0).la_phase

                    End If
                End If

                Figure_pole.hkl(0) = .IHKL(1, Ir)
                Figure_pole.hkl(1) = .IHKL(2, Ir)
                Figure_pole.hkl(3) = .IHKL(3, Ir)

                ' An IW_Case of zero maps to scan code 0, and any other value maps to 1.
                If .IW_Case = 0 Then
                    Figure_pole.ICode_Scan = 0
                Else
                    Figure_pole.ICode_Scan = 1
                End If


                ' The grid size is taken from the calculation's output, not from the input
                ' figures.
                Figure_pole.Nbe_Cour = .Nb_Couronne
                Figure_pole.Nbe_Cases = .Nb_Case
                Figure_pole.PasKhi = Texture.Pas_Decli_deg
                Figure_pole.PasPhi = Texture.Pas_Azimuth_deg

                ' The arrays have upper bounds Nbe_Cour and Nbe_Cases, so index 0 in each
                ' dimension is allocated but left unused, and the loops run from 1.
                Figure_pole.khi_reg = New Single(Figure_pole.Nbe_Cour, Figure_pole.Nbe_Cases) {}
                Figure_pole.Phi_reg = New Single(Figure_pole.Nbe_Cour, Figure_pole.Nbe_Cases) {}
                Figure_pole.intensite_reg = New Single(Figure_pole.Nbe_Cour, Figure_pole.Nbe_Cases) {}

                For ic = 1 To Figure_pole.Nbe_Cour
                    For jc = 1 To Figure_pole.Nbe_Cases

                        ' vfpp is indexed (cell, ring, figure), so the first two indices are
                        ' swapped to fit the (ring, cell) layout of intensite_reg.
                        Figure_pole.intensite_reg(ic, jc) = .vfpp(jc, ic, Ir)

                    Next
                Next

                For ic = 1 To Figure_pole.Nbe_Cour
                    For jc = 1 To Figure_pole.Nbe_Cases

                        ' These are cell centres: with PasKhi = 5, ring 1 sits at 2.5 degrees and
                        ' ring 2 at 7.5 degrees. The azimuth follows the same rule with PasPhi.
                        Figure_pole.khi_reg(ic, jc) = Figure_pole.PasKhi / 2.0F + (ic - 1) * Figure_pole.PasKhi
                        Figure_pole.Phi_reg(ic, jc) = Figure_pole.PasPhi / 2.0F + (jc - 1) * Figure_pole.PasPhi

                    Next
                Next

                ' FDPMAX, FDPMIN and PF_Index are indexed by the same Ir as the figure, so each
                ' new figure gets its own extremes and index.
                Figure_pole.Intens_Max = Texture.FDPMAX(Ir)
                Figure_pole.Intens_Min = Texture.FDPMIN(Ir)
                Figure_pole.PF_Index = Texture.PF_Index(Ir)

                Les_figure_pole.Add(Figure_pole)

            Next

        End With


    End Sub

    Public Sub Calcul_IPF_VB(ByVal Nom_Repertoire_Exe As String, ByVal Nom_Repertoire_Data As String)

        Dim Calcul_success As Boolean

        Dim rcode As Integer

        Dim Ir As Integer

        Dim Texture As New Texturex_Fortran

        With Texture

            .From_CLM = 1 + 20

            If l_ODF.Boxing Then
                .Boxing = 1
                .Boxing_Step = l_ODF.Box_Size
            Else
                .Boxing = 0
                .Boxing_Step = l_ODF.Box_Size
            End If

            .Angular_Step = 5
            .Gauss_Phi0 = l_ODF.Gauss_Phi_0
            .Isotropic_part = l_ODF.Isotropic_Part
            .Lmaxp = l_ODF.lmaxpp
            .lmaxi = l_ODF.lmaxi

            Select Case Lo_Sample.Sample_Symmetry
                Case "Triclinic", "TRICLINIC", "None", "NONE", "none"
                    .TSymE = "TRIC"
                Case "Monoclinic / X", "MONOCLINIC / X"
                    .TSymE = "MONX"
                Case "Monoclinic / Y", "MONOCLINIC / Y"
                    .TSymE = "MONY"
                Case "Monoclinic / Z", "MONOCLINIC / Z"
                    .TSymE = "MONZ"
                Case "Orthorhombic", "ORTHORHOMBIC"
                    .TSymE = "ORTH"
                Case "Axisymmetric / Z", "AXISYMMETRIC / Z"
                    .TSymE = "AXIZ"
                Case Else
                    .TSymE = "TRIC"
            End Select

            .Code_FDP_ODF = 2

            .NbFigure = 0
            ' Every inverse figure is counted, with no type filter, unlike the REC filter used for
            ' pole figures.
            For Each figure_ipl In Les_figure_pole_inverse
                .NbFigure += 1
            Next

            ' The count is stored twice because the calculation reads the number of inverse
            ' figures from Nbfdpinv as well as NbFigure.
            .Nbfdpinv = .NbFigure 'Bunge axys

            Ir = 0
            For Each figure_ipl In Les_figure_pole_inverse

                Ir = Ir + 1
                ' Each figure supplies its sample axis as three components, which are stored in
                ' column Ir of Xn_inv.
                .Xn_inv(1, Ir) = figure_ipl.xyz(0)
                .Xn_inv(2, Ir) = figure_ipl.xyz(1)
                .Xn_inv(3, Ir) = figure_ipl.xyz(2)

            Next

            ' As with pole figures, the steps come from item 0, so the inverse figure list must
            ' hold at least one entry.
            .Pas_Azimuth_deg = Les_figure_pole_inverse.Item(0).PasPhi
            .Pas_Decli_deg = Les_figure_pole_inverse.Item(0).PasKhi

            Dim k As Long
            k = -1

            For L = 1 To 47
                For N = 1 To 46 'NMAXP
                    For M = 1 To 46
                        k = k + 1
                        .Coef_C(M, N, L) = l_ODF.CLMN_R(k)
                        .Coef_CI(M, N, L) = l_ODF.CLMN_I(k)
                    Next
                Next
            Next

            .la_Phase = Lo_Sample.la_Phase
            .i_phase = 1

        End With

        Dim LMAX_HL As Long
        LMAX_HL = Texture.Lmaxp


        '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        ''''''''''' appel des fonctions dans les .dll fortans au travers du module TEXTURE
        '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''

        debut_PGB("Texture calculation in progress", 0, 0)

        Texture.Calcul_Texture()

        fin_PGB()

        Ir = 0
        ' The existing inverse figures are updated in place. Ir follows the same enumeration order
        ' as the fill loop, so each figure reads back the column that its own axis produced.
        For Each figure_pla In Les_figure_pole_inverse

            Ir = Ir + 1

            ' The grid is sized from the steps: a declination step of 5 gives 18 rings over 90
            ' degrees, and an azimuth step of 5 gives 72 cells over 360 degrees.
            figure_pla.Nbe_Cour = CInt(90.0F / Texture.Pas_Decli_deg)
            figure_pla.Nbe_Cases = CInt(360.0F / Texture.Pas_Azimuth_deg)
            figure_pla.PasKhi = Texture.Pas_Decli_deg
            figure_pla.PasPhi = Texture.Pas_Azimuth_deg

            figure_pla.Intens_Max = Texture.FDPMAX(Ir)
            figure_pla.Intens_Min = Texture.FDPMIN(Ir)
            ' The previous grids are replaced by new arrays with unused index 0, sized from the
            ' counts just set.
            figure_pla.khi_reg = New Single(figure_pla.Nbe_Cour, figure_pla.Nbe_Cases) {}
            figure_pla.Phi_reg = New Single(figure_pla.Nbe_Cour, figure_pla.Nbe_Cases) {}
            figure_pla.intensite_reg = New Single(figure_pla.Nbe_Cour, figure_pla.Nbe_Cases) {}

            For ic = 1 To figure_pla.Nbe_Cour
                For jc = 1 To figure_pla.Nbe_Cases

                    ' As in the pole figure case, vfpp is read as (cell, ring, figure) and stored
                    ' as (ring, cell).
                    figure_pla.intensite_reg(ic, jc) = Texture.vfpp(jc, ic, Ir)

                Next
            Next

            For ic = 1 To figure_pla.Nbe_Cour
                For jc = 1 To figure_pla.Nbe_Cases

                    ' These centres use the figure's PasKhi and PasPhi, set above to the steps
                    ' shared by all figures, like the grid size.
                    figure_pla.khi_reg(ic, jc) = figure_pla.PasKhi / 2.0F + (ic - 1) * figure_pla.PasKhi
                    figure_pla.Phi_reg(ic, jc) = figure_pla.PasPhi / 2.0F + (jc - 1) * figure_pla.PasPhi

                Next
            Next

            ' The phase is taken from the sample for every figure, so any phase held on an
            ' individual figure is replaced.
            figure_pla.la_phase = Lo_Sample.la_Phase

        Next

    End Sub

End Class
