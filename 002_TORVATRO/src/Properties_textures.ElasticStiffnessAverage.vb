' Averages a user-entered 6x6 stiffness matrix over an orientation distribution to produce Voigt,
' Reuss and Hill estimates, shows each in its own grid of labels, and can also build a map of
' stiffness against direction. The input is read from the TB_vel text boxes and inverted once into
' a scaled compliance. Both matrices are then rotated through every cell of an Euler-angle grid
' and weighted by lo_ODF_Sections_properties.fgtdg. The averaged stiffness becomes voigt, the
' averaged compliance is inverted back into SSSS to give the Reuss values, and Hill is their mean;
' each result is also inverted into CompliV, CompliR or CompliH. The work runs through class-level
' state (mat6, SSSS, voigt, Svoigt, Reuss, Hill, laprp, grid counts and steps), so those grid
' fields must be set before vazycalculE runs, and mat6 is reused as scratch before every
' inversemat call.
Imports System.Environment
Imports System.IO
Imports LiveCharts
Imports LiveCharts.Definitions.Charts
Imports LiveCharts.Wpf
Imports LiveCharts.Configurations
Imports System.Windows.Controls
Imports LiveCharts.Defaults
Imports System.Drawing.Drawing2D

Partial Public Class Properties_textures
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Runs entirely on the UI thread and drives the progress bar itself. All inputs come from form
    ''' controls and class fields, and all results go back to labels and fields, so nothing is
    ''' returned.
    ''' </summary>
    Private Sub vazycalculE()

        ' Lets pending window messages run before the long loops start, so the form can repaint
        ' before the thread is kept busy.
        Application.DoEvents()

        ' Number of decimals for every displayed result. The Reuss and Hill compliances are later
        ' inverted from these rounded label texts, so changing it also changes CompliR and
        ' CompliH.
        Dim jdec As Integer = 2

        ' ReDim drops any earlier content, leaving these shared arrays zero-filled at fixed sizes
        ' on every run.
        ReDim Tmoy4(2, 2, 2, 2)
        ReDim Smoy4(2, 2, 2, 2)
        ReDim Hmoy4(2, 2, 2, 2)
        ReDim SSSSH(6, 6)
        ReDim Hill(5, 5)

        ' These are 0-based copies for matmul. mat6 below holds the same numbers 1-based because
        ' inversemat is called on indices 1 to 6.
        Dim SMat3(5, 5) As Single
        Dim TMat3(5, 5) As Single


        ' Text box TB_velRC feeds row R+1, column C+1 of mat6. Val reads the leading number with
        ' '.' as the decimal point and yields 0 for an empty or non-numeric box, so a blank cell
        ' becomes a zero entry rather than an error.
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

        ' The same input values placed at row R, column C; this is the stiffness that gets rotated
        ' in the averaging loop.
        SMat3(0, 0) = Val(TB_vel00.Text)
        SMat3(1, 0) = Val(TB_vel10.Text)
        SMat3(2, 0) = Val(TB_vel20.Text)
        SMat3(0, 1) = Val(TB_vel01.Text)
        SMat3(1, 1) = Val(TB_vel11.Text)
        SMat3(2, 1) = Val(TB_vel21.Text)
        SMat3(0, 2) = Val(TB_vel02.Text)
        SMat3(1, 2) = Val(TB_vel12.Text)
        SMat3(2, 2) = Val(TB_vel22.Text)
        SMat3(0, 3) = Val(TB_vel03.Text)
        SMat3(0, 4) = Val(TB_vel04.Text)
        SMat3(0, 5) = Val(TB_vel05.Text)
        SMat3(1, 3) = Val(TB_vel13.Text)
        SMat3(1, 4) = Val(TB_vel14.Text)
        SMat3(1, 5) = Val(TB_vel15.Text)
        SMat3(2, 3) = Val(TB_vel23.Text)
        SMat3(2, 4) = Val(TB_vel24.Text)
        SMat3(2, 5) = Val(TB_vel25.Text)
        SMat3(3, 0) = Val(TB_vel30.Text)
        SMat3(4, 0) = Val(TB_vel40.Text)
        SMat3(5, 0) = Val(TB_vel50.Text)
        SMat3(3, 1) = Val(TB_vel31.Text)
        SMat3(4, 1) = Val(TB_vel41.Text)
        SMat3(5, 1) = Val(TB_vel51.Text)
        SMat3(3, 2) = Val(TB_vel32.Text)
        SMat3(4, 2) = Val(TB_vel42.Text)
        SMat3(5, 2) = Val(TB_vel52.Text)
        SMat3(3, 3) = Val(TB_vel33.Text)
        SMat3(4, 3) = Val(TB_vel43.Text)
        SMat3(5, 3) = Val(TB_vel53.Text)
        SMat3(3, 4) = Val(TB_vel34.Text)
        SMat3(4, 4) = Val(TB_vel44.Text)
        SMat3(5, 4) = Val(TB_vel54.Text)
        SMat3(3, 5) = Val(TB_vel35.Text)
        SMat3(4, 5) = Val(TB_vel45.Text)
        SMat3(5, 5) = Val(TB_vel55.Text)

        ' Inverts the input stiffness. SSSS is a shared field and is overwritten later with the
        ' inverse of the averaged compliance.
        SSSS = inversemat(mat6, 6)

        ' The compliance is split into three blocks with their own divisors: coeff1R for the
        ' upper-left 3x3, coeff2R for both off-diagonal 3x3 blocks and coeff3R for the lower-right
        ' 3x3. The same split reappears in every later SSSS-to-result conversion, so all of them
        ' must use the same three divisors.
        TMat3(0, 0) = SSSS(1, 1) / coeff1R
        TMat3(1, 0) = SSSS(2, 1) / coeff1R
        TMat3(2, 0) = SSSS(3, 1) / coeff1R
        TMat3(0, 1) = SSSS(1, 2) / coeff1R
        TMat3(1, 1) = SSSS(2, 2) / coeff1R
        TMat3(2, 1) = SSSS(3, 2) / coeff1R
        TMat3(0, 2) = SSSS(1, 3) / coeff1R
        TMat3(1, 2) = SSSS(2, 3) / coeff1R
        TMat3(2, 2) = SSSS(3, 3) / coeff1R
        TMat3(0, 3) = SSSS(1, 4) / coeff2R
        TMat3(0, 4) = SSSS(1, 5) / coeff2R
        TMat3(0, 5) = SSSS(1, 6) / coeff2R
        TMat3(1, 3) = SSSS(2, 4) / coeff2R
        TMat3(1, 4) = SSSS(2, 5) / coeff2R
        TMat3(1, 5) = SSSS(2, 6) / coeff2R
        TMat3(2, 3) = SSSS(3, 4) / coeff2R
        TMat3(2, 4) = SSSS(3, 5) / coeff2R
        TMat3(2, 5) = SSSS(3, 6) / coeff2R
        TMat3(3, 0) = SSSS(4, 1) / coeff2R
        TMat3(4, 0) = SSSS(5, 1) / coeff2R
        TMat3(5, 0) = SSSS(6, 1) / coeff2R
        TMat3(3, 1) = SSSS(4, 2) / coeff2R
        TMat3(4, 1) = SSSS(5, 2) / coeff2R
        TMat3(5, 1) = SSSS(6, 2) / coeff2R
        TMat3(3, 2) = SSSS(4, 3) / coeff2R
        TMat3(4, 2) = SSSS(5, 3) / coeff2R
        TMat3(5, 2) = SSSS(6, 3) / coeff2R
        TMat3(3, 3) = SSSS(4, 4) / coeff3R
        TMat3(4, 3) = SSSS(5, 4) / coeff3R
        TMat3(5, 3) = SSSS(6, 4) / coeff3R
        TMat3(3, 4) = SSSS(4, 5) / coeff3R
        TMat3(4, 4) = SSSS(5, 5) / coeff3R
        TMat3(5, 4) = SSSS(6, 5) / coeff3R
        TMat3(3, 5) = SSSS(4, 6) / coeff3R
        TMat3(4, 5) = SSSS(5, 6) / coeff3R
        TMat3(5, 5) = SSSS(6, 6) / coeff3R

        ' Working 6x6 matrices. Each assignment in the loop replaces them with the array returned
        ' by the routine on the right.
        Dim rotPoleFig(5, 5) As Single
        Dim rotPoleFigT(5, 5) As Single
        Dim MatT(5, 5) As Single
        Dim MatS(5, 5) As Single


        ' Fresh zero-filled results: voigt receives the averaged stiffness and Svoigt the averaged
        ' scaled compliance.
        ReDim voigt(5, 5)
        ReDim Svoigt(5, 5)
        ' The progress bar counts the 36 matrix components, not grid points. tPGBV runs 1 to 36,
        ' and the bar is given tPGBV-1, so it reports 0 to 35 of 36.
        debut_PGB("Elastic Stiffness Calculation", 0, 0)
        Dim tPGBV As Single = 0
        ' Each of the 36 components (aa, bb) walks the full Euler grid again and rebuilds every
        ' rotation. Run time therefore grows as 36 times nb_phi1 × nb_phi × nb_phi2.
        For aa = 0 To 5
            For bb = 0 To 5
                Dim moy12 As Double = 0
                Dim moy12S As Double = 0
                tPGBV = tPGBV + 1
                active_PGB(tPGBV - 1, 36, 0, 0)
                ' Grid index 1 maps to angle 0, so index k sits at k-1 steps. For example, with a
                ' step of 0.1, p0 = 3 gives rphi0 = 0.2. rphi1, rphi0, rphi2 and scrot are class
                ' fields, so this loop overwrites whatever they held.
                For p1 = 1 To nb_phi1
                    For p0 = 1 To nb_phi
                        For p2 = 1 To nb_phi2
                            rphi1 = (p1 - 1) * pas_fi1rad
                            rphi0 = (p0 - 1) * pas_fi0rad
                            rphi2 = (p2 - 1) * pas_fi2rad
                            ' EULERtrans turns the three angles into scrot. matriceP expands scrot
                            ' into the 6x6 rotation applied to the Voigt-indexed matrices, and its
                            ' transpose is used on the right-hand side.
                            scrot = EULERtrans(rphi1, rphi0, rphi2)
                            rotPoleFig = matriceP(scrot)
                            rotPoleFigT = matriceMTrans(rotPoleFig)

                            ' The rotated stiffness is P · (C · Pᵀ). Only its (aa, bb) entry is
                            ' kept; it is weighted by this cell's ODF value and by 1/π², then
                            ' summed.
                            MatT = matmul(SMat3, rotPoleFigT, 5)
                            MatS = matmul(rotPoleFig, (MatT), 5)
                            moy12 = moy12 + MatS(aa, bb) * lo_ODF_Sections_properties.fgtdg(p1, p0, p2) / Math.PI / Math.PI

                            ' The same rotation and weight are applied to the scaled compliance
                            ' TMat3, so the compliance average builds up in moy12S alongside the
                            ' stiffness one.
                            MatT = matmul(TMat3, rotPoleFigT, 5)
                            MatS = matmul(rotPoleFig, (MatT), 5)
                            moy12S = moy12S + MatS(aa, bb) * lo_ODF_Sections_properties.fgtdg(p1, p0, p2) / Math.PI / Math.PI
                        Next
                    Next
                Next

                ' The weighted sums are stored as they are. No division by the point count or the
                ' total weight happens here, so normalisation rests on the fgtdg values and the
                ' 1/π² factor.
                voigt(aa, bb) = moy12
                Svoigt(aa, bb) = moy12S
            Next
        Next
        fin_PGB()

        ' For a grid spanning the full 360, 180 and 360 degree ranges, each (count - 1) × step
        ' product equals its range, so everything after the constant reduces to 1.
        volume = 78.95683520871486 * (nb_phi1 - 1) * (nb_phi - 1) * (nb_phi2 - 1) * pas_fi1 * pas_fi * pas_fi2 / 360 / 180 / 360 'azi

        ' Voigt stiffness is shown directly, rounded to jdec decimals. Label lbl_ResV_RC shows
        ' voigt(R, C).
        lbl_ResV_00.Text = Math.Round(voigt(0, 0), jdec).ToString
        lbl_ResV_10.Text = Math.Round(voigt(1, 0), jdec).ToString
        lbl_ResV_20.Text = Math.Round(voigt(2, 0), jdec).ToString
        lbl_ResV_01.Text = Math.Round(voigt(0, 1), jdec).ToString
        lbl_ResV_11.Text = Math.Round(voigt(1, 1), jdec).ToString
        lbl_ResV_21.Text = Math.Round(voigt(2, 1), jdec).ToString
        lbl_ResV_02.Text = Math.Round(voigt(0, 2), jdec).ToString
        lbl_ResV_12.Text = Math.Round(voigt(1, 2), jdec).ToString
        lbl_ResV_22.Text = Math.Round(voigt(2, 2), jdec).ToString
        lbl_ResV_03.Text = Math.Round(voigt(0, 3), jdec).ToString
        lbl_ResV_04.Text = Math.Round(voigt(0, 4), jdec).ToString
        lbl_ResV_05.Text = Math.Round(voigt(0, 5), jdec).ToString
        lbl_ResV_13.Text = Math.Round(voigt(1, 3), jdec).ToString
        lbl_ResV_14.Text = Math.Round(voigt(1, 4), jdec).ToString
        lbl_ResV_15.Text = Math.Round(voigt(1, 5), jdec).ToString
        lbl_ResV_23.Text = Math.Round(voigt(2, 3), jdec).ToString
        lbl_ResV_24.Text = Math.Round(voigt(2, 4), jdec).ToString
        lbl_ResV_25.Text = Math.Round(voigt(2, 5), jdec).ToString
        lbl_ResV_30.Text = Math.Round(voigt(3, 0), jdec).ToString
        lbl_ResV_40.Text = Math.Round(voigt(4, 0), jdec).ToString
        lbl_ResV_50.Text = Math.Round(voigt(5, 0), jdec).ToString
        lbl_ResV_31.Text = Math.Round(voigt(3, 1), jdec).ToString
        lbl_ResV_41.Text = Math.Round(voigt(4, 1), jdec).ToString
        lbl_ResV_51.Text = Math.Round(voigt(5, 1), jdec).ToString
        lbl_ResV_32.Text = Math.Round(voigt(3, 2), jdec).ToString
        lbl_ResV_42.Text = Math.Round(voigt(4, 2), jdec).ToString
        lbl_ResV_52.Text = Math.Round(voigt(5, 2), jdec).ToString
        lbl_ResV_33.Text = Math.Round(voigt(3, 3), jdec).ToString
        lbl_ResV_43.Text = Math.Round(voigt(4, 3), jdec).ToString
        lbl_ResV_53.Text = Math.Round(voigt(5, 3), jdec).ToString
        lbl_ResV_34.Text = Math.Round(voigt(3, 4), jdec).ToString
        lbl_ResV_44.Text = Math.Round(voigt(4, 4), jdec).ToString
        lbl_ResV_54.Text = Math.Round(voigt(5, 4), jdec).ToString
        lbl_ResV_35.Text = Math.Round(voigt(3, 5), jdec).ToString
        lbl_ResV_45.Text = Math.Round(voigt(4, 5), jdec).ToString
        lbl_ResV_55.Text = Math.Round(voigt(5, 5), jdec).ToString

        ' mat6 is reused as scratch here: the unrounded Voigt average is loaded 1-based and
        ' inverted into the Voigt compliance CompliV.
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

        '''''''''''''''''''''''' Resultat_ElasticProp
        mat6(1, 1) = Svoigt(0, 0)
        ' Together with the line above, loads the averaged scaled compliance Svoigt. Its inverse,
        ' placed in SSSS, becomes the Reuss stiffness.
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

        '####################################################
        SSSS = inversemat(mat6, 6)
        ' SSSS now holds the inverse of Svoigt. Dividing by the same block divisors used for TMat3
        ' gives the Reuss stiffness shown in lbl_ResR_RC.
        lbl_ResR_00.Text = Math.Round(SSSS(1, 1) / coeff1R, jdec).ToString
        lbl_ResR_10.Text = Math.Round(SSSS(2, 1) / coeff1R, jdec).ToString
        lbl_ResR_20.Text = Math.Round(SSSS(3, 1) / coeff1R, jdec).ToString
        lbl_ResR_01.Text = Math.Round(SSSS(1, 2) / coeff1R, jdec).ToString
        lbl_ResR_11.Text = Math.Round(SSSS(2, 2) / coeff1R, jdec).ToString
        lbl_ResR_21.Text = Math.Round(SSSS(3, 2) / coeff1R, jdec).ToString
        lbl_ResR_02.Text = Math.Round(SSSS(1, 3) / coeff1R, jdec).ToString
        lbl_ResR_12.Text = Math.Round(SSSS(2, 3) / coeff1R, jdec).ToString
        lbl_ResR_22.Text = Math.Round(SSSS(3, 3) / coeff1R, jdec).ToString
        lbl_ResR_03.Text = Math.Round(SSSS(1, 4) / coeff2R, jdec).ToString
        lbl_ResR_04.Text = Math.Round(SSSS(1, 5) / coeff2R, jdec).ToString
        lbl_ResR_05.Text = Math.Round(SSSS(1, 6) / coeff2R, jdec).ToString
        lbl_ResR_13.Text = Math.Round(SSSS(2, 4) / coeff2R, jdec).ToString
        lbl_ResR_14.Text = Math.Round(SSSS(2, 5) / coeff2R, jdec).ToString
        lbl_ResR_15.Text = Math.Round(SSSS(2, 6) / coeff2R, jdec).ToString
        lbl_ResR_23.Text = Math.Round(SSSS(3, 4) / coeff2R, jdec).ToString
        lbl_ResR_24.Text = Math.Round(SSSS(3, 5) / coeff2R, jdec).ToString
        lbl_ResR_25.Text = Math.Round(SSSS(3, 6) / coeff2R, jdec).ToString
        lbl_ResR_30.Text = Math.Round(SSSS(4, 1) / coeff2R, jdec).ToString
        lbl_ResR_40.Text = Math.Round(SSSS(5, 1) / coeff2R, jdec).ToString
        lbl_ResR_50.Text = Math.Round(SSSS(6, 1) / coeff2R, jdec).ToString
        lbl_ResR_31.Text = Math.Round(SSSS(4, 2) / coeff2R, jdec).ToString
        lbl_ResR_41.Text = Math.Round(SSSS(5, 2) / coeff2R, jdec).ToString
        lbl_ResR_51.Text = Math.Round(SSSS(6, 2) / coeff2R, jdec).ToString
        lbl_ResR_32.Text = Math.Round(SSSS(4, 3) / coeff2R, jdec).ToString
        lbl_ResR_42.Text = Math.Round(SSSS(5, 3) / coeff2R, jdec).ToString
        lbl_ResR_52.Text = Math.Round(SSSS(6, 3) / coeff2R, jdec).ToString
        lbl_ResR_33.Text = Math.Round(SSSS(4, 4) / coeff3R, jdec).ToString
        lbl_ResR_43.Text = Math.Round(SSSS(5, 4) / coeff3R, jdec).ToString
        lbl_ResR_53.Text = Math.Round(SSSS(6, 4) / coeff3R, jdec).ToString
        lbl_ResR_34.Text = Math.Round(SSSS(4, 5) / coeff3R, jdec).ToString
        lbl_ResR_44.Text = Math.Round(SSSS(5, 5) / coeff3R, jdec).ToString
        lbl_ResR_54.Text = Math.Round(SSSS(6, 5) / coeff3R, jdec).ToString
        lbl_ResR_35.Text = Math.Round(SSSS(4, 6) / coeff3R, jdec).ToString
        lbl_ResR_45.Text = Math.Round(SSSS(5, 6) / coeff3R, jdec).ToString
        lbl_ResR_55.Text = Math.Round(SSSS(6, 6) / coeff3R, jdec).ToString

        ' Assigning label text to mat6 converts the string to a number. CompliR is therefore the
        ' inverse of the two-decimal values on screen, not of the unrounded SSSS as CompliV was.
        ' For example, 231.456 is shown as 231.46, and 231.46 is what gets inverted.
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

        '########################### ResusE
        Reuss(0, 0) = SSSS(1, 1)
        ' Together with the line above, fills Reuss with the raw inverse of Svoigt, 0-based and
        ' without the coeff divisors. This is the matrix later passed to ReussTOIJKL, while the
        ' Voigt and Hill matrices go to VoigtTOIJKL.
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


        '####################################################
        lbl_ResH_00.Text = Math.Round((voigt(0, 0) + SSSS(1, 1) / coeff1R) / 2, jdec).ToString
        ' Each Hill entry is the mean of the Voigt entry and the scaled Reuss entry, rounded for
        ' display. For example, 250 and 230 give 240.
        lbl_ResH_10.Text = Math.Round((voigt(1, 0) + SSSS(2, 1) / coeff1R) / 2, jdec).ToString
        lbl_ResH_20.Text = Math.Round((voigt(2, 0) + SSSS(3, 1) / coeff1R) / 2, jdec).ToString
        lbl_ResH_01.Text = Math.Round((voigt(0, 1) + SSSS(1, 2) / coeff1R) / 2, jdec).ToString
        lbl_ResH_11.Text = Math.Round((voigt(1, 1) + SSSS(2, 2) / coeff1R) / 2, jdec).ToString
        lbl_ResH_21.Text = Math.Round((voigt(2, 1) + SSSS(3, 2) / coeff1R) / 2, jdec).ToString
        lbl_ResH_02.Text = Math.Round((voigt(0, 2) + SSSS(1, 3) / coeff1R) / 2, jdec).ToString
        lbl_ResH_12.Text = Math.Round((voigt(1, 2) + SSSS(2, 3) / coeff1R) / 2, jdec).ToString
        lbl_ResH_22.Text = Math.Round((voigt(2, 2) + SSSS(3, 3) / coeff1R) / 2, jdec).ToString
        lbl_ResH_03.Text = Math.Round((voigt(0, 3) + SSSS(1, 4) / coeff2R) / 2, jdec).ToString
        lbl_ResH_04.Text = Math.Round((voigt(0, 4) + SSSS(1, 5) / coeff2R) / 2, jdec).ToString
        lbl_ResH_05.Text = Math.Round((voigt(0, 5) + SSSS(1, 6) / coeff2R) / 2, jdec).ToString
        lbl_ResH_13.Text = Math.Round((voigt(1, 3) + SSSS(2, 4) / coeff2R) / 2, jdec).ToString
        lbl_ResH_14.Text = Math.Round((voigt(1, 4) + SSSS(2, 5) / coeff2R) / 2, jdec).ToString
        lbl_ResH_15.Text = Math.Round((voigt(1, 5) + SSSS(2, 6) / coeff2R) / 2, jdec).ToString
        lbl_ResH_23.Text = Math.Round((voigt(2, 3) + SSSS(3, 4) / coeff2R) / 2, jdec).ToString
        lbl_ResH_24.Text = Math.Round((voigt(2, 4) + SSSS(3, 5) / coeff2R) / 2, jdec).ToString
        lbl_ResH_25.Text = Math.Round((voigt(2, 5) + SSSS(3, 6) / coeff2R) / 2, jdec).ToString
        lbl_ResH_30.Text = Math.Round((voigt(3, 0) + SSSS(4, 1) / coeff2R) / 2, jdec).ToString
        lbl_ResH_40.Text = Math.Round((voigt(4, 0) + SSSS(5, 1) / coeff2R) / 2, jdec).ToString
        lbl_ResH_50.Text = Math.Round((voigt(5, 0) + SSSS(6, 1) / coeff2R) / 2, jdec).ToString
        lbl_ResH_31.Text = Math.Round((voigt(3, 1) + SSSS(4, 2) / coeff2R) / 2, jdec).ToString
        lbl_ResH_41.Text = Math.Round((voigt(4, 1) + SSSS(5, 2) / coeff2R) / 2, jdec).ToString
        lbl_ResH_51.Text = Math.Round((voigt(5, 1) + SSSS(6, 2) / coeff2R) / 2, jdec).ToString
        lbl_ResH_32.Text = Math.Round((voigt(3, 2) + SSSS(4, 3) / coeff2R) / 2, jdec).ToString
        lbl_ResH_42.Text = Math.Round((voigt(4, 2) + SSSS(5, 3) / coeff2R) / 2, jdec).ToString
        lbl_ResH_52.Text = Math.Round((voigt(5, 2) + SSSS(6, 3) / coeff2R) / 2, jdec).ToString
        lbl_ResH_33.Text = Math.Round((voigt(3, 3) + SSSS(4, 4) / coeff3R) / 2, jdec).ToString
        lbl_ResH_43.Text = Math.Round((voigt(4, 3) + SSSS(5, 4) / coeff3R) / 2, jdec).ToString
        lbl_ResH_53.Text = Math.Round((voigt(5, 3) + SSSS(6, 4) / coeff3R) / 2, jdec).ToString
        lbl_ResH_34.Text = Math.Round((voigt(3, 4) + SSSS(4, 5) / coeff3R) / 2, jdec).ToString
        lbl_ResH_44.Text = Math.Round((voigt(4, 4) + SSSS(5, 5) / coeff3R) / 2, jdec).ToString
        lbl_ResH_54.Text = Math.Round((voigt(5, 4) + SSSS(6, 5) / coeff3R) / 2, jdec).ToString
        lbl_ResH_35.Text = Math.Round((voigt(3, 5) + SSSS(4, 6) / coeff3R) / 2, jdec).ToString
        lbl_ResH_45.Text = Math.Round((voigt(4, 5) + SSSS(5, 6) / coeff3R) / 2, jdec).ToString
        lbl_ResH_55.Text = Math.Round((voigt(5, 5) + SSSS(6, 6) / coeff3R) / 2, jdec).ToString

        ' As with CompliR, the Hill compliance CompliH is inverted from the rounded label text
        ' rather than from the exact means.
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

        ' The unrounded Hill matrix, built with the same formula as the labels, is kept for the
        ' directional calculation.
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

        '''''''''''''''''''''''''''''''''''Comportamentlastiqueallaccord'''''''''''''''''''''''''''''''''
        If CB_Every_Dir.Checked = True Then
            Dim TPolFig(2, 2) As Single
            Dim SPolFig(2, 2) As Single

            Dim TPolFigR As Single(,)
            Dim SPolFigR As Single(,)
            Dim TMat2(2, 2) As Single
            Dim SMat2(2, 2) As Single


            ' Start values for the shared range fields. They are replaced with this run's maximum
            ' and minimum once the output grid has been walked.
            lemaxprop = 0.0
            leminprop = 1000000.0


            ReDim TDirEvery(2, 2, 2, 2, nbalpha, nbbeta)
            ReDim SDirEvery(2, 2, 2, 2, nbalpha, nbbeta)
            Dim ToutesLesVoigts(5, 5, nbalpha, nbbeta) As Single
            Dim ToutesLesReuss(5, 5, nbalpha, nbbeta) As Single


            Dim BA(2, 2) As Single
            Dim tampon(2, 2) As Single
            Dim M(2) As Single

            BA(0, 0) = 1
            BA(0, 1) = 0
            BA(0, 2) = 0
            BA(1, 0) = 0
            BA(1, 1) = 0
            BA(1, 2) = 0
            BA(2, 0) = 0
            BA(2, 1) = 0
            BA(2, 2) = 0

            Dim calculeT(2, 2, 2, 2) As Single

            ' The radio buttons choose the source tensor. Voigt and Hill go through VoigtTOIJKL,
            ' while Reuss, which holds unscaled values, goes through ReussTOIJKL. If none is
            ' checked, calculeT stays all zeros and every direction adds zero.
            If RB_Voigt.Checked = True Then calculeT = VoigtTOIJKL(voigt)
            If RB_Reuss.Checked = True Then calculeT = ReussTOIJKL(Reuss)
            If RB_Hill.Checked = True Then calculeT = VoigtTOIJKL(Hill)

            ' The alpha index p1 runs from 0 to nbalpha and the beta index p0 from 0 to nbbeta,
            ' both inclusive. Each index is multiplied by stepprop and then by rad before the
            ' trigonometric calls.
            For p1 = 0 To nbalpha

                For p0 = 0 To nbbeta

                    ' M is a unit direction with azimuth alpha and elevation beta. alpha = 0, beta
                    ' = 0 gives (1, 0, 0), and a beta of 90 gives (0, 0, 1) up to rounding.
                    M(0) = Math.Cos(p1 * stepprop * rad) * Math.Cos(p0 * stepprop * rad)
                    M(1) = Math.Sin(p1 * stepprop * rad) * Math.Cos(p0 * stepprop * rad)
                    M(2) = Math.Sin(p0 * stepprop * rad)

                    For aa = 0 To 2
                        For bb = 0 To 2
                            For cc As Integer = 0 To 2
                                For dd = 0 To 2

                                    ' Contracts the fourth-order tensor with the direction four
                                    ' times, Σ T(a,b,c,d)·M(a)·M(b)·M(c)·M(d), over 81 terms. At M
                                    ' = (1, 0, 0) only calculeT(0, 0, 0, 0) contributes.
                                    laprp(p1, p0) = laprp(p1, p0) + calculeT(aa, bb, cc, dd) * M(aa) * M(bb) * M(cc) * M(dd)

                                Next
                            Next
                        Next
                    Next
                Next
            Next

            Dim DiagProp As StreamWriter
            ' The file goes into the properties folder under the input file's base name with a
            ' _prop.txt suffix. StreamWriter does not create missing folders, so the folder must
            ' already exist or the constructor throws. The header is comma-separated, but the data
            ' rows use two spaces.
            DiagProp = New StreamWriter(DirName_TORVATRO_properties & "\" & FileSansExt & "_prop.txt")
            DiagProp.WriteLine("alpha, beta, Elastic Stiffness")

            Dim les_valeurs As Single(,)
            ' les_valeurs is filled from index 1, so row 0 and column 0 stay zero. Rows hold beta
            ' and columns hold alpha.
            ReDim les_valeurs(nbbeta + 1, nbalpha + 1)

            ' Running range of the written values. max starts at 0, so if every value were
            ' negative the stored maximum would remain 0.
            Dim max As Single = 0.0
            Dim min As Single = 10000000

            For p1 = 1 To nbalpha + 1
                For p0 = 1 To nbbeta + 1
                    ' Rows are flipped so the highest beta comes first. With nbbeta = 18, p0 = 1
                    ' reads beta index 18 and p0 = 19 reads index 0. The file rows follow the same
                    ' order: alpha outer, beta descending.
                    les_valeurs(p0, p1) = laprp(p1 - 1, nbbeta - p0 + 1)
                    DiagProp.WriteLine(Math.Round((p1 - 1) * stepprop, 2).ToString & "  " & Math.Round((nbbeta - p0 + 1) * stepprop, 2).ToString & "  " & Math.Round((les_valeurs(p0, p1)), 2).ToString)

                    If max < les_valeurs(p0, p1) Then max = les_valeurs(p0, p1)
                    If min > les_valeurs(p0, p1) Then min = les_valeurs(p0, p1)
                Next
            Next
            ' Closing flushes the buffered rows to the file.
            DiagProp.Close()

            Dim LeModulus As String = ""

            If RB_Voigt.Checked = True Then LeModulus = "Elastic Stiffness (Voigt)"
            If RB_Reuss.Checked = True Then LeModulus = "Elastic Stiffness (Reuss)"
            If RB_Hill.Checked = True Then LeModulus = "Elastic Stiffness (Hill)"

            ' The range is stored in the shared fields before Put_XIPF is called with the chosen
            ' title.
            lemaxprop = max
            leminprop = min

            Put_XIPF(LeModulus)

        End If

        ' The three result group boxes are shown whether or not the directional map was built.
        GroupBoxVoigt.Visible = True
        GroupBoxReuss.Visible = True
        GroupBoxHill.Visible = True

    End Sub

End Class
