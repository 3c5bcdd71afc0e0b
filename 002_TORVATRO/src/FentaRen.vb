' Computes Lankford values r(0) to r(90), one per whole degree of in-plane angle, from a chosen
' family of slip systems and an orientation density read from a text file. A button click checks
' that a family box is ticked and then runs four steps in a fixed order. First the slip-system
' table is built. Then a width-to-thickness ratio is computed for every angle and every
' orientation on a 5-degree Euler grid. Next the density for the same grid is loaded, and finally
' the ratios are averaged with those densities. The steps share state only through class fields:
' nbSS and tabSS feed the ratio step, R_theta_i and f_de_g feed the averaging, and r receives the
' result.
Imports System.IO
Imports System.Math
Imports System.Windows.Forms.DataVisualization.Charting


''' <summary>
''' Each field is overwritten in place by the step that owns it and no step clears the others first,
''' so after a click they hold that run's values until the next click.
''' </summary>
Public Class FentaRen

    ''' <summary>
    ''' Set to 12 for the (110) and (112) families and 24 for (123). It also fixes the size of DISC
    ''' and the inner loop bound in calcul_R_theta_i.
    ''' </summary>
    Dim nbSS As Int32 'nombre de systèmes de glissement
    ''' <summary>
    ''' One row per slip system, with Miller indices stored as strings. It is allocated with nbSS +
    ''' 1 rows, and the last row is never filled or read because every loop over systems stops at
    ''' nbSS - 1.
    ''' </summary>
    Dim tabSS(,) As String
    ''' <summary>
    ''' Indexed by phi/5, theta/5 and psi/5, covering 0 to 90 degrees in 5-degree steps.
    ''' </summary>
    Dim f_de_g(18, 18, 18) As Single
    ''' <summary>
    ''' r(i) holds the Lankford value for an in-plane angle of i degrees, 0 to 90.
    ''' </summary>
    Dim r(90) As Single
    ''' <summary>
    ''' Rows are in-plane angles and columns are grid orientations. calcul_R_theta_i reallocates it
    ''' with ReDim on every run, so earlier contents are discarded rather than accumulated.
    ''' </summary>
    Dim R_theta_i(,) As Single
    ''' <summary>
    ''' genere_les_SS reads the three checkboxes again to choose the family, so this handler's test
    ''' only decides whether the computation runs at all.
    ''' </summary>
    Private Sub btn_lankford_Click(sender As Object, e As EventArgs) Handles btn_lankford.Click
        ' With no family checked, nothing is computed and r keeps its previous values.
        If CB_110.Checked = False And CB_112.Checked = False And CB_123.Checked = False Then
            Exit Sub
        End If

        ' No step catches exceptions, so a short or malformed density file makes the exception
        ' from read_fg propagate out of this handler.
        Call Vazy_calcul()
    End Sub

    ''' <summary>
    ''' calcul_R_theta_i does not need the density, so the file is only requested after all 91 x
    ''' 6859 ratios have been built.
    ''' </summary>
    Private Sub Vazy_calcul()
        ' genere_les_SS must come first because it sets nbSS and tabSS, which calcul_R_theta_i
        ' reads.
        Call genere_les_SS()
        ' This is the heaviest step: 91 angles times 6859 orientations times nbSS systems. That is
        ' about 7.5 million system evaluations for a 12-system family and about 15 million for the
        ' 24-system one.
        Call calcul_R_theta_i()
        ' f_de_g must be filled before the averaging, because calcul_lankford reads every one of
        ' its 19 x 19 x 19 cells.
        Call read_fg()
        Call calcul_lankford()
    End Sub

    ''' <summary>
    ''' For each in-plane angle, this averages R_theta_i over all orientations, weighted by the
    ''' sin(theta)-scaled density from read_fg.
    ''' </summary>
    Private Sub calcul_lankford()

        ' calcul du r(i)
        For i As Int32 = 0 To 90 Step 1
            ' The sums restart for each angle, so r(i) depends only on row i of R_theta_i.
            Dim num As Single = 0 ' numerateur
            Dim dem As Single = 0 ' denominateur
            ' Starting at -1 makes the first increment land on column 0.
            Dim cpt As Int32 = -1
            ' id, itheta and ic are grid indices 0 to 18, that is angle / 5, the same layout
            ' read_fg uses when it writes f_de_g.
            For id As Int32 = 0 To 18 Step 1
                For itheta As Int32 = 0 To 18 Step 1
                    For ic As Int32 = 0 To 18 Step 1
                        ' cpt must advance in exactly the phi, theta, psi order used to fill
                        ' R_theta_i. Otherwise each ratio is weighted by the density of another
                        ' orientation.
                        cpt += 1
                        ' A NaN or Infinity ratio in any column makes num NaN even when that
                        ' cell's weight is zero, since zero times NaN or Infinity is NaN in Single
                        ' arithmetic. One such column therefore turns r(i) into NaN.
                        num += R_theta_i(i, cpt) * f_de_g(id, itheta, ic)
                        ' The weights do not depend on i, so dem comes out as the same total for
                        ' every angle.
                        dem += f_de_g(id, itheta, ic)
                    Next
                Next
            Next
            ' This is the weighted mean of the per-orientation ratios. With weights 1 and 3 on
            ' ratios 2 and 1, r = (2 + 3) / 4 = 1.25. If every weight is zero, for instance when
            ' no file was ever read, dem is 0 and Single division gives NaN instead of throwing.
            r(i) = num / dem
        Next
    End Sub

    ''' <summary>
    ''' Asks for a text file of orientation densities and fills f_de_g from it. It keeps only the
    ''' phi 0 to 90 block of a listing that runs phi from 0 to 360.
    ''' </summary>
    Private Sub read_fg()

        Dim spath As String = ""

        ' The dialog is configured again on every call, so any filter or title set on
        ' OpenFileDialog1 elsewhere is replaced before it opens.
        OpenFileDialog1.Filter = "TEXT Files|*.txt"
        OpenFileDialog1.Multiselect = False ' Allow only one file
        OpenFileDialog1.Title = "Open"

        ' ShowDialog blocks until the user closes the dialog, and only an OK result leads to
        ' reading.
        If OpenFileDialog1.ShowDialog() = DialogResult.OK Then
            ' An OK with an empty file name returns just as a cancel does, leaving f_de_g
            ' unchanged.
            If OpenFileDialog1.FileName.Equals(String.Empty) Then
                Exit Sub
            End If

            ' The reader opens the fullpath value returned by the project helper rather than
            ' FileName directly.
            spath = MOD_File_and_Directory.Extract_OpenDialogInfo_from_fullpath(OpenFileDialog1.FileName, 3).fullpath
            ' res is reused for every line and only its fourth field is read. A line with fewer
            ' than four space-separated fields makes res(3) throw IndexOutOfRangeException.
            Dim res() As String
            Using sr As New StreamReader(spath)

            ' This skips the single header line.
            sr.ReadLine()


            ' CSng parses each density with the current culture, so the decimal separator in the
            ' file has to match the machine's regional settings.
            For phi As Int32 = 0 To 360 Step 5
                ' Stored example: the line for phi 45, theta 10 and psi 85 with density 2.0 goes
                ' to f_de_g(9, 2, 17) as 2.0 x sin(10°) ≈ 0.347. A density of -0.5 on any line is
                ' stored as 0.
                For theta As Int32 = 0 To 90 Step 5
                    For psi As Int32 = 0 To 90 Step 5
                        ' The density is the fourth space-separated field. Lines are expected in
                        ' phi, theta, psi nesting with psi fastest, which makes 73 x 19 x 19 =
                        ' 26353 lines after the header. A shorter file makes ReadLine return
                        ' Nothing, and Split then throws.
                        res = sr.ReadLine.Split(New Char() {CChar(" ")}, StringSplitOptions.RemoveEmptyEntries)

                        If phi < 91 Then
                            ' Only phi up to 90 is stored, giving indices 0 to 18 in each
                            ' dimension; the remaining lines are read only to keep the reader in
                            ' step with the file. Negative densities are clamped to 0. The
                            ' sin(theta) factor is the Euler-space volume element, so every theta
                            ' = 0 cell carries zero weight.
                            f_de_g(phi \ 5, theta \ 5, psi \ 5) = CSng(Max(0, CSng(res(3))) * Math.Sin(theta * Math.PI / 180))
                        End If
                    Next
                Next
            Next
            End Using
        Else
            ' On cancel, f_de_g keeps whatever an earlier run loaded, and calcul_lankford still
            ' runs on it.
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' Fills R_theta_i with one ratio per in-plane angle and grid orientation. Each slip system is
    ''' rotated by the orientation matrix and projected onto the loading, transverse and normal
    ''' directions. Its terms are then summed over all systems of the family.
    ''' </summary>
    Private Sub calcul_R_theta_i()
        Dim hm As Single = 90 'en degrés
        Dim hmin As Single = 0
        Dim ihm As Single = 1
        ' nhm = (90 - 0) / 1 + 1 = 91, one row per degree.
        Dim nhm As Single = (hm - hmin) / ihm + 1
        Dim ha As Single
        Dim Vj, uj, nj As vecteur
        ' This is sized from nbSS, so genere_les_SS must have run first.
        Dim DISC(nbSS - 1) As Single
        ' The orientation grid runs from 0 to 90 degrees in 5-degree steps for all three Euler
        ' angles, matching the f_de_g indices.
        Dim phimax As Single = 90
        Dim thetamax As Single = 90
        Dim psimax As Single = 90
        Dim phimin As Single = 0
        Dim thetamin As Single = 0
        Dim psimin As Single = 0
        Dim iphi As Single = 5
        Dim itheta As Single = 5
        Dim ipsi As Single = 5
        ' nphi = (90 - 0) / 5 + 1 = 19, and ntheta and npsi come out the same.
        Dim nphi As Single = (phimax - phimin) / iphi + 1
        Dim ntheta As Single = (thetamax - thetamin) / itheta + 1
        Dim npsi As Single = (psimax - psimin) / ipsi + 1

        Dim sizeI As Int32 = CInt(nphi * ntheta * npsi)
        ' Rows are in-plane angles 0 to 90 (nhm = 91) and columns are orientations, 19 x 19 x 19 =
        ' 6859. The angle loop below and the loops in calcul_lankford and read_fg use literal
        ' bounds, so changing hm, the limits or the steps here must be matched there.
        ReDim R_theta_i(CInt(nhm - 1), sizeI - 1)

        Dim gij(2, 2) As Single


        ' g, vi and ui are reused across systems and orientations, and each is fully assigned
        ' before it is read.
        Dim g As vecteur
        For iha As Int32 = 0 To 90 Step 1
            ' ha is the in-plane angle in radians. At 30 degrees, uj = (0.866, 0.5, 0) and Vj =
            ' (-0.5, 0.866, 0), while nj stays along Z.
            ha = iha * Math.PI / 180

            uj.X = Cos(ha)
            uj.Y = Sin(ha)
            uj.Z = 0
            Vj.X = -Sin(ha)
            Vj.Y = Cos(ha)
            Vj.Z = 0

            nj.X = 0
            nj.Y = 0
            nj.Z = 1

            Dim snum As Single = 0
            Dim sden As Single = 0
            ' cpt restarts for each angle, so every row uses the same column numbering from 0 to
            ' 6858.
            Dim cpt As Int32 = -1

            ' Single loop counters stepping by 5 land exactly on 0, 5, ..., 90 because these
            ' values are exact in Single, giving 19 passes per loop.
            For phi As Single = phimin To phimax Step iphi
                For thetaa As Single = thetamin To thetamax Step itheta
                    For psi As Single = psimin To psimax Step ipsi
                        cpt += 1
                        ' Resetting here makes each column a ratio over this orientation's systems
                        ' alone. The zeros assigned at declaration are only the starting values.
                        snum = 0
                        sden = 0
                        Dim phi_rad As Single = phi * Math.PI / 180
                        Dim theta_rad As Single = thetaa * Math.PI / 180
                        Dim psi_rad As Single = psi * Math.PI / 180

                        ' EULER receives the three angles in radians. The cast succeeds only when
                        ' it yields a two-dimensional Single array, which gij then holds for every
                        ' system of this orientation.
                        gij = CType(EULER(phi_rad, theta_rad, psi_rad), Single(,))

                        Dim vi As vecteur
                        Dim ui As vecteur
                        ' DISC(i) is written and read within the same pass, so after the loop the
                        ' array holds only the last orientation's values.
                        For i As Int32 = 0 To nbSS - 1 Step 1

                            ' CSng converts each index string, such as "-1", into a Single.
                            ui.X = CSng(tabSS(i, 2))
                            ui.Y = CSng(tabSS(i, 3))
                            ui.Z = CSng(tabSS(i, 4))

                            ' vi is the rotated plane normal and g the rotated slip direction.
                            ' Both are projected below onto uj, Vj and nj.
                            vi = MULTMATVEC_TO_VEC(gij, ui)

                            ' ui is overwritten with the direction only after vi has been computed
                            ' from it, so vi keeps the rotated normal.
                            ui.X = CSng(tabSS(i, 7))
                            ui.Y = CSng(tabSS(i, 8))
                            ui.Z = CSng(tabSS(i, 9))
                            g = MULTMATVEC_TO_VEC(gij, ui)

                            ' Every dot product below is divided by both norms. Each cosine is
                            ' therefore the dot product over |vi| x |g|, not over the length of
                            ' the one vector involved.
                            Dim norm_v As Single = Sqrt(vi.X * vi.X + vi.Y * vi.Y + vi.Z * vi.Z)
                            Dim norm_g As Single = Sqrt(g.X * g.X + g.Y * g.Y + g.Z * g.Z)

                            ' At ha = 0, uj is (1, 0, 0), so only X components count. With a
                            ' rotated normal (1, 0, 1) and direction (1, 1, -1), both cosines are
                            ' 1 / √6 ≈ 0.408 and DISC is about 0.167.
                            Dim Cos_u_d As Single = (uj.X * vi.X + uj.Y * vi.Y + uj.Z * vi.Z) / norm_v / norm_g
                            Dim Cos_V_d As Single = (uj.X * g.X + uj.Y * g.Y + uj.Z * g.Z) / norm_v / norm_g
                            ' DISC(i) is the absolute product of the two cosines with the loading
                            ' direction uj. It scales this system's share of both sums.
                            DISC(i) = Abs(Cos_u_d * Cos_V_d)

                            ' At ha = 0, Vj picks the Y components. In the same example vi.Y is 0,
                            ' so this system adds nothing to snum.
                            Dim Cos_u_n As Single = (Vj.X * vi.X + Vj.Y * vi.Y + Vj.Z * vi.Z) / norm_v / norm_g
                            Dim Cos_v_n As Single = (Vj.X * g.X + Vj.Y * g.Y + Vj.Z * g.Z) / norm_v / norm_g

                            ' nj always picks the Z components. In the example these are 1 and -1,
                            ' giving cosines 0.408 and -0.408, so sden gains 0.167 x 0.167 ≈
                            ' 0.028.
                            Dim Cos_nj_ni As Single = (nj.X * vi.X + nj.Y * vi.Y + nj.Z * vi.Z) / norm_v / norm_g
                            Dim Cos_nj_nd As Single = (nj.X * g.X + nj.Y * g.Y + nj.Z * g.Z) / norm_v / norm_g

                            ' snum gathers the contribution along the in-plane transverse
                            ' direction Vj and sden the one along the normal nj. Their ratio is
                            ' the width-to-thickness strain ratio that defines the Lankford value.
                            snum += Abs(Cos_u_n * Cos_v_n * DISC(i))
                            sden += Abs(Cos_nj_ni * Cos_nj_nd * DISC(i))
                        Next
                        ' Column cpt runs with phi outermost, then theta, then psi, so cpt =
                        ' 361*(phi/5) + 19*(theta/5) + psi/5. For phi 10, theta 5 and psi 0 that
                        ' is 741. calcul_lankford walks f_de_g in the same nesting to pair each
                        ' column with its weight, so both loop orders must change together. A zero
                        ' sden gives Infinity or NaN in Single arithmetic rather than an
                        ' exception.
                        R_theta_i(iha, cpt) = snum / sden
                    Next
                Next
            Next

        Next

    End Sub

    ''' <summary>
    ''' Builds tabSS and nbSS for the one family the checkboxes select, writing each system's
    ''' indices as strings. In every row of all three tables the direction is perpendicular to the
    ''' normal. For example, (1 2 3) with &lt;1 1 -1&gt; gives 1 + 2 - 3 = 0.
    ''' </summary>
    Private Sub genere_les_SS()

        Dim chaine As String
        ' The body never uses i, so the three passes build identical tables from the same checkbox
        ' state.
        For i As Int32 = 1 To 3 Step 1
            ' If no box were checked, chaine would stay empty and no Case would match, so nbSS and
            ' tabSS would keep their previous values.
            chaine = ""
            ' Only one family is ever used, because each test overwrites chaine. With several
            ' boxes checked, (123) wins over (112), which wins over (110).
            If CB_110.Checked Then chaine = "(110)<111>"
            If CB_112.Checked Then chaine = "(112)<111>"
            If CB_123.Checked Then chaine = "(123)<111>"

            Select Case chaine
                Case "(110)<111>"
                    ' Six normals each appear twice with different directions. For example, (0 1
                    ' 1) is paired with <1 1 -1> in row 0 and with <1 -1 1> in row 6.
                    nbSS = 12
                    ' This allocates rows 0 to nbSS and columns 0 to 11. Columns 2 to 4 hold the
                    ' plane normal and 7 to 9 the slip direction, both parsed later with CSng, so
                    ' they must stay numeric strings. Columns 1, 5, 6 and 10 hold only bracket
                    ' characters.
                    ReDim tabSS(nbSS, 11)
                    ' Row 0 is (0 1 1)<1 1 -1>. Its dot product 0 + 1 - 1 = 0 shows the direction
                    ' lies in the plane.
                    tabSS(0, 1) = "("
                    tabSS(0, 2) = "0"
                    tabSS(0, 3) = "1"
                    tabSS(0, 4) = "1"
                    tabSS(0, 5) = ")"
                    tabSS(0, 6) = "<"
                    tabSS(0, 7) = "1"
                    tabSS(0, 8) = "1"
                    tabSS(0, 9) = "-1"
                    tabSS(0, 10) = ">"

                    tabSS(1, 1) = "("
                    tabSS(1, 2) = "1"
                    tabSS(1, 3) = "0"
                    tabSS(1, 4) = "1"
                    tabSS(1, 5) = ")"
                    tabSS(1, 6) = "<"
                    tabSS(1, 7) = "1"
                    tabSS(1, 8) = "1"
                    tabSS(1, 9) = "-1"
                    tabSS(1, 10) = ">"

                    tabSS(2, 1) = "("
                    tabSS(2, 2) = "1"
                    tabSS(2, 3) = "-1"
                    tabSS(2, 4) = "0"
                    tabSS(2, 5) = ")"
                    tabSS(2, 6) = "<"
                    tabSS(2, 7) = "1"
                    tabSS(2, 8) = "1"
                    tabSS(2, 9) = "-1"
                    tabSS(2, 10) = ">"

                    tabSS(3, 1) = "("
                    tabSS(3, 2) = "0"
                    tabSS(3, 3) = "1"
                    tabSS(3, 4) = "-1"
                    tabSS(3, 5) = ")"
                    tabSS(3, 6) = "<"
                    tabSS(3, 7) = "1"
                    tabSS(3, 8) = "-1"
                    tabSS(3, 9) = "-1"
                    tabSS(3, 10) = ">"

                    tabSS(4, 1) = "("
                    tabSS(4, 2) = "1"
                    tabSS(4, 3) = "0"
                    tabSS(4, 4) = "1"
                    tabSS(4, 5) = ")"
                    tabSS(4, 6) = "<"
                    tabSS(4, 7) = "1"
                    tabSS(4, 8) = "-1"
                    tabSS(4, 9) = "-1"
                    tabSS(4, 10) = ">"

                    tabSS(5, 1) = "("
                    tabSS(5, 2) = "1"
                    tabSS(5, 3) = "1"
                    tabSS(5, 4) = "0"
                    tabSS(5, 5) = ")"
                    tabSS(5, 6) = "<"
                    tabSS(5, 7) = "1"
                    tabSS(5, 8) = "-1"
                    tabSS(5, 9) = "-1"
                    tabSS(5, 10) = ">"

                    tabSS(6, 1) = "("
                    tabSS(6, 2) = "0"
                    tabSS(6, 3) = "1"
                    tabSS(6, 4) = "1"
                    tabSS(6, 5) = ")"
                    tabSS(6, 6) = "<"
                    tabSS(6, 7) = "1"
                    tabSS(6, 8) = "-1"
                    tabSS(6, 9) = "1"
                    tabSS(6, 10) = ">"

                    tabSS(7, 1) = "("
                    tabSS(7, 2) = "1"
                    tabSS(7, 3) = "0"
                    tabSS(7, 4) = "-1"
                    tabSS(7, 5) = ")"
                    tabSS(7, 6) = "<"
                    tabSS(7, 7) = "1"
                    tabSS(7, 8) = "-1"
                    tabSS(7, 9) = "1"
                    tabSS(7, 10) = ">"

                    tabSS(8, 1) = "("
                    tabSS(8, 2) = "1"
                    tabSS(8, 3) = "1"
                    tabSS(8, 4) = "0"
                    tabSS(8, 5) = ")"
                    tabSS(8, 6) = "<"
                    tabSS(8, 7) = "1"
                    tabSS(8, 8) = "-1"
                    tabSS(8, 9) = "1"
                    tabSS(8, 10) = ">"

                    tabSS(9, 1) = "("
                    tabSS(9, 2) = "0"
                    tabSS(9, 3) = "1"
                    tabSS(9, 4) = "-1"
                    tabSS(9, 5) = ")"
                    tabSS(9, 6) = "<"
                    tabSS(9, 7) = "1"
                    tabSS(9, 8) = "1"
                    tabSS(9, 9) = "1"
                    tabSS(9, 10) = ">"

                    tabSS(10, 1) = "("
                    tabSS(10, 2) = "1"
                    tabSS(10, 3) = "0"
                    tabSS(10, 4) = "-1"
                    tabSS(10, 5) = ")"
                    tabSS(10, 6) = "<"
                    tabSS(10, 7) = "1"
                    tabSS(10, 8) = "1"
                    tabSS(10, 9) = "1"
                    tabSS(10, 10) = ">"

                    tabSS(11, 1) = "("
                    tabSS(11, 2) = "1"
                    tabSS(11, 3) = "-1"
                    tabSS(11, 4) = "0"
                    tabSS(11, 5) = ")"
                    tabSS(11, 6) = "<"
                    tabSS(11, 7) = "1"
                    tabSS(11, 8) = "1"
                    tabSS(11, 9) = "1"
                    tabSS(11, 10) = ">"

                Case "(112)<111>"
                    ' The twelve normals are all different, and each of the four directions <1 1
                    ' -1>, <1 -1 -1>, <1 -1 1> and <1 1 1> covers three consecutive rows.
                    nbSS = 12
                    ' This uses the same column layout as the (110) table, with the last row again
                    ' left empty.
                    ReDim tabSS(nbSS, 11)
                    tabSS(0, 1) = "("
                    tabSS(0, 2) = "2"
                    tabSS(0, 3) = "-1"
                    tabSS(0, 4) = "1"
                    tabSS(0, 5) = ")"
                    tabSS(0, 6) = "<"
                    tabSS(0, 7) = "1"
                    tabSS(0, 8) = "1"
                    tabSS(0, 9) = "-1"
                    tabSS(0, 10) = ">"

                    tabSS(1, 1) = "("
                    tabSS(1, 2) = "1"
                    tabSS(1, 3) = "-2"
                    tabSS(1, 4) = "-1"
                    tabSS(1, 5) = ")"
                    tabSS(1, 6) = "<"
                    tabSS(1, 7) = "1"
                    tabSS(1, 8) = "1"
                    tabSS(1, 9) = "-1"
                    tabSS(1, 10) = ">"

                    tabSS(2, 1) = "("
                    tabSS(2, 2) = "1"
                    tabSS(2, 3) = "1"
                    tabSS(2, 4) = "2"
                    tabSS(2, 5) = ")"
                    tabSS(2, 6) = "<"
                    tabSS(2, 7) = "1"
                    tabSS(2, 8) = "1"
                    tabSS(2, 9) = "-1"
                    tabSS(2, 10) = ">"

                    tabSS(3, 1) = "("
                    tabSS(3, 2) = "2"
                    tabSS(3, 3) = "1"
                    tabSS(3, 4) = "1"
                    tabSS(3, 5) = ")"
                    tabSS(3, 6) = "<"
                    tabSS(3, 7) = "1"
                    tabSS(3, 8) = "-1"
                    tabSS(3, 9) = "-1"
                    tabSS(3, 10) = ">"

                    tabSS(4, 1) = "("
                    tabSS(4, 2) = "1"
                    tabSS(4, 3) = "2"
                    tabSS(4, 4) = "-1"
                    tabSS(4, 5) = ")"
                    tabSS(4, 6) = "<"
                    tabSS(4, 7) = "1"
                    tabSS(4, 8) = "-1"
                    tabSS(4, 9) = "-1"
                    tabSS(4, 10) = ">"

                    tabSS(5, 1) = "("
                    tabSS(5, 2) = "1"
                    tabSS(5, 3) = "-1"
                    tabSS(5, 4) = "2"
                    tabSS(5, 5) = ")"
                    tabSS(5, 6) = "<"
                    tabSS(5, 7) = "1"
                    tabSS(5, 8) = "-1"
                    tabSS(5, 9) = "-1"
                    tabSS(5, 10) = ">"

                    tabSS(6, 1) = "("
                    tabSS(6, 2) = "2"
                    tabSS(6, 3) = "1"
                    tabSS(6, 4) = "-1"
                    tabSS(6, 5) = ")"
                    tabSS(6, 6) = "<"
                    tabSS(6, 7) = "1"
                    tabSS(6, 8) = "-1"
                    tabSS(6, 9) = "1"
                    tabSS(6, 10) = ">"

                    tabSS(7, 1) = "("
                    tabSS(7, 2) = "1"
                    tabSS(7, 3) = "2"
                    tabSS(7, 4) = "1"
                    tabSS(7, 5) = ")"
                    tabSS(7, 6) = "<"
                    tabSS(7, 7) = "1"
                    tabSS(7, 8) = "-1"
                    tabSS(7, 9) = "1"
                    tabSS(7, 10) = ">"

                    tabSS(8, 1) = "("
                    tabSS(8, 2) = "1"
                    tabSS(8, 3) = "-1"
                    tabSS(8, 4) = "-2"
                    tabSS(8, 5) = ")"
                    tabSS(8, 6) = "<"
                    tabSS(8, 7) = "1"
                    tabSS(8, 8) = "-1"
                    tabSS(8, 9) = "1"
                    tabSS(8, 10) = ">"

                    tabSS(9, 1) = "("
                    tabSS(9, 2) = "2"
                    tabSS(9, 3) = "-1"
                    tabSS(9, 4) = "-1"
                    tabSS(9, 5) = ")"
                    tabSS(9, 6) = "<"
                    tabSS(9, 7) = "1"
                    tabSS(9, 8) = "1"
                    tabSS(9, 9) = "1"
                    tabSS(9, 10) = ">"

                    tabSS(10, 1) = "("
                    tabSS(10, 2) = "1"
                    tabSS(10, 3) = "-2"
                    tabSS(10, 4) = "1"
                    tabSS(10, 5) = ")"
                    tabSS(10, 6) = "<"
                    tabSS(10, 7) = "1"
                    tabSS(10, 8) = "1"
                    tabSS(10, 9) = "1"
                    tabSS(10, 10) = ">"

                    tabSS(11, 1) = "("
                    tabSS(11, 2) = "1"
                    tabSS(11, 3) = "1"
                    tabSS(11, 4) = "-2"
                    tabSS(11, 5) = ")"
                    tabSS(11, 6) = "<"
                    tabSS(11, 7) = "1"
                    tabSS(11, 8) = "1"
                    tabSS(11, 9) = "1"
                    tabSS(11, 10) = ">"


                ' The (321) label shares this case, but the checkboxes only ever produce (123).
                Case "(123)<111>", "(321)<111>"
                    ' Each of the 24 normals is a distinct signed permutation of 1, 2 and 3, and
                    ' every direction has components of magnitude 1.
                    nbSS = 24
                    ' With 24 rows, DISC and the inner system loop in calcul_R_theta_i are twice
                    ' as large as for the other families.
                    ReDim tabSS(nbSS, 11)
                    tabSS(0, 1) = "("
                    tabSS(0, 2) = "1"
                    tabSS(0, 3) = "2"
                    tabSS(0, 4) = "3"
                    tabSS(0, 5) = ")"
                    tabSS(0, 6) = "<"
                    tabSS(0, 7) = "1"
                    tabSS(0, 8) = "1"
                    tabSS(0, 9) = "-1"
                    tabSS(0, 10) = ">"

                    tabSS(1, 1) = "("
                    tabSS(1, 2) = "1"
                    tabSS(1, 3) = "2"
                    tabSS(1, 4) = "-3"
                    tabSS(1, 5) = ")"
                    tabSS(1, 6) = "<"
                    tabSS(1, 7) = "1"
                    tabSS(1, 8) = "1"
                    tabSS(1, 9) = "1"
                    tabSS(1, 10) = ">"

                    tabSS(2, 1) = "("
                    tabSS(2, 2) = "1"
                    tabSS(2, 3) = "-2"
                    tabSS(2, 4) = "3"
                    tabSS(2, 5) = ")"
                    tabSS(2, 6) = "<"
                    tabSS(2, 7) = "-1"
                    tabSS(2, 8) = "1"
                    tabSS(2, 9) = "1"
                    tabSS(2, 10) = ">"

                    tabSS(3, 1) = "("
                    tabSS(3, 2) = "-1"
                    tabSS(3, 3) = "2"
                    tabSS(3, 4) = "3"
                    tabSS(3, 5) = ")"
                    tabSS(3, 6) = "<"
                    tabSS(3, 7) = "1"
                    tabSS(3, 8) = "-1"
                    tabSS(3, 9) = "1"
                    tabSS(3, 10) = ">"

                    tabSS(4, 1) = "("
                    tabSS(4, 2) = "1"
                    tabSS(4, 3) = "3"
                    tabSS(4, 4) = "2"
                    tabSS(4, 5) = ")"
                    tabSS(4, 6) = "<"
                    tabSS(4, 7) = "1"
                    tabSS(4, 8) = "-1"
                    tabSS(4, 9) = "1"
                    tabSS(4, 10) = ">"

                    tabSS(5, 1) = "("
                    tabSS(5, 2) = "1"
                    tabSS(5, 3) = "3"
                    tabSS(5, 4) = "-2"
                    tabSS(5, 5) = ")"
                    tabSS(5, 6) = "<"
                    tabSS(5, 7) = "-1"
                    tabSS(5, 8) = "1"
                    tabSS(5, 9) = "1"
                    tabSS(5, 10) = ">"

                    tabSS(6, 1) = "("
                    tabSS(6, 2) = "1"
                    tabSS(6, 3) = "-3"
                    tabSS(6, 4) = "2"
                    tabSS(6, 5) = ")"
                    tabSS(6, 6) = "<"
                    tabSS(6, 7) = "1"
                    tabSS(6, 8) = "1"
                    tabSS(6, 9) = "1"
                    tabSS(6, 10) = ">"

                    tabSS(7, 1) = "("
                    tabSS(7, 2) = "-1"
                    tabSS(7, 3) = "3"
                    tabSS(7, 4) = "2"
                    tabSS(7, 5) = ")"
                    tabSS(7, 6) = "<"
                    tabSS(7, 7) = "1"
                    tabSS(7, 8) = "1"
                    tabSS(7, 9) = "-1"
                    tabSS(7, 10) = ">"

                    tabSS(8, 1) = "("
                    tabSS(8, 2) = "2"
                    tabSS(8, 3) = "3"
                    tabSS(8, 4) = "1"
                    tabSS(8, 5) = ")"
                    tabSS(8, 6) = "<"
                    tabSS(8, 7) = "1"
                    tabSS(8, 8) = "-1"
                    tabSS(8, 9) = "1"
                    tabSS(8, 10) = ">"

                    tabSS(9, 1) = "("
                    tabSS(9, 2) = "2"
                    tabSS(9, 3) = "3"
                    tabSS(9, 4) = "-1"
                    tabSS(9, 5) = ")"
                    tabSS(9, 6) = "<"
                    tabSS(9, 7) = "-1"
                    tabSS(9, 8) = "1"
                    tabSS(9, 9) = "1"
                    tabSS(9, 10) = ">"

                    tabSS(10, 1) = "("
                    tabSS(10, 2) = "2"
                    tabSS(10, 3) = "-3"
                    tabSS(10, 4) = "1"
                    tabSS(10, 5) = ")"
                    tabSS(10, 6) = "<"
                    tabSS(10, 7) = "1"
                    tabSS(10, 8) = "1"
                    tabSS(10, 9) = "1"
                    tabSS(10, 10) = ">"

                    tabSS(11, 1) = "("
                    tabSS(11, 2) = "-2"
                    tabSS(11, 3) = "3"
                    tabSS(11, 4) = "1"
                    tabSS(11, 5) = ")"
                    tabSS(11, 6) = "<"
                    tabSS(11, 7) = "1"
                    tabSS(11, 8) = "1"
                    tabSS(11, 9) = "-1"
                    tabSS(11, 10) = ">"

                    tabSS(12, 1) = "("
                    tabSS(12, 2) = "2"
                    tabSS(12, 3) = "1"
                    tabSS(12, 4) = "3"
                    tabSS(12, 5) = ")"
                    tabSS(12, 6) = "<"
                    tabSS(12, 7) = "1"
                    tabSS(12, 8) = "1"
                    tabSS(12, 9) = "-1"
                    tabSS(12, 10) = ">"

                    tabSS(13, 1) = "("
                    tabSS(13, 2) = "2"
                    tabSS(13, 3) = "1"
                    tabSS(13, 4) = "-3"
                    tabSS(13, 5) = ")"
                    tabSS(13, 6) = "<"
                    tabSS(13, 7) = "1"
                    tabSS(13, 8) = "1"
                    tabSS(13, 9) = "1"
                    tabSS(13, 10) = ">"

                    tabSS(14, 1) = "("
                    tabSS(14, 2) = "2"
                    tabSS(14, 3) = "-1"
                    tabSS(14, 4) = "3"
                    tabSS(14, 5) = ")"
                    tabSS(14, 6) = "<"
                    tabSS(14, 7) = "-1"
                    tabSS(14, 8) = "1"
                    tabSS(14, 9) = "1"
                    tabSS(14, 10) = ">"

                    tabSS(15, 1) = "("
                    tabSS(15, 2) = "-2"
                    tabSS(15, 3) = "1"
                    tabSS(15, 4) = "3"
                    tabSS(15, 5) = ")"
                    tabSS(15, 6) = "<"
                    tabSS(15, 7) = "1"
                    tabSS(15, 8) = "-1"
                    tabSS(15, 9) = "1"
                    tabSS(15, 10) = ">"

                    tabSS(16, 1) = "("
                    tabSS(16, 2) = "3"
                    tabSS(16, 3) = "1"
                    tabSS(16, 4) = "2"
                    tabSS(16, 5) = ")"
                    tabSS(16, 6) = "<"
                    tabSS(16, 7) = "-1"
                    tabSS(16, 8) = "1"
                    tabSS(16, 9) = "1"
                    tabSS(16, 10) = ">"

                    tabSS(17, 1) = "("
                    tabSS(17, 2) = "3"
                    tabSS(17, 3) = "1"
                    tabSS(17, 4) = "-2"
                    tabSS(17, 5) = ")"
                    tabSS(17, 6) = "<"
                    tabSS(17, 7) = "1"
                    tabSS(17, 8) = "-1"
                    tabSS(17, 9) = "1"
                    tabSS(17, 10) = ">"

                    tabSS(18, 1) = "("
                    tabSS(18, 2) = "3"
                    tabSS(18, 3) = "-1"
                    tabSS(18, 4) = "2"
                    tabSS(18, 5) = ")"
                    tabSS(18, 6) = "<"
                    tabSS(18, 7) = "1"
                    tabSS(18, 8) = "1"
                    tabSS(18, 9) = "-1"
                    tabSS(18, 10) = ">"

                    tabSS(19, 1) = "("
                    tabSS(19, 2) = "-3"
                    tabSS(19, 3) = "1"
                    tabSS(19, 4) = "2"
                    tabSS(19, 5) = ")"
                    tabSS(19, 6) = "<"
                    tabSS(19, 7) = "1"
                    tabSS(19, 8) = "1"
                    tabSS(19, 9) = "1"
                    tabSS(19, 10) = ">"

                    tabSS(20, 1) = "("
                    tabSS(20, 2) = "3"
                    tabSS(20, 3) = "2"
                    tabSS(20, 4) = "1"
                    tabSS(20, 5) = ")"
                    tabSS(20, 6) = "<"
                    tabSS(20, 7) = "-1"
                    tabSS(20, 8) = "1"
                    tabSS(20, 9) = "1"
                    tabSS(20, 10) = ">"

                    tabSS(21, 1) = "("
                    tabSS(21, 2) = "3"
                    tabSS(21, 3) = "2"
                    tabSS(21, 4) = "-1"
                    tabSS(21, 5) = ")"
                    tabSS(21, 6) = "<"
                    tabSS(21, 7) = "1"
                    tabSS(21, 8) = "-1"
                    tabSS(21, 9) = "1"
                    tabSS(21, 10) = ">"

                    tabSS(22, 1) = "("
                    tabSS(22, 2) = "3"
                    tabSS(22, 3) = "-2"
                    tabSS(22, 4) = "1"
                    tabSS(22, 5) = ")"
                    tabSS(22, 6) = "<"
                    tabSS(22, 7) = "1"
                    tabSS(22, 8) = "1"
                    tabSS(22, 9) = "-1"
                    tabSS(22, 10) = ">"

                    tabSS(23, 1) = "("
                    tabSS(23, 2) = "-3"
                    tabSS(23, 3) = "2"
                    tabSS(23, 4) = "1"
                    tabSS(23, 5) = ")"
                    tabSS(23, 6) = "<"
                    tabSS(23, 7) = "1"
                    tabSS(23, 8) = "1"
                    tabSS(23, 9) = "1"
                    tabSS(23, 10) = ">"

            End Select

        Next
    End Sub

End Class
