' Imposes the sample symmetry named by TSymE on experimental pole-figure data. Symmetrise_FDP_GR
' averages symmetry-related cells of the regular ring-by-cell grid Fdp_Exp_GR in place.
' Symmetrise_FDP_Irreg adds mirrored or rotated copies of scattered points held in Fdp_Exp,
' Decli_Exp, Azimuth_Exp, Pas_Decli_Exp and Pas_Azimuth_Exp, then overwrites Nb_data_Exp with the
' enlarged counts, so calling it again replicates the copies once more. Only the capitalisations
' spelled out in each test are recognised; any other TSymE leaves the data untouched. The tested
' values exclude each other, so at most one branch runs per call.
Partial Friend Class Texturex_Fortran

#Region "Symmetrisation"
    ''' <summary>
    ''' Each branch walks every figure and ring and replaces groups of azimuthal cells, indexed dp
    ''' from 1 to Nb_Case_Exp, by their mean; rings are never mixed. When Nb_Case_Exp is a multiple
    ''' of 4, the groups of each branch partition the ring. Each cell is then read and written
    ''' exactly once, so the in-place update never averages a value that was already averaged.
    ''' </summary>
    Private Sub Symmetrise_FDP_GR()

        Dim sum_angle As Double
        Dim Figure, couronne, dp As Integer

        'symétrisation suivant le type d'échantillon
        If TSymE = "ORTH" Or TSymE = "orth" Or TSymE = "Orth" Then
            ' ORTH groups four cells: dp, its end-to-end mirror Nb_Case_Exp-dp+1, its mirror
            ' within the first half Nb_Case_Exp/2-dp+1, and its half-turn partner
            ' dp+Nb_Case_Exp/2. With 72 cells, dp=1 groups 1, 72, 36 and 37, and dp=18 groups 18,
            ' 55, 19 and 54, so a quarter ring of dp values covers all 72 cells.
            For Figure = 1 To Nb_Figure_Exp
                For couronne = 1 To Nb_Couronne_Exp
                    ' The / operator yields a Double, so CInt turns the quarter ring into an
                    ' integer bound and index.
                    For dp = 1 To CInt(Nb_Case_Exp / 4)
                        ' All four values are summed before any is overwritten, so the mean uses
                        ' only original values.
                        sum_angle = (Fdp_Exp_GR(dp, couronne, Figure) + Fdp_Exp_GR(Nb_Case_Exp - dp + 1, couronne, Figure) + Fdp_Exp_GR(CInt(Nb_Case_Exp / 2 - dp + 1), couronne, Figure) + Fdp_Exp_GR(CInt(dp + Nb_Case_Exp / 2), couronne, Figure)) / 4.0
                        Fdp_Exp_GR(dp, couronne, Figure) = sum_angle
                        Fdp_Exp_GR(Nb_Case_Exp - dp + 1, couronne, Figure) = sum_angle
                        Fdp_Exp_GR(CInt(Nb_Case_Exp / 2 - dp + 1), couronne, Figure) = sum_angle
                        Fdp_Exp_GR(CInt(dp + Nb_Case_Exp / 2), couronne, Figure) = sum_angle
                    Next
                Next
            Next
        End If

        If TSymE = "MONX" Or TSymE = "monx" Or TSymE = "MonX" Or TSymE = "Monx" Then
            For Figure = 1 To Nb_Figure_Exp
                For couronne = 1 To Nb_Couronne_Exp
                    ' MONX pairs cell dp with Nb_Case_Exp-dp+1, mirroring the ring end to end.
                    ' With 72 cells, dp=1 pairs with 72 and dp=36 with 37, so half the ring of dp
                    ' values covers every cell.
                    For dp = 1 To CInt(Nb_Case_Exp / 2)
                        sum_angle = (Fdp_Exp_GR(dp, couronne, Figure) + Fdp_Exp_GR(Nb_Case_Exp - dp + 1, couronne, Figure)) / 2.0
                        Fdp_Exp_GR(dp, couronne, Figure) = sum_angle
                        Fdp_Exp_GR(Nb_Case_Exp - dp + 1, couronne, Figure) = sum_angle
                    Next
                Next
            Next
        End If

        If TSymE = "MONY" Or TSymE = "mony" Or TSymE = "MonY" Or TSymE = "Mony" Then
            For Figure = 1 To Nb_Figure_Exp
                For couronne = 1 To Nb_Couronne_Exp
                    ' MONY mirrors each half of the ring within itself, starting with the first
                    ' half: dp pairs with Nb_Case_Exp/2-dp+1. With 72 cells, 1 pairs with 36 and
                    ' 18 with 19.
                    For dp = 1 To CInt(Nb_Case_Exp / 4)
                        sum_angle = (Fdp_Exp_GR(dp, couronne, Figure) + Fdp_Exp_GR(CInt(Nb_Case_Exp / 2 - dp + 1), couronne, Figure)) / 2.0
                        Fdp_Exp_GR(dp, couronne, Figure) = sum_angle
                        Fdp_Exp_GR(CInt(Nb_Case_Exp / 2 - dp + 1), couronne, Figure) = sum_angle
                    Next
                    ' In the second half the partner is Nb_Case_Exp-dp+Nb_Case_Exp/2+1. With 72
                    ' cells, dp=37 pairs with 72 and dp=54 with 55. No cell is ever paired across
                    ' the two halves.
                    For dp = CInt(Nb_Case_Exp / 2 + 1) To CInt(3 * Nb_Case_Exp / 4)
                        sum_angle = (Fdp_Exp_GR(dp, couronne, Figure) + Fdp_Exp_GR(CInt(Nb_Case_Exp - dp + Nb_Case_Exp / 2 + 1), couronne, Figure)) / 2.0
                        Fdp_Exp_GR(dp, couronne, Figure) = sum_angle
                        Fdp_Exp_GR(CInt(Nb_Case_Exp - dp + Nb_Case_Exp / 2 + 1), couronne, Figure) = sum_angle
                    Next

                Next
            Next
        End If

        If TSymE = "MONZ" Or TSymE = "monz" Or TSymE = "MonZ" Or TSymE = "Monz" Then
            For Figure = 1 To Nb_Figure_Exp
                For couronne = 1 To Nb_Couronne_Exp
                    ' MONZ pairs each cell with the one half a ring further on, a half turn. With
                    ' 72 cells, 1 pairs with 37 and 36 with 72.
                    For dp = 1 To CInt(Nb_Case_Exp / 2)
                        sum_angle = (Fdp_Exp_GR(dp, couronne, Figure) + Fdp_Exp_GR(CInt(dp + Nb_Case_Exp / 2), couronne, Figure)) / 2.0
                        Fdp_Exp_GR(dp, couronne, Figure) = sum_angle
                        Fdp_Exp_GR(CInt(dp + Nb_Case_Exp / 2), couronne, Figure) = sum_angle
                    Next
                Next
            Next
        End If

        If TSymE = "AXIZ" Or TSymE = "axiz" Or TSymE = "AxiZ" Or TSymE = "Axiz" Then
            For Figure = 1 To Nb_Figure_Exp
                For couronne = 1 To Nb_Couronne_Exp
                    ' AXIZ gives every cell of a ring the ring's mean, removing all azimuthal
                    ' variation. The accumulator is reset for each ring so rings stay independent.
                    sum_angle = 0.0
                    For dp = 1 To Nb_Case_Exp
                        sum_angle = sum_angle + Fdp_Exp_GR(dp, couronne, Figure)
                    Next
                    ' With zero cells, both loops are skipped and no cell is written.
                    sum_angle = sum_angle / Nb_Case_Exp
                    For dp = 1 To Nb_Case_Exp
                        Fdp_Exp_GR(dp, couronne, Figure) = sum_angle
                    Next
                Next
            Next
        End If

    End Sub

    ''' <summary>
    ''' Each branch copies the five per-point arrays, reallocates them larger, then writes each
    ''' original point of a figure followed by its symmetric images. Every copy keeps the intensity,
    ''' declination and declination step, and its azimuth step is divided by the number of copies
    ''' per point. Here couronne is the running output index, and its final value becomes
    ''' Nb_data_Exp(Figure).
    ''' </summary>
    Private Sub Symmetrise_FDP_Irreg()

        Dim Figure, couronne, tot, k, dp As Integer
        Dim tampon1FDP(,), tampon1Decli(,), tampon1Azimuth(,) As Double
        Dim tampon2Decli(,), tampon2Azimuth(,) As Double

        'symétrisation suivant le type d'échantillon
        If TSymE = "ORTH" Or TSymE = "orth" Or TSymE = "Orth" Then
            tot = Nb_data_Exp.Max()
            ReDim tampon1FDP(tot, Nb_Figure_Exp), tampon1Decli(tot, Nb_Figure_Exp), tampon1Azimuth(tot, Nb_Figure_Exp)
            ReDim tampon2Decli(tot, Nb_Figure_Exp), tampon2Azimuth(tot, Nb_Figure_Exp)
            ' Clone gives new arrays holding the original values. This copy is needed because
            ' ReDim without Preserve below replaces the shared arrays with zero-filled ones.
            tampon1FDP = CType(Fdp_Exp.Clone(), Double(,))
            tampon1Decli = CType(Decli_Exp.Clone(), Double(,))
            tampon1Azimuth = CType(Azimuth_Exp.Clone(), Double(,))
            tampon2Decli = CType(Pas_Decli_Exp.Clone(), Double(,))
            tampon2Azimuth = CType(Pas_Azimuth_Exp.Clone(), Double(,))

            ' Four entries per original point. Sizing by the largest count fits every figure, and
            ' index 0 stays unused because couronne starts writing at 1.
            tot = Nb_data_Exp.Max() * 4
            ReDim Fdp_Exp(tot, Nb_Figure_Exp)
            ReDim Decli_Exp(tot, Nb_Figure_Exp)
            ReDim Azimuth_Exp(tot, Nb_Figure_Exp)
            ReDim Pas_Decli_Exp(tot, Nb_Figure_Exp)
            ReDim Pas_Azimuth_Exp(tot, Nb_Figure_Exp)

            For Figure = 1 To Nb_Figure_Exp

                couronne = 0
                For dp = 1 To Nb_data_Exp(Figure)
                    couronne = couronne + 1
                    ' The original point is written first, followed by its three images.
                    Fdp_Exp(couronne, Figure) = tampon1FDP(dp, Figure)
                    Azimuth_Exp(couronne, Figure) = tampon1Azimuth(dp, Figure)
                    Decli_Exp(couronne, Figure) = tampon1Decli(dp, Figure)
                    Pas_Decli_Exp(couronne, Figure) = tampon2Decli(dp, Figure)
                    Pas_Azimuth_Exp(couronne, Figure) = tampon2Azimuth(dp, Figure) / 4.0
                    couronne = couronne + 1
                    Fdp_Exp(couronne, Figure) = tampon1FDP(dp, Figure)
                    ' The image at π minus the azimuth: 0.5 rad gives about 2.6416.
                    Azimuth_Exp(couronne, Figure) = Math.PI - tampon1Azimuth(dp, Figure)
                    Decli_Exp(couronne, Figure) = tampon1Decli(dp, Figure)
                    Pas_Decli_Exp(couronne, Figure) = tampon2Decli(dp, Figure)
                    Pas_Azimuth_Exp(couronne, Figure) = tampon2Azimuth(dp, Figure) / 4.0
                    couronne = couronne + 1
                    Fdp_Exp(couronne, Figure) = tampon1FDP(dp, Figure)
                    ' The half-turn image: 0.5 rad gives about 3.6416. No reduction modulo a full
                    ' turn is applied here.
                    Azimuth_Exp(couronne, Figure) = tampon1Azimuth(dp, Figure) + Math.PI
                    Decli_Exp(couronne, Figure) = tampon1Decli(dp, Figure)
                    Pas_Decli_Exp(couronne, Figure) = tampon2Decli(dp, Figure)
                    Pas_Azimuth_Exp(couronne, Figure) = tampon2Azimuth(dp, Figure) / 4.0
                    couronne = couronne + 1
                    Fdp_Exp(couronne, Figure) = tampon1FDP(dp, Figure)
                    ' The fourth image, at Deux_pi minus the azimuth.
                    Azimuth_Exp(couronne, Figure) = Deux_pi - tampon1Azimuth(dp, Figure)
                    Decli_Exp(couronne, Figure) = tampon1Decli(dp, Figure)
                    Pas_Decli_Exp(couronne, Figure) = tampon2Decli(dp, Figure)
                    Pas_Azimuth_Exp(couronne, Figure) = tampon2Azimuth(dp, Figure) / 4.0
                Next
                ' The count becomes four times the original count, so later code reads the
                ' replicated points.
                Nb_data_Exp(Figure) = couronne
            Next
        End If

        If TSymE = "MONX" Or TSymE = "monx" Or TSymE = "MonX" Or TSymE = "Monx" Then
            tot = Nb_data_Exp.Max()
            ReDim tampon1FDP(tot, Nb_Figure_Exp), tampon1Decli(tot, Nb_Figure_Exp), tampon1Azimuth(tot, Nb_Figure_Exp)
            ReDim tampon2Decli(tot, Nb_Figure_Exp), tampon2Azimuth(tot, Nb_Figure_Exp)
            tampon1FDP = CType(Fdp_Exp.Clone(), Double(,))
            tampon1Decli = CType(Decli_Exp.Clone(), Double(,))
            tampon1Azimuth = CType(Azimuth_Exp.Clone(), Double(,))
            tampon2Decli = CType(Pas_Decli_Exp.Clone(), Double(,))
            tampon2Azimuth = CType(Pas_Azimuth_Exp.Clone(), Double(,))

            ' Two entries per original point: the point itself and its image at Deux_pi minus its
            ' azimuth.
            tot = Nb_data_Exp.Max() * 2
            ReDim Fdp_Exp(tot, Nb_Figure_Exp)
            ReDim Decli_Exp(tot, Nb_Figure_Exp)
            ReDim Azimuth_Exp(tot, Nb_Figure_Exp)
            ReDim Pas_Decli_Exp(tot, Nb_Figure_Exp)
            ReDim Pas_Azimuth_Exp(tot, Nb_Figure_Exp)

            For Figure = 1 To Nb_Figure_Exp

                couronne = 0
                For dp = 1 To Nb_data_Exp(Figure)
                    couronne = couronne + 1
                    Fdp_Exp(couronne, Figure) = tampon1FDP(dp, Figure)
                    Azimuth_Exp(couronne, Figure) = tampon1Azimuth(dp, Figure)
                    Decli_Exp(couronne, Figure) = tampon1Decli(dp, Figure)
                    Pas_Decli_Exp(couronne, Figure) = tampon2Decli(dp, Figure)
                    Pas_Azimuth_Exp(couronne, Figure) = tampon2Azimuth(dp, Figure) / 2.0
                    couronne = couronne + 1
                    Fdp_Exp(couronne, Figure) = tampon1FDP(dp, Figure)
                    Azimuth_Exp(couronne, Figure) = Deux_pi - tampon1Azimuth(dp, Figure)
                    Decli_Exp(couronne, Figure) = tampon1Decli(dp, Figure)
                    Pas_Decli_Exp(couronne, Figure) = tampon2Decli(dp, Figure)
                    Pas_Azimuth_Exp(couronne, Figure) = tampon2Azimuth(dp, Figure) / 2.0
                Next
                ' The count for this figure doubles.
                Nb_data_Exp(Figure) = couronne
            Next
        End If

        If TSymE = "MONY" Or TSymE = "mony" Or TSymE = "MonY" Or TSymE = "Mony" Then
            tot = Nb_data_Exp.Max()
            ReDim tampon1FDP(tot, Nb_Figure_Exp), tampon1Decli(tot, Nb_Figure_Exp), tampon1Azimuth(tot, Nb_Figure_Exp)
            ReDim tampon2Decli(tot, Nb_Figure_Exp), tampon2Azimuth(tot, Nb_Figure_Exp)
            tampon1FDP = CType(Fdp_Exp.Clone(), Double(,))
            tampon1Decli = CType(Decli_Exp.Clone(), Double(,))
            tampon1Azimuth = CType(Azimuth_Exp.Clone(), Double(,))
            tampon2Decli = CType(Pas_Decli_Exp.Clone(), Double(,))
            tampon2Azimuth = CType(Pas_Azimuth_Exp.Clone(), Double(,))

            ' Two entries per original point, as for MONX, but with the mirror taken inside the
            ' point's own half of the azimuth range.
            tot = Nb_data_Exp.Max() * 2
            ReDim Fdp_Exp(tot, Nb_Figure_Exp)
            ReDim Decli_Exp(tot, Nb_Figure_Exp)
            ReDim Azimuth_Exp(tot, Nb_Figure_Exp)
            ReDim Pas_Decli_Exp(tot, Nb_Figure_Exp)
            ReDim Pas_Azimuth_Exp(tot, Nb_Figure_Exp)

            For Figure = 1 To Nb_Figure_Exp

                couronne = 0
                For dp = 1 To Nb_data_Exp(Figure)
                    couronne = couronne + 1
                    Fdp_Exp(couronne, Figure) = tampon1FDP(dp, Figure)
                    Azimuth_Exp(couronne, Figure) = tampon1Azimuth(dp, Figure)
                    Decli_Exp(couronne, Figure) = tampon1Decli(dp, Figure)
                    Pas_Decli_Exp(couronne, Figure) = tampon2Decli(dp, Figure)
                    Pas_Azimuth_Exp(couronne, Figure) = tampon2Azimuth(dp, Figure) / 2.0
                    ' An azimuth below π is mirrored to π minus it: 1.0 gives about 2.1416. An
                    ' azimuth of π or more takes the other branch.
                    If tampon1Azimuth(dp, Figure) < Math.PI Then
                        couronne = couronne + 1
                        Fdp_Exp(couronne, Figure) = tampon1FDP(dp, Figure)
                        Azimuth_Exp(couronne, Figure) = Math.PI - tampon1Azimuth(dp, Figure)
                        Decli_Exp(couronne, Figure) = tampon1Decli(dp, Figure)
                        Pas_Decli_Exp(couronne, Figure) = tampon2Decli(dp, Figure)
                        Pas_Azimuth_Exp(couronne, Figure) = tampon2Azimuth(dp, Figure) / 2.0
                    Else
                        couronne = couronne + 1
                        Fdp_Exp(couronne, Figure) = tampon1FDP(dp, Figure)
                        ' The mirror within the upper half is Deux_pi plus π minus the azimuth.
                        Azimuth_Exp(couronne, Figure) = Deux_pi + Math.PI - tampon1Azimuth(dp, Figure)
                        Decli_Exp(couronne, Figure) = tampon1Decli(dp, Figure)
                        Pas_Decli_Exp(couronne, Figure) = tampon2Decli(dp, Figure)
                        Pas_Azimuth_Exp(couronne, Figure) = tampon2Azimuth(dp, Figure) / 2.0
                    End If
                Next
                Nb_data_Exp(Figure) = couronne
            Next
        End If

        If TSymE = "MONZ" Or TSymE = "monz" Or TSymE = "MonZ" Or TSymE = "Monz" Then
            tot = Nb_data_Exp.Max()
            ReDim tampon1FDP(tot, Nb_Figure_Exp), tampon1Decli(tot, Nb_Figure_Exp), tampon1Azimuth(tot, Nb_Figure_Exp)
            ReDim tampon2Decli(tot, Nb_Figure_Exp), tampon2Azimuth(tot, Nb_Figure_Exp)
            tampon1FDP = CType(Fdp_Exp.Clone(), Double(,))
            tampon1Decli = CType(Decli_Exp.Clone(), Double(,))
            tampon1Azimuth = CType(Azimuth_Exp.Clone(), Double(,))
            tampon2Decli = CType(Pas_Decli_Exp.Clone(), Double(,))
            tampon2Azimuth = CType(Pas_Azimuth_Exp.Clone(), Double(,))

            ' Two entries per original point: the point and its half-turn image.
            tot = Nb_data_Exp.Max() * 2
            ReDim Fdp_Exp(tot, Nb_Figure_Exp)
            ReDim Decli_Exp(tot, Nb_Figure_Exp)
            ReDim Azimuth_Exp(tot, Nb_Figure_Exp)
            ReDim Pas_Decli_Exp(tot, Nb_Figure_Exp)
            ReDim Pas_Azimuth_Exp(tot, Nb_Figure_Exp)

            For Figure = 1 To Nb_Figure_Exp

                couronne = 0
                For dp = 1 To Nb_data_Exp(Figure)
                    couronne = couronne + 1
                    Fdp_Exp(couronne, Figure) = tampon1FDP(dp, Figure)
                    Azimuth_Exp(couronne, Figure) = tampon1Azimuth(dp, Figure)
                    Decli_Exp(couronne, Figure) = tampon1Decli(dp, Figure)
                    Pas_Decli_Exp(couronne, Figure) = tampon2Decli(dp, Figure)
                    Pas_Azimuth_Exp(couronne, Figure) = tampon2Azimuth(dp, Figure) / 2.0
                    couronne = couronne + 1
                    Fdp_Exp(couronne, Figure) = tampon1FDP(dp, Figure)
                    ' The half-turn image: 1.0 rad gives about 4.1416, with no reduction modulo a
                    ' full turn.
                    Azimuth_Exp(couronne, Figure) = tampon1Azimuth(dp, Figure) + Math.PI
                    Decli_Exp(couronne, Figure) = tampon1Decli(dp, Figure)
                    Pas_Decli_Exp(couronne, Figure) = tampon2Decli(dp, Figure)
                    Pas_Azimuth_Exp(couronne, Figure) = tampon2Azimuth(dp, Figure) / 2.0
                Next
                Nb_data_Exp(Figure) = couronne
            Next
        End If

        If TSymE = "AXIZ" Or TSymE = "axiz" Or TSymE = "AxiZ" Or TSymE = "Axiz" Then
            tot = Nb_data_Exp.Max()
            ReDim tampon1FDP(tot, Nb_Figure_Exp), tampon1Decli(tot, Nb_Figure_Exp), tampon1Azimuth(tot, Nb_Figure_Exp)
            ReDim tampon2Decli(tot, Nb_Figure_Exp), tampon2Azimuth(tot, Nb_Figure_Exp)
            tampon1FDP = CType(Fdp_Exp.Clone(), Double(,))
            tampon1Decli = CType(Decli_Exp.Clone(), Double(,))
            tampon1Azimuth = CType(Azimuth_Exp.Clone(), Double(,))
            tampon2Decli = CType(Pas_Decli_Exp.Clone(), Double(,))
            tampon2Azimuth = CType(Pas_Azimuth_Exp.Clone(), Double(,))

            ' Twenty-four entries per original point, evenly spread around the ring.
            tot = Nb_data_Exp.Max() * 24
            ReDim Fdp_Exp(tot, Nb_Figure_Exp)
            ReDim Decli_Exp(tot, Nb_Figure_Exp)
            ReDim Azimuth_Exp(tot, Nb_Figure_Exp)
            ReDim Pas_Decli_Exp(tot, Nb_Figure_Exp)
            ReDim Pas_Azimuth_Exp(tot, Nb_Figure_Exp)

            For Figure = 1 To Nb_Figure_Exp

                couronne = 0
                For dp = 1 To Nb_data_Exp(Figure)
                    For k = 1 To 24
                        couronne = couronne + 1
                        Fdp_Exp(couronne, Figure) = tampon1FDP(dp, Figure)
                        ' Copy k sits (k-1)/24 of Deux_pi beyond the original azimuth, so copy 1
                        ' is the original itself. The azimuth step is divided by 24 to match.
                        Azimuth_Exp(couronne, Figure) = tampon1Azimuth(dp, Figure) + (k - 1) * Deux_pi / 24.0
                        Decli_Exp(couronne, Figure) = tampon1Decli(dp, Figure)
                        Pas_Decli_Exp(couronne, Figure) = tampon2Decli(dp, Figure)
                        Pas_Azimuth_Exp(couronne, Figure) = tampon2Azimuth(dp, Figure) / 24.0
                    Next
                Next
                ' The count for this figure is now 24 times the original count.
                Nb_data_Exp(Figure) = couronne
            Next
        End If

    End Sub

#End Region

End Class
