' Sets up a Texturex_Fortran solver from the class's l_ODF settings, the symmetry in Lo_Sample and
' the checked entries of the component list. It runs the solver's texture calculation behind a
' progress display, then writes the computed volume and spread back onto those same components.
' Both passes over Lo_Compo walk it in list order and skip unchecked entries, so the k-th checked
' component always matches row k of the solver's 1-based arrays. The spherical-harmonic
' coefficients must be loaded before Calcul_Texture is called.
Imports PureHDF.VOL.Native
Imports Accord.Math.Decompositions
Imports Accord.Statistics.Visualizations
Imports System.Net.Security
Imports PureHDF.Filters

Partial Public Class XIPF

    '-------------------------------------
    '   ECHANTILLON
    '-------------------------------------


    Public Sub Calcul_Composantes_VB(ByVal Nom_Repertoire_Exe As String, ByVal Nom_Repertoire_Data As String, ByRef Lo_Compo As List(Of Texture_Component))

        Dim x_Compo As New Texturex_Fortran

        With x_Compo

            .From_CLM = 21
            ' The Boolean boxing option reaches the solver as the integer 1 or 0.
            If l_ODF.Boxing = True Then
                .Boxing = 1
                .Boxing_Step = l_ODF.Box_Size
            Else
                .Boxing = 0
                .Boxing_Step = l_ODF.Box_Size
            End If

            .Boxing_Step = 5.0
            .Angular_Step = 5.0

            .Gauss_Phi0 = l_ODF.Gauss_Phi_0
            .Isotropic_part = l_ODF.Isotropic_Part
            .Lmaxp = l_ODF.lmaxpp
            .lmaxi = l_ODF.lmaxi

            ' Only the listed title-case and upper-case spellings are recognised. Any other label
            ' falls through to "TRIC", as "None" does, so for example "orthorhombic" in lower case
            ' is treated as triclinic.
            Select Case Lo_Sample.Sample_Symmetry
                Case "Triclinic"
                    .TSymE = "TRIC"
                Case "TRICLINIC"
                    .TSymE = "TRIC"
                Case "None"
                    .TSymE = "TRIC"
                Case "NONE"
                    .TSymE = "TRIC"
                Case "none"
                    .TSymE = "TRIC"
                Case "Monoclinic / X"
                    .TSymE = "MONX"
                Case "MONOCLINIC / X"
                    .TSymE = "MONX"
                Case "Monoclinic / Y"
                    .TSymE = "MONY"
                Case "MONOCLINIC / Y"
                    .TSymE = "MONY"
                Case "Monoclinic / Z"
                    .TSymE = "MONZ"
                Case "MONOCLINIC / Z"
                    .TSymE = "MONZ"
                Case "Orthorhombic"
                    .TSymE = "ORTH"
                Case "ORTHORHOMBIC"
                    .TSymE = "ORTH"
                Case "Axisymmetric / Z"
                    .TSymE = "AXIZ"
                Case "AXISYMMETRIC / Z"
                    .TSymE = "AXIZ"
                Case Else
                    .TSymE = "TRIC"
            End Select

            .Code_FDP_ODF = 3

            'Test nbre fract vol
            'Compter le nbre de fract vol à tracer
            '-------------------------------------

            Dim Nfv_Composante As Integer = 0
            Dim Nfv_Fibre As Integer = 0

            ' Discrete components and fibres are counted apart, and both fibre kinds add to the
            ' same fibre count.
            For i = 0 To Lo_Compo.Count - 1
                If Lo_Compo(i).Checked = True Then
                    If Lo_Compo(i).Fibre = False Then
                        Nfv_Composante = Nfv_Composante + 1
                    Else
                        If Lo_Compo(i).Miller_Fibre = True Then
                            Nfv_Fibre = Nfv_Fibre + 1
                        Else
                            Nfv_Fibre = Nfv_Fibre + 1
                        End If
                    End If
                End If
            Next i

            ' When nothing is checked, the routine stops here, before the solver runs and before
            ' any component value changes.
            If Nfv_Composante = 0 And Nfv_Fibre = 0 Then
                MsgBox("No components to plot, please try again", MsgBoxStyle.Information, "A T E X ")
                Exit Sub
            Else
                .Nb_Fract_Vol_Composante = Nfv_Composante
                .Nb_Fract_Vol_fibre = Nfv_Fibre
            End If

            '----------------------------------------------------------------------------
            ' Recopier les composantes et les fibres choisies 
            '----------------------------------------------------------------------------

            .Nb_Fract_Vol_Composante = 0
            ' The counters are reset and rebuilt during the copy. Nb_Fract_Vol is one row index
            ' shared by all three kinds, starting at 1, so rows follow list order whatever the mix
            ' of kinds.
            .Nb_Fract_Vol_fibre = 0
            .Nb_Fract_Vol = 0

            For Each X_Comp In Lo_Compo

                If X_Comp.Checked = True Then

                    .Nb_Fract_Vol = .Nb_Fract_Vol + 1

                    If X_Comp.Fibre = False Then
                        .Nb_Fract_Vol_Composante = .Nb_Fract_Vol_Composante + 1
                        ' A discrete component keeps its three Euler angles in columns 1 to 3 and
                        ' its spread in column 7, and is tagged "C".
                        .Composante_txt(.Nb_Fract_Vol) = X_Comp.Nom
                        .Composante_Fract_Vol(.Nb_Fract_Vol, 1) = X_Comp.Euler(0)
                        .Composante_Fract_Vol(.Nb_Fract_Vol, 2) = X_Comp.Euler(1)
                        .Composante_Fract_Vol(.Nb_Fract_Vol, 3) = X_Comp.Euler(2)
                        .Composante_Fract_Vol(.Nb_Fract_Vol, 7) = X_Comp.Spread
                        .Type_composante(.Nb_Fract_Vol) = "C"c
                    Else
                        If X_Comp.Miller_Fibre = True Then
                            .Nb_Fract_Vol_fibre = .Nb_Fract_Vol_fibre + 1
                            .Composante_txt(.Nb_Fract_Vol) = X_Comp.Nom
                            ' A Miller fibre stores hkl in columns 1 to 3 and uvw in columns 4 to
                            ' 6, and is tagged "F".
                            .Composante_Fract_Vol(.Nb_Fract_Vol, 1) = X_Comp.hkl(0)
                            .Composante_Fract_Vol(.Nb_Fract_Vol, 2) = X_Comp.hkl(1)
                            .Composante_Fract_Vol(.Nb_Fract_Vol, 3) = X_Comp.hkl(2)
                            .Composante_Fract_Vol(.Nb_Fract_Vol, 4) = X_Comp.uvw(0)
                            .Composante_Fract_Vol(.Nb_Fract_Vol, 5) = X_Comp.uvw(1)
                            .Composante_Fract_Vol(.Nb_Fract_Vol, 6) = X_Comp.uvw(2)
                            .Composante_Fract_Vol(.Nb_Fract_Vol, 7) = X_Comp.Spread
                            .Type_composante(.Nb_Fract_Vol) = "F"c
                        Else
                            .Nb_Fract_Vol_fibre = .Nb_Fract_Vol_fibre + 1
                            .Composante_txt(.Nb_Fract_Vol) = X_Comp.Nom
                            ' Any other fibre stores min and max bounds as interleaved pairs for
                            ' each axis: column 1 holds min(0), column 2 holds max(0), and so on
                            ' up to column 6. It is tagged "E".
                            .Composante_Fract_Vol(.Nb_Fract_Vol, 1) = X_Comp.min(0)
                            .Composante_Fract_Vol(.Nb_Fract_Vol, 2) = X_Comp.max(0)
                            .Composante_Fract_Vol(.Nb_Fract_Vol, 3) = X_Comp.min(1)
                            .Composante_Fract_Vol(.Nb_Fract_Vol, 4) = X_Comp.max(1)
                            .Composante_Fract_Vol(.Nb_Fract_Vol, 5) = X_Comp.min(2)
                            .Composante_Fract_Vol(.Nb_Fract_Vol, 6) = X_Comp.max(2)
                            .Composante_Fract_Vol(.Nb_Fract_Vol, 7) = X_Comp.Spread
                            .Type_composante(.Nb_Fract_Vol) = "E"c
                        End If
                    End If

                End If
            Next

            ' The index starts at -1 so the first increment reads element 0. Because m varies
            ' fastest, the flat index is (lb-1)*2116 + (l-1)*46 + (m-1), so lb=2, l=1, m=1 reads
            ' element 2116. CLMN_R and CLMN_I must therefore hold at least 46*46*47 = 99,452
            ' values each.
            Dim a As Long = -1
            'boucle rossmann
            For lb = 1 To 47
                'boucle ode (valeurs initiales)
                For l = 1 To 46
                    'boucle ode
                    For m = 1 To 46
                        a = a + 1
                        .Coef_C(m, l, lb) = l_ODF.CLMN_R(CInt(a))
                        .Coef_CI(m, l, lb) = l_ODF.CLMN_I(CInt(a))
                    Next m
                Next l
            Next lb

            ' Only one phase is passed, always as phase number 1.
            .la_Phase = Lo_Sample.la_Phase
            .i_phase = 1

        End With

        Dim Lmax As Integer = x_Compo.Lmaxp

        ' The progress display stays open only for the duration of the blocking solver call.
        debut_PGB("Texture calculation in progress", 0, 0)

        x_Compo.Calcul_Texture()

        fin_PGB()

        'Recopier les valeurs de vol et de dispersion

        If Lo_Compo.Count > 0 Then
            ' k tracks Nb_Fract_Vol from the copy pass. It rises once for every checked entry,
            ' whichever branch that entry takes. Column 8 of row k carries the computed volume and
            ' column 9 the spread, which is stored in Fdeg.
            Dim k As Integer = 0
            For Each Comp In Lo_Compo
                If Comp.Checked = True Then
                    If Comp.Fibre = False Then
                        k = k + 1
                        Comp.Volume = x_Compo.Composante_Fract_Vol(k, 8)
                        Comp.Fdeg = x_Compo.Composante_Fract_Vol(k, 9)
                    Else
                        If Comp.Miller_Fibre = True Then
                            k = k + 1
                            Comp.Volume = x_Compo.Composante_Fract_Vol(k, 8)
                            Comp.Fdeg = x_Compo.Composante_Fract_Vol(k, 9)
                        Else
                            k = k + 1
                            Comp.Volume = x_Compo.Composante_Fract_Vol(k, 8)
                            Comp.Fdeg = x_Compo.Composante_Fract_Vol(k, 9)
                        End If
                    End If
                End If
            Next
        End If

    End Sub

End Class
