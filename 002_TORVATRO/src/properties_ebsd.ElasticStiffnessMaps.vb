' Turns a 6x6 matrix typed into the form into whole-map and per-pixel elastic results for the
' loaded EBSD orientation map. vazycalculE reads the matrix and inverts it. It rotates both the
' matrix and its block-scaled inverse into each pixel's frame from three Euler angles, and
' averages them over the grid into the Voigt and Reuss-type 6x6 results. A second pixel pass fills
' per-pixel arrays for bulk and shear moduli (Voigt, Reuss, Hill), Young's modulus, Poisson's
' ratio, a hardness value and one chosen matrix entry. The averaged matrices are shown in label
' grids and inverted again, and each property ticked in the check boxes is drawn as a MAP in
' listmap. Progress runs through I_Step_G and N_Step_G, which must be set before each debut_PGB or
' active_PGB call and are cleared before fin_PGB.
Imports Accord.Math
Imports Accord.Statistics

Partial Public Class properties_ebsd
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs the whole calculation from the form's current control values. lo_EBSD must hold Phi1,
    ''' Phi0 and Phi2 arrays covering NbpixX by NbpixY, and every LA_PROP_* array written below must
    ''' be at least that size, since only LA_PROP_MAP is re-dimensioned here.
    ''' </summary>
    Public Sub vazycalculE()
        '                  6x6 Elastic Stiffness Matrix

        N_Step_G = 3
        I_Step_G = 0


        ' Decimal places for every result label. The rounded label text is later read back to
        ' build CompliR and CompliH, so changing this also changes those inverses.
        Dim ndecimal = 2

        ReDim LA_PROP_MAP(lo_EBSD.NbpixX - 1, lo_EBSD.NbpixY - 1)


        Dim somv As Double
        Dim somr As Double

        ' somv and somr are Double accumulators while the 6x6 work matrices are Single, so the
        ' sums lose less precision than the matrices they add up.
        Dim iX, iY As Integer
        Dim j As Integer
        Dim GamV(5, 5), SsR(5, 5) As Single

        ' Text box TB_velRC holds row R and column C, both counted from 0, so it goes to mat6(R+1,
        ' C+1) here and to GamV(R, C) below. mat6 is filled, and SSSS is read, at indices 1 to 6
        ' around inversemat. Val reads a leading number with a period as decimal separator and
        ' gives 0 when the text does not start with a number, so a blank box becomes a zero entry.
        mat6(1, 1) = Val(TB_vel00.Text)
        mat6(2, 1) = Val(TB_vel10.Text)
        mat6(3, 1) = Val(TB_vel20.Text)
        mat6(1, 2) = Val(TB_vel01.Text)
        mat6(2, 2) = Val(TB_vel11.Text)
        mat6(3, 2) = Val(TB_vel21.Text)
        mat6(1, 3) = Val(TB_vel02.Text)
        mat6(2, 3) = Val(TB_vel12.Text)
        mat6(3, 3) = Val(TB_vel22.Text)
        mat6(1, 4) = Val(TB_vel03.Text)
        mat6(1, 5) = Val(TB_vel04.Text)
        mat6(1, 6) = Val(TB_vel05.Text)
        mat6(2, 4) = Val(TB_vel13.Text)
        mat6(2, 5) = Val(TB_vel14.Text)
        mat6(2, 6) = Val(TB_vel15.Text)
        mat6(3, 4) = Val(TB_vel23.Text)
        mat6(3, 5) = Val(TB_vel24.Text)
        mat6(3, 6) = Val(TB_vel25.Text)
        mat6(4, 1) = Val(TB_vel30.Text)
        mat6(5, 1) = Val(TB_vel40.Text)
        mat6(6, 1) = Val(TB_vel50.Text)
        mat6(4, 2) = Val(TB_vel31.Text)
        mat6(5, 2) = Val(TB_vel41.Text)
        mat6(6, 2) = Val(TB_vel51.Text)
        mat6(4, 3) = Val(TB_vel32.Text)
        mat6(5, 3) = Val(TB_vel42.Text)
        mat6(6, 3) = Val(TB_vel52.Text)
        mat6(4, 4) = Val(TB_vel33.Text)
        mat6(5, 4) = Val(TB_vel43.Text)
        mat6(6, 4) = Val(TB_vel53.Text)
        mat6(4, 5) = Val(TB_vel34.Text)
        mat6(5, 5) = Val(TB_vel44.Text)
        mat6(6, 5) = Val(TB_vel54.Text)
        mat6(4, 6) = Val(TB_vel35.Text)
        mat6(5, 6) = Val(TB_vel45.Text)
        mat6(6, 6) = Val(TB_vel55.Text)

        ' The same 36 values again, at 0-based indices, for the matmul products. If a box is added
        ' or renamed, both copies must change together.
        GamV(0, 0) = Val(TB_vel00.Text)
        GamV(1, 0) = Val(TB_vel10.Text)
        GamV(2, 0) = Val(TB_vel20.Text)
        GamV(0, 1) = Val(TB_vel01.Text)
        GamV(1, 1) = Val(TB_vel11.Text)
        GamV(2, 1) = Val(TB_vel21.Text)
        GamV(0, 2) = Val(TB_vel02.Text)
        GamV(1, 2) = Val(TB_vel12.Text)
        GamV(2, 2) = Val(TB_vel22.Text)
        GamV(0, 3) = Val(TB_vel03.Text)
        GamV(0, 4) = Val(TB_vel04.Text)
        GamV(0, 5) = Val(TB_vel05.Text)
        GamV(1, 3) = Val(TB_vel13.Text)
        GamV(1, 4) = Val(TB_vel14.Text)
        GamV(1, 5) = Val(TB_vel15.Text)
        GamV(2, 3) = Val(TB_vel23.Text)
        GamV(2, 4) = Val(TB_vel24.Text)
        GamV(2, 5) = Val(TB_vel25.Text)
        GamV(3, 0) = Val(TB_vel30.Text)
        GamV(4, 0) = Val(TB_vel40.Text)
        GamV(5, 0) = Val(TB_vel50.Text)
        GamV(3, 1) = Val(TB_vel31.Text)
        GamV(4, 1) = Val(TB_vel41.Text)
        GamV(5, 1) = Val(TB_vel51.Text)
        GamV(3, 2) = Val(TB_vel32.Text)
        GamV(4, 2) = Val(TB_vel42.Text)
        GamV(5, 2) = Val(TB_vel52.Text)
        GamV(3, 3) = Val(TB_vel33.Text)
        GamV(4, 3) = Val(TB_vel43.Text)
        GamV(5, 3) = Val(TB_vel53.Text)
        GamV(3, 4) = Val(TB_vel34.Text)
        GamV(4, 4) = Val(TB_vel44.Text)
        GamV(5, 4) = Val(TB_vel54.Text)
        GamV(3, 5) = Val(TB_vel35.Text)
        GamV(4, 5) = Val(TB_vel45.Text)
        GamV(5, 5) = Val(TB_vel55.Text)


        ' Step one of the progress bar is the averaging pass.
        I_Step_G = I_Step_G + 1
        debut_PGB("Calculating Elastic stiffness", I_Step_G, N_Step_G)

        ' SSSS is the inverse of the entered matrix. SsR splits it into 3x3 blocks: the upper-left
        ' block is divided by coeff1R, both off-diagonal blocks by coeff2R and the lower-right
        ' block by coeff3R. The same block layout recurs in every block-scaled copy further down.
        SSSS = inversemat(mat6, 6)
        SsR(0, 0) = SSSS(1, 1) / coeff1R
        SsR(1, 0) = SSSS(2, 1) / coeff1R
        SsR(2, 0) = SSSS(3, 1) / coeff1R
        SsR(0, 1) = SSSS(1, 2) / coeff1R
        SsR(1, 1) = SSSS(2, 2) / coeff1R
        SsR(2, 1) = SSSS(3, 2) / coeff1R
        SsR(0, 2) = SSSS(1, 3) / coeff1R
        SsR(1, 2) = SSSS(2, 3) / coeff1R
        SsR(2, 2) = SSSS(3, 3) / coeff1R
        SsR(0, 3) = SSSS(1, 4) / coeff2R
        SsR(0, 4) = SSSS(1, 5) / coeff2R
        SsR(0, 5) = SSSS(1, 6) / coeff2R
        SsR(1, 3) = SSSS(2, 4) / coeff2R
        SsR(1, 4) = SSSS(2, 5) / coeff2R
        SsR(1, 5) = SSSS(2, 6) / coeff2R
        SsR(2, 3) = SSSS(3, 4) / coeff2R
        SsR(2, 4) = SSSS(3, 5) / coeff2R
        SsR(2, 5) = SSSS(3, 6) / coeff2R
        SsR(3, 0) = SSSS(4, 1) / coeff2R
        SsR(4, 0) = SSSS(5, 1) / coeff2R
        SsR(5, 0) = SSSS(6, 1) / coeff2R
        SsR(3, 1) = SSSS(4, 2) / coeff2R
        SsR(4, 1) = SSSS(5, 2) / coeff2R
        SsR(5, 1) = SSSS(6, 2) / coeff2R
        SsR(3, 2) = SSSS(4, 3) / coeff2R
        SsR(4, 2) = SSSS(5, 3) / coeff2R
        SsR(5, 2) = SSSS(6, 3) / coeff2R
        SsR(3, 3) = SSSS(4, 4) / coeff3R
        SsR(4, 3) = SSSS(5, 4) / coeff3R
        SsR(5, 3) = SSSS(6, 4) / coeff3R
        SsR(3, 4) = SSSS(4, 5) / coeff3R
        SsR(4, 4) = SSSS(5, 5) / coeff3R
        SsR(5, 4) = SSSS(6, 5) / coeff3R
        SsR(3, 5) = SSSS(4, 6) / coeff3R
        SsR(4, 5) = SSSS(5, 6) / coeff3R
        SsR(5, 5) = SSSS(6, 6) / coeff3R



        ' Per-pixel scratch matrices. ReDim without Preserve clears voigt and Svoigt, so the
        ' averages never carry over from an earlier run.
        Dim gg(5, 5), GamvinvR(5, 5), SsVmoinsunr(5, 5), SsV(5, 5), SsRt(5, 5) As Single
        ReDim voigt(5, 5)
        ReDim Svoigt(5, 5)

        ' The component loops are outermost, so the whole map is swept once per entry and each
        ' pixel's rotation is rebuilt 36 times. Only the (compo1, compo2) entry of each rotated
        ' matrix is summed. j counts rows across all 36 sweeps, so j / 36 runs from 0 to NbpixY
        ' over the pass. For example, with NbpixY = 100, j ends at 3600 and the bar value ends at
        ' 100.
        j = 0
        For compo1 As Integer = 0 To 5
            For compo2 As Integer = 0 To 5
                somv = 0
                somr = 0
                For iY = 0 To lo_EBSD.NbpixY - 1

                    j = j + 1
                    active_PGB(j / 36, lo_EBSD.NbpixY, I_Step_G, N_Step_G)
                    For iX = 0 To lo_EBSD.NbpixX - 1

                        ' The pixel's orientation comes from its three Euler angles, passed in
                        ' Phi1, Phi0, Phi2 order.
                        scrot = EULERtrans(lo_EBSD.Phi1(iX, iY), lo_EBSD.Phi0(iX, iY), lo_EBSD.Phi2(iX, iY))

                        ' gg is a 6x6 matrix built from the orientation, and GamvinvR is a second
                        ' 6x6 built from gg. Each rotated matrix below is the product gg · M ·
                        ' GamvinvR.
                        gg = matriceP(scrot)

                        GamvinvR = matriceMTrans(gg)

                        ' GamV is multiplied by GamvinvR first and the result is then multiplied
                        ' by gg on the left. The order matters because matrix products do not
                        ' commute.
                        SsVmoinsunr = matmul(GamV, GamvinvR, 5)
                        SsV = matmul(gg, SsVmoinsunr, 5)

                        somv += SsV(compo1, compo2) * 1.0F

                        ' Same two-sided product for the block-scaled inverse SsR. SsVmoinsunr is
                        ' reused as scratch, so its value from the GamV product is overwritten
                        ' here.
                        SsVmoinsunr = matmul(SsR, GamvinvR, 5)
                        SsRt = matmul(gg, SsVmoinsunr, 5)
                        somr += SsRt(compo1, compo2) * 1.0F


                    Next
                Next
                ' Once every pixel is summed, the totals are stored for this entry; they become
                ' averages only after the division below.
                voigt(compo1, compo2) = somv
                Svoigt(compo1, compo2) = somr
            Next
        Next


        ' Each sum is divided by lo_EBSD.nbpix. The sums ran over every cell of the NbpixX by
        ' NbpixY grid, so they become means when nbpix holds that cell count.
        For M As Integer = 0 To 5
            For n As Integer = 0 To 5
                voigt(M, n) = voigt(M, n) / lo_EBSD.nbpix
                Svoigt(M, n) = Svoigt(M, n) / lo_EBSD.nbpix
            Next
        Next


        ' Step two is the per-pixel pass. The bar advances by row.
        j = 0
        I_Step_G = I_Step_G + 1
        For iY = 0 To lo_EBSD.NbpixY - 1

            j = j + 1

            active_PGB(iY, lo_EBSD.NbpixY, I_Step_G, N_Step_G)


            For iX = 0 To lo_EBSD.NbpixX - 1
                ' Reset for each pixel, so the += below leaves one pixel's value, not a running
                ' total.
                somv = 0
                somr = 0

                scrot = EULERtrans(lo_EBSD.Phi1(iX, iY), lo_EBSD.Phi0(iX, iY), lo_EBSD.Phi2(iX, iY))

                gg = matriceP(scrot)

                GamvinvR = matriceMTrans(gg)

                SsVmoinsunr = matmul(GamV, GamvinvR, 5)
                SsV = matmul(gg, SsVmoinsunr, 5)

                ' NUD_prop_1 and NUD_prop_2 are a 1-based row and column; a value outside 1 to 6
                ' makes these array reads fail.
                somv += SsV(NUD_prop_1.Value - 1, NUD_prop_2.Value - 1)

                SsVmoinsunr = matmul(SsR, GamvinvR, 5)
                SsRt = matmul(gg, SsVmoinsunr, 5)
                somr += SsRt(NUD_prop_1.Value - 1, NUD_prop_2.Value - 1)

                ' Voigt-type values use the rotated matrix's (0,0), (0,1) and (3,3) entries. With
                ' 200, 100 and 50: bulk = (200 + 2·100) / 3 = 133.33 and shear = (200 − 100 +
                ' 3·50) / 5 = 50.
                LA_PROP_BULK_V(iX, iY) = (SsV(0, 0) + 2 * SsV(0, 1)) / 3
                LA_PROP_SHEAR_V(iX, iY) = ((SsV(0, 0) - SsV(0, 1) + 3 * SsV(3, 3))) / 5

                ' Reuss-type values use the rotated block-scaled inverse. The shear term
                ' multiplies S(3,3) by coeff3R, undoing the division applied to that block of SsR.
                ' With S(0,0) = 0.005 and S(0,1) = 0.001, bulk = 1 / (0.015 + 0.006) = 47.6. A
                ' zero denominator gives an infinite Single value rather than an exception.
                LA_PROP_BULK_R(iX, iY) = 1 / (3 * SsRt(0, 0) + 6 * SsRt(0, 1))
                LA_PROP_SHEAR_R(iX, iY) = 5 / (4 * SsRt(0, 0) - 4 * SsRt(0, 1) + 3 * SsRt(3, 3) * coeff3R)


                ' Hill values are plain means of the Voigt and Reuss ones; for example, bulk
                ' values of 133.33 and 120 give 126.67.
                LA_PROP_BULK_H(iX, iY) = (LA_PROP_BULK_V(iX, iY) + LA_PROP_BULK_R(iX, iY)) / 2
                LA_PROP_SHEAR_H(iX, iY) = (LA_PROP_SHEAR_V(iX, iY) + LA_PROP_SHEAR_R(iX, iY)) / 2

                ' Both use Hill bulk B and shear G: E = 9BG / (3B + G), then Poisson = (3B − E) /
                ' (6B). With B = 100 and G = 50, E = 45000 / 350 = 128.57 and Poisson = (300 −
                ' 128.57) / 600 = 0.286.
                LA_PROP_YOUNG(iX, iY) = 9 * LA_PROP_BULK_H(iX, iY) * LA_PROP_SHEAR_H(iX, iY) / (3 * LA_PROP_BULK_H(iX, iY) + LA_PROP_SHEAR_H(iX, iY))
                LA_PROP_POISSON(iX, iY) = (3 * LA_PROP_BULK_H(iX, iY) - LA_PROP_YOUNG(iX, iY)) / (6 * LA_PROP_BULK_H(iX, iY))
                ' koppa = G / B, so koppa² · G equals G³ / B², and the stored value is 2 · (G³ /
                ' B²)^0.585 − 3. With B = 100 and G = 50, 12.5^0.585 ≈ 4.38, giving about 5.76.
                Dim koppa As Single = LA_PROP_SHEAR_H(iX, iY) / LA_PROP_BULK_H(iX, iY)
                LA_PROP_VICKERS(iX, iY) = 2 * (koppa * koppa * LA_PROP_SHEAR_H(iX, iY)) ^ 0.585 - 3


                ' The chosen entry is stored directly for the Voigt map. The Reuss map stores the
                ' reciprocal of the rotated inverse entry, with no block factor.
                LA_PROP_MAP_V(iX, iY) = somv
                LA_PROP_MAP_R(iX, iY) = 1 / somr
                ' The Hill map averages somv with 1 / somr, further divided by the block factor of
                ' the chosen entry. These nine tests cover the upper-left block (indices 0 to 2
                ' both ways), which uses no factor.
                If (NUD_prop_1.Value - 1 = 0 And NUD_prop_2.Value - 1 = 0) Then LA_PROP_MAP_H(iX, iY) = (somv + 1 / somr) / 2
                If (NUD_prop_1.Value - 1 = 1 And NUD_prop_2.Value - 1 = 0) Then LA_PROP_MAP_H(iX, iY) = (somv + 1 / somr) / 2
                If (NUD_prop_1.Value - 1 = 2 And NUD_prop_2.Value - 1 = 0) Then LA_PROP_MAP_H(iX, iY) = (somv + 1 / somr) / 2
                If (NUD_prop_1.Value - 1 = 0 And NUD_prop_2.Value - 1 = 1) Then LA_PROP_MAP_H(iX, iY) = (somv + 1 / somr) / 2
                If (NUD_prop_1.Value - 1 = 1 And NUD_prop_2.Value - 1 = 1) Then LA_PROP_MAP_H(iX, iY) = (somv + 1 / somr) / 2
                If (NUD_prop_1.Value - 1 = 2 And NUD_prop_2.Value - 1 = 1) Then LA_PROP_MAP_H(iX, iY) = (somv + 1 / somr) / 2
                If (NUD_prop_1.Value - 1 = 0 And NUD_prop_2.Value - 1 = 2) Then LA_PROP_MAP_H(iX, iY) = (somv + 1 / somr) / 2
                If (NUD_prop_1.Value - 1 = 1 And NUD_prop_2.Value - 1 = 2) Then LA_PROP_MAP_H(iX, iY) = (somv + 1 / somr) / 2
                If (NUD_prop_1.Value - 1 = 2 And NUD_prop_2.Value - 1 = 2) Then LA_PROP_MAP_H(iX, iY) = (somv + 1 / somr) / 2

                ' Upper-right block (rows 0 to 2, columns 3 to 5): 1 / somr is also divided by
                ' coeff2R. For example, NUD values 1 and 4 give indices 0 and 3 and take this
                ' branch.
                If (NUD_prop_1.Value - 1 = 0 And NUD_prop_2.Value - 1 = 3) Then LA_PROP_MAP_H(iX, iY) = (somv + 1 / somr / coeff2R) / 2
                If (NUD_prop_1.Value - 1 = 0 And NUD_prop_2.Value - 1 = 4) Then LA_PROP_MAP_H(iX, iY) = (somv + 1 / somr / coeff2R) / 2
                If (NUD_prop_1.Value - 1 = 0 And NUD_prop_2.Value - 1 = 5) Then LA_PROP_MAP_H(iX, iY) = (somv + 1 / somr / coeff2R) / 2
                If (NUD_prop_1.Value - 1 = 1 And NUD_prop_2.Value - 1 = 3) Then LA_PROP_MAP_H(iX, iY) = (somv + 1 / somr / coeff2R) / 2
                If (NUD_prop_1.Value - 1 = 1 And NUD_prop_2.Value - 1 = 4) Then LA_PROP_MAP_H(iX, iY) = (somv + 1 / somr / coeff2R) / 2
                If (NUD_prop_1.Value - 1 = 1 And NUD_prop_2.Value - 1 = 5) Then LA_PROP_MAP_H(iX, iY) = (somv + 1 / somr / coeff2R) / 2
                If (NUD_prop_1.Value - 1 = 2 And NUD_prop_2.Value - 1 = 3) Then LA_PROP_MAP_H(iX, iY) = (somv + 1 / somr / coeff2R) / 2
                If (NUD_prop_1.Value - 1 = 2 And NUD_prop_2.Value - 1 = 4) Then LA_PROP_MAP_H(iX, iY) = (somv + 1 / somr / coeff2R) / 2
                If (NUD_prop_1.Value - 1 = 2 And NUD_prop_2.Value - 1 = 5) Then LA_PROP_MAP_H(iX, iY) = (somv + 1 / somr / coeff2R) / 2

                ' Lower-left block (rows 3 to 5, columns 0 to 2), also divided by coeff2R.
                If (NUD_prop_1.Value - 1 = 3 And NUD_prop_2.Value - 1 = 0) Then LA_PROP_MAP_H(iX, iY) = (somv + 1 / somr / coeff2R) / 2
                If (NUD_prop_1.Value - 1 = 4 And NUD_prop_2.Value - 1 = 0) Then LA_PROP_MAP_H(iX, iY) = (somv + 1 / somr / coeff2R) / 2
                If (NUD_prop_1.Value - 1 = 5 And NUD_prop_2.Value - 1 = 0) Then LA_PROP_MAP_H(iX, iY) = (somv + 1 / somr / coeff2R) / 2
                If (NUD_prop_1.Value - 1 = 3 And NUD_prop_2.Value - 1 = 1) Then LA_PROP_MAP_H(iX, iY) = (somv + 1 / somr / coeff2R) / 2
                If (NUD_prop_1.Value - 1 = 4 And NUD_prop_2.Value - 1 = 1) Then LA_PROP_MAP_H(iX, iY) = (somv + 1 / somr / coeff2R) / 2
                If (NUD_prop_1.Value - 1 = 5 And NUD_prop_2.Value - 1 = 1) Then LA_PROP_MAP_H(iX, iY) = (somv + 1 / somr / coeff2R) / 2
                If (NUD_prop_1.Value - 1 = 3 And NUD_prop_2.Value - 1 = 2) Then LA_PROP_MAP_H(iX, iY) = (somv + 1 / somr / coeff2R) / 2
                If (NUD_prop_1.Value - 1 = 4 And NUD_prop_2.Value - 1 = 2) Then LA_PROP_MAP_H(iX, iY) = (somv + 1 / somr / coeff2R) / 2
                If (NUD_prop_1.Value - 1 = 5 And NUD_prop_2.Value - 1 = 2) Then LA_PROP_MAP_H(iX, iY) = (somv + 1 / somr / coeff2R) / 2

                ' Lower-right block (indices 3 to 5 both ways), divided by coeff3R. The 36 tests
                ' exclude one another, so exactly one assigns for any valid pair.
                If (NUD_prop_1.Value - 1 = 3 And NUD_prop_2.Value - 1 = 3) Then LA_PROP_MAP_H(iX, iY) = (somv + 1 / somr / coeff3R) / 2
                If (NUD_prop_1.Value - 1 = 4 And NUD_prop_2.Value - 1 = 3) Then LA_PROP_MAP_H(iX, iY) = (somv + 1 / somr / coeff3R) / 2
                If (NUD_prop_1.Value - 1 = 5 And NUD_prop_2.Value - 1 = 3) Then LA_PROP_MAP_H(iX, iY) = (somv + 1 / somr / coeff3R) / 2
                If (NUD_prop_1.Value - 1 = 3 And NUD_prop_2.Value - 1 = 4) Then LA_PROP_MAP_H(iX, iY) = (somv + 1 / somr / coeff3R) / 2
                If (NUD_prop_1.Value - 1 = 4 And NUD_prop_2.Value - 1 = 4) Then LA_PROP_MAP_H(iX, iY) = (somv + 1 / somr / coeff3R) / 2
                If (NUD_prop_1.Value - 1 = 5 And NUD_prop_2.Value - 1 = 4) Then LA_PROP_MAP_H(iX, iY) = (somv + 1 / somr / coeff3R) / 2
                If (NUD_prop_1.Value - 1 = 3 And NUD_prop_2.Value - 1 = 5) Then LA_PROP_MAP_H(iX, iY) = (somv + 1 / somr / coeff3R) / 2
                If (NUD_prop_1.Value - 1 = 4 And NUD_prop_2.Value - 1 = 5) Then LA_PROP_MAP_H(iX, iY) = (somv + 1 / somr / coeff3R) / 2
                If (NUD_prop_1.Value - 1 = 5 And NUD_prop_2.Value - 1 = 5) Then LA_PROP_MAP_H(iX, iY) = (somv + 1 / somr / coeff3R) / 2

            Next


        Next

        ' The averaged matrix is shown rounded to ndecimal places. Label lbl_ResV_RC holds row R,
        ' column C counted from 0.
        lbl_ResV_00.Text = Math.Round(voigt(0, 0), ndecimal).ToString
        lbl_ResV_10.Text = Math.Round(voigt(1, 0), ndecimal).ToString
        lbl_ResV_20.Text = Math.Round(voigt(2, 0), ndecimal).ToString
        lbl_ResV_01.Text = Math.Round(voigt(0, 1), ndecimal).ToString
        lbl_ResV_11.Text = Math.Round(voigt(1, 1), ndecimal).ToString
        lbl_ResV_21.Text = Math.Round(voigt(2, 1), ndecimal).ToString
        lbl_ResV_02.Text = Math.Round(voigt(0, 2), ndecimal).ToString
        lbl_ResV_12.Text = Math.Round(voigt(1, 2), ndecimal).ToString
        lbl_ResV_22.Text = Math.Round(voigt(2, 2), ndecimal).ToString
        lbl_ResV_03.Text = Math.Round(voigt(0, 3), ndecimal).ToString
        lbl_ResV_04.Text = Math.Round(voigt(0, 4), ndecimal).ToString
        lbl_ResV_05.Text = Math.Round(voigt(0, 5), ndecimal).ToString
        lbl_ResV_13.Text = Math.Round(voigt(1, 3), ndecimal).ToString
        lbl_ResV_14.Text = Math.Round(voigt(1, 4), ndecimal).ToString
        lbl_ResV_15.Text = Math.Round(voigt(1, 5), ndecimal).ToString
        lbl_ResV_23.Text = Math.Round(voigt(2, 3), ndecimal).ToString
        lbl_ResV_24.Text = Math.Round(voigt(2, 4), ndecimal).ToString
        lbl_ResV_25.Text = Math.Round(voigt(2, 5), ndecimal).ToString
        lbl_ResV_30.Text = Math.Round(voigt(3, 0), ndecimal).ToString
        lbl_ResV_40.Text = Math.Round(voigt(4, 0), ndecimal).ToString
        lbl_ResV_50.Text = Math.Round(voigt(5, 0), ndecimal).ToString
        lbl_ResV_31.Text = Math.Round(voigt(3, 1), ndecimal).ToString
        lbl_ResV_41.Text = Math.Round(voigt(4, 1), ndecimal).ToString
        lbl_ResV_51.Text = Math.Round(voigt(5, 1), ndecimal).ToString
        lbl_ResV_32.Text = Math.Round(voigt(3, 2), ndecimal).ToString
        lbl_ResV_42.Text = Math.Round(voigt(4, 2), ndecimal).ToString
        lbl_ResV_52.Text = Math.Round(voigt(5, 2), ndecimal).ToString
        lbl_ResV_33.Text = Math.Round(voigt(3, 3), ndecimal).ToString
        lbl_ResV_43.Text = Math.Round(voigt(4, 3), ndecimal).ToString
        lbl_ResV_53.Text = Math.Round(voigt(5, 3), ndecimal).ToString
        lbl_ResV_34.Text = Math.Round(voigt(3, 4), ndecimal).ToString
        lbl_ResV_44.Text = Math.Round(voigt(4, 4), ndecimal).ToString
        lbl_ResV_54.Text = Math.Round(voigt(5, 4), ndecimal).ToString
        lbl_ResV_35.Text = Math.Round(voigt(3, 5), ndecimal).ToString
        lbl_ResV_45.Text = Math.Round(voigt(4, 5), ndecimal).ToString
        lbl_ResV_55.Text = Math.Round(voigt(5, 5), ndecimal).ToString

        ' The unrounded averaged matrix is loaded back into mat6 so that its inverse can be kept
        ' in CompliV.
        mat6(1, 1) = voigt(0, 0)
        mat6(2, 1) = voigt(1, 0)
        mat6(3, 1) = voigt(2, 0)
        mat6(1, 2) = voigt(0, 1)
        mat6(2, 2) = voigt(1, 1)
        mat6(3, 2) = voigt(2, 1)
        mat6(1, 3) = voigt(0, 2)
        mat6(2, 3) = voigt(1, 2)
        mat6(3, 3) = voigt(2, 2)
        mat6(1, 4) = voigt(0, 3)
        mat6(1, 5) = voigt(0, 4)
        mat6(1, 6) = voigt(0, 5)
        mat6(2, 4) = voigt(1, 3)
        mat6(2, 5) = voigt(1, 4)
        mat6(2, 6) = voigt(1, 5)
        mat6(3, 4) = voigt(2, 3)
        mat6(3, 5) = voigt(2, 4)
        mat6(3, 6) = voigt(2, 5)
        mat6(4, 1) = voigt(3, 0)
        mat6(5, 1) = voigt(4, 0)
        mat6(6, 1) = voigt(5, 0)
        mat6(4, 2) = voigt(3, 1)
        mat6(5, 2) = voigt(4, 1)
        mat6(6, 2) = voigt(5, 1)
        mat6(4, 3) = voigt(3, 2)
        mat6(5, 3) = voigt(4, 2)
        mat6(6, 3) = voigt(5, 2)
        mat6(4, 4) = voigt(3, 3)
        mat6(5, 4) = voigt(4, 3)
        mat6(6, 4) = voigt(5, 3)
        mat6(4, 5) = voigt(3, 4)
        mat6(5, 5) = voigt(4, 4)
        mat6(6, 5) = voigt(5, 4)
        mat6(4, 6) = voigt(3, 5)
        mat6(5, 6) = voigt(4, 5)
        mat6(6, 6) = voigt(5, 5)

        CompliV = inversemat(mat6, 6)

        ' mat6 now receives the averaged rotated inverse. Its inverse overwrites SSSS and feeds
        ' the Reuss labels and the Reuss and Hill matrices below, so the first inverse is no
        ' longer available after this.
        mat6(1, 1) = Svoigt(0, 0)
        mat6(2, 1) = Svoigt(1, 0)
        mat6(3, 1) = Svoigt(2, 0)
        mat6(1, 2) = Svoigt(0, 1)
        mat6(2, 2) = Svoigt(1, 1)
        mat6(3, 2) = Svoigt(2, 1)
        mat6(1, 3) = Svoigt(0, 2)
        mat6(2, 3) = Svoigt(1, 2)
        mat6(3, 3) = Svoigt(2, 2)
        mat6(1, 4) = Svoigt(0, 3)
        mat6(1, 5) = Svoigt(0, 4)
        mat6(1, 6) = Svoigt(0, 5)
        mat6(2, 4) = Svoigt(1, 3)
        mat6(2, 5) = Svoigt(1, 4)
        mat6(2, 6) = Svoigt(1, 5)
        mat6(3, 4) = Svoigt(2, 3)
        mat6(3, 5) = Svoigt(2, 4)
        mat6(3, 6) = Svoigt(2, 5)
        mat6(4, 1) = Svoigt(3, 0)
        mat6(5, 1) = Svoigt(4, 0)
        mat6(6, 1) = Svoigt(5, 0)
        mat6(4, 2) = Svoigt(3, 1)
        mat6(5, 2) = Svoigt(4, 1)
        mat6(6, 2) = Svoigt(5, 1)
        mat6(4, 3) = Svoigt(3, 2)
        mat6(5, 3) = Svoigt(4, 2)
        mat6(6, 3) = Svoigt(5, 2)
        mat6(4, 4) = Svoigt(3, 3)
        mat6(5, 4) = Svoigt(4, 3)
        mat6(6, 4) = Svoigt(5, 3)
        mat6(4, 5) = Svoigt(3, 4)
        mat6(5, 5) = Svoigt(4, 4)
        mat6(6, 5) = Svoigt(5, 4)
        mat6(4, 6) = Svoigt(3, 5)
        mat6(5, 6) = Svoigt(4, 5)
        mat6(6, 6) = Svoigt(5, 5)

        SSSS = inversemat(mat6, 6)

        ' In the Reuss labels the upper-left block is shown as it is, the off-diagonal blocks are
        ' divided by coeff2R and the lower-right block by coeff3R.
        lbl_ResR_00.Text = Math.Round(SSSS(1, 1), ndecimal).ToString
        lbl_ResR_10.Text = Math.Round(SSSS(2, 1), ndecimal).ToString
        lbl_ResR_20.Text = Math.Round(SSSS(3, 1), ndecimal).ToString
        lbl_ResR_01.Text = Math.Round(SSSS(1, 2), ndecimal).ToString
        lbl_ResR_11.Text = Math.Round(SSSS(2, 2), ndecimal).ToString
        lbl_ResR_21.Text = Math.Round(SSSS(3, 2), ndecimal).ToString
        lbl_ResR_02.Text = Math.Round(SSSS(1, 3), ndecimal).ToString
        lbl_ResR_12.Text = Math.Round(SSSS(2, 3), ndecimal).ToString
        lbl_ResR_22.Text = Math.Round(SSSS(3, 3), ndecimal).ToString
        lbl_ResR_03.Text = Math.Round(SSSS(1, 4) / coeff2R, ndecimal).ToString
        lbl_ResR_04.Text = Math.Round(SSSS(1, 5) / coeff2R, ndecimal).ToString
        lbl_ResR_05.Text = Math.Round(SSSS(1, 6) / coeff2R, ndecimal).ToString
        lbl_ResR_13.Text = Math.Round(SSSS(2, 4) / coeff2R, ndecimal).ToString
        lbl_ResR_14.Text = Math.Round(SSSS(2, 5) / coeff2R, ndecimal).ToString
        lbl_ResR_15.Text = Math.Round(SSSS(2, 6) / coeff2R, ndecimal).ToString
        lbl_ResR_23.Text = Math.Round(SSSS(3, 4) / coeff2R, ndecimal).ToString
        lbl_ResR_24.Text = Math.Round(SSSS(3, 5) / coeff2R, ndecimal).ToString
        lbl_ResR_25.Text = Math.Round(SSSS(3, 6) / coeff2R, ndecimal).ToString
        lbl_ResR_30.Text = Math.Round(SSSS(4, 1) / coeff2R, ndecimal).ToString
        lbl_ResR_40.Text = Math.Round(SSSS(5, 1) / coeff2R, ndecimal).ToString
        lbl_ResR_50.Text = Math.Round(SSSS(6, 1) / coeff2R, ndecimal).ToString
        lbl_ResR_31.Text = Math.Round(SSSS(4, 2) / coeff2R, ndecimal).ToString
        lbl_ResR_41.Text = Math.Round(SSSS(5, 2) / coeff2R, ndecimal).ToString
        lbl_ResR_51.Text = Math.Round(SSSS(6, 2) / coeff2R, ndecimal).ToString
        lbl_ResR_32.Text = Math.Round(SSSS(4, 3) / coeff2R, ndecimal).ToString
        lbl_ResR_42.Text = Math.Round(SSSS(5, 3) / coeff2R, ndecimal).ToString
        lbl_ResR_52.Text = Math.Round(SSSS(6, 3) / coeff2R, ndecimal).ToString
        lbl_ResR_33.Text = Math.Round(SSSS(4, 4) / coeff3R, ndecimal).ToString
        lbl_ResR_43.Text = Math.Round(SSSS(5, 4) / coeff3R, ndecimal).ToString
        lbl_ResR_53.Text = Math.Round(SSSS(6, 4) / coeff3R, ndecimal).ToString
        lbl_ResR_34.Text = Math.Round(SSSS(4, 5) / coeff3R, ndecimal).ToString
        lbl_ResR_44.Text = Math.Round(SSSS(5, 5) / coeff3R, ndecimal).ToString
        lbl_ResR_54.Text = Math.Round(SSSS(6, 5) / coeff3R, ndecimal).ToString
        lbl_ResR_35.Text = Math.Round(SSSS(4, 6) / coeff3R, ndecimal).ToString
        lbl_ResR_45.Text = Math.Round(SSSS(5, 6) / coeff3R, ndecimal).ToString
        lbl_ResR_55.Text = Math.Round(SSSS(6, 6) / coeff3R, ndecimal).ToString


        ' The label strings are turned back into numbers, so CompliR inverts the rounded,
        ' displayed matrix, not SSSS at full precision. Both the ToString above and this implicit
        ' conversion use the current culture, so the text round-trips.
        mat6(1, 1) = lbl_ResR_00.Text
        mat6(2, 1) = lbl_ResR_10.Text
        mat6(3, 1) = lbl_ResR_20.Text
        mat6(1, 2) = lbl_ResR_01.Text
        mat6(2, 2) = lbl_ResR_11.Text
        mat6(3, 2) = lbl_ResR_21.Text
        mat6(1, 3) = lbl_ResR_02.Text
        mat6(2, 3) = lbl_ResR_12.Text
        mat6(3, 3) = lbl_ResR_22.Text
        mat6(1, 4) = lbl_ResR_03.Text
        mat6(1, 5) = lbl_ResR_04.Text
        mat6(1, 6) = lbl_ResR_05.Text
        mat6(2, 4) = lbl_ResR_13.Text
        mat6(2, 5) = lbl_ResR_14.Text
        mat6(2, 6) = lbl_ResR_15.Text
        mat6(3, 4) = lbl_ResR_23.Text
        mat6(3, 5) = lbl_ResR_24.Text
        mat6(3, 6) = lbl_ResR_25.Text
        mat6(4, 1) = lbl_ResR_30.Text
        mat6(5, 1) = lbl_ResR_40.Text
        mat6(6, 1) = lbl_ResR_50.Text
        mat6(4, 2) = lbl_ResR_31.Text
        mat6(5, 2) = lbl_ResR_41.Text
        mat6(6, 2) = lbl_ResR_51.Text
        mat6(4, 3) = lbl_ResR_32.Text
        mat6(5, 3) = lbl_ResR_42.Text
        mat6(6, 3) = lbl_ResR_52.Text
        mat6(4, 4) = lbl_ResR_33.Text
        mat6(5, 4) = lbl_ResR_43.Text
        mat6(6, 4) = lbl_ResR_53.Text
        mat6(4, 5) = lbl_ResR_34.Text
        mat6(5, 5) = lbl_ResR_44.Text
        mat6(6, 5) = lbl_ResR_54.Text
        mat6(4, 6) = lbl_ResR_35.Text
        mat6(5, 6) = lbl_ResR_45.Text
        mat6(6, 6) = lbl_ResR_55.Text

        CompliR = inversemat(mat6, 6)

        ' Reuss keeps SSSS without any block division, unlike the labels above and the Hill values
        ' below.
        Reuss(0, 0) = SSSS(1, 1)
        Reuss(1, 0) = SSSS(2, 1)
        Reuss(2, 0) = SSSS(3, 1)
        Reuss(0, 1) = SSSS(1, 2)
        Reuss(1, 1) = SSSS(2, 2)
        Reuss(2, 1) = SSSS(3, 2)
        Reuss(0, 2) = SSSS(1, 3)
        Reuss(1, 2) = SSSS(2, 3)
        Reuss(2, 2) = SSSS(3, 3)
        Reuss(0, 3) = SSSS(1, 4)
        Reuss(0, 4) = SSSS(1, 5)
        Reuss(0, 5) = SSSS(1, 6)
        Reuss(1, 3) = SSSS(2, 4)
        Reuss(1, 4) = SSSS(2, 5)
        Reuss(1, 5) = SSSS(2, 6)
        Reuss(2, 3) = SSSS(3, 4)
        Reuss(2, 4) = SSSS(3, 5)
        Reuss(2, 5) = SSSS(3, 6)
        Reuss(3, 0) = SSSS(4, 1)
        Reuss(4, 0) = SSSS(5, 1)
        Reuss(5, 0) = SSSS(6, 1)
        Reuss(3, 1) = SSSS(4, 2)
        Reuss(4, 1) = SSSS(5, 2)
        Reuss(5, 1) = SSSS(6, 2)
        Reuss(3, 2) = SSSS(4, 3)
        Reuss(4, 2) = SSSS(5, 3)
        Reuss(5, 2) = SSSS(6, 3)
        Reuss(3, 3) = SSSS(4, 4)
        Reuss(4, 3) = SSSS(5, 4)
        Reuss(5, 3) = SSSS(6, 4)
        Reuss(3, 4) = SSSS(4, 5)
        Reuss(4, 4) = SSSS(5, 5)
        Reuss(5, 4) = SSSS(6, 5)
        Reuss(3, 5) = SSSS(4, 6)
        Reuss(4, 5) = SSSS(5, 6)
        Reuss(5, 5) = SSSS(6, 6)


        ' Each Hill label averages voigt with SSSS divided by coeff1R, coeff2R or coeff3R,
        ' depending on the block of the entry.
        lbl_ResH_00.Text = Math.Round((voigt(0, 0) + SSSS(1, 1) / coeff1R) / 2, ndecimal).ToString
        lbl_ResH_10.Text = Math.Round((voigt(1, 0) + SSSS(2, 1) / coeff1R) / 2, ndecimal).ToString
        lbl_ResH_20.Text = Math.Round((voigt(2, 0) + SSSS(3, 1) / coeff1R) / 2, ndecimal).ToString
        lbl_ResH_01.Text = Math.Round((voigt(0, 1) + SSSS(1, 2) / coeff1R) / 2, ndecimal).ToString
        lbl_ResH_11.Text = Math.Round((voigt(1, 1) + SSSS(2, 2) / coeff1R) / 2, ndecimal).ToString
        lbl_ResH_21.Text = Math.Round((voigt(2, 1) + SSSS(3, 2) / coeff1R) / 2, ndecimal).ToString
        lbl_ResH_02.Text = Math.Round((voigt(0, 2) + SSSS(1, 3) / coeff1R) / 2, ndecimal).ToString
        lbl_ResH_12.Text = Math.Round((voigt(1, 2) + SSSS(2, 3) / coeff1R) / 2, ndecimal).ToString
        lbl_ResH_22.Text = Math.Round((voigt(2, 2) + SSSS(3, 3) / coeff1R) / 2, ndecimal).ToString
        lbl_ResH_03.Text = Math.Round((voigt(0, 3) + SSSS(1, 4) / coeff2R) / 2, ndecimal).ToString
        lbl_ResH_04.Text = Math.Round((voigt(0, 4) + SSSS(1, 5) / coeff2R) / 2, ndecimal).ToString
        lbl_ResH_05.Text = Math.Round((voigt(0, 5) + SSSS(1, 6) / coeff2R) / 2, ndecimal).ToString
        lbl_ResH_13.Text = Math.Round((voigt(1, 3) + SSSS(2, 4) / coeff2R) / 2, ndecimal).ToString
        lbl_ResH_14.Text = Math.Round((voigt(1, 4) + SSSS(2, 5) / coeff2R) / 2, ndecimal).ToString
        lbl_ResH_15.Text = Math.Round((voigt(1, 5) + SSSS(2, 6) / coeff2R) / 2, ndecimal).ToString
        lbl_ResH_23.Text = Math.Round((voigt(2, 3) + SSSS(3, 4) / coeff2R) / 2, ndecimal).ToString
        lbl_ResH_24.Text = Math.Round((voigt(2, 4) + SSSS(3, 5) / coeff2R) / 2, ndecimal).ToString
        lbl_ResH_25.Text = Math.Round((voigt(2, 5) + SSSS(3, 6) / coeff2R) / 2, ndecimal).ToString
        lbl_ResH_30.Text = Math.Round((voigt(3, 0) + SSSS(4, 1) / coeff2R) / 2, ndecimal).ToString
        lbl_ResH_40.Text = Math.Round((voigt(4, 0) + SSSS(5, 1) / coeff2R) / 2, ndecimal).ToString
        lbl_ResH_50.Text = Math.Round((voigt(5, 0) + SSSS(6, 1) / coeff2R) / 2, ndecimal).ToString
        lbl_ResH_31.Text = Math.Round((voigt(3, 1) + SSSS(4, 2) / coeff2R) / 2, ndecimal).ToString
        lbl_ResH_41.Text = Math.Round((voigt(4, 1) + SSSS(5, 2) / coeff2R) / 2, ndecimal).ToString
        lbl_ResH_51.Text = Math.Round((voigt(5, 1) + SSSS(6, 2) / coeff2R) / 2, ndecimal).ToString
        lbl_ResH_32.Text = Math.Round((voigt(3, 2) + SSSS(4, 3) / coeff2R) / 2, ndecimal).ToString
        lbl_ResH_42.Text = Math.Round((voigt(4, 2) + SSSS(5, 3) / coeff2R) / 2, ndecimal).ToString
        lbl_ResH_52.Text = Math.Round((voigt(5, 2) + SSSS(6, 3) / coeff2R) / 2, ndecimal).ToString
        lbl_ResH_33.Text = Math.Round((voigt(3, 3) + SSSS(4, 4) / coeff3R) / 2, ndecimal).ToString
        lbl_ResH_43.Text = Math.Round((voigt(4, 3) + SSSS(5, 4) / coeff3R) / 2, ndecimal).ToString
        lbl_ResH_53.Text = Math.Round((voigt(5, 3) + SSSS(6, 4) / coeff3R) / 2, ndecimal).ToString
        lbl_ResH_34.Text = Math.Round((voigt(3, 4) + SSSS(4, 5) / coeff3R) / 2, ndecimal).ToString
        lbl_ResH_44.Text = Math.Round((voigt(4, 4) + SSSS(5, 5) / coeff3R) / 2, ndecimal).ToString
        lbl_ResH_54.Text = Math.Round((voigt(5, 4) + SSSS(6, 5) / coeff3R) / 2, ndecimal).ToString
        lbl_ResH_35.Text = Math.Round((voigt(3, 5) + SSSS(4, 6) / coeff3R) / 2, ndecimal).ToString
        lbl_ResH_45.Text = Math.Round((voigt(4, 5) + SSSS(5, 6) / coeff3R) / 2, ndecimal).ToString
        lbl_ResH_55.Text = Math.Round((voigt(5, 5) + SSSS(6, 6) / coeff3R) / 2, ndecimal).ToString


        ' As with CompliR, CompliH is the inverse of the rounded Hill label values.
        mat6(1, 1) = lbl_ResH_00.Text
        mat6(2, 1) = lbl_ResH_10.Text
        mat6(3, 1) = lbl_ResH_20.Text
        mat6(1, 2) = lbl_ResH_01.Text
        mat6(2, 2) = lbl_ResH_11.Text
        mat6(3, 2) = lbl_ResH_21.Text
        mat6(1, 3) = lbl_ResH_02.Text
        mat6(2, 3) = lbl_ResH_12.Text
        mat6(3, 3) = lbl_ResH_22.Text
        mat6(1, 4) = lbl_ResH_03.Text
        mat6(1, 5) = lbl_ResH_04.Text
        mat6(1, 6) = lbl_ResH_05.Text
        mat6(2, 4) = lbl_ResH_13.Text
        mat6(2, 5) = lbl_ResH_14.Text
        mat6(2, 6) = lbl_ResH_15.Text
        mat6(3, 4) = lbl_ResH_23.Text
        mat6(3, 5) = lbl_ResH_24.Text
        mat6(3, 6) = lbl_ResH_25.Text
        mat6(4, 1) = lbl_ResH_30.Text
        mat6(5, 1) = lbl_ResH_40.Text
        mat6(6, 1) = lbl_ResH_50.Text
        mat6(4, 2) = lbl_ResH_31.Text
        mat6(5, 2) = lbl_ResH_41.Text
        mat6(6, 2) = lbl_ResH_51.Text
        mat6(4, 3) = lbl_ResH_32.Text
        mat6(5, 3) = lbl_ResH_42.Text
        mat6(6, 3) = lbl_ResH_52.Text
        mat6(4, 4) = lbl_ResH_33.Text
        mat6(5, 4) = lbl_ResH_43.Text
        mat6(6, 4) = lbl_ResH_53.Text
        mat6(4, 5) = lbl_ResH_34.Text
        mat6(5, 5) = lbl_ResH_44.Text
        mat6(6, 5) = lbl_ResH_54.Text
        mat6(4, 6) = lbl_ResH_35.Text
        mat6(5, 6) = lbl_ResH_45.Text
        mat6(6, 6) = lbl_ResH_55.Text

        CompliH = inversemat(mat6, 6)

        ' Hill keeps the same averages at full precision.
        Hill(0, 0) = (voigt(0, 0) + SSSS(1, 1) / coeff1R) / 2
        Hill(1, 0) = (voigt(1, 0) + SSSS(2, 1) / coeff1R) / 2
        Hill(2, 0) = (voigt(2, 0) + SSSS(3, 1) / coeff1R) / 2
        Hill(0, 1) = (voigt(0, 1) + SSSS(1, 2) / coeff1R) / 2
        Hill(1, 1) = (voigt(1, 1) + SSSS(2, 2) / coeff1R) / 2
        Hill(2, 1) = (voigt(2, 1) + SSSS(3, 2) / coeff1R) / 2
        Hill(0, 2) = (voigt(0, 2) + SSSS(1, 3) / coeff1R) / 2
        Hill(1, 2) = (voigt(1, 2) + SSSS(2, 3) / coeff1R) / 2
        Hill(2, 2) = (voigt(2, 2) + SSSS(3, 3) / coeff1R) / 2
        Hill(0, 3) = (voigt(0, 3) + SSSS(1, 4) / coeff2R) / 2
        Hill(0, 4) = (voigt(0, 4) + SSSS(1, 5) / coeff2R) / 2
        Hill(0, 5) = (voigt(0, 5) + SSSS(1, 6) / coeff2R) / 2
        Hill(1, 3) = (voigt(1, 3) + SSSS(2, 4) / coeff2R) / 2
        Hill(1, 4) = (voigt(1, 4) + SSSS(2, 5) / coeff2R) / 2
        Hill(1, 5) = (voigt(1, 5) + SSSS(2, 6) / coeff2R) / 2
        Hill(2, 3) = (voigt(2, 3) + SSSS(3, 4) / coeff2R) / 2
        Hill(2, 4) = (voigt(2, 4) + SSSS(3, 5) / coeff2R) / 2
        Hill(2, 5) = (voigt(2, 5) + SSSS(3, 6) / coeff2R) / 2
        Hill(3, 0) = (voigt(3, 0) + SSSS(4, 1) / coeff2R) / 2
        Hill(4, 0) = (voigt(4, 0) + SSSS(5, 1) / coeff2R) / 2
        Hill(5, 0) = (voigt(5, 0) + SSSS(6, 1) / coeff2R) / 2
        Hill(3, 1) = (voigt(3, 1) + SSSS(4, 2) / coeff2R) / 2
        Hill(4, 1) = (voigt(4, 1) + SSSS(5, 2) / coeff2R) / 2
        Hill(5, 1) = (voigt(5, 1) + SSSS(6, 2) / coeff2R) / 2
        Hill(3, 2) = (voigt(3, 2) + SSSS(4, 3) / coeff2R) / 2
        Hill(4, 2) = (voigt(4, 2) + SSSS(5, 3) / coeff2R) / 2
        Hill(5, 2) = (voigt(5, 2) + SSSS(6, 3) / coeff2R) / 2
        Hill(3, 3) = (voigt(3, 3) + SSSS(4, 4) / coeff3R) / 2
        Hill(4, 3) = (voigt(4, 3) + SSSS(5, 4) / coeff3R) / 2
        Hill(5, 3) = (voigt(5, 3) + SSSS(6, 4) / coeff3R) / 2
        Hill(3, 4) = (voigt(3, 4) + SSSS(4, 5) / coeff3R) / 2
        Hill(4, 4) = (voigt(4, 4) + SSSS(5, 5) / coeff3R) / 2
        Hill(5, 4) = (voigt(5, 4) + SSSS(6, 5) / coeff3R) / 2
        Hill(3, 5) = (voigt(3, 5) + SSSS(4, 6) / coeff3R) / 2
        Hill(4, 5) = (voigt(4, 5) + SSSS(5, 6) / coeff3R) / 2
        Hill(5, 5) = (voigt(5, 5) + SSSS(6, 6) / coeff3R) / 2


        ' The three result grids appear only after all three matrices are filled.
        GroupBoxVoigt.Visible = True

        GroupBoxReuss.Visible = True

        GroupBoxHill.Visible = True
        ' kiki counts the maps to draw: one for each ticked Voigt, Reuss or Hill box under bulk,
        ' shear and the matrix entry, plus one each for Poisson, hardness and Young. For example,
        ' bulk with Voigt and Hill plus Young gives kiki = 3.
        Dim kiki As Integer

        kiki = 0
        If CB_Prop_Map_Bulk_Modulus.Checked = True Then
            If CB_Voigt.Checked = True Then kiki = kiki + 1
            If CB_Reuss.Checked = True Then kiki = kiki + 1
            If CB_Hill.Checked = True Then kiki = kiki + 1
        End If
        If CB_Prop_Map_Shear_Modulus.Checked = True Then
            If CB_Voigt.Checked = True Then kiki = kiki + 1
            If CB_Reuss.Checked = True Then kiki = kiki + 1
            If CB_Hill.Checked = True Then kiki = kiki + 1
        End If


        If CB_Prop_Map_Elastic_Matrix_Compo.Checked = True Then
            If CB_Voigt.Checked = True Then kiki = kiki + 1
            If CB_Reuss.Checked = True Then kiki = kiki + 1
            If CB_Hill.Checked = True Then kiki = kiki + 1
        End If
        If CB_Prop_Map_Poisson_Ratio.Checked = True Then kiki = kiki + 1
        If CB_Prop_Map_Vickers_Hardness.Checked = True Then kiki = kiki + 1
        If CB_Prop_Map_Young_Modulus.Checked = True Then kiki = kiki + 1
        ' I_Step_G is 2 at this point, so the example above gives N_Step_G = 5, one progress step
        ' per map.
        N_Step_G = I_Step_G + kiki
        ' With nothing to draw, only the message appears; every dialog result is ignored and the
        ' method goes on to clear the progress state. kiki is also 0 when model boxes are ticked
        ' but no property box is.
        If kiki = 0 Then
            Dim RESULT As System.Windows.Forms.DialogResult
            RESULT = (New MessageBox("Select at least one assumption (Voigt, Reuss or Hill)", False, False, "info")).ShowDialog()
            Select Case RESULT
                Case Windows.Forms.DialogResult.Yes
                Case Windows.Forms.DialogResult.No
                Case Windows.Forms.DialogResult.Cancel
                Case Else
            End Select

        Else

            ' Every map follows one pattern. It advances the step, removes this property's
            ' previous map object from listmap and builds a new one from the per-pixel array,
            ' scaled between that array's minimum and maximum. Then it sets the title, unit and
            ' note and adds the map to listmap. The current I_Step_G and N_Step_G are passed so
            ' that drawing reports progress.
            If CB_Prop_Map_Bulk_Modulus.Checked = True Then
                If CB_Voigt.Checked = True Then
                    I_Step_G = I_Step_G + 1

                    listmap.Remove(map_prop_Bulk_V)
                    map_prop_Bulk_V = New MAP
                    ' The colour scale spans the minimum and maximum of this array. The file name
                    ' takes at most the first 8 characters of FileSansExt.
                    map_prop_Bulk_V.faitunecartoPROPERTIES(LA_PROP_BULK_V, colorbar_prop_ebsd.name,
                                                           Drawing.Color.Red, Minifromarray(LA_PROP_BULK_V), Maxifromarray(LA_PROP_BULK_V), lo_EBSD.ifois, CB_GB_PROP.Checked,
                                                           DirName_TORVATRO & "\BULK_VOIGT" & FileSansExt.Substring(0, Math.Min(8, FileSansExt.Length)) & ".png", True, I_Step_G, N_Step_G)
                    map_prop_Bulk_V.titre = "Voigt Bulk Modulus"
                    map_prop_Bulk_V.unite = "GPa"
                    map_prop_Bulk_V.COMMENTAIRE = ""
                    listmap.Add(map_prop_Bulk_V)
                End If
                ' Reuss bulk map, built from LA_PROP_BULK_R the same way.
                If CB_Reuss.Checked = True Then
                    I_Step_G = I_Step_G + 1

                    listmap.Remove(map_prop_Bulk_R)
                    map_prop_Bulk_R = New MAP
                    map_prop_Bulk_R.faitunecartoPROPERTIES(LA_PROP_BULK_R, colorbar_prop_ebsd.name,
                                        Drawing.Color.Red, Minifromarray(LA_PROP_BULK_R), Maxifromarray(LA_PROP_BULK_R), lo_EBSD.ifois, CB_GB_PROP.Checked,
                                        DirName_TORVATRO & "\BULK_REUSS" & FileSansExt.Substring(0, Math.Min(8, FileSansExt.Length)) & ".png", True, I_Step_G, N_Step_G)
                    map_prop_Bulk_R.titre = "Reuss Bulk Modulus"
                    map_prop_Bulk_R.unite = "GPa"
                    map_prop_Bulk_R.COMMENTAIRE = ""
                    listmap.Add(map_prop_Bulk_R)
                End If
                ' Hill bulk map; its note records the averaging used in the pixel pass.
                If CB_Hill.Checked = True Then
                    I_Step_G = I_Step_G + 1

                    listmap.Remove(map_prop_Bulk_H)
                    map_prop_Bulk_H = New MAP
                    map_prop_Bulk_H.faitunecartoPROPERTIES(LA_PROP_BULK_H, colorbar_prop_ebsd.name,
                                                           Drawing.Color.Red, Minifromarray(LA_PROP_BULK_H), Maxifromarray(LA_PROP_BULK_H), lo_EBSD.ifois, CB_GB_PROP.Checked,
                                                           DirName_TORVATRO & "\BULK__HILL" & FileSansExt.Substring(0, Math.Min(8, FileSansExt.Length)) & ".png", True, I_Step_G, N_Step_G)
                    map_prop_Bulk_H.titre = "Hill Bulk Modulus"
                    map_prop_Bulk_H.unite = "GPa"
                    map_prop_Bulk_H.COMMENTAIRE = "Hill Bulk Modulus B_Hill = ( B_Voigt + B_Reuss ) / 2"
                    listmap.Add(map_prop_Bulk_H)
                End If
            End If

            ' Shear maps repeat the bulk pattern with the LA_PROP_SHEAR_* arrays.
            If CB_Prop_Map_Shear_Modulus.Checked = True Then
                If CB_Voigt.Checked = True Then
                    I_Step_G = I_Step_G + 1

                    listmap.Remove(map_prop_Shear_V)
                    map_prop_Shear_V = New MAP
                    map_prop_Shear_V.faitunecartoPROPERTIES(LA_PROP_SHEAR_V, colorbar_prop_ebsd.name,
                    Drawing.Color.Red, Minifromarray(LA_PROP_SHEAR_V), Maxifromarray(LA_PROP_SHEAR_V), lo_EBSD.ifois, CB_GB_PROP.Checked,
                    DirName_TORVATRO & "\SHEAR_VOIGT" & FileSansExt.Substring(0, Math.Min(8, FileSansExt.Length)) & ".png", True, I_Step_G, N_Step_G)

                    map_prop_Shear_V.titre = "Voigt Shear Modulus"
                    map_prop_Shear_V.unite = "GPa"
                    map_prop_Shear_V.COMMENTAIRE = ""
                    listmap.Add(map_prop_Shear_V)
                End If
                If CB_Reuss.Checked = True Then
                    I_Step_G = I_Step_G + 1

                    listmap.Remove(map_prop_Shear_R)
                    map_prop_Shear_R = New MAP
                    map_prop_Shear_R.faitunecartoPROPERTIES(LA_PROP_SHEAR_R, colorbar_prop_ebsd.name,
                                        Drawing.Color.Red, Minifromarray(LA_PROP_SHEAR_R), Maxifromarray(LA_PROP_SHEAR_R), lo_EBSD.ifois, CB_GB_PROP.Checked,
                                        DirName_TORVATRO & "\SHEAR_REUSS" & FileSansExt.Substring(0, Math.Min(8, FileSansExt.Length)) & ".png", True, I_Step_G, N_Step_G)

                    map_prop_Shear_R.titre = "Reuss Shear Modulus"
                    map_prop_Shear_R.unite = "GPa"
                    map_prop_Shear_R.COMMENTAIRE = ""
                    listmap.Add(map_prop_Shear_R)
                End If
                If CB_Hill.Checked = True Then
                    I_Step_G = I_Step_G + 1

                    listmap.Remove(map_prop_Shear_H)
                    map_prop_Shear_H = New MAP
                    map_prop_Shear_H.faitunecartoPROPERTIES(LA_PROP_SHEAR_H, colorbar_prop_ebsd.name,
                    Drawing.Color.Red, Minifromarray(LA_PROP_SHEAR_H), Maxifromarray(LA_PROP_SHEAR_H), lo_EBSD.ifois, CB_GB_PROP.Checked,
                    DirName_TORVATRO & "\SHEAR_HILL" & FileSansExt.Substring(0, Math.Min(8, FileSansExt.Length)) & ".png", True, I_Step_G, N_Step_G)

                    map_prop_Shear_H.titre = "Hill Shear Modulus"
                    map_prop_Shear_H.unite = "GPa"
                    map_prop_Shear_H.COMMENTAIRE = "Hill Shear Modulus G_Hill = ( G_Voigt + G_Reuss ) / 2"
                    listmap.Add(map_prop_Shear_H)
                End If
            End If

            ' Entry maps use LA_PROP_MAP_V, _R and _H, all filled during the pixel pass for the
            ' single entry chosen by NUD_prop_1 and NUD_prop_2.
            If CB_Prop_Map_Elastic_Matrix_Compo.Checked = True Then
                If CB_Voigt.Checked = True Then
                    I_Step_G = I_Step_G + 1

                    listmap.Remove(map_prop_C_V)
                    map_prop_C_V = New MAP
                    map_prop_C_V.faitunecartoPROPERTIES(LA_PROP_MAP_V, colorbar_prop_ebsd.name,
                    Drawing.Color.Red, Minifromarray(LA_PROP_MAP_V), Maxifromarray(LA_PROP_MAP_V), lo_EBSD.ifois, CB_GB_PROP.Checked,
                    DirName_TORVATRO & "\ELAST_VOIGT" & FileSansExt.Substring(0, Math.Min(8, FileSansExt.Length)) & ".png", True, I_Step_G, N_Step_G)

                    ' The title joins the 1-based NUD values, so 1 and 2 give "C12".
                    map_prop_C_V.titre = "Elastic Stiffness Map: C" & NUD_prop_1.Value.ToString & NUD_prop_2.Value.ToString & " Voigt"
                    map_prop_C_V.unite = "GPa"
                    map_prop_C_V.COMMENTAIRE = "Elastic Stiffness Cijkl = aio.ajp.akq.alr x Copqr"
                    listmap.Add(map_prop_C_V)
                End If
                If CB_Reuss.Checked = True Then
                    I_Step_G = I_Step_G + 1

                    listmap.Remove(map_prop_C_R)
                    map_prop_C_R = New MAP
                    map_prop_C_R.faitunecartoPROPERTIES(LA_PROP_MAP_R, colorbar_prop_ebsd.name,
                    Drawing.Color.Red, Minifromarray(LA_PROP_MAP_R), Maxifromarray(LA_PROP_MAP_R), lo_EBSD.ifois, CB_GB_PROP.Checked,
                    DirName_TORVATRO & "\ELAST_REUSS" & FileSansExt.Substring(0, Math.Min(8, FileSansExt.Length)) & ".png", True, I_Step_G, N_Step_G)

                    map_prop_C_R.titre = "Elastic Stiffness Map: C" & NUD_prop_1.Value.ToString & NUD_prop_2.Value.ToString & " Reuss"
                    map_prop_C_R.unite = "GPa"
                    map_prop_C_R.COMMENTAIRE = "Elastic Stiffness Cijkl = aio.ajp.akq.alr x Copqr"
                    listmap.Add(map_prop_C_R)
                End If
                If CB_Hill.Checked = True Then
                    I_Step_G = I_Step_G + 1

                    listmap.Remove(map_prop_C_H)
                    map_prop_C_H = New MAP
                    map_prop_C_H.faitunecartoPROPERTIES(LA_PROP_MAP_H, colorbar_prop_ebsd.name,
                    Drawing.Color.Red, Minifromarray(LA_PROP_MAP_H), Maxifromarray(LA_PROP_MAP_H), lo_EBSD.ifois, CB_GB_PROP.Checked,
                    DirName_TORVATRO & "\ELAST__HILL" & FileSansExt.Substring(0, Math.Min(8, FileSansExt.Length)) & ".png", True, I_Step_G, N_Step_G)

                    map_prop_C_H.titre = "Elastic Stiffness Map: C" & NUD_prop_1.Value.ToString & NUD_prop_2.Value.ToString & " Hill"
                    map_prop_C_H.unite = "GPa"
                    map_prop_C_H.COMMENTAIRE = "Elastic Stiffness Cijkl = aio.ajp.akq.alr x Copqr"
                    listmap.Add(map_prop_C_H)
                End If
            End If

            ' Poisson's ratio is dimensionless, hence the empty unit.
            If CB_Prop_Map_Poisson_Ratio.Checked = True Then
                I_Step_G = I_Step_G + 1

                listmap.Remove(map_prop_Poisson)
                map_prop_Poisson = New MAP
                map_prop_Poisson.faitunecartoPROPERTIES(LA_PROP_POISSON, colorbar_prop_ebsd.name,
                    Drawing.Color.Red, Minifromarray(LA_PROP_POISSON), Maxifromarray(LA_PROP_POISSON), lo_EBSD.ifois, CB_GB_PROP.Checked,
                    DirName_TORVATRO & "\POISSON_RATIO" & FileSansExt.Substring(0, Math.Min(8, FileSansExt.Length)) & ".png", True, I_Step_G, N_Step_G)

                map_prop_Poisson.titre = "Poisson’s ratio"
                map_prop_Poisson.unite = ""
                map_prop_Poisson.COMMENTAIRE = "Poisson’s ratio = ( 3 x B_Hill - E ) / ( 6 x B_Hill )"
                listmap.Add(map_prop_Poisson)
            End If

            ' Young's modulus map, from the Hill-based per-pixel values.
            If CB_Prop_Map_Young_Modulus.Checked = True Then
                I_Step_G = I_Step_G + 1

                listmap.Remove(map_prop_Young)
                map_prop_Young = New MAP
                map_prop_Young.faitunecartoPROPERTIES(LA_PROP_YOUNG, colorbar_prop_ebsd.name,
                    Drawing.Color.Red, Minifromarray(LA_PROP_YOUNG), Maxifromarray(LA_PROP_YOUNG), lo_EBSD.ifois, CB_GB_PROP.Checked,
                    DirName_TORVATRO & "\YOUNG_MODULUS" & FileSansExt.Substring(0, Math.Min(8, FileSansExt.Length)) & ".png", True, I_Step_G, N_Step_G)

                map_prop_Young.titre = "Young’s modulus"
                map_prop_Young.unite = "GPa"
                map_prop_Young.COMMENTAIRE = "Young’s modulus = 9 x B_Hill x G_Hill / ( 3 x B_Hill + G_Hill )"
                listmap.Add(map_prop_Young)
            End If

            ' Hardness map, from LA_PROP_VICKERS; it is drawn last.
            If CB_Prop_Map_Vickers_Hardness.Checked = True Then
                I_Step_G = I_Step_G + 1

                listmap.Remove(map_prop_Vickers)
                map_prop_Vickers = New MAP
                map_prop_Vickers.faitunecartoPROPERTIES(LA_PROP_VICKERS, colorbar_prop_ebsd.name,
                    Drawing.Color.Red, Minifromarray(LA_PROP_VICKERS), Maxifromarray(LA_PROP_VICKERS), lo_EBSD.ifois, CB_GB_PROP.Checked,
                    DirName_TORVATRO & "\VICKERS_HARDNESS" & FileSansExt.Substring(0, Math.Min(8, FileSansExt.Length)) & ".png", True, I_Step_G, N_Step_G)

                map_prop_Vickers.titre = "Vicker’s hardness"
                map_prop_Vickers.unite = ""
                map_prop_Vickers.COMMENTAIRE = "Vicker’s hardness = 2 x ( G_Hill^3 / B_Hill )^0.585 - 3" & vbCr & "X.-Q. Chen, H. Niu, D. Li, Y. Li, Modeling hardness of polycrystalline materials and bulk metallic glasses, Intermetallics, 19 (2011), 1275-1281"
                listmap.Add(map_prop_Vickers)
            End If

            ' The list view is rebuilt once listmap has changed.
            EBSD_Interface.CreateMyListView()

            ' map_prop_Young is the map handed to redraw, whichever maps were built in this run.
            currentmap = map_prop_Young
            EBSD_Interface.redraw(currentmap)
        End If

        ' Both counters are zeroed before fin_PGB, so the next run counts its progress from the
        ' start.
        I_Step_G = 0
        N_Step_G = 0

        fin_PGB()


    End Sub


End Class
