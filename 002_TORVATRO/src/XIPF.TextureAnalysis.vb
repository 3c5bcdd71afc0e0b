' Builds a Texturex_Fortran calculation object from the class-wide l_ODF settings, the sample
' symmetry and the Les_figure_pole list, runs its Calcul_Texture, then writes the results back.
' Pole figures are sorted by PF_Type. "REC" figures name the hkl sets to reconstruct. "COR"
' figures supply experimental data, either on a regular ring/cell grid or as scattered points,
' which are padded over unmeasured declinations. After the calculation, old REC and ERR figures
' are removed, new REC figures are appended, and coefficients, spectra and statistics are copied
' into l_ODF. Counts are always set before the arrays they size, and the first list entry must
' exist.
Option Strict Off
Option Explicit On

Imports System.Math

Partial Public Class XIPF

    ''' <summary>
    ''' Reads and changes the shared l_ODF, Lo_Sample and Les_figure_pole. Les_figure_pole must hold
    ''' at least one entry, because its first element supplies the angular steps and the grid type.
    ''' </summary>
    Public Sub Analyse_Texture_VB(Nom_Repertoire_Exe As String, Nom_Repertoire_Data As String)

        Dim la_Texture As New Texturex_Fortran
        With la_Texture

            .From_CLM = 3  ' Converte coef CLM Réel -> CLMN 
            '               ' Il reste a transformer les CLMN en ODF Fortran


            If (l_ODF.Boxing = True) Then ' L'ODF est bloquée ( cases rectangulaires )
                ' The Boolean flag becomes the integer 1 or 0 expected by the texture object. The
                ' box size is passed in both branches.
                .Boxing = 1
                .Boxing_Step = l_ODF.Box_Size
            Else

                .Boxing = 0
                .Boxing_Step = l_ODF.Box_Size
            End If

            ' Multiplying by rad gives the _rad values used with the angles below; dividing by rad
            ' later turns them back into degrees.
            .Angular_Step = 5.0 ' le pas angulaire de 5°
            .Angular_Step_rad = .Angular_Step * rad

            .Gauss_Phi0 = l_ODF.Gauss_Phi_0
            .Isotropic_part = l_ODF.Isotropic_Part
            ' Lmaxp_Ini takes Lmaxp, while Lmaxp and Lmaxp_Sup take lmaxpp. Lmaxp_Sup later bounds
            ' the spectrum copied back to l_ODF.
            .Lmaxp_Ini = l_ODF.Lmaxp
            .Lmaxp = l_ODF.lmaxpp
            .Lmaxp_Sup = l_ODF.lmaxpp
            .lmaxi = l_ODF.lmaxi
            ' The match is case-sensitive, so only the spellings listed are recognised. Any other
            ' text, for example "orthorhombic" in lower case, falls to the triclinic code "TRIC".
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

            .Code_FDP_ODF = 1      ' 1 : utilise les FDP 


            '___________________________
            '
            ' 	FDP 
            '
            '___________________________

            ' ------- Les figures de pole Réplique de l ODF ( une FDP par FDP experimentale 
            .NbFigure = 0
            ' The number of REC figures sets how many figures are reconstructed; NbFigure and
            ' Nb_Figure_Lue both keep this count.
            For Each Une_figure_pole In Les_figure_pole
                If Une_figure_pole.PF_Type = "REC" Then
                    .NbFigure += 1
                End If
            Next


            .Nb_Figure_Lue = .NbFigure

            Dim k1 As Integer = 0
            Dim la_FDP As Pole_Figure
            Dim nnn As Long
            ' Slots 1, 2, 3… follow list order among REC figures. The third Miller index is read
            ' from hkl(3) here and everywhere else in this method. IHKL is used later to match
            ' norms and label output figures; hkl_Lu is compared with hkl_Exp to find
            ' supplementary figures.
            For Each la_FDP In Les_figure_pole
                If la_FDP.PF_Type = "REC" Then
                    k1 = k1 + 1
                    .IHKL(1, k1) = la_FDP.hkl(0)
                    .IHKL(2, k1) = la_FDP.hkl(1)
                    .IHKL(3, k1) = la_FDP.hkl(3)

                    .hkl_Lu(1, k1) = la_FDP.hkl(0)
                    .hkl_Lu(2, k1) = la_FDP.hkl(1)
                    .hkl_Lu(3, k1) = la_FDP.hkl(3)
                    .Khi_max_Lu(k1) = la_FDP.Max_Khi
                    ' In the regular-grid branch this weight is overwritten, slot by slot, by the
                    ' weights of the COR figures.
                    .FDP_Weigth(k1) = la_FDP.hkl_poids(0)

                End If
            Next


            ' Both steps come from the first figure whatever its type. The regular-grid branch
            ' reassigns the same values and adds their radian forms.
            .Pas_Azimuth_deg = Les_figure_pole(0).PasPhi    ' le pas angulaire en Azimuth

            .Pas_Decli_deg = Les_figure_pole(0).PasKhi    ' le pas angulaire en Declinaison

            .la_Phase = Lo_Sample.la_Phase
            .i_phase = 1   ' numero de la texture, entre 1 et Nbmax.


            ' Acces aux FDP experimentales utilisées __________________________________________________
            ' Provenant soit de 1° lecture de fichiers de FDP experimentales
            ' ou alors de FDP corrigées de l'ODF ( ODF projetée sur les FDP experimentales )

            ' -------------------------------- Cas des FDP experimentales ( vrai ou rest )-------------------------------- ' 

            .Nb_Figure_Exp = 0
            ' COR figures are the ones that carry the experimental data fed to the calculation.
            For Each Une_figure_pole In Les_figure_pole
                If Une_figure_pole.PF_Type = "COR" Then
                    .Nb_Figure_Exp += 1
                End If
            Next


            ' ----Lecture de toutes les FDP expérimentales
            If (Les_figure_pole(0).Regular_Grid = True) Then


                ' --Grille standard
                .Grille_Standard = 1

                ' The grid type is decided by the first figure alone. Fdp_Exp_GR is sized from its
                ' ring and cell counts, so no COR figure may have more rings or cells than it.
                .Pas_Azimuth_deg = Les_figure_pole(0).PasPhi

                .Pas_Azimuth_rad = .Pas_Azimuth_deg * rad

                .Pas_Decli_deg = Les_figure_pole(0).PasKhi

                .Pas_Decli_rad = .Pas_Decli_deg * rad

                .Nb_Couronne_Exp = Les_figure_pole(0).Nbe_Cour
                .Nb_Case_Exp = Les_figure_pole(0).Nbe_Cases
                ' Indexed as (cell, ring, figure) from 1. ReDim gives upper bounds, so index 0 of
                ' each dimension stays unused.
                ReDim .Fdp_Exp_GR(.Nb_Case_Exp, .Nb_Couronne_Exp, .Nb_Figure_Exp)
                k1 = 0
                For Each la_FDP In Les_figure_pole
                    If la_FDP.PF_Type = "COR" Then
                        k1 = k1 + 1
                        .FDP_Weigth(k1) = la_FDP.hkl_poids(0)
                        ' hkl_multi_Nb is set to 1 right before the test, so the indices are
                        ' always copied here.
                        .hkl_multi_Nb(k1) = 1

                        If (.hkl_multi_Nb(k1) <= 1) Then
                            .hkl_Exp(1, k1) = la_FDP.hkl(0)
                            .hkl_Exp(2, k1) = la_FDP.hkl(1)
                            .hkl_Exp(3, k1) = la_FDP.hkl(3)
                        End If

                        For i2 = 1 To la_FDP.Nbe_Cour

                            For i1 = 1 To la_FDP.Nbe_Cases
                                ' The source is stored as (ring, cell) and the target as (cell,
                                ' ring), so the two indices swap.
                                .Fdp_Exp_GR(i1, i2, k1) = la_FDP.intensite_reg(i2, i1)
                            Next
                        Next
                    End If
                Next
            Else
                ' non standard
                .Grille_Standard = -1
                ' Starting at -100 lets the first Max call take any real point count, so nbdata
                ' ends as the largest nbpo_crm among the COR figures.
                Dim nbdata As Long = -100
                k1 = 0
                For Each la_FDP In Les_figure_pole
                    If la_FDP.PF_Type = "COR" Then
                        k1 = k1 + 1
                        nbdata = Max(la_FDP.nbpo_crm, nbdata)
                        .FDP_Weigth(k1) = la_FDP.hkl_poids(0)
                    End If
                Next

                ' This equals the COR count found earlier, since both loops test the same PF_Type.
                .Nb_Figure_Exp = k1

                ' Arrays are sized (largest point count, figure count) and points are stored from
                ' 1. For example, figures with 500 and 720 points give a first dimension of 0 to
                ' 720.
                ReDim .Azimuth_Exp(CInt(nbdata), .Nb_Figure_Exp)
                ReDim .Decli_Exp(CInt(nbdata), .Nb_Figure_Exp)
                ReDim .Fdp_Exp(CInt(nbdata), .Nb_Figure_Exp)
                ReDim .Pas_Azimuth_Exp(CInt(nbdata), .Nb_Figure_Exp)
                ReDim .Pas_Decli_Exp(CInt(nbdata), .Nb_Figure_Exp)

                k1 = 0
                For Each la_FDP In Les_figure_pole

                    If la_FDP.PF_Type = "COR" Then
                        ' Only COR figures with at least one Trace flag set are copied. A COR
                        ' figure with none shows a dialog and leaves the method before
                        ' Calcul_Texture, whatever button is pressed.
                        If (la_FDP.Trace_Intens Or la_FDP.Trace_d2T Or la_FDP.Trace_FWHM Or la_FDP.Trace_FormFact Or la_FDP.Trace_Dyss Or la_FDP.Trace_WRP Or la_FDP.Trace_BKG) Then
                            k1 = k1 + 1
                            .Nb_data_Exp(k1) = la_FDP.nbpo_crm
                            .hkl_Lu(1, k1) = la_FDP.hkl(0)
                            .hkl_Lu(2, k1) = la_FDP.hkl(1)
                            .hkl_Lu(3, k1) = la_FDP.hkl(3)
                            .hkl_Exp(1, k1) = la_FDP.hkl(0)
                            .hkl_Exp(2, k1) = la_FDP.hkl(1)
                            .hkl_Exp(3, k1) = la_FDP.hkl(3)
                            .Khi_max_Lu(k1) = la_FDP.Max_Khi
                            ' Points move from 0-based to 1-based slots, and angles are stored in
                            ' radians.
                            For i1 = 0 To la_FDP.nbpo_crm - 1
                                .Azimuth_Exp(i1 + 1, k1) = la_FDP.phi_crm(i1) * rad
                                .Decli_Exp(i1 + 1, k1) = la_FDP.khi_crm(i1) * rad

                                ' When several Trace flags are set, the checks run in this fixed
                                ' order and the last set flag wins. With Trace_Intens and
                                ' Trace_FWHM both set, Fdp_Exp holds FWHM values.
                                If (la_FDP.Trace_Intens) = True Then
                                    .Fdp_Exp(i1 + 1, k1) = la_FDP.Int_crm(i1)

                                End If
                                If (la_FDP.Trace_d2T) = True Then
                                    .Fdp_Exp(i1 + 1, k1) = la_FDP.d2T_crm(i1)
                                End If
                                If (la_FDP.Trace_FWHM) = True Then
                                    .Fdp_Exp(i1 + 1, k1) = la_FDP.FWHM_crm(i1)
                                End If
                                If (la_FDP.Trace_FormFact) = True Then
                                    .Fdp_Exp(i1 + 1, k1) = la_FDP.FormFact_crm(i1)
                                End If
                                If (la_FDP.Trace_Dyss) = True Then
                                    .Fdp_Exp(i1 + 1, k1) = la_FDP.Dyss_crm(i1)
                                End If
                                If (la_FDP.Trace_WRP) = True Then
                                    .Fdp_Exp(i1 + 1, k1) = la_FDP.WRP_crm(i1)
                                End If
                                If (la_FDP.Trace_BKG) = True Then
                                    .Fdp_Exp(i1 + 1, k1) = la_FDP.BkG_crm(i1)
                                End If

                                .Pas_Azimuth_Exp(i1 + 1, k1) = la_FDP.dphi_crm(i1) * rad
                                .Pas_Decli_Exp(i1 + 1, k1) = la_FDP.dkhi_crm(i1) * rad


                            Next

                        Else
                            Dim skin As DialogResult
                            Dim default_size As Boolean = False
                            Dim ShowWarningLine As Boolean = False
                            Dim mstr As String = " No data to plot/calculate. Please contact the TORVATRO team. "

                            Dim MsgBox_TDMS_Traction As New MessageBox(mstr, default_size, ShowWarningLine, "echec")
                            skin = MsgBox_TDMS_Traction.ShowDialog()

                            If skin = DialogResult.Yes Then
                                Exit Sub
                            ElseIf skin = DialogResult.No Then
                                Exit Sub
                            Else

                                Exit Sub
                            End If

                        End If
                    End If
                Next

                ' determination des extrema de la grille
                ReDim .Decli_Mini(.Nb_Figure_Exp)
                ReDim .Decli_Maxi(.Nb_Figure_Exp)
                ReDim .Azimuth_Mini(.Nb_Figure_Exp)
                ReDim .Azimuth_Maxi(.Nb_Figure_Exp)
                For i1 = 1 To .Nb_Figure_Exp
                    ' Seeding with ±1000 lets the first point, in radians, replace each extreme.
                    ' The results are turned back into degrees below.
                    .Decli_Mini(i1) = 1000
                    .Decli_Maxi(i1) = -1000
                    .Azimuth_Mini(i1) = 1000
                    .Azimuth_Maxi(i1) = -1000
                    For i2 = 1 To .Nb_data_Exp(i1)
                        .Decli_Mini(i1) = Min(.Decli_Exp(i2, i1), .Decli_Mini(i1))
                        .Decli_Maxi(i1) = Max(.Decli_Exp(i2, i1), .Decli_Maxi(i1))
                        .Azimuth_Mini(i1) = Min(.Azimuth_Exp(i2, i1), .Azimuth_Mini(i1))
                        .Azimuth_Maxi(i1) = Max(.Azimuth_Exp(i2, i1), .Azimuth_Maxi(i1))
                    Next
                    .Decli_Mini(i1) = .Decli_Mini(i1) / rad
                    .Decli_Maxi(i1) = .Decli_Maxi(i1) / rad
                    .Azimuth_Mini(i1) = .Azimuth_Mini(i1) / rad
                    .Azimuth_Maxi(i1) = .Azimuth_Maxi(i1) / rad
                Next

                Dim nbdatapts As Long = nbdata
                Dim pas_min As Double = 1000.0
                nnn = nbdatapts
                For i1 = 1 To .Nb_Figure_Exp
                    ' pas is the square root of the area per point, in degrees. For declination
                    ' 10–70 (60°) and azimuth 0–355 (355°) over 852 points, 21300/852 = 25, so pas
                    ' = 5°. The smallest pas over all figures is kept.
                    Dim pas As Double = Sqrt(((.Decli_Maxi(i1) - .Decli_Mini(i1)) * (.Azimuth_Maxi(i1) - .Azimuth_Mini(i1)) / .Nb_data_Exp(i1)))
                    If pas < pas_min Then pas_min = pas
                Next


                ' 129600/pas_min² equals (360/pas_min)², truncated by Int; pas_min = 5 gives 5184.
                ' The axisymmetric code multiplies this by 6, giving 31104.
                nnn = Int((129600.0 / pas_min / pas_min))
                If .TSymE = "AXIZ" Or .TSymE = "axiz" Or .TSymE = "AxiZ" Or .TSymE = "Axiz" Then
                    nnn = 6 * nnn
                End If

                ' This only shows a message; execution goes on, and the arrays are sized from nnn
                ' as it is.
                If nnn < 1 Then
                    MsgBox(" *** No data can be added in the non-measured region in the pole figure. ***")
                End If

                ' The second dimension is Nb_Figure_Lue, but the loop below runs over
                ' Nb_Figure_Exp. The copied and added points for each figure must fit within nnn.
                ReDim .Fdp_Rec(nnn, .Nb_Figure_Lue)
                ReDim .Azimuth_Rec(nnn, .Nb_Figure_Lue)
                ReDim .Decli_Rec(nnn, .Nb_Figure_Lue)
                ReDim .Pas_Azimuth_Rec(nnn, .Nb_Figure_Lue)
                ReDim .Pas_Decli_Rec(nnn, .Nb_Figure_Lue)
                For i1 = 1 To .Nb_Figure_Exp
                    Dim nb_data_phi As Long = .Nb_data_Exp(i1)
                    ' nnn is reused as the point index from here on and no longer holds the array
                    ' size.
                    For nnn = 1 To nb_data_phi

                        .Azimuth_Rec(nnn, i1) = .Azimuth_Exp(nnn, i1)   ' On commence par recopier la grille experimentale dans la grille standard
                        .Decli_Rec(nnn, i1) = .Decli_Exp(nnn, i1)
                        .Pas_Azimuth_Rec(nnn, i1) = .Pas_Azimuth_Exp(nnn, i1)
                        .Pas_Decli_Rec(nnn, i1) = .Pas_Decli_Exp(nnn, i1)
                    Next

                    ' ajout des données en dehors de la grille expérimentale

                    Dim pas As Double = Sqrt(((.Decli_Maxi(i1) - .Decli_Mini(i1)) * (.Azimuth_Maxi(i1) - .Azimuth_Mini(i1)) / .Nb_data_Exp(i1)))

                    ' Low-declination padding fills 0 up to Decli_Mini with cells, using the steps
                    ' of the figure's first point, when the measured region starts more than pas
                    ' degrees from the centre.
                    If .Decli_Mini(i1) > pas Then
                        nnn = .Nb_data_Exp(i1)  ' nnn = Exp. data size, then grid extended
                        ' Decli_Mini is in degrees and the step is in radians; the trailing *rad
                        ' cancels the units and gives a ring count. Decli_Mini 15° with a 5° step
                        ' gives 3 rings. A 5° azimuth step gives 72 cells each, so 216 points,
                        ' centred at 2.5°, 7.5° and 12.5° in radians.
                        Dim max_decli As Long = .Decli_Mini(i1) / .Pas_Decli_Exp(1, i1) * rad
                        For i2 = 1 To max_decli
                            Dim max_phi As Double = 360.0 / .Pas_Azimuth_Exp(1, i1) * rad
                            For i3 = 1 To max_phi
                                nnn = nnn + 1
                                .Decli_Rec(nnn, i1) = (i2 - 1 + 0.5) * .Pas_Decli_Exp(1, i1)
                                .Azimuth_Rec(nnn, i1) = ((i3 - 1.0) + 0.5) * .Pas_Azimuth_Exp(1, i1)
                                .Pas_Azimuth_Rec(nnn, i1) = .Pas_Azimuth_Exp(1, i1)
                                .Pas_Decli_Rec(nnn, i1) = .Pas_Decli_Exp(1, i1)
                            Next
                        Next
                    End If

                    ' The running count is stored so that the high-declination padding appends
                    ' after it.
                    .Nb_data_Rec(i1) = nnn
                    ' High padding adds rings above Decli_Maxi, spaced by pas, with 360/pas cells
                    ' each. With Decli_Maxi = 70 and pas = 5, this gives 4 rings at 75, 80, 85 and
                    ' 90° with 72 cells each, 288 points. The stored step values still come from
                    ' the first experimental point.
                    If .Decli_Maxi(i1) < 90.0 - pas Then
                        nnn = .Nb_data_Rec(i1)
                        Dim max_decli As Long = (90.0 - .Decli_Maxi(i1)) / pas
                        For i2 = 1 To max_decli
                            Dim max_phi As Double = 360.0 / pas
                            For i3 = 1 To max_phi
                                nnn = nnn + 1
                                .Decli_Rec(nnn, i1) = (.Decli_Maxi(i1) + i2 * pas) * rad
                                .Azimuth_Rec(nnn, i1) = ((i3 - 1.0) + 0.5) * pas * rad
                                .Pas_Azimuth_Rec(nnn, i1) = .Pas_Azimuth_Exp(1, i1)
                                .Pas_Decli_Rec(nnn, i1) = .Pas_Decli_Exp(1, i1)
                            Next
                        Next
                    End If

                    .Nb_data_Rec(i1) = nnn
                Next
            End If


            ' ---------- Les FDP expérimentales utilisées sont de 2 types
            ' (A) FDP expérimentales lues reconstruites sur grille normalisée si besoin
            ' (B) FDP corrigees de l'ODF ( donc sur la grille standard )_________ .COR dans le nom

            ' determination des FDP supplémentaires de type (B)
            nnn = 0
            ' Each REC index triple that matches no COR hkl_Exp triple is copied into hkl_Sup. In
            ' the scattered-point branch, hkl_Lu slots 1..k were overwritten with COR indices, so
            ' the comparison uses those values.
            For i1 = 1 To .Nb_Figure_Lue
                Dim i4 As Integer = 0

                '---------- determiner si la figure lue figure parmi les figures experimentales
                For i2 = 1 To .Nb_Figure_Exp
                    ' i3 stays True only if all three indices are equal. i4 becomes 1 as soon as
                    ' any experimental figure matches.
                    Dim i3 As Boolean = True
                    For i6 = 1 To 3
                        If (.hkl_Exp(i6, i2) <> .hkl_Lu(i6, i1)) Then
                            i3 = False
                        End If
                    Next
                    If (i3) Then
                        i4 = 1
                    End If
                Next
                If (i4 = 0) Then
                    nnn = nnn + 1
                    For i2 = 1 To 3
                        .hkl_Sup(i2, nnn) = .hkl_Lu(i2, i1)
                    Next
                End If
            Next
            .Nb_Figure_Sup = nnn


            ' Les recalculs de la fdp au pas initial et les corrections de fdp sont faites par la routine Calcul_Texture
            ' Appel de l'algorithme de calcul
            Call Public_Functions.debut_PGB("Texture calculation in progress", 0, 0)
            ' The fields read after this call (vfpp, X_Norme, Coef_C, FDP_Max, Error_RP0 and
            ' others) are taken from the object once it returns. The progress bar is opened before
            ' the call and closed after it.
            la_Texture.Calcul_Texture()
            Call Public_Functions.fin_PGB()


            ' The loop runs backwards, so RemoveAt never shifts entries that are still to be
            ' visited. The REC figures are rebuilt further down.
            For k2 = Les_figure_pole.Count To 1 Step -1
                If Les_figure_pole(k2 - 1).PF_Type = "REC" Then
                    Les_figure_pole.RemoveAt(k2 - 1)
                End If
            Next

            For k2 = Les_figure_pole.Count To 1 Step -1
                If Les_figure_pole(k2 - 1).PF_Type = "ERR" Then
                    Les_figure_pole.RemoveAt(k2 - 1)
                End If
            Next

            ' For EXP and COR figures, the For loop stops with k1 at the first IHKL slot whose
            ' three indices match, and that slot's X_Norme is used. All other figures get a norm
            ' of 1.
            For Each lef As Pole_Figure In Les_figure_pole
                If lef.PF_Type = "EXP" Or lef.PF_Type = "COR" Then   'figure experimentale ou corrigée
                    For k1 = 1 To .Nb_Figure_Lue
                        If (lef.hkl(0) = .IHKL(1, k1)) And (lef.hkl(1) = .IHKL(2, k1)) And (lef.hkl(3) = .IHKL(3, k1)) Then
                            Exit For
                        End If
                    Next
                    lef.Norme = .X_Norme(k1)
                    lef.Norme_2 = .X_Norme(k1)

                Else 'figure recalculée
                    lef.Norme = 1.0
                    lef.Norme_2 = 1.0
                End If
            Next

            ' One new REC figure is built for each reconstructed hkl, on the regular grid of the
            ' texture object.
            For i2 = 1 To .Nb_Figure_Lue
                Dim Une_figure_pole_ODF As New Pole_Figure


                ' ------Convertir les FDP de l'ODF en Figures de pole

                Une_figure_pole_ODF.PF_Type = "REC"
                Une_figure_pole_ODF.Experimental = False
                Une_figure_pole_ODF.Regular_Grid = True
                Une_figure_pole_ODF.Norme = 1.0
                Une_figure_pole_ODF.la_phase = Lo_Sample.la_Phase


                ' Display settings and the component list are taken from the first remaining
                ' figure, if it has components.
                If Les_figure_pole.Count >= 1 Then
                    If Les_figure_pole(0).Les_Composantes IsNot Nothing Then

                        Une_figure_pole_ODF.Composantes_Taille = Les_figure_pole(0).Composantes_Taille
                        Une_figure_pole_ODF.Plot_Composantes = Les_figure_pole(0).Plot_Composantes

                        Une_figure_pole_ODF.Affiche_Composantes_Points = Les_figure_pole(0).Affiche_Composantes_Points

                        Une_figure_pole_ODF.Les_Composantes = Les_figure_pole(0).Les_Composantes

                        Une_figure_pole_ODF.La_ODF.lmaxpp = Les_figure_pole(0).La_ODF.lmaxpp

                        Une_figure_pole_ODF.la_phase = Les_figure_pole(0).la_phase

                    End If
                End If

                Une_figure_pole_ODF.hkl(0) = .IHKL(1, i2)
                Une_figure_pole_ODF.hkl(1) = .IHKL(2, i2)
                Une_figure_pole_ODF.hkl(3) = .IHKL(3, i2)
                ' ICode_Scan is 0 when IW_Case is 0, and 1 for any other value.
                If (.IW_Case = 0) Then
                    Une_figure_pole_ODF.ICode_Scan = 0
                Else
                    Une_figure_pole_ODF.ICode_Scan = 1
                End If

                Une_figure_pole_ODF.Nbe_Cour = .Nb_Couronne
                Une_figure_pole_ODF.Nbe_Cases = .Nb_Case
                Une_figure_pole_ODF.PasKhi = .Pas_Decli_deg
                Une_figure_pole_ODF.PasPhi = .Pas_Azimuth_deg
                ReDim Une_figure_pole_ODF.khi_reg(Une_figure_pole_ODF.Nbe_Cour, Une_figure_pole_ODF.Nbe_Cases)
                ReDim Une_figure_pole_ODF.Phi_reg(Une_figure_pole_ODF.Nbe_Cour, Une_figure_pole_ODF.Nbe_Cases)
                ReDim Une_figure_pole_ODF.intensite_reg(Une_figure_pole_ODF.Nbe_Cour, Une_figure_pole_ODF.Nbe_Cases)

                For i4 = 1 To Une_figure_pole_ODF.Nbe_Cour
                    For i5 = 1 To Une_figure_pole_ODF.Nbe_Cases
                        ' vfpp is indexed (cell, ring, figure), while intensite_reg is (ring,
                        ' cell), so the indices swap.
                        Une_figure_pole_ODF.intensite_reg(i4, i5) = .vfpp(i5, i4, i2)
                    Next
                Next


                For i4 = 1 To Une_figure_pole_ODF.Nbe_Cour
                    For i5 = 1 To Une_figure_pole_ODF.Nbe_Cases
                        ' Cell centres are half a step plus (index − 1) steps. With PasKhi = 5,
                        ' ring 1 sits at 2.5° and ring 3 at 12.5°.
                        Une_figure_pole_ODF.khi_reg(i4, i5) = Une_figure_pole_ODF.PasKhi / 2.0F + (i4 - 1) * Une_figure_pole_ODF.PasKhi
                        Une_figure_pole_ODF.Phi_reg(i4, i5) = Une_figure_pole_ODF.PasPhi / 2.0F + (i5 - 1) * Une_figure_pole_ODF.PasPhi
                    Next
                Next

                Une_figure_pole_ODF.Intens_Max = .FDP_Max(i2)
                Une_figure_pole_ODF.Intens_Min = .FDP_Min(i2)
                ' The two error values for this figure are stored in the collimator fields.
                Une_figure_pole_ODF.Collimateur_Hauteur = .Error_RP0(i2)
                Une_figure_pole_ODF.Collimateur_Largeur = .Error_RP1(i2)
                Les_figure_pole.Add(Une_figure_pole_ODF)
            Next

            ' ------------ Sauvegarde des CLM( calculés ou corrigés de f.d.p.) sous forme de CLMN dans l'ODF 

            Dim numval As Long = -1
            ' The 47×46×46 cube is flattened with i3 varying fastest. Element (i3, i2, nnn) goes
            ' to (nnn−1)*2116 + (i2−1)*46 + (i3−1), giving 99,452 values at indices 0..99451.
            ' numval starts at -1, so the first one lands at 0.
            For nnn = 1 To 47   ' pointage des coefficient CLMN
                For i2 = 1 To 46   '   "
                    For i3 = 1 To 46    '   "
                        numval = numval + 1
                        l_ODF.CLMN_R(numval) = .Coef_C(i3, i2, nnn)
                        l_ODF.CLMN_I(numval) = .Coef_CI(i3, i2, nnn)
                    Next
                Next
            Next

            ' -------- Transfert des informations diverses
            ReDim l_ODF.Rp(.Nb_Figure_Exp - 1)
            ' These arrays are zero-based. Slot i3−1 receives 1-based figure i3 of the texture
            ' object.
            ReDim l_ODF.RP1(.Nb_Figure_Exp - 1)
            ReDim l_ODF.Exp_Max(.Nb_Figure_Exp - 1)
            ReDim l_ODF.Exp_Min(.Nb_Figure_Exp - 1)
            ReDim l_ODF.Rec_Max(.Nb_Figure_Exp - 1)
            ReDim l_ODF.Rec_Min(.Nb_Figure_Exp - 1)
            ReDim l_ODF.hkl(.Nb_Figure_Exp - 1)
            l_ODF.Nb_Fig_Exp = .Nb_Figure_Exp
            For i3 = 1 To .Nb_Figure_Exp
                l_ODF.Rp(i3 - 1) = .Error_RP0(i3)
                l_ODF.RP1(i3 - 1) = .Error_RP1(i3)
                l_ODF.Exp_Max(i3 - 1) = .FDP_Exp_Max(i3)
                l_ODF.Exp_Min(i3 - 1) = .FDP_Exp_Min(i3)
                l_ODF.Rec_Max(i3 - 1) = .FDP_Max(i3)
                l_ODF.Rec_Min(i3 - 1) = .FDP_Min(i3)
                ' The label is the three indices separated by spaces, such as "1 1 0".
                l_ODF.hkl(i3 - 1) = .hkl_Exp(1, i3).ToString + " " + .hkl_Exp(2, i3).ToString + " " + .hkl_Exp(3, i3).ToString
            Next

            ' Entries run from 0 to Lmaxp_Sup−2; Lmaxp_Sup = 22 gives 21 entries. Any value below
            ' 1e-7, including negatives, is replaced by -1.
            ReDim l_ODF.Spectre_Reel(.Lmaxp_Sup - 2)
            ReDim l_ODF.Spectre_Imag(.Lmaxp_Sup - 2)
            For i2 = 0 To .Lmaxp_Sup - 2

                l_ODF.Spectre_Reel(i2) = .C_bar_reel(i2) ' le spectre a un offset de 1 par report du 0 (zero) 
                l_ODF.Spectre_Imag(i2) = .C_bar_imag(i2)
                If (l_ODF.Spectre_Reel(i2) < 0.0000001) Then
                    l_ODF.Spectre_Reel(i2) = -1.0
                End If
                If (l_ODF.Spectre_Imag(i2) < 0.0000001) Then
                    l_ODF.Spectre_Imag(i2) = -1.0
                End If
            Next


            ' The texture index, the extreme values and the iteration count are copied unchanged.
            l_ODF.Texture_Index = .TIndex
            l_ODF.Fdeg_Max = .fgt_Max
            l_ODF.Fdeg_Min = .fgt_Min
            l_ODF.Nb_Iteration = .Nb_Iterations
            ' The 1-based Somme_Val_Negative is shifted into a zero-based array. With
            ' Nb_Iterations = 0, ReDim(-1) gives an empty array and the loop does not run.
            ReDim l_ODF.Sum_Neg_Values(.Nb_Iterations - 1)
            For i1 = 0 To .Nb_Iterations - 1
                l_ODF.Sum_Neg_Values(i1) = .Somme_Val_Negative(i1 + 1)
            Next i1

            ' This marks the ODF as computed from experimental pole figures.
            l_ODF.Origine = "Experimental pole figures"

        End With
    End Sub


End Class
