' Passes texture data to a Texturex_Fortran computation and copies its results back into this
' class's shared state, in three variants: pole figures, inverse pole figures and texture
' components. Each method follows the same sequence. It fills the Texturex inputs from l_ODF, the
' sample symmetry of Lo_Sample and the orientation arrays Euler_Phi1, Euler_Phi, Euler_Phi2 and
' Poids, then calls Calcul_Texture. Afterwards it reads the result arrays into the figure or
' component objects and into l_ODF. Code_FDP_ODF (1, 2 or 3) tells Texturex which quantity to
' compute, and the figure or component numbering sent before the call must match the numbering
' read back after it.
Partial Public Class XIPF


#Region "Entree_Sortie_texturex"
    ''' <summary>
    ''' Computes the pole figures of type "REC" in Les_figure_pole and fills each one with a regular
    ''' grid of intensities. It also unpacks the complex ODF coefficients returned by Texturex into
    ''' l_ODF.CLMN_R and l_ODF.CLMN_I.
    ''' </summary>
    Sub Calcul_CLMN_PF_VB(ByVal Nom_Repertoire_Exe As String, ByVal Nom_Repertoire_Data As String)
        'Entree transmise a texturex
        Dim TexturexF As New Texturex_Fortran
        Dim Nfig As Integer
        'FROM_CLM: code  calcul ODF à partir fichier CLM
        TexturexF.From_CLM = 1
        'IBOXING : code boxing ODF
        If (l_ODF.Boxing) Then
            ' Texturex takes the boxing switch as an integer flag (1 or 0). The box size is copied
            ' in both branches.
            TexturexF.Boxing = 1
            TexturexF.Boxing_Step = l_ODF.Box_Size
        Else
            TexturexF.Boxing = 0
            TexturexF.Boxing_Step = l_ODF.Box_Size
        End If
        'IPF ou PF : pas angulaire des IPF ou PF
        TexturexF.Angular_Step = 5.0
        'Valeur initiale de l'angle Phi-Phi0 gaussienne ou lorentzienne
        TexturexF.Gauss_Phi0 = l_ODF.Gauss_Phi_0
        'Part isotrope de la texture
        TexturexF.Isotropic_part = l_ODF.Isotropic_Part
        'lmaximun pour la moyenne de ODF en masse et pour les quantites locales
        TexturexF.Lmaxp = l_ODF.lmaxpp
        TexturexF.lmaxi = l_ODF.lmaxi
        'Symetrie de la texture ou échantillon : TricLinique...
        Dim TSymV As String
        ' Matching is exact and case-sensitive on the spellings listed, so "orthorhombic" in lower
        ' case falls to Case Else and is sent as "TRIC".
        Select Case Lo_Sample.Sample_Symmetry
            Case "Triclinic", "TRICLINIC", "None", "NONE", "none"
                TexturexF.TSymE = "TRIC"
            Case "Monoclinic / X", "MONOCLINIC / X"
                If True Then
                    TexturexF.TSymE = "MONX"
                End If
            Case "Monoclinic / Y", "MONOCLINIC / Y"
                TexturexF.TSymE = "MONY"
            Case "Monoclinic / Z", "MONOCLINIC / Z"
                TexturexF.TSymE = "MONZ"
            Case "Orthorhombic", "ORTHORHOMBIC"
                TexturexF.TSymE = "ORTH"
            Case "Axisymmetric / Z", "AXISYMMETRIC / Z"
                TexturexF.TSymE = "AXIZ"
            Case Else
                TexturexF.TSymE = "TRIC"
        End Select
        'Code_FDP_ODF le code pour densite via un calcul ODF : ici code pour calcul de Q PF ou Q IPF
        TexturexF.Code_FDP_ODF = 1
        'NbFigure ... Nb de Figures (PF ou IPF) demandées en plus des coef ODF pour Texturex
        TexturexF.NbFigure = 0
        ' Only "REC" figures are counted and sent. Figures of any other type are left untouched by
        ' this method.
        For Each P_F As Pole_Figure In Les_figure_pole
            If P_F.PF_Type = "REC" Then
                TexturexF.NbFigure += +1
                'PF à retourner en plus des coefs ODF
            End If
        Next

        Dim idirec As Integer
        Nfig = 0
        For Each P_F As Pole_Figure In Les_figure_pole
            If P_F.PF_Type = "REC" Then
                Nfig += +1
                ' IHKL is indexed 1-based, as (component, figure number), and each figure number
                ' is the rank of the figure among the "REC" entries.
                TexturexF.IHKL(1, Nfig) = P_F.hkl(0)
                TexturexF.IHKL(2, Nfig) = P_F.hkl(1)
                TexturexF.IHKL(3, Nfig) = P_F.hkl(3)
            End If
        Next
        'Pas azimuthal des figures hkl pour Texturex
        TexturexF.Pas_Azimuth_deg = Les_figure_pole(0).PasPhi
        'Pas declinaison des figures hkl pour Texturex
        TexturexF.Pas_Decli_deg = Les_figure_pole(0).PasKhi


        ' The number of orientations comes from Euler_Phi1. Euler_Phi, Euler_Phi2, Poids and
        ' current_Map_Value must hold at least as many elements, or the copy loop below goes out
        ' of range.
        Dim TFDP1 As Single()
        Dim npts As Integer
        TFDP1 = Euler_Phi1
        npts = TFDP1.Length

        ' ReDim with upper bound npts gives indices 0..npts, and the loop fills 1..npts in Fortran
        ' style. For example, with npts = 3, source elements 0..2 land in slots 1..3 and slot 0
        ' stays at zero.
        ReDim TexturexF.Phi1_Phase(npts)
        ReDim TexturexF.PHi_Phase(npts)
        ReDim TexturexF.Phi2_Phase(npts)
        ReDim TexturexF.POIDS(npts)
        ReDim TexturexF.FI0(npts)

        Dim ip As Integer
        For ip = 1 To npts
            TexturexF.Phi1_Phase(ip) = Euler_Phi1(ip - 1)
            TexturexF.PHi_Phase(ip) = Euler_Phi(ip - 1)
            TexturexF.Phi2_Phase(ip) = Euler_Phi2(ip - 1)
            TexturexF.POIDS(ip) = Poids(ip - 1)
            TexturexF.FI0(ip) = current_Map_Value(ip - 1)
        Next ip
        TexturexF.la_Phase = Lo_Sample.la_Phase

        Dim lmaxp As Integer
        lmaxp = TexturexF.Lmaxp
        ' Calcul_Texture consumes every input set above. The arrays read afterwards (FDPMAX,
        ' FDPMIN, vfpp, PF_Index, Coef_C, Coef_CI, TIndex) are its output.
        Call TexturexF.Calcul_Texture()

        'récupération du résultat de retour des figures PF

        Nfig = 0
        ' This loop must apply the same "REC" filter and order as the loops that filled IHKL, so
        ' that Nfig selects the result computed for this figure.
        For Each P_F As Pole_Figure In Les_figure_pole
            If P_F.PF_Type <> "REC" Then Continue For
            Nfig = Nfig + 1

            ' The grid size comes from the angular steps. A 5° declination step gives 90/5 = 18
            ' rings, and a 5° azimuth step gives 360/5 = 72 sectors.
            P_F.Nbe_Cour = 90.0F / TexturexF.Pas_Decli_deg
            P_F.Nbe_Cases = 360.0F / TexturexF.Pas_Azimuth_deg
            P_F.PasKhi = TexturexF.Pas_Decli_deg
            P_F.PasPhi = TexturexF.Pas_Azimuth_deg

            P_F.Intens_Max = TexturexF.FDPMAX(Nfig)
            P_F.Intens_Min = TexturexF.FDPMIN(Nfig)
            ' The arrays are sized 0..Nbe_Cour by 0..Nbe_Cases, and only indices from 1 are
            ' filled, matching the 1-based Texturex layout.
            ReDim P_F.khi_reg(P_F.Nbe_Cour, P_F.Nbe_Cases)
            ReDim P_F.Phi_reg(P_F.Nbe_Cour, P_F.Nbe_Cases)
            ReDim P_F.intensite_reg(P_F.Nbe_Cour, P_F.Nbe_Cases)
            Dim I As Integer
            Dim J As Integer
            For I = 1 To P_F.Nbe_Cour
                For J = 1 To P_F.Nbe_Cases
                    ' vfpp is ordered (azimuth, ring, figure), so it is transposed here into this
                    ' class's (ring, azimuth) layout.
                    P_F.intensite_reg(I, J) = TexturexF.vfpp(J, I, Nfig)
                Next J
            Next I

            Dim icourbe As Integer
            Dim iphi As Integer
            For icourbe = 1 To P_F.Nbe_Cour
                For iphi = 1 To P_F.Nbe_Cases
                    ' Grid points sit at cell centres, half a step from the edge. With 5° steps,
                    ' ring 1 is at 2.5° and ring 18 at 87.5°, and sector 72 is at 357.5°.
                    P_F.khi_reg(icourbe, iphi) = P_F.PasKhi / 2.0F + (icourbe - 1) * P_F.PasKhi
                    P_F.Phi_reg(icourbe, iphi) = P_F.PasPhi / 2.0F + (iphi - 1) * P_F.PasPhi
                Next iphi
            Next icourbe


            ' Marks the figure as computed, regular-grid data with a normalisation of 1.0,
            ' replacing any earlier state of these fields.
            P_F.PF_Type = "REC"
            P_F.Experimental = False
            P_F.Regular_Grid = True
            P_F.Norme = 1.0
            P_F.PF_Index = TexturexF.PF_Index(Nfig)
            P_F.la_phase = Lo_Sample.la_Phase
        Next

        '' retour des L... ODF de Texturex dans MTEX :
        With TexturexF
            Dim t_lndex As Integer
            Dim lcol As Integer
            Dim ML As Integer
            Dim mn1 As Integer
            t_lndex = -1
            ' Flattens Coef_C(mn1, ML, lcol) into a 0-based linear index in which mn1 varies
            ' fastest. The index equals (lcol-1)*2116 + (ML-1)*46 + (mn1-1), so lcol = 2, ML = 1,
            ' mn1 = 1 gives 2116. The 47*46*46 = 99452 entries need CLMN_R and CLMN_I to hold
            ' indices up to 99451.
            For lcol = 1 To 47
                '  Dependance tau
                For ML = 1 To 46
                    For mn1 = 1 To 46
                        t_lndex = t_lndex + 1
                        l_ODF.CLMN_R(t_lndex) = .Coef_C(mn1, ML, lcol)
                        l_ODF.CLMN_I(t_lndex) = .Coef_CI(mn1, ML, lcol)
                    Next mn1
                Next ML
            Next lcol
            l_ODF.Texture_Index = .TIndex
            ' Fixed values are written to Fdeg_Max and Fdeg_Min here rather than values taken from
            ' Texturex.
            l_ODF.Fdeg_Max = -1001.0
            l_ODF.Fdeg_Min = -1002.0
            l_ODF.la_phase = .la_Phase
        End With

    End Sub
    ''' <summary>
    ''' Inverse pole figure variant with Code_FDP_ODF = 2. It sends every entry of
    ''' Les_figure_pole_inverse, using sample directions xyz instead of hkl, sets i_phase, and skips
    ''' FI0. Only summary values go back to l_ODF; the CLMN coefficient arrays are not touched.
    ''' </summary>
    Sub Calcul_CLMN_IPF_VB(ByRef nom_repertoire_exe As String, ByRef nom_repertoire_Data As String)
        'Entree transmise a texturex
        Dim TexturexF As New Texturex_Fortran
        Dim Nfig As Integer
        'FROM_CLM: code  calcul ODF à partir fichier CLM
        TexturexF.From_CLM = 1
        'IBOXING : code boxing ODF
        If (l_ODF.Boxing) Then
            TexturexF.Boxing = 1
            TexturexF.Boxing_Step = l_ODF.Box_Size
        Else
            TexturexF.Boxing = 0
            TexturexF.Boxing_Step = l_ODF.Box_Size
        End If
        'IPF : pas angulaire des IPF
        TexturexF.Angular_Step = 5.0
        'Valeur initiale de l'angle Phi-Phi0 gaussienne ou lorentzienne
        TexturexF.Gauss_Phi0 = l_ODF.Gauss_Phi_0
        'Part isotrope de la texture
        TexturexF.Isotropic_part = l_ODF.Isotropic_Part
        'lmaxmum pour la moyenne de ODF en masse et pour les quantites locales
        TexturexF.Lmaxp = l_ODF.lmaxpp
        TexturexF.lmaxi = l_ODF.lmaxi
        'Symetrie de la texture ou échantillon : TricLinique...
        Dim TSymV As String
        Select Case Lo_Sample.Sample_Symmetry
            Case "Triclinic", "TRICLINIC", "None", "NONE", "none"
                TexturexF.TSymE = "TRIC"
            Case "Monoclinic / X", "MONOCLINIC / X"
                If True Then
                    TexturexF.TSymE = "MONX"
                End If
            Case "Monoclinic / Y", "MONOCLINIC / Y"
                TexturexF.TSymE = "MONY"
            Case "Monoclinic / Z", "MONOCLINIC / Z"
                TexturexF.TSymE = "MONZ"
            Case "Orthorhombic", "ORTHORHOMBIC"
                TexturexF.TSymE = "ORTH"
            Case "Axisymmetric / Z", "AXISYMMETRIC / Z"
                TexturexF.TSymE = "AXIZ"
            Case Else
                TexturexF.TSymE = "TRIC"
        End Select
        'Code_fdp_ODF le code pour densite via un calcul ODF : ici code pour calcul de Q IPF ou Q PF
        TexturexF.Code_FDP_ODF = 2
        'NbFigure ... Nb de Figures (PF ou IPF) demandées en plus des coef ODF pour Texturex
        TexturexF.NbFigure = 0
        ' Every inverse figure is counted, with no type filter, so the numbering below follows
        ' plain list order.
        For Each P_F As Inverse_Pole_Figure In Les_figure_pole_inverse
            TexturexF.NbFigure += +1
            'PF à retourner en plus des coefs ODF
        Next

        ' Texturex takes the inverse figure count in its own field as well, and the two are kept
        ' equal.
        TexturexF.Nbfdpinv = TexturexF.NbFigure
        Dim idirec As Integer
        Nfig = 0
        ' The angular steps are taken next from Les_figure_pole_inverse(0), so the list must hold
        ' at least one entry.
        For Each P_F As Inverse_Pole_Figure In Les_figure_pole_inverse
            Nfig += +1
            TexturexF.Xn_inv(1, Nfig) = P_F.xyz(0)
            TexturexF.Xn_inv(2, Nfig) = P_F.xyz(1)
            TexturexF.Xn_inv(3, Nfig) = P_F.xyz(2)
        Next

        'Pas azimuthal des figures hkl pour Texturex
        TexturexF.Pas_Azimuth_deg = Les_figure_pole_inverse(0).PasPhi
        'Pas declinaison des figures hkl pour Texturex
        TexturexF.Pas_Decli_deg = Les_figure_pole_inverse(0).PasKhi


        Dim TFDP1 As Single()
        Dim npts As Integer
        TFDP1 = Euler_Phi1
        npts = TFDP1.Length

        ' Unlike the pole figure variant, FI0 is not sized or filled here.
        ReDim TexturexF.Phi1_Phase(npts)
        ReDim TexturexF.PHi_Phase(npts)
        ReDim TexturexF.Phi2_Phase(npts)
        ReDim TexturexF.POIDS(npts)

        Dim ip As Integer
        For ip = 1 To npts
            TexturexF.Phi1_Phase(ip) = Euler_Phi1(ip - 1)
            TexturexF.PHi_Phase(ip) = Euler_Phi(ip - 1)
            TexturexF.Phi2_Phase(ip) = Euler_Phi2(ip - 1)
            TexturexF.POIDS(ip) = Poids(ip - 1)
        Next ip
        TexturexF.la_Phase = Lo_Sample.la_Phase
        ' The phase number is fixed at 1 for this computation.
        TexturexF.i_phase = 1

        Dim lmaxp As Integer
        lmaxp = TexturexF.Lmaxp
        TexturexF.Calcul_Texture()

        Nfig = 0
        ' Read-back follows the same list order as the Xn_inv fill, so Nfig matches the direction
        ' sent for this figure.
        For Each P_F As Inverse_Pole_Figure In Les_figure_pole_inverse
            Nfig = Nfig + 1

            P_F.Nbe_Cour = 90.0F / TexturexF.Pas_Decli_deg
            P_F.Nbe_Cases = 360.0F / TexturexF.Pas_Azimuth_deg
            P_F.PasKhi = TexturexF.Pas_Decli_deg
            P_F.PasPhi = TexturexF.Pas_Azimuth_deg

            P_F.Intens_Max = TexturexF.FDPMAX(Nfig)
            P_F.Intens_Min = TexturexF.FDPMIN(Nfig)
            ReDim P_F.khi_reg(P_F.Nbe_Cour, P_F.Nbe_Cases)
            ReDim P_F.Phi_reg(P_F.Nbe_Cour, P_F.Nbe_Cases)
            ReDim P_F.intensite_reg(P_F.Nbe_Cour, P_F.Nbe_Cases)
            Dim I As Integer
            Dim J As Integer
            For I = 1 To P_F.Nbe_Cour
                For J = 1 To P_F.Nbe_Cases
                    ' The same transpose as for pole figures: vfpp is (azimuth, ring, figure) and
                    ' intensite_reg is (ring, azimuth).
                    P_F.intensite_reg(I, J) = TexturexF.vfpp(J, I, Nfig)
                Next J
            Next I

            Dim icourbe As Integer
            Dim iphi As Integer
            For icourbe = 1 To P_F.Nbe_Cour
                For iphi = 1 To P_F.Nbe_Cases
                    P_F.khi_reg(icourbe, iphi) = P_F.PasKhi / 2.0F + (icourbe - 1) * P_F.PasKhi
                    P_F.Phi_reg(icourbe, iphi) = P_F.PasPhi / 2.0F + (iphi - 1) * P_F.PasPhi
                Next iphi
            Next icourbe

            P_F.la_phase = Lo_Sample.la_Phase
        Next

        ' Only the texture index, the fixed Fdeg values and the phase are returned. The figures
        ' above carry the rest of the result.
        l_ODF.Texture_Index = TexturexF.TIndex
        l_ODF.Fdeg_Max = -1001
        l_ODF.Fdeg_Min = -1002
        l_ODF.la_phase = TexturexF.la_Phase

    End Sub
    ''' <summary>
    ''' Component variant with Code_FDP_ODF = 3. It sends each checked entry of Lo_Compo as an
    ''' orientation or a fibre, runs Texturex, and then writes the returned volume fraction and Fdeg
    ''' into the Volume and Fdeg properties of each checked component.
    ''' </summary>
    Sub Calcul_CLMN_Composantes_VB(ByVal Nom_Repertoire_Exe As String, ByVal Nom_Repertoire_Data As String, ByRef Lo_Compo As List(Of Texture_Component))
        'Entree transmise a texturex
        Dim TexturexF As New Texturex_Fortran
        Dim Nfig As Integer

        TexturexF.From_CLM = 1
        If (l_ODF.Boxing) Then
            TexturexF.Boxing = 1
            TexturexF.Boxing_Step = l_ODF.Box_Size
        Else
            TexturexF.Boxing = 0
            TexturexF.Boxing_Step = l_ODF.Box_Size
        End If

        TexturexF.Boxing_Step = 5.0

        TexturexF.Angular_Step = 5.0
        TexturexF.Gauss_Phi0 = l_ODF.Gauss_Phi_0
        TexturexF.Isotropic_part = l_ODF.Isotropic_Part
        TexturexF.Lmaxp = l_ODF.lmaxpp
        TexturexF.lmaxi = l_ODF.lmaxi

        'Symetrie de la texture ou échantillon : TricLinique...
        Dim TSymV As String
        Select Case Lo_Sample.Sample_Symmetry
            Case "Triclinic", "TRICLINIC", "None", "NONE", "none"
                TexturexF.TSymE = "TRIC"
            Case "Monoclinic / X", "MONOCLINIC / X"
                If True Then
                    TexturexF.TSymE = "MONX"

                End If

            Case "Monoclinic / Y", "MONOCLINIC / Y"
                TexturexF.TSymE = "MONY"
            Case "Monoclinic / Z", "MONOCLINIC / Z"
                TexturexF.TSymE = "MONZ"
            Case "Orthorhombic", "ORTHORHOMBIC"
                TexturexF.TSymE = "ORTH"
            Case "Axisymmetric / Z", "AXISYMMETRIC / Z"
                TexturexF.TSymE = "AXIZ"
            Case Else
                TexturexF.TSymE = "TRIC"
        End Select

        ' Code 3 asks Texturex for component volume fractions instead of figure densities.
        TexturexF.Code_FDP_ODF = 3
        Dim Nb_Fract_Vol As Integer
        Dim Nb_Fract_Vol_fibre As Integer
        Nb_Fract_Vol = 0
        Nb_Fract_Vol_fibre = 0
        ' A first pass counts checked components, separating non-fibre orientations from fibre
        ' entries. Unchecked entries are ignored.
        For Ilign = 0 To (Lo_Compo.Count() - 1)
            With Lo_Compo(Ilign)
                If .Checked Then
                    If .Fibre = False Then
                        Nb_Fract_Vol += 1
                    Else
                        If .Miller_Fibre Then
                            Nb_Fract_Vol_fibre += 1
                        Else
                            Nb_Fract_Vol_fibre += 1
                        End If
                    End If
                End If
            End With
        Next
        ' When nothing is checked the user is told, but execution continues to the computation
        ' below.
        If Nb_Fract_Vol = 0 And Nb_Fract_Vol_fibre = 0 Then
            MsgBox("No components to plot, please try again", MsgBoxStyle.Information, "A T E X ")
        Else
            TexturexF.Nb_Fract_Vol_Composante = Nb_Fract_Vol
            TexturexF.Nb_Fract_Vol_fibre = Nb_Fract_Vol_fibre
        End If

        ' The counters are zeroed so that the indexing loop below rebuilds them one by one while
        ' it fills each row.
        TexturexF.Nb_Fract_Vol_Composante = 0
        TexturexF.Nb_Fract_Vol_fibre = 0

        'Indexation des composantes à envoyer à Texturex
        Dim Indcomp As Integer
        Indcomp = 0
        ' Indcomp numbers checked components from 1 in list order. In the Composante_Fract_Vol
        ' row, an orientation uses columns 1-3 for its Euler angles. A Miller fibre uses 1-3 for
        ' hkl and 4-6 for uvw. Every kind stores Spread in column 7.
        For Each Comp_tx As Texture_Component In Lo_Compo
            With Comp_tx
                If .Checked Then
                    Indcomp += 1
                    If .Fibre = False Then
                        TexturexF.Nb_Fract_Vol_Composante += 1
                        TexturexF.Composante_txt(Indcomp) = Comp_tx.Nom
                        TexturexF.Composante_Fract_Vol(Indcomp, 1) = Comp_tx.Euler(0)
                        TexturexF.Composante_Fract_Vol(Indcomp, 2) = Comp_tx.Euler(1)
                        TexturexF.Composante_Fract_Vol(Indcomp, 3) = Comp_tx.Euler(2)
                        TexturexF.Composante_Fract_Vol(Indcomp, 7) = Comp_tx.Spread

                        ' Type_composante tells Texturex how to read columns 1-6 of the row: "C"
                        ' for an orientation given by Euler angles.
                        TexturexF.Type_composante(Indcomp) = "C"c

                    Else
                        If .Miller_Fibre Then
                            TexturexF.Nb_Fract_Vol_fibre += 1
                            TexturexF.Composante_txt(Indcomp) = Comp_tx.Nom
                            TexturexF.Composante_Fract_Vol(Indcomp, 1) = Comp_tx.hkl(0)
                            TexturexF.Composante_Fract_Vol(Indcomp, 2) = Comp_tx.hkl(1)
                            TexturexF.Composante_Fract_Vol(Indcomp, 3) = Comp_tx.hkl(2)

                            TexturexF.Composante_Fract_Vol(Indcomp, 4) = Comp_tx.uvw(0)
                            TexturexF.Composante_Fract_Vol(Indcomp, 5) = Comp_tx.uvw(1)
                            TexturexF.Composante_Fract_Vol(Indcomp, 6) = Comp_tx.uvw(2)

                            TexturexF.Composante_Fract_Vol(Indcomp, 7) = Comp_tx.Spread
                            TexturexF.Type_composante(Indcomp) = "F"c
                        Else
                            TexturexF.Nb_Fract_Vol_fibre += 1
                            TexturexF.Composante_txt(Indcomp) = Comp_tx.Nom
                            ' For a non-Miller fibre, columns 1-6 hold min/max pairs for each of
                            ' the three axes, interleaved as min(0), max(0), min(1), max(1),
                            ' min(2), max(2).
                            TexturexF.Composante_Fract_Vol(Indcomp, 1) = Comp_tx.min(0)
                            TexturexF.Composante_Fract_Vol(Indcomp, 2) = Comp_tx.max(0)
                            TexturexF.Composante_Fract_Vol(Indcomp, 3) = Comp_tx.min(1)
                            TexturexF.Composante_Fract_Vol(Indcomp, 4) = Comp_tx.max(1)
                            TexturexF.Composante_Fract_Vol(Indcomp, 5) = Comp_tx.min(2)
                            TexturexF.Composante_Fract_Vol(Indcomp, 6) = Comp_tx.max(2)
                            TexturexF.Composante_Fract_Vol(Indcomp, 7) = Comp_tx.Spread
                            TexturexF.Type_composante(Indcomp) = "F"c
                            TexturexF.Type_composante(Indcomp) = "E"c
                        End If
                    End If
                End If
            End With
        Next

        Dim TFDP1 As Single()
        Dim npts As Integer
        TFDP1 = Euler_Phi1
        npts = TFDP1.Length

        ReDim TexturexF.Phi1_Phase(npts)
        ReDim TexturexF.PHi_Phase(npts)
        ReDim TexturexF.Phi2_Phase(npts)
        ReDim TexturexF.POIDS(npts)

        Dim ip As Integer
        For ip = 1 To npts
            TexturexF.Phi1_Phase(ip) = Euler_Phi1(ip - 1)
            TexturexF.PHi_Phase(ip) = Euler_Phi(ip - 1)
            TexturexF.Phi2_Phase(ip) = Euler_Phi2(ip - 1)
            TexturexF.POIDS(ip) = Poids(ip - 1)
        Next ip
        TexturexF.la_Phase = Lo_Sample.la_Phase
        TexturexF.i_phase = 1

        Dim lmaxp As Integer
        lmaxp = TexturexF.Lmaxp
        ' Texturex fills columns 8 and 9 of each Composante_Fract_Vol row during this call.
        Call TexturexF.Calcul_Texture()

        Call fin_PGB()
        ' Nfig advances once per checked component in the same list order as Indcomp, so it
        ' selects the row that component was sent in. For example, with the list [A checked, B
        ' unchecked, C checked], A reads row 1 and C reads row 2, and B is skipped.
        If Lo_Compo.Count > 0 Then
            Nfig = 0
            For Each Compo_tx As Texture_Component In Lo_Compo
                With Compo_tx
                    If .Checked Then
                        If .Fibre = False Then
                            Nfig += 1
                            ' Column 8 returns the volume fraction and column 9 the Fdeg value for
                            ' this component.
                            .Volume = TexturexF.Composante_Fract_Vol(Nfig, 8)
                            .Fdeg = TexturexF.Composante_Fract_Vol(Nfig, 9)
                        Else
                            If .Miller_Fibre Then
                                Nfig += 1
                                .Volume = TexturexF.Composante_Fract_Vol(Nfig, 8)
                                .Fdeg = TexturexF.Composante_Fract_Vol(Nfig, 9)
                            Else
                                Nfig += 1
                                .Volume = TexturexF.Composante_Fract_Vol(Nfig, 8)
                                .Fdeg = TexturexF.Composante_Fract_Vol(Nfig, 9)
                            End If
                        End If
                    End If
                End With
            Next
        End If
        ' The texture index and phase come from Texturex, and Fdeg_Max and Fdeg_Min get the same
        ' fixed values as in the other variants.
        l_ODF.Texture_Index = TexturexF.TIndex
        l_ODF.Fdeg_Max = -1001.0
        l_ODF.Fdeg_Min = -1002.0
        l_ODF.la_phase = TexturexF.la_Phase
    End Sub

#End Region
End Class
