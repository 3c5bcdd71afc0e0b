' Computes, for each texture component, the share of ODF intensity lying nearest to it in
' orientation space, and writes a semicolon-separated report of pole-figure, ODF and component
' values. Calcul_composantes_num_JALROTEC_3 rebuilds a 3° Euler grid from the ODF coefficients
' held by Lo_xipf_JALROTEC. For every grid point it asks Ang_Deso_Jalrotec for the misorientation,
' reduced over the crystal symmetries, to each sample-symmetric variant of each component. The
' point's intensity is credited to the closest component only when it falls within that
' component's spread plus a small margin. Make_Report_CSV reads those volumes back from
' lo_Components_Box_Near_JALROTEC, so it gives them only after the calculation has run.
Option Explicit On
Imports System.Collections.Generic
Imports System.Data
Imports System.Data.SqlClient
Imports System.Math
Imports System.IO
Imports Accord.Math
Imports NationalInstruments


Partial Public Class Jalrotec
    Inherits System.Windows.Forms.Form

    'PRIVATE DATA



#Region "## SAMPLE - ODF SECTION JALROTEC méthode boîte près version2"

    ''' <summary>
    ''' Calcul_composantes_num_JALROTEC. Cette methode permet de calculer la fraction volumique (aire) pour chaque composante par section euler à partir d'une méthode 
    ''' analogue à la spectral mais avec quelques différences car pour chaque point de l'ODF nous allons regarder les distances angulaires et choisir la plus proche composante
    ''' La fraction volumique de cette composante ce verra donc rajouter la fgtdg du point de l'odf
    ''' cette méthode sera elle aussi répetée pour toute les symétries de l'échantillon
    ''' 
    ''' </summary>
    Private Sub Calcul_composantes_num_JALROTEC_3()


        ' a, b and c hold the current grid point's three Euler angles in radians, which EULER
        ' turns into Mat_A.
        Dim a, b, c As Single 'angle de la section avec la base d'euler
        ' Indexed by (component, sample-symmetric variant), in degrees, and rebuilt for each grid
        ' point.
        Dim Tab_Distances(,) As Single
        Dim Tot_Ampl, Min_Dist As Single
        Dim i, j, k, l_symm As Integer
        Dim i_sym As Integer
        Dim Mat_A(,), Mat_B(,), temp_Mat(,) As Single
        Dim Mat_Symm(,,) As Single
        Dim List_Symm As DataTable
        Dim count_Symm As Integer
        Dim IndMinMat As Integer

        ' Walking from the last index down empties the section list without shifting the items
        ' still to be removed, so the recalculation starts from an empty list.
        For i = lo_ODF_Sections_Box_JALROTEC.Les_Sections.Count To 1 Step -1
            lo_ODF_Sections_Box_JALROTEC.Les_Sections.RemoveAt(i - 1)
        Next i

        With lo_ODF_Sections_Box_JALROTEC
            ' A 3° step on all three angles, with the limits below, gives Nb_Phi1 = 360/3+1 = 121
            ' and Nb_Phi0 = Nb_Phi2 = 90/3+1 = 31 values, both ends included.
            .Pas_Phi1 = 3
            .Pas_Phi0 = 3
            .Pas_Phi2 = 3

            .Type = 1
            .Phi1_Limit = 360
            .Phi0_Limit = 90
            .Phi2_Limit = 90

            .Nb_Phi1 = CInt(.Phi1_Limit / .Pas_Phi1 + 1)
            .Nb_Phi0 = CInt(.Phi0_Limit / .Pas_Phi0 + 1)
            .Nb_Phi2 = CInt(.Phi2_Limit / .Pas_Phi2 + 1)

            ' The ODF expansion coefficients are copied from Lo_xipf_JALROTEC, and the cloned
            ' arrays leave the source arrays unchanged if the section box alters its own.
            .l_ODF.Isotropic_Part = Lo_xipf_JALROTEC.l_ODF.Isotropic_Part
            .l_ODF.Lmaxp = Lo_xipf_JALROTEC.l_ODF.Lmaxp
            .l_ODF.lmaxpp = Lo_xipf_JALROTEC.l_ODF.lmaxpp
            .l_ODF.lmaxi = Lo_xipf_JALROTEC.l_ODF.lmaxi
            ' The same SelectedItem string later picks the number of scanned phi1 values and the
            ' sample-symmetric variants.
            .l_ODF.Sample_Symetry = CStr(CB_SampleSym.SelectedItem)
            .l_ODF.CLMN_R = CType(Lo_xipf_JALROTEC.l_ODF.CLMN_R.Clone, Single())
            .l_ODF.CLMN_I = CType(Lo_xipf_JALROTEC.l_ODF.CLMN_I.Clone, Single())
            .l_ODF.la_phase = Lo_xipf_JALROTEC.Lo_Sample.la_Phase
        End With

        ' This has to come after the grid and coefficients above are set, because it computes the
        ' sections from them.
        lo_ODF_Sections_Box_JALROTEC.Calcul_Sections_CLMN_VB(mypath, FILE_DATA(0).folder)

        Dim lisT_components_SCA As New List(Of Texture_Component)
        Dim list_distances(lo_Components_JALROTEC.Count - 1) As Double 'j'utilise cette méthode car les composantes ne sont pas encore normalisées
        ReDim Mat_A(2, 2)
        ReDim Mat_B(2, 2)
        I_Step_G = 1
        debut_PGB("Spectral Volume Fraction calculation in progress", I_Step_G, N_Step_G)


        ' Each returned row holds one crystal symmetry matrix as nine values, read row by row into
        ' Mat_Symm(row, column, symmetry).
        List_Symm = SymMatLoad(lo_ODF_Sections_Box_JALROTEC.l_ODF.la_phase.SystemCrist)

        count_Symm = List_Symm.Rows.Count
        ReDim Mat_Symm(2, 2, count_Symm - 1)
        For l_symm = 0 To count_Symm - 1
            Mat_Symm(0, 0, l_symm) = CSng(List_Symm.Rows(l_symm).Item(0))
            Mat_Symm(0, 1, l_symm) = CSng(List_Symm.Rows(l_symm).Item(1))
            Mat_Symm(0, 2, l_symm) = CSng(List_Symm.Rows(l_symm).Item(2))
            Mat_Symm(1, 0, l_symm) = CSng(List_Symm.Rows(l_symm).Item(3))
            Mat_Symm(1, 1, l_symm) = CSng(List_Symm.Rows(l_symm).Item(4))
            Mat_Symm(1, 2, l_symm) = CSng(List_Symm.Rows(l_symm).Item(5))
            Mat_Symm(2, 0, l_symm) = CSng(List_Symm.Rows(l_symm).Item(6))
            Mat_Symm(2, 1, l_symm) = CSng(List_Symm.Rows(l_symm).Item(7))
            Mat_Symm(2, 2, l_symm) = CSng(List_Symm.Rows(l_symm).Item(8))
        Next

        ' Deep clones let Volume be zeroed and accumulated without touching
        ' lo_Components_JALROTEC, and they keep its order, which the report's columns rely on.
        lo_Components_Box_Near_JALROTEC.Clear()
        For Each Component In lo_Components_JALROTEC
            Dim T_Component_CNA = New Texture_Component
            T_Component_CNA = Component.DeepClone()
            lo_Components_Box_Near_JALROTEC.Add(T_Component_CNA)
        Next

        For Each item As Texture_Component In lo_Components_Box_Near_JALROTEC
            item.Volume = 0
        Next

        Dim count_Symm_test As Integer
        ' count_Symm_test is the number of phi1 values scanned and l_symm the number of variants
        ' per component; for example Monoclinic scans 180/3+1 = 61 values with 2 variants,
        ' Orthorhombic 121 values with 4, and any unlisted string falls back to 121 values with 1
        ' variant.
        Select Case CB_SampleSym.SelectedItem
            Case "NONE", "none", "None", "TRIC", "Tric", "ANORT", "Triclinic"
                count_Symm_test = CInt(360 / lo_ODF_Sections_Box_JALROTEC.Pas_Phi1 + 1)
                l_symm = 1
            Case "Monoclinic / X"
                count_Symm_test = CInt(180 / lo_ODF_Sections_Box_JALROTEC.Pas_Phi1 + 1)
                l_symm = 2
            Case "Monoclinic / Y"
                count_Symm_test = CInt(180 / lo_ODF_Sections_Box_JALROTEC.Pas_Phi1 + 1)
                l_symm = 2
            Case "Monoclinic / Z"
                count_Symm_test = CInt(180 / lo_ODF_Sections_Box_JALROTEC.Pas_Phi1 + 1)
                l_symm = 2
            Case "Orthorhombic", "ORTH", "Orth"
                count_Symm_test = CInt(360 / lo_ODF_Sections_Box_JALROTEC.Pas_Phi1 + 1)
                l_symm = 4
            Case Else
                count_Symm_test = CInt(360 / lo_ODF_Sections_Box_JALROTEC.Pas_Phi1 + 1)
                l_symm = 1
        End Select

        Tot_Ampl = 0
        ' The same i, j, k that set the angles also index fgtdg, so index 1 means 0°.
        For i = 1 To count_Symm_test
            active_PGB(i, count_Symm_test, I_Step_G, N_Step_G)

            a = (i - 1) * lo_ODF_Sections_Box_JALROTEC.Pas_Phi1 * rad

            For j = 1 To lo_ODF_Sections_Box_JALROTEC.Nb_Phi0
                b = (j - 1) * lo_ODF_Sections_Box_JALROTEC.Pas_Phi0 * rad

                For k = 1 To lo_ODF_Sections_Box_JALROTEC.Nb_Phi2
                    c = (k - 1) * lo_ODF_Sections_Box_JALROTEC.Pas_Phi2 * rad
                    Mat_A = EULER(a, b, c)
                    ' ReDim here discards the previous point's distances and variants.
                    ReDim Tab_Distances(lo_Components_Box_Near_JALROTEC.Count - 1, l_symm - 1)
                    ReDim temp_Mat(l_symm - 1, 2)

                    Dim i_components As Integer = -1
                    For Each component_box In lo_Components_Box_Near_JALROTEC
                        i_components += 1

                        ' Variants are written in degrees and converted with rad just below; the
                        ' Orthorhombic case stacks the X-type, Y-type and Z-type variants after
                        ' the original.
                        Select Case CB_SampleSym.SelectedItem
                            Case "NONE", "none", "None", "TRIC", "Tric", "ANORT", "Triclinic"
                                temp_Mat(0, 0) = component_box.Euler(0)
                                temp_Mat(0, 1) = component_box.Euler(1)
                                temp_Mat(0, 2) = component_box.Euler(2)
                            Case "Monoclinic / X"
                                temp_Mat(0, 0) = component_box.Euler(0)
                                temp_Mat(0, 1) = component_box.Euler(1)
                                temp_Mat(0, 2) = component_box.Euler(2)

                                temp_Mat(1, 0) = 360 - component_box.Euler(0)
                                temp_Mat(1, 1) = 180 - component_box.Euler(1)
                                temp_Mat(1, 2) = component_box.Euler(2)
                            Case "Monoclinic / Y"
                                temp_Mat(0, 0) = component_box.Euler(0)
                                temp_Mat(0, 1) = component_box.Euler(1)
                                temp_Mat(0, 2) = component_box.Euler(2)

                                temp_Mat(1, 0) = 180 - component_box.Euler(0)
                                temp_Mat(1, 1) = 180 - component_box.Euler(1)
                                temp_Mat(1, 2) = component_box.Euler(2)
                            Case "Monoclinic / Z"
                                temp_Mat(0, 0) = component_box.Euler(0)
                                temp_Mat(0, 1) = component_box.Euler(1)
                                temp_Mat(0, 2) = component_box.Euler(2)

                                ' Mod binds tighter than +, so only Euler(0) is reduced before 180
                                ' is added; Euler(0) = 200 gives 380, which is passed to EULER as
                                ' it stands.
                                temp_Mat(1, 0) = 180 + component_box.Euler(0) Mod 360
                                temp_Mat(1, 1) = component_box.Euler(1)
                                temp_Mat(1, 2) = component_box.Euler(2)
                            Case "Orthorhombic", "ORTH", "Orth"
                                temp_Mat(0, 0) = component_box.Euler(0)
                                temp_Mat(0, 1) = component_box.Euler(1)
                                temp_Mat(0, 2) = component_box.Euler(2)

                                temp_Mat(1, 0) = 360 - component_box.Euler(0)
                                temp_Mat(1, 1) = 180 - component_box.Euler(1)
                                temp_Mat(1, 2) = component_box.Euler(2)

                                temp_Mat(2, 0) = 180 - component_box.Euler(0)
                                temp_Mat(2, 1) = 180 - component_box.Euler(1)
                                temp_Mat(2, 2) = component_box.Euler(2)

                                temp_Mat(3, 0) = 180 + component_box.Euler(0) Mod 360
                                temp_Mat(3, 1) = component_box.Euler(1)
                                temp_Mat(3, 2) = component_box.Euler(2)
                            Case Else
                                temp_Mat(0, 0) = component_box.Euler(0)
                                temp_Mat(0, 1) = component_box.Euler(1)
                                temp_Mat(0, 2) = component_box.Euler(2)
                        End Select

                        ' Each variant is compared with the grid point through every crystal
                        ' symmetry in Mat_Symm.
                        For i_sym = 0 To l_symm - 1
                            Mat_B = EULER(temp_Mat(i_sym, 0) * rad, temp_Mat(i_sym, 1) * rad, temp_Mat(i_sym, 2) * rad)


                            Tab_Distances(i_components, i_sym) = Ang_Deso_Jalrotec(Mat_A, Mat_B, Mat_Symm)

                        Next
                    Next

                    ' The start value lies far above any angle Acos can return, which is at most
                    ' 180°. The strict > keeps the first component on ties, so equal distances go
                    ' to the lower index. count_Symm is reused as the component index, since
                    ' Ang_Deso_Jalrotec takes the symmetry count from Mat_Symm.
                    Min_Dist = 500000
                    For count_Symm = 0 To lo_Components_Box_Near_JALROTEC.Count - 1
                        For i_sym = 0 To l_symm - 1
                            If Min_Dist > Tab_Distances(count_Symm, i_sym) Then
                                Min_Dist = Tab_Distances(count_Symm, i_sym)
                                IndMinMat = count_Symm
                            End If
                        Next
                    Next
                    ' The margin is Pas_Phi1/PI, about 0.955 for a 3° step, added to the nearest
                    ' component's Spread. A point farther than that from every component adds only
                    ' to Tot_Ampl, so the percentages can sum below 100.
                    If Min_Dist <= lo_Components_Box_Near_JALROTEC.Item(IndMinMat).Spread + lo_ODF_Sections_Box_JALROTEC.Pas_Phi1 / PI Then
                        lo_Components_Box_Near_JALROTEC.Item(IndMinMat).Volume += lo_ODF_Sections_Box_JALROTEC.fgtdg(i, j, k)
                    End If

                    ' Tot_Ampl takes every scanned point, assigned or not, and serves as the
                    ' denominator below.
                    Tot_Ampl += lo_ODF_Sections_Box_JALROTEC.fgtdg(i, j, k)

                Next k
            Next j
        Next i

        For Each item As Texture_Component In lo_Components_Box_Near_JALROTEC
            ' Volumes become percentages of all scanned intensity; for example a Volume of 12
            ' against a Tot_Ampl of 240 gives 5.
            item.Volume = (item.Volume / Tot_Ampl) * 100
        Next

        fin_PGB()
    End Sub


    ''' <summary>
    '''********************************************************************************************
    ''' Pour avoir un angle de désorientation il faut que le rapport (G1) * (G2trans) soit le 
    ''' plus petit possible entre la Symm puis l'angle (Phi) selon la formule Phi = arcos((Tr-1)/2)
    ''' sachant que Phi représente l'angle de désorientation, on veut donc Mat_Re = (G1)*(G2trans) le plus petit
    ''' possible pour avoir l'angle de Désorientation.
    ''' Formule:  D_Angle = arcos((S_Max -1)/2) ou  S_Max = (MatA11*MatB11+MatA12*MatB12+MatA13*MatB13+MatA21*MatB21+MatA22*MatB22+MatA23*MatB23+MatA31*MatB31+MatA32*MatB32+MatA33*MatB33)
    ''' </summary>
    ''' <param name="Mat_A">la matrice des angles d'Euler du point A de l'ODF </param>
    ''' <param name="Mat_B">la matrice des angles d'Euler à comparer avec la matrice A (angles d'Euler des composantes Box)</param>
    ''' <param name="Mat_Symm">matrice contenant les symétries</param>
    ''' <returns>un angle de désorientation</returns>
    ''' 
    Private Function Ang_Deso_Jalrotec(ByRef Mat_A(,) As Single,
                                         ByRef Mat_B(,) As Single,
                                         ByRef Mat_Symm(,,) As Single) As Single

        Dim count_Symm As Integer
        ' The third dimension of Mat_Symm holds one matrix per crystal symmetry.
        count_Symm = Mat_Symm.GetLength(2)


        Dim D_Angle As Single
        Dim MatPasB(2, 2) As Single
        Dim S_Max As Single
        Dim i_symm As Integer

        ' For rotation matrices the sum computed below lies between -1 and 3, so any real result
        ' replaces this start value.
        S_Max = -1000

        For i_symm = 0 To count_Symm - 1

            ' MatPasB is the symmetry matrix times Mat_B, so the symmetry is applied on the left
            ' of B.
            For i As Integer = 0 To 2
                MatPasB(i, 0) = Mat_Symm(i, 0, i_symm) * Mat_B(0, 0) + Mat_Symm(i, 1, i_symm) * Mat_B(1, 0) + Mat_Symm(i, 2, i_symm) * Mat_B(2, 0)
                MatPasB(i, 1) = Mat_Symm(i, 0, i_symm) * Mat_B(0, 1) + Mat_Symm(i, 1, i_symm) * Mat_B(1, 1) + Mat_Symm(i, 2, i_symm) * Mat_B(2, 1)
                MatPasB(i, 2) = Mat_Symm(i, 0, i_symm) * Mat_B(0, 2) + Mat_Symm(i, 1, i_symm) * Mat_B(1, 2) + Mat_Symm(i, 2, i_symm) * Mat_B(2, 2)
            Next

            Dim Mat_Result As Single
            ' The element-wise product sum equals the trace of Mat_A times the transpose of
            ' MatPasB, which for two rotations is 1 + 2cos of the angle between them. The largest
            ' sum therefore marks the symmetry that gives the smallest angle.
            Mat_Result = Mat_A(0, 0) * MatPasB(0, 0) + Mat_A(0, 1) * MatPasB(0, 1) + Mat_A(0, 2) * MatPasB(0, 2) +
            Mat_A(1, 0) * MatPasB(1, 0) + Mat_A(1, 1) * MatPasB(1, 1) + Mat_A(1, 2) * MatPasB(1, 2) +
            Mat_A(2, 0) * MatPasB(2, 0) + Mat_A(2, 1) * MatPasB(2, 1) + Mat_A(2, 2) * MatPasB(2, 2)

            If Mat_Result > S_Max Then S_Max = Mat_Result

        Next
        ' This turns the trace into the cosine of the angle; identical A and B give 3, then 1 and
        ' 0°, while a 90° turn about one axis gives 1, then 0 and 90°.
        S_Max = CSng((S_Max - 1) / 2)
        ' Rounding can push the value past ±1, and any magnitude above 1 is replaced by 1 so Acos
        ' receives a valid argument.
        If Abs(S_Max) > 1 Then S_Max = 1


        ' A value of exactly 1 gives 0 directly, without calling Acos.
        If S_Max = 1 Then
            D_Angle = 0
        Else
            ' Dividing by rad turns the Acos result from radians into the degrees that the caller
            ' compares with Spread.
            D_Angle = CSng(Acos(S_Max) / rad)
        End If
        Ang_Deso_Jalrotec = D_Angle 'en degre

    End Function


    ''' <summary>
    '''  Cette méthode génére un rapport en format csv pour que l'operateur puisse contrôler ses résultats avec 
    ''' le logiciel MTEX si l'opérateur le veut bien 
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub Make_Report_CSV()


        Dim Num_Indice, x As Integer
        Dim Num_FFig_Exp As Integer = 0


        ' The number of EXP figures sets the number of pole-figure rows written below.
        For Each pole_figure In Lo_xipf_JALROTEC.Les_figure_pole
            If pole_figure.PF_Type = "EXP" Then Num_FFig_Exp = Num_FFig_Exp + 1
        Next

        'Procedure de mini-test pour savoir si le fichier n'est pas déja ouvert
        Dim sw As StreamWriter
        Try
            ' A StreamWriter opened on a path creates or overwrites that file, and it throws if
            ' another process holds the file.
            sw = New StreamWriter(FichPath_____CSV)
        Catch ex As Exception
            Dim MSg As New MessageBox("An error occured during opening 'Components_Values.csv' it is maybe used by an other process. " +
                                      "qAn alternativ name will be used : 'Components_Values.csv'.", False, False, "info")
            Dim dlg_result As System.Windows.Forms.DialogResult = MSg.ShowDialog()
            ' Yes switches to the alternate path, and any other answer abandons the report.
            If dlg_result = System.Windows.Forms.DialogResult.Yes Then
                sw = New StreamWriter(FichPath_CSV_BIS)
            Else
                Exit Sub
            End If
        End Try


        With sw
            ' Fields are separated by ';' so the file opens as columns in spreadsheet tools.
            .WriteLine("Resultats Analyse de Texture echantillon ;" & PREFIXE)
            .WriteLine("Nb Figure de pole experimentales ;" & Num_FFig_Exp.ToString)


            .WriteLine("(hkl) ; Max exp ; Min exp ; Max cor ; Min cor; Max rec ; Min rec ; Rp0 ; Rp1")
            ' There is one row string per EXP figure, filled in the order the figures appear in
            ' Les_figure_pole.
            Dim figure_pole_string(Num_FFig_Exp - 1) As String
            Num_Indice = -1

            For Each pole_figure In Lo_xipf_JALROTEC.Les_figure_pole
                With pole_figure
                    If .PF_Type = "EXP" Then
                        Num_Indice = Num_Indice + 1
                        ' The label concatenates hkl(0), hkl(1) and hkl(3) with no separator,
                        ' followed by the experimental maximum and minimum.
                        figure_pole_string(Num_Indice) = "' (" + .hkl(0).ToString + .hkl(1).ToString + .hkl(3).ToString + ");" + .Intens_Max.ToString + " ; " + .Intens_Min.ToString
                    End If

                End With
            Next

            ' The n-th COR figure is appended to the n-th EXP row, so the figures must come in
            ' matching order and there must be no more COR figures than EXP ones; the values are
            ' divided by Norme.
            Num_Indice = -1
            For Each pole_figure In Lo_xipf_JALROTEC.Les_figure_pole
                With pole_figure
                    If .PF_Type = "COR" Then
                        Num_Indice = Num_Indice + 1

                        figure_pole_string(Num_Indice) += ";" + (.Intens_Max / .Norme).ToString + " ; " + (.Intens_Min / .Norme).ToString

                    End If
                End With
            Next


            Num_Indice = -1
            For Each pole_figure In Lo_xipf_JALROTEC.Les_figure_pole
                With pole_figure
                    If .PF_Type = "REC" Then
                        Num_Indice = Num_Indice + 1

                        ' REC figures are paired with rows by order in the same way; the two
                        ' collimator sizes fill the Rp0 and Rp1 columns of the header.
                        figure_pole_string(Num_Indice) += ";" + .Intens_Max.ToString + " ; " + .Intens_Min.ToString + " ; " + .Collimateur_Hauteur.ToString + " ; " + .Collimateur_Largeur.ToString

                    End If
                End With
            Next

            For x = 0 To figure_pole_string.Count - 1
                .WriteLine(figure_pole_string(x))
            Next


            .WriteLine("ODF ; Lmax ; f(g)max ; f(g)min ; Texture Index")
            ' The ODF line reads lo_ODF_Sections_JALROTEC and its first section, not the box
            ' sections built by the calculation above, so that list must hold at least one
            ' section.
            .WriteLine(" ; " & Lo_xipf_JALROTEC.l_ODF.lmaxpp & " ; " & lo_ODF_Sections_JALROTEC.Les_Sections(0).Fdg_Max & " ; " & lo_ODF_Sections_JALROTEC.Les_Sections(0).Fdg_Min & " ; " & lo_ODF_Sections_JALROTEC.l_ODF.Texture_Index)


            .WriteLine("Fraction volumique de: " & lo_Components_JALROTEC.Count.ToString & " composantes.")
            Dim num_com As Integer = 0
            Dim s1, s2, s3, s4, s5 As String
            s1 = "Nom ; "
            s2 = "Vol. Frac. (Spec.) ;"
            s3 = "Vol. Frac. (Boxes) ;"
            s4 = "Vol. Frac. (C-Coeff) ;"
            s5 = "F(g) ;"

            ' Names, C-Coeff volumes and F(g) come from lo_Components_JALROTEC. The other rows
            ' line up by column only if the other lists keep the same order and count.
            For Each composante In lo_Components_JALROTEC

                s1 = s1 + composante.Nom + ";"
                s4 = s4 & composante.Volume & ";"
                s5 = s5 & composante.Fdeg & ";"

            Next

            ' This list was cloned from lo_Components_JALROTEC in order, so its columns match the
            ' names row.
            For Each composante In lo_Components_Box_Near_JALROTEC

                ' The row labelled Spec. gets the nearest-component percentages from
                ' Calcul_composantes_num_JALROTEC_3, so this line gives current values only after
                ' that method has run.
                s2 = s2 & composante.Volume & ";"

            Next

            For Each composante In lo_Components_Box_JALROTEC

                ' The Boxes row comes from lo_Components_Box_JALROTEC, whose count and order must
                ' match the names row for its columns to line up.
                s3 = s3 & composante.Volume & ";"

            Next
            .WriteLine(s1)
            .WriteLine(s2)
            .WriteLine(s3)
            .WriteLine(s4)
            .WriteLine(s5)


            ' Close flushes the buffered lines and releases the file for other programs.
            .Close()
        End With

        ' This closes the progress display that the calculation methods open.
        fin_PGB()

    End Sub

#End Region


End Class
