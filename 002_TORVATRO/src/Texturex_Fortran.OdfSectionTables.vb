' Builds trigonometric lookup tables on a regular grid of the three Euler angles (φ1, Φ, φ2) and
' uses them to evaluate series terms at every grid node. Prepac fills the node values and cell
' integrals of the trigonometric factors for each angle. It then combines the Φ tables with X_Qlmn
' products into css1/css2 and their integrated twins pcss1/pcss2, split by the parity of the inner
' order. Tlmuni and Tlmuni_1D read those tables together with BB coefficients to produce per-node
' values for one (l, mu, n) triple, so Prepac must run before them. Calcul_Sections picks the
' setup path from the phase's symmetry code, sets the grid sizes and lattice ratios, and signals
' unsupported codes through a message and Texturex_Succes = False.
Imports System
Imports System.Math
Imports System.Data.OleDb

Imports System.Windows.Forms.DataVisualization.Charting
Imports System.Windows.Forms
Imports System.Runtime.InteropServices
Imports System.Drawing.Imaging
Imports System.Linq
Partial Friend Class Texturex_Fortran

    ''' <summary>
    ''' Fills tables for φ1 orders 0..Lmaxp_Sup, Φ orders 0..lmax and φ2 orders that are multiples
    ''' of 4, then the Φ-series tables for odd l from 9 to lmax. Each node table holds a value at
    ''' the node angle. Each p-prefixed twin holds the integral of the same function over that
    ''' node's cell, so callers can choose between point sampling and cell integration.
    ''' </summary>
    Private Sub Prepac(ByRef lmax As Integer)
        Dim l As Integer
        Dim lm1 As Integer
        Dim i As Integer
        Dim k As Integer
        Dim ia As Integer
        Dim in1 As Integer
        Dim ip1 As Integer
        Dim m2 As Integer
        Dim mu As Integer
        Dim mi2 As Integer
        Dim j As Integer
        Dim mu1 As Integer
        Dim is1 As Integer
        Dim nu As Integer
        Dim i2 As Integer
        Dim gamma As Double
        Dim sp As Double
        Dim sd As Double

        Dim pas_phi1 As Double
        Dim pas_phi As Double
        Dim pas_phi2 As Double
        Dim flttmul As Double
        Dim flttmls As Double
        Dim flttcol As Double
        Dim finim1 As Double
        Dim finip1 As Double
        Dim fis1m1 As Double
        Dim finic1(361) As Double
        Dim phi1(360) As Double
        Dim finic(90) As Double
        Dim phi(90) As Double
        Dim finic2(180) As Double
        Dim cfi2(180) As Double

        Dim fiv(4) As Double

        ' pl holds the weighted Q products for the current (l, mu, nu). Because l only grows in
        ' the final loop, entries above the current l+1 are never written there and stay zero when
        ' the sums read up to lmax.
        Dim pl(Lmaxm + 1) As Double
        ' ReDim without Preserve clears these tables on each call. The last dimension holds the
        ' two components, 1 and 2.
        ReDim csnfi1(Lmaxp_Sup + 1, nb_phi1, 2)
        ReDim cssfi(Lmaxp_Sup + 1, nb_phi, 2)
        ReDim csmfi2(CInt(Lmaxp_Sup / 4 + 1), nb_phi2, 2)

        ReDim pcsnf1(Lmaxp_Sup + 1, nb_phi1, 2)
        ReDim pcsfi(Lmaxp_Sup + 1, nb_phi, 2)
        ReDim pcsmf2(CInt(Lmaxp_Sup / MulZ + 1), nb_phi2, 2)

        ' All three angles share one step in radians. pp12r is the φ1×φ2 cell area, used later in
        ' Tlmuni's quadrature weight.
        pas_phi1 = Angular_Step_rad
        pas_phi = Angular_Step_rad
        pas_phi2 = Angular_Step_rad
        pp12r = pas_phi1 * pas_phi2

        ' Cell boundaries are set so that finic1(ia) and finic1(ia+1) bracket node ia at
        ' (ia-1)·step, halfway to each neighbour. With a 5° step, node 2 at 5° spans 2.5°..7.5°,
        ' and node 1 spans 0..2.5°.
        finic1(1) = 0.0

        For ia = 1 To nb_phi1
            phi1(ia) = (ia - 1) * pas_phi1
            finic1(ia + 1) = ia * pas_phi1 - pas_phi1 / 2.0
            ' End nodes own only a half cell, so they get trapezoid weight 0.5; every other node
            ' gets 1.
            If ia = 1 Or ia = nb_phi1 Then
                xbt1(ia) = 0.5
            Else
                xbt1(ia) = 1.0
            End If
        Next
        ' The last upper boundary is set to the range limit in radians rather than half a step
        ' past the last node.
        finic1(nb_phi1 + 1) = Phi1_limite * rad
        finic(1) = 0.0

        ' Φ node angles go into CFI; Φ gets no end weights in this routine.
        For k = 1 To nb_phi
            CFI(k) = (k - 1) * pas_phi
            finic(k + 1) = k * pas_phi - pas_phi / 2.0
        Next
        finic(nb_phi + 1) = Phi_limite * rad

        finic2(1) = 0.0
        ' xbt2 is set to 1 and then lowered to 0.5 at both ends, the same pattern as xbt1.
        For i = 1 To nb_phi2
            cfi2(i) = (i - 1) * pas_phi2
            finic2(i + 1) = i * pas_phi2 - pas_phi2 / 2.0
            xbt2(i) = 1.0
            If i = 1 Or i = nb_phi2 Then
                xbt2(i) = 0.5
            End If

        Next
        finic2(nb_phi2 + 1) = Phi2_limite * rad

        ' For each φ1 node and order n = 0..Lmaxp_Sup, row n+1 stores a pair of trig values. j
        ' flips between 1 and -1 so that it is 1 for even n.
        For ip1 = 1 To nb_phi1
            fis1m1 = phi1(ip1)
            finip1 = finic1(ip1)
            finim1 = finic1(ip1 + 1)

            j = -1
            For in1 = 0 To Lmaxp_Sup
                j = -j
                l = in1 + 1
                flttmul = in1 * fis1m1
                flttmls = in1 * finip1
                flttcol = in1 * finim1
                ' Even n store (cos nφ1, −sin nφ1); odd n store (−sin nφ1, −cos nφ1).
                If j = 1 Then
                    csnfi1(l, ip1, 1) = Cos(flttmul)
                    csnfi1(l, ip1, 2) = -Sin(flttmul)
                Else
                    csnfi1(l, ip1, 1) = -Sin(flttmul)
                    csnfi1(l, ip1, 2) = -Cos(flttmul)
                End If

                ' pcsnf1 is the exact integral of the same pair over the cell from finic1(ip1) to
                ' finic1(ip1+1), e.g. ∫cos nφ dφ = (sin nb − sin na)/n. Order 0 would divide by
                ' zero, so it stores the step width instead.
                If in1 = 0 Then
                    pcsnf1(l, ip1, 1) = pas_phi1
                    pcsnf1(l, ip1, 2) = 0.0
                Else
                    If j = 1 Then
                        pcsnf1(l, ip1, 1) = (Sin(flttcol) - Sin(flttmls)) / in1
                        pcsnf1(l, ip1, 2) = (Cos(flttcol) - Cos(flttmls)) / in1
                    Else
                        pcsnf1(l, ip1, 1) = (Cos(flttcol) - Cos(flttmls)) / in1
                        pcsnf1(l, ip1, 2) = -(Sin(flttcol) - Sin(flttmls)) / in1
                    End If
                End If

            Next
        Next

        ' φ2 keeps only orders that are multiples of 4 in m2 = CInt(lmax/4 + 1) rows. For example,
        ' lmax = 16 gives 5 rows for orders 0, 4, 8, 12, 16.
        m2 = CInt(lmax / 4 + 1)
        For ip1 = 1 To nb_phi2
            fis1m1 = cfi2(ip1)
            finip1 = finic2(ip1)
            finim1 = finic2(ip1 + 1)

            For in1 = 1 To m2
                mu1 = 4 * (in1 - 1)
                flttmul = mu1 * fis1m1
                flttmls = mu1 * finip1
                flttcol = mu1 * finim1
                csmfi2(in1, ip1, 1) = Cos(flttmul)
                csmfi2(in1, ip1, 2) = Sin(flttmul)

                ' Rows hold (cos, sin) of mu·φ2, with integrals ∫cos = (sin b − sin a)/mu and ∫sin
                ' = −(cos b − cos a)/mu. Order 0 again stores the step width.
                If mu1 = 0 Then
                    pcsmf2(in1, ip1, 1) = pas_phi2
                    pcsmf2(in1, ip1, 2) = 0.0
                Else
                    pcsmf2(in1, ip1, 1) = (Sin(flttcol) - Sin(flttmls)) / mu1
                    pcsmf2(in1, ip1, 2) = -(Cos(flttcol) - Cos(flttmls)) / mu1
                End If

            Next
        Next

        ' For Φ, cssfi holds (cos nΦ, sin nΦ) at the nodes for n = 0..lmax, while pcsfi holds the
        ' cell integrals of those functions multiplied by sin Φ.
        For ip1 = 1 To nb_phi
            fis1m1 = CFI(ip1)
            finip1 = finic(ip1)
            finim1 = finic(ip1 + 1)
            ' Orders 0 and 1 are written out because the general formula below divides by n−1.
            ' They use ∫sinΦ = −(cos b − cos a), ∫cosΦ sinΦ = −¼(cos 2b − cos 2a) and ∫sin²Φ = Φ/2
            ' − ¼ sin 2Φ, with the width taken as the step.
            pcsfi(1, ip1, 1) = -(Cos(finim1) - Cos(finip1))
            pcsfi(1, ip1, 2) = 0.0
            pcsfi(2, ip1, 1) = -0.25 * (Cos(2.0 * finim1) - Cos(2.0 * finip1))
            pcsfi(2, ip1, 2) = 0.5 * pas_phi - 0.25 * (Sin(2.0 * finim1) - Sin(2.0 * finip1))
            cssfi(1, ip1, 1) = 1.0
            cssfi(1, ip1, 2) = 0.0
            cssfi(2, ip1, 1) = Cos(fis1m1)
            cssfi(2, ip1, 2) = Sin(fis1m1)

            For in1 = 2 To lmax
                i = in1 + 1
                flttmul = in1 * fis1m1
                cssfi(i, ip1, 1) = Cos(flttmul)
                cssfi(i, ip1, 2) = Sin(flttmul)

                ' Uses cos nΦ sinΦ = ½[sin(n+1)Φ − sin(n−1)Φ]. The four fiv terms are the
                ' antiderivative at the upper bound minus that at the lower bound, halved after
                ' summing.
                flttcol = (in1 + 1) * finim1
                fiv(1) = -Cos(flttcol) / (in1 + 1)
                flttcol = (in1 - 1) * finim1
                fiv(2) = Cos(flttcol) / (in1 - 1)

                flttmls = (in1 + 1) * finip1
                fiv(3) = Cos(flttmls) / (in1 + 1)
                flttmls = (in1 - 1) * finip1
                fiv(4) = -Cos(flttmls) / (in1 - 1)

                pcsfi(i, ip1, 1) = 0.5 * fiv.Sum()

                ' Likewise, sin nΦ sinΦ = ½[cos(n−1)Φ − cos(n+1)Φ] is integrated the same way.
                flttcol = (in1 - 1) * finim1
                fiv(1) = Sin(flttcol) / (in1 - 1)
                flttcol = (in1 + 1) * finim1
                fiv(2) = -Sin(flttcol) / (in1 + 1)

                flttmls = (in1 - 1) * finip1
                fiv(3) = -Sin(flttmls) / (in1 - 1)
                flttmls = (in1 + 1) * finip1
                fiv(4) = Sin(flttmls) / (in1 + 1)

                pcsfi(i, ip1, 2) = 0.5 * fiv.Sum()

            Next
        Next

        ' These four series tables are not reallocated here, so they are zeroed explicitly.
        ' Entries the loop below does not reach stay zero.
        For ip1 = 0 To css1.GetLength(0) - 1
            For j = 0 To css1.GetLength(1) - 1
                For l = 0 To css1.GetLength(2) - 1
                    For k = 0 To css1.GetLength(3) - 1
                        css1(ip1, j, l, k) = 0.0
                    Next
                Next
            Next
        Next

        For ip1 = 0 To pcss1.GetLength(0) - 1
            For j = 0 To pcss1.GetLength(1) - 1
                For l = 0 To pcss1.GetLength(2) - 1
                    For k = 0 To pcss1.GetLength(3) - 1
                        pcss1(ip1, j, l, k) = 0.0
                    Next
                Next
            Next
        Next

        For ip1 = 0 To css2.GetLength(0) - 1
            For j = 0 To css2.GetLength(1) - 1
                For l = 0 To css2.GetLength(2) - 1
                    For k = 0 To css2.GetLength(3) - 1
                        css2(ip1, j, l, k) = 0.0
                    Next
                Next
            Next
        Next

        For ip1 = 0 To pcss2.GetLength(0) - 1
            For j = 0 To pcss2.GetLength(1) - 1
                For l = 0 To pcss2.GetLength(2) - 1
                    For k = 0 To pcss2.GetLength(3) - 1
                        pcss2(ip1, j, l, k) = 0.0
                    Next
                Next
            Next
        Next

        ' Series tables are built only for odd l from lmin = 9 up to lmax. The last index lm1 =
        ' l\2 − 3 maps l = 9 to 1, 11 to 2 and 13 to 3. Tlmuni uses the same mapping for l2, so
        ' the two must change together.
        lmin = 9
        For k = lmin To lmax Step 2
            lm1 = k \ 2 - 3
            l = k + 1
            ' dim_c counts the mu values 0, 4, 8, … not above l, e.g. 3 for both l = 9 and l = 11.
            ' Tlmuni's i6 = l\4 + 1 matches it.
            Dim dim_c As Integer = k \ 4 + 1
            m2 = l
            For ip1 = 1 To dim_c
                mu = (ip1 - 1) * 4
                mu1 = mu * (mu + 1) \ 2
                j = -1
                ' This loop runs over nu = 0..l. Even nu select component 1 (cos) and odd nu
                ' select component 2 (sin) of the Φ tables.
                For mu1 = 1 To l
                    j = -j
                    If j > 0 Then is1 = 1 Else is1 = 2
                    nu = mu1 - 1
                    mi2 = nu * (nu + 1) \ 2

                    ' pl(i+1) = γ·X_Qlmn(l,mu,i)·X_Qlmn(l,i,nu) for i = 0..l, with γ = 1 for i = 0
                    ' and 2 otherwise.
                    For in1 = 1 To m2
                        i = in1 - 1
                        gamma = 2.0
                        If i = 0 Then gamma = 1.0
                        pl(in1) = gamma * X_Qlmn(k, mu, i) * X_Qlmn(k, i, nu)
                    Next

                    ' At every Φ node, the sum of pl(i+1) times the chosen trig term of iΦ is
                    ' split by the parity of i. Even i go to css1/pcss1 and odd i go to
                    ' css2/pcss2, as both node values and cell integrals.
                    For ia = 1 To nb_phi
                        sp = 0.0
                        sd = 0.0
                        For i = 0 To lmax Step 2
                            i2 = i + 1
                            sp = sp + pl(i2) * cssfi(i2, ia, is1)
                            sd = sd + pl(i2) * pcsfi(i2, ia, is1)
                        Next
                        css1(ip1, ia, mu1, lm1) = sp
                        pcss1(ip1, ia, mu1, lm1) = sd

                        sp = 0.0
                        sd = 0.0
                        For i = 1 To lmax Step 2
                            i2 = i + 1
                            sp = sp + pl(i2) * cssfi(i2, ia, is1)
                            sd = sd + pl(i2) * pcsfi(i2, ia, is1)
                        Next
                        css2(ip1, ia, mu1, lm1) = sp
                        pcss2(ip1, ia, mu1, lm1) = sd
                    Next
                Next

            Next
        Next

    End Sub

    ''' <summary>
    ''' At every grid node, sums over the mu rows 0, 4, … of BB(l, mu, ia) times the φ1, Φ and φ2
    ''' factors, giving the two components cnp and cnm. n serves both as the φ1 order row and as the
    ''' nu index of css1/css2. l must be one of the odd orders Prepac filled. rtf/xtf keep the sums
    ''' scaled by √(2π), while rtp/xtp multiply them by the node's quadrature weight.
    ''' </summary>
    Private Sub Tlmuni(ByRef l As Integer, ByRef mu As Integer, ByRef n As Integer)

        Dim l2 As Integer
        Dim i6 As Integer
        Dim mu1 As Integer
        Dim ia As Integer
        Dim is1 As Integer
        Dim ib As Integer
        Dim flttcos As Double = Sqrt(2.0 * PI)
        Dim flttpi2 As Double = 8.0 * PI * PI
        Dim flttnorm As Double = flttcos / flttpi2
        Dim pmp As Double
        Dim pmm As Double
        Dim cnp As Double
        Dim cnm As Double
        Dim tct As Double
        Dim tcs As Double
        Dim pp0r As Double
        Dim pp1r As Double
        Dim flttcol As Double
        Dim flttpls As Double
        Dim fionp As Double
        Dim fionm As Double

        ' l2 and i6 repeat Prepac's lm1 and dim_c mapping; for example, l = 11 gives l2 = 2 and i6
        ' = 3.
        l2 = l \ 2 - 3
        i6 = l \ 4 + 1

        For mu1 = 1 To nb_phi1
            pmp = csnfi1(n, mu1, 1)
            pmm = csnfi1(n, mu1, 2)
            ' The weight so far is √(2π)/(8π²) × the trapezoid φ1 weight × the φ1φ2 cell area.
            ' ttcos(is1) and xbt2(ib) complete it per Φ and φ2 node.
            tct = flttnorm * xbt1(mu1) * pp12r

            For is1 = 1 To nb_phi
                tcs = tct * ttcos(is1)
                For ib = 1 To nb_phi2
                    pp0r = tcs * xbt2(ib)
                    cnp = 0.0
                    cnm = 0.0
                    For ia = 1 To i6
                        pp1r = BB(l, mu, ia)

                        flttcol = csmfi2(ia, ib, 1)
                        flttpls = csmfi2(ia, ib, 2)
                        fionp = css1(ia, is1, n, l2)
                        fionm = css2(ia, is1, n, l2)
                        ' The φ1 pair (pmp, pmm) multiplies the φ2 (cos, sin) values and the
                        ' even/odd Φ sums. cnp pairs pmp with cos·css1 and pmm with sin·css2,
                        ' while cnm uses the rotated combination with −pmm and pmp.
                        cnp = cnp + pp1r * (pmp * flttcol * fionp + pmm * flttpls * fionm)
                        cnm = cnm + pp1r * (-pmm * flttcol * fionp + pmp * flttpls * fionm)

                    Next
                    rtf_1_1(mu1, is1, ib) = flttcos * cnp
                    xtf_1_1(mu1, is1, ib) = flttcos * cnm

                    rtp_1_1(mu1, is1, ib) = cnp * pp0r
                    xtp_1_1(mu1, is1, ib) = cnm * pp0r
                Next
            Next
        Next

    End Sub

    ''' <summary>
    ''' Computes the same sums as Tlmuni but stores them in flat arrays, with φ2 varying fastest,
    ''' then Φ, then φ1. Node (mu1, is1, ib) lands at ((mu1−1)·nb_phi + is1−1)·nb_phi2 + ib−1; with
    ''' nb_phi = nb_phi2 = 19, node (2, 1, 1) lands at 361.
    ''' </summary>
    Private Sub Tlmuni_1D(ByRef l As Integer, ByRef mu As Integer, ByRef n As Integer)

        Dim l2 As Integer
        Dim i6 As Integer
        Dim mu1 As Integer
        Dim ia As Integer
        Dim is1 As Integer
        Dim ib As Integer
        Dim inp As Long
        Dim flttcos As Double = Sqrt(2.0 * PI)
        Dim flttpi2 As Double = 8.0 * PI * PI
        Dim flttnorm As Double = flttcos / flttpi2
        Dim pmp As Double
        Dim pmm As Double
        Dim p10 As Double
        Dim cnp As Double
        Dim cnm As Double
        Dim tct As Double
        Dim tcs As Double
        Dim pp031_n As Double
        Dim ilm As Double
        Dim ilp As Double
        Dim kimn As Double
        Dim kipn As Double

        l2 = l \ 2 - 3
        i6 = l \ 4 + 1

        ' Starting at −1 and incrementing before each write gives the first node index 0, so the
        ' flat arrays are filled from 0 to nb_phi1·nb_phi·nb_phi2 − 1.
        inp = -1
        For mu1 = 1 To nb_phi1
            pmp = csnfi1(n, mu1, 1)
            pmm = csnfi1(n, mu1, 2)
            tct = flttnorm * xbt1(mu1) * pp12r

            For is1 = 1 To nb_phi
                tcs = tct * ttcos(is1)
                For ib = 1 To nb_phi2
                    inp = inp + 1
                    p10 = tcs * xbt2(ib)
                    cnp = 0.0
                    cnm = 0.0
                    For ia = 1 To i6
                        pp031_n = BB(l, mu, ia)
                        ilm = csmfi2(ia, ib, 1)
                        ilp = csmfi2(ia, ib, 2)
                        kimn = css1(ia, is1, n, l2)
                        kipn = css2(ia, is1, n, l2)
                        cnp += pp031_n * (pmp * ilm * kimn + pmm * ilp * kipn)
                        cnm += pp031_n * (-pmm * ilm * kimn + pmp * ilp * kipn)
                    Next
                    rtf_1D(CInt(inp)) = flttcos * cnp
                    xtf_1D(CInt(inp)) = flttcos * cnm
                    rtp_1D(CInt(inp)) = cnp * p10
                    xtp_1D(CInt(inp)) = cnm * p10

                Next
            Next
        Next
    End Sub




    ''' <summary>
    ''' Dispatches the Euler-section computation on the phase's symmetry code. Each supported branch
    ''' sizes the three angle grids before its setup calls, because the later routines size arrays
    ''' and loop by nb_phi1, nb_phi and nb_phi2. Unhandled codes show a message and set
    ''' Texturex_Succes to False.
    ''' </summary>
    Private Sub Calcul_Sections()
        Dim c As Boolean
        ' The flag is reset at entry, so a failure from an earlier call does not carry over.
        Texturex_Succes = True
        Select Case From_CLM
            Case 2
                If c Then
                    Select Case la_Phase.SYM
                        Case "O"
                            LecClmn_Cub()
                        Case "D6", "C6", "D3", "C3", "D4", "C4", "D2", "C2"
                            LecClmn()
                        Case Else
                            MsgBox("This crystal symmetry: " & la_Phase.SYM & ", is not yet implemented in TORVATRO pole figure calculation.")
                            Texturex_Succes = False
                            Exit Sub
                    End Select
                End If
        End Select

        Select Case la_Phase.SYM
            Case "O"
                ' The node count includes both ends. A limit of 90 with step 5 gives Int(18) + 1 =
                ' 19 nodes at 0..90, and Int drops a partial last interval when the limit is not a
                ' multiple of the step.
                nb_phi1 = Int(Phi1_limite / Angular_Step) + 1
                nb_phi = Int(Phi_limite / Angular_Step) + 1
                nb_phi2 = Int(Phi2_limite / Angular_Step) + 1
                ' The "O" branch uses MdeL_Cub and CSYMP around Calcul_Qlmn, then
                ' Calcul_Sections_Cubique; the other supported codes use CMDEL instead.
                MdeL_Cub(MdL)
                Calcul_Qlmn()
                CSYMP(Lmaxp)
                Calcul_Sections_Cubique()

                If Texturex_Succes = False Then Exit Sub
            Case "T"
                MsgBox("This crystal symmetry ""T"" is not yet implemented in TORVATRO Euler sections calculation.")
                Texturex_Succes = False
                Exit Sub
            Case "D6"
                ' D6, C6, D3 and C3 set only csa = c/a. D codes go to Calcul_Sections_Basse_Sym
                ' and C codes go to Calcul_Sections_Basse_Sym_Cyclique.
                csa = la_Phase.latt_c / la_Phase.latt_a
                nb_phi1 = Int(Phi1_limite / Angular_Step) + 1
                nb_phi = Int(Phi_limite / Angular_Step) + 1
                nb_phi2 = Int(Phi2_limite / Angular_Step) + 1
                CMDEL()
                Calcul_Qlmn()

                Calcul_Sections_Basse_Sym()
                If Texturex_Succes = False Then Exit Sub
            Case "C6"
                csa = la_Phase.latt_c / la_Phase.latt_a
                nb_phi1 = Int(Phi1_limite / Angular_Step) + 1
                nb_phi = Int(Phi_limite / Angular_Step) + 1
                nb_phi2 = Int(Phi2_limite / Angular_Step) + 1
                CMDEL()
                Calcul_Qlmn()

                Calcul_Sections_Basse_Sym_Cyclique()
            Case "D3"
                csa = la_Phase.latt_c / la_Phase.latt_a
                nb_phi1 = Int(Phi1_limite / Angular_Step) + 1
                nb_phi = Int(Phi_limite / Angular_Step) + 1
                nb_phi2 = Int(Phi2_limite / Angular_Step) + 1
                CMDEL()
                Calcul_Qlmn()

                Calcul_Sections_Basse_Sym()
            Case "C3"
                csa = la_Phase.latt_c / la_Phase.latt_a
                nb_phi1 = Int(Phi1_limite / Angular_Step) + 1
                nb_phi = Int(Phi_limite / Angular_Step) + 1
                nb_phi2 = Int(Phi2_limite / Angular_Step) + 1
                CMDEL()
                Calcul_Qlmn()

                Calcul_Sections_Basse_Sym_Cyclique()
            Case "D4"
                csa = la_Phase.latt_c / la_Phase.latt_a
                ' D4, C4, D2 and C2 also set bsa = b/a before CMDEL.
                bsa = la_Phase.Latt_b / la_Phase.latt_a

                nb_phi1 = Int(Phi1_limite / Angular_Step) + 1
                nb_phi = Int(Phi_limite / Angular_Step) + 1
                nb_phi2 = Int(Phi2_limite / Angular_Step) + 1
                CMDEL()
                Calcul_Qlmn()

                Calcul_Sections_Basse_Sym()
            Case "C4"
                csa = la_Phase.latt_c / la_Phase.latt_a
                bsa = la_Phase.Latt_b / la_Phase.latt_a

                nb_phi1 = Int(Phi1_limite / Angular_Step) + 1
                nb_phi = Int(Phi_limite / Angular_Step) + 1
                nb_phi2 = Int(Phi2_limite / Angular_Step) + 1
                CMDEL()

                Calcul_Qlmn()

                Calcul_Sections_Basse_Sym_Cyclique()

            Case "D2"
                csa = la_Phase.latt_c / la_Phase.latt_a
                bsa = la_Phase.Latt_b / la_Phase.latt_a

                nb_phi1 = Int(Phi1_limite / Angular_Step) + 1
                nb_phi = Int(Phi_limite / Angular_Step) + 1
                nb_phi2 = Int(Phi2_limite / Angular_Step) + 1
                CMDEL()
                Calcul_Qlmn()

                Calcul_Sections_Basse_Sym()

            Case "C2"
                csa = la_Phase.latt_c / la_Phase.latt_a
                bsa = la_Phase.Latt_b / la_Phase.latt_a
                nb_phi1 = Int(Phi1_limite / Angular_Step) + 1
                nb_phi = Int(Phi_limite / Angular_Step) + 1
                nb_phi2 = Int(Phi2_limite / Angular_Step) + 1
                CMDEL()

                Calcul_Qlmn()

                Calcul_Sections_Basse_Sym_Cyclique()
            Case "C1"
                MsgBox("This crystal symmetry ""C1"" is not yet implemented in TORVATRO Euler sections calculation.")
                Texturex_Succes = False
                Exit Sub

            Case Else
                ' The message takes its symbol from les_spaces_groupes at index Spatial_Grp − 1,
                ' not from la_Phase.SYM.
                MsgBox("Unknown Laue Class: " & les_spaces_groupes(la_Phase.Spatial_Grp - 1).SYM & ", the calculation stops here.")
                Texturex_Succes = False
                Exit Sub

        End Select


    End Sub

End Class 'Texturex_Fortran
