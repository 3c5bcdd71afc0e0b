' Provides numeric helpers for the texture code in Texturex_Fortran. CSYMP turns X_Qlmn values
' into the cubic symmetry coefficients stored in BB, and MdeL_Cub, MDEL and CMDEL fill index
' tables. Calcul_Factorielle and Calcul_Racine_Fact fill factorial tables. TRANSFORM_SYMMETRIES
' sorts lattice parameters into a crystal-system code, and Normale_plan and calculDirection turn
' crystal indices into Cartesian unit vectors. MatToEuler_rad turns a rotation matrix into three
' angles in radians. These routines share class-level state: BB, MdL, ml, factorielle,
' racine_fact, lmin, and the IMP log writer gated by Ecriture_Log.
Imports System.IO

Partial Friend Class Texturex_Fortran

#Region "SUB ROUTINES"

    ''' <summary>
    ''' Four Double components named a, b, c and d, kept as a value type.
    ''' </summary>
    Public Structure Quaternion_d
        Public a, b, c, d As Double
    End Structure

    ''' <summary>
    ''' For each L from 4 to Lmax, builds a small symmetric matrix A from X_Qlmn and factors its
    ''' significant rows into B. The scaled rows become BB(L, IR, IQ), with IR counting the rows
    ''' found and IQ running over the 1..M column index.
    ''' </summary>
    Private Sub CSYMP(ByRef Lmax As Integer)

        ' Lmaxm / 4.0 is a floating division, so VB rounds it to the nearest integer to get the
        ' upper bound; every M = L \ 4 + 1 with L up to Lmaxm stays within it.
        Dim A(Lmaxm / 4.0 + 1, Lmaxm / 4.0 + 1) As Double
        Dim B(Lmaxm / 4.0 + 1, Lmaxm / 4.0 + 1) As Double
        Dim BETA_1(Lmaxm, 5, Lmaxm / 4.0 + 1) As Double
        ' Column 1 of each B row is later divided by B15 = sqrt(2*pi), and every other column by
        ' Bnorm = sqrt(pi).
        Dim Bnorm As Double = Math.Sqrt(Math.PI)
        Dim B15 As Double = Bnorm * Math.Sqrt(2)
        Dim diagonale, PAIRE, LMBD As Double
        Dim INCR, L, LH, M, N, IP, IQ, JP, JQ As Integer
        Dim LEND, LENH, LP1, NBAND, MQ, MQ2, IR As Integer
        Dim NBANDM As Integer
        Dim MP, MUN As Integer

        ' Sets the class-level lmin, which the log loop below also reads.
        lmin = 4
        INCR = 1

        For L = lmin To Lmax Step INCR
            ' PAIRE is 1 for even L and 0 for odd L; it only enters the diagonal term A(1,1).
            If (L \ 2) * 2 <> L Then
                PAIRE = 0.0
            Else
                PAIRE = 1.0
            End If

            ' M counts the indices 0, 4, 8, ... up to L; for L = 10 these are 0, 4 and 8, so M =
            ' 3.
            M = L \ 4 + 1
            LH = L \ 2
            LP1 = L + 1

            For MQ = 1 To LP1 Step 4
                MQ2 = MQ
                For N = 1 To MQ2 Step 4
                    LMBD = X_Qlmn(L, MQ - 1, N - 1)
                    MP = (MQ - 1) \ 4 + 1
                    MUN = (N - 1) \ 4 + 1

                    ' Row and column 1 carry factors unlike the rest: (PAIRE + 2*LMBD)/3 on the
                    ' corner, 2*sqrt(2)*LMBD/3 on its off-diagonal, (1 + 4*LMBD)/3 on other
                    ' diagonal entries, and 4*LMBD/3 elsewhere.
                    If N = 1 Then
                        If MQ = 1 Then
                            A(MP, MUN) = (PAIRE + 2.0 * LMBD) / 3.0
                        Else
                            A(MP, MUN) = 2.0 * Math.Sqrt(2) * LMBD / 3.0
                        End If ' End If d"un "IF MQ = 1
                    Else
                        If MQ = N Then
                            A(MP, MUN) = (1.0 + 4.0 * LMBD) / 3.0
                        Else
                            A(MP, MUN) = 4.0 * LMBD / 3.0
                        End If 'End If d"un "IF MQ = N "
                    End If  'End if N
                    A(MUN, MP) = A(MP, MUN)
                Next N
            Next MQ

            '/*** DIAGONALISATION DE LA MATRICE D1                ***/


            Dim as_ As Double = 0.0
            For IP = 1 To M
                as_ = as_ + A(IP, IP)
            Next IP

            ' The trace of A, rounded to the nearest integer, is taken as the number of rows to
            ' factor. Adding 0.5 before Int makes a trace of 0.9999997 give NBAND = 1.
            NBAND = Int(CSng(as_) + 0.5)     '& car VB
            ' NBANDM is the lowest row the elimination reaches. With M = 3 and NBAND = 1, NBANDM =
            ' 3, so only row 3 is factored.
            NBANDM = M + 1 - NBAND


            IP = M + 1 '

            ' Walks rows from M downward and stops once row max(NBANDM, 1) has been handled, so up
            ' to NBAND rows are processed.
            While ((IP > 1) And (IP > NBANDM))
                IP = IP - 1
                ' A pivot at or below 1e-6 is treated as zero. That row is skipped and its B row
                ' is not rewritten.
                If A(IP, IP) > 0.000001 Then
                    diagonale = Math.Sqrt(A(IP, IP))
                    For IQ = 1 To M
                        B(IP, IQ) = A(IP, IQ) / diagonale
                        A(IP, IQ) = A(IP, IQ) / A(IP, IP)
                    Next IQ
                    ' Subtracts the factored row's contribution from the upper-left block of rows
                    ' above it, so the next pivot A(IP-1, IP-1) reflects only what is left.
                    For JP = 1 To IP - 1
                        For JQ = 1 To IP
                            A(JP, JQ) = A(JP, JQ) - A(IP, JQ) * A(JP, IP)
                        Next JQ
                    Next JP
                End If  '&bl end if finalise le test de > 0.000001...c,a,d Dans le cas ou ?
            End While   'End While IP

            For IP = NBANDM To M
                ' IR reverses the row order: the last row, M, becomes mu = 1, the row above it mu
                ' = 2, and so on.
                IR = M - IP + 1
                B(IP, 1) = B(IP, 1) / B15
                BETA_1(L, IR, 1) = B(IP, 1)
                BB(L, IR, 1) = BETA_1(L, IR, 1)

                For IQ = 2 To M
                    B(IP, IQ) = B(IP, IQ) / Bnorm
                    BETA_1(L, IR, IQ) = B(IP, IQ)
                    BB(L, IR, IQ) = BETA_1(L, IR, IQ)
                Next IQ
            Next IP 'Next IP
        Next L 'Next L

        ''' le listing .log
        If Ecriture_Log >= 4 Then
            IMP.WriteLine(" ")
            IMP.WriteLine("From ""CSYMP"" routine : ")
            IMP.WriteLine(" ")
            IMP.WriteLine(" ")
            IMP.WriteLine("          Control of the B(l,mu,m) cubic symmetry Coef.")
            IMP.WriteLine(" ")


            ' At log level 4 or higher, writes BB for mu = 1 to 4 at each L. Rows beyond those
            ' factored print whatever BB already holds.
            For L = lmin To Lmax Step INCR
                LEND = L / 2 - 1
                LENH = 4
                M = L \ 4 + 1
                For N = 1 To LENH Step 1 '1 To 4
                    Dummy_txt = "    L = " & L.ToString & "  mu = " & N.ToString
                    For IQ = 1 To M Step 1
                        Dummy_txt = Dummy_txt & "  " & BB(L, N, IQ).ToString
                    Next IQ
                    IMP.WriteLine(Dummy_txt)
                Next N
            Next L
        End If
    End Sub

    ''' <summary>
    ''' Fills the table indexed by L, starting at 1, with a fixed 12-entry pattern that repeats with
    ''' a +1 step. For example M(16) = M(4) + 1 = 2 and M(24) = M(12) + 1 = 3. The caller's array
    ''' must hold at least Lmaxm + 1 entries.
    ''' </summary>
    Private Sub MdeL_Cub(ByRef M() As Integer)
        M(1) = 0 : M(2) = 0 : M(3) = 0 : M(4) = 1
        M(5) = 0 : M(6) = 1 : M(7) = 0 : M(8) = 1
        M(9) = 1 : M(10) = 1 : M(11) = 0 : M(12) = 2
        For I = 13 To Lmaxm
            M(I) = M(I - 12) + 1
        Next
    End Sub

    ''' <summary>
    ''' M is untyped, so indexing it is late-bound at run time. I / MulZ is a floating division, and
    ''' its result is rounded, not truncated, when used as an index.
    ''' </summary>
    Private Sub MDEL(M)   'M not declared as array
        For I = 1 To Lmaxm
            M(I, (I / MulZ) + 1) = I
        Next I
    End Sub
    ''' <summary>
    ''' Only steps by 2 from Lminm, so with an even Lminm each I / 2 is a whole index. Int truncates
    ''' here: for I = 10 and a MulZ of 4, ml(5) = Int(2.5) + 1 = 3.
    ''' </summary>
    Private Sub CMDEL()   'ml = Lmaxm / 2 + 1
        For I = Lminm To Lmaxm Step 2
            ml(I / 2) = (Int(I / MulZ) + 1)
        Next I
    End Sub

    ''' <summary>
    ''' Fills factorielle(0..150) as Doubles by running products. 150! is about 5.7e262, which stays
    ''' below the Double limit, while 171! would overflow to infinity.
    ''' </summary>
    Private Sub Calcul_Factorielle()
        Dim N_max As Integer = 150
        factorielle(0) = 1.0
        factorielle(1) = 1.0
        For I = 2 To N_max
            factorielle(I) = factorielle(I - 1) * I
        Next I
    End Sub

    ''' <summary>
    ''' Builds sqrt(I!) as a product of square roots, sqrt(1)*sqrt(2)*...*sqrt(I). For example
    ''' racine_fact(4) = sqrt(24), about 4.899.
    ''' </summary>
    Private Sub Calcul_Racine_Fact()
        Dim N_max As Integer = 150
        racine_fact(0) = 1.0
        racine_fact(1) = 1.0
        For I = 2 To N_max
            racine_fact(I) = racine_fact(I - 1) * Math.Sqrt(I)
        Next I
    End Sub

    Private Sub LecClmn()

    End Sub

    ''' <summary>
    ''' Fills MdL with the repeating cubic table before calling Indice_Texture_Spectre.
    ''' </summary>
    Private Sub LecClmn_Cub()
        Dim L, M, I As Integer
        Dim LMIN_BB As Integer = 4

        MdeL_Cub(MdL)
        Indice_Texture_Spectre()
        If Ecriture_Log > 0 Then
            For I = 1 To NbFigure
            Next I

            For L = LMIN_BB To Lmaxp Step 2                   '&CSM changement 2000
                If ((L = LMIN_BB) Or (L = Lmaxp)) Then
                    M = L / 2
                    For N = 1 To MdL(L)

                    Next N
                End If
            Next L
        End If
    End Sub

    ''' <summary>
    ''' Returns 1 cubic, 2 hexagonal, 3 tetragonal, 4 orthorhombic, 5 monoclinic, 6 triclinic, or 0
    ''' when no test matches. The first match wins. The cubic, tetragonal and orthorhombic length
    ''' tests use exact equality, and only the hexagonal length test uses EPS. For example a = b =
    ''' 3.2, c = 5.2 with 90, 90, 120 gives 2, and a = 5, b = 6, c = 7 with 90, 100, 90 gives 5.
    ''' </summary>
    Private Function TRANSFORM_SYMMETRIES(ByRef asy2 As Double, ByRef bsy2 As Double,
        ByRef csy2 As Double, ByRef alphasy2 As Double, ByRef betasy2 As Double, ByRef gammasy2 As Double) As Integer

        Dim Tr_Symm As Integer
        Dim EPS As Double = 0.00001
        Tr_Symm = 0 ' <> 1 and <> 2 and <> 3 and <> 4 and <> 5 and <> 6

        If (asy2 = bsy2 And asy2 = csy2) AndAlso
            (Math.Abs(alphasy2 - 90) < EPS And Math.Abs(betasy2 - 90) < EPS And Math.Abs(gammasy2 - 90) < EPS) Then
            Tr_Symm = 1 'cubic

        ElseIf ((Math.Abs(asy2 - bsy2) < EPS) And (Math.Abs(asy2 - csy2) > EPS) And
            (Math.Abs(csy2 - bsy2) > EPS)) AndAlso
            (Math.Abs(alphasy2 - 90) < EPS And Math.Abs(betasy2 - 90) < EPS And Math.Abs(gammasy2 - 120) < EPS) Then
            Tr_Symm = 2 'hexagonal

        ElseIf (asy2 = bsy2 And Not (asy2 = csy2)) AndAlso
            (Math.Abs(alphasy2 - 90) < EPS And Math.Abs(betasy2 - 90) < EPS And
           Math.Abs(gammasy2 - 90) < EPS) Then
            Tr_Symm = 3 'tetragonal

        ElseIf ((asy2 <> bsy2) And (asy2 <> csy2) And (csy2 <> bsy2)) AndAlso
            (Math.Abs(alphasy2 - 90) < EPS And Math.Abs(betasy2 - 90) < EPS And
            Math.Abs(gammasy2 - 90) < EPS) Then
            Tr_Symm = 4 'orthohombic

        ElseIf ((asy2 <> bsy2) And (asy2 <> csy2) And (csy2 <> bsy2)) AndAlso
            (alphasy2 = 90 And Not (betasy2 = 120) And gammasy2 = 90) Then
            Tr_Symm = 5 ' monoclinic

        ElseIf ((asy2 <> bsy2) And (asy2 <> csy2) And (csy2 <> bsy2)) AndAlso
            ((Not (alphasy2 = betasy2)) And (Not (betasy2 = gammasy2)) And
            (Not (gammasy2 = alphasy2))) AndAlso
            (Not (alphasy2 = 90) And Not (betasy2 = 90) And Not (gammasy2 = 90)) Then
            Tr_Symm = 6 ' triclinic
        End If


        Return Tr_Symm

    End Function

    ''' <summary>
    ''' Overwrites IHKL in place with a unit normal in the Cartesian frame, scaling each component
    ''' by the cell dimensions for the named crystal system. Angles are converted with the
    ''' class-level rad factor. An unrecognised system name exits before normalisation and leaves
    ''' IHKL untouched.
    ''' </summary>
    Private Sub Normale_plan(ByRef IHKL#(), ByRef Param_Phase#(), ByRef le_system_crystal$)
        'lattice parameters of the unit cell
        Dim astar, bstar, cstar, anorm As Double, For_DecimalPart As Double
        Dim a As Double = Param_Phase(0)
        Dim b As Double = Param_Phase(1)
        Dim c As Double = Param_Phase(2)
        Dim alfa As Double = Param_Phase(3) * rad
        Dim beta As Double = Param_Phase(4) * rad
        Dim gamma As Double = Param_Phase(5) * rad
        Dim cosalfa As Double
        Dim cosbeta As Double
        Dim cosgamma As Double
        ''' These original values will be modified, we need to keep them
        Dim UX0, UY0, UZ0 As Double
        Select Case le_system_crystal

            Case "Triclinic"
                ' Despite their names, cosalfa, cosbeta and cosgamma hold reciprocal-cell angles
                ' (Acos results), not cosines. astar, bstar and cstar are then the reciprocal
                ' lengths used to scale h, k and l.
                cosalfa = Math.Acos((Math.Cos(gamma) * Math.Cos(beta) - Math.Cos(alfa)) /
                   Math.Sin(gamma) / Math.Sin(beta))
                cosbeta = Math.Acos((Math.Cos(alfa) * Math.Cos(gamma) - Math.Cos(beta)) /
                    Math.Sin(alfa) / Math.Sin(gamma))
                cosgamma = Math.Acos((Math.Cos(beta) * Math.Cos(alfa) - Math.Cos(gamma)) /
                    Math.Sin(beta) / Math.Sin(alfa))
                astar = 1 / a / Math.Sin(beta) / Math.Sin(cosgamma)
                bstar = 1 / b / Math.Sin(gamma) / Math.Sin(cosalfa)
                cstar = 1 / c / Math.Sin(alfa) / Math.Sin(cosbeta)
                IHKL(0) = IHKL(0) * astar
                IHKL(1) = IHKL(1) * bstar
                IHKL(2) = IHKL(2) * cstar

            Case "Monoclinic"  ' * uy' is parallel to uy ; uz' is parallel to uz
                ' The original components are saved first, because the new z uses the old x after
                ' IHKL(0) has been overwritten.
                UX0 = IHKL(0)
                UY0 = IHKL(1)
                UZ0 = IHKL(2)
                IHKL(0) = UX0 / a
                IHKL(1) = UY0 / b
                IHKL(2) = UX0 / a / Math.Tan(beta) + UZ0 / c
            Case "Orthorhombic" 'crystal=orthorhombic & (sisposizione)$ <> "cab" ' * the direction     2      1.     3
                ' * is in the same system (xx', yb, zc)
                ' *     C'EST ACTUELLEMENT le CAS POUR LE Zinc ORTHORHOMBIQUE ( a > c > b)

                IHKL(0) = IHKL(0) / a
                IHKL(1) = IHKL(1) / b
                IHKL(2) = IHKL(2) / c
            Case "Tetragonal" 'Crystal = Tetra & (sisposizione$ <> "cab") ' comme orthorhombique
                ' * in general a and b are interchanged
                IHKL(0) = IHKL(0) / a
                IHKL(1) = IHKL(1) / b
                IHKL(2) = IHKL(2) / c
            Case "Trigonal" 'crystal$="Trigonal" & (sisposizione$ <> "cab")
                ' A rhombohedral reciprocal angle computed with all three cell angles set to
                ' gamma.
                cosgamma = Math.Acos((Math.Cos(gamma) * Math.Cos(gamma) - Math.Cos(gamma)) /
                   Math.Sin(gamma) / Math.Sin(gamma))
                astar = 1 / a / Math.Sin(gamma) / Math.Sin(cosgamma)
                UX0 = IHKL(0)
                UY0 = IHKL(1)
                UZ0 = IHKL(2)
                IHKL(0) = UX0 / a
                IHKL(1) = -UX0 / a / Math.Tan(gamma) + UY0 / b / Math.Sin(gamma)
                IHKL(2) = astar * ((UX0 + UY0) * Math.Cos(cosgamma) + UZ0)


            Case "Hexagonal"
                UX0 = IHKL(0)
                UY0 = IHKL(1)
                UZ0 = IHKL(2)
                ' The first two output components are in the opposite order from the Trigonal
                ' case: x takes the mixed term and y takes UX0 / a.
                IHKL(0) = -UX0 / a / Math.Tan(gamma) + UY0 / b / Math.Sin(gamma)
                IHKL(1) = UX0 / a
                IHKL(2) = UZ0 / c
            Case "Cubic"
                IHKL(0) = IHKL(0)
                IHKL(1) = IHKL(1)
                IHKL(2) = IHKL(2)
            Case Else
                Exit Sub
        End Select

        ' Scales the vector to unit length. For example a cubic (1, 1, 0) becomes (0.7071, 0.7071,
        ' 0). An all-zero input gives 0/0, so every component becomes NaN.
        For_DecimalPart = IHKL(0) * IHKL(0) + IHKL(1) * IHKL(1) + IHKL(2) * IHKL(2)
        anorm = Math.Sqrt(For_DecimalPart)
        IHKL(0) = IHKL(0) / anorm
        IHKL(1) = IHKL(1) / anorm
        IHKL(2) = IHKL(2) / anorm
    End Sub
    ''' <summary>
    ''' Reads three angles from g, writing them into xfi1, xfi and xfi2. A g(2,2) above 1.00001
    ''' shows a message and returns with the outputs unchanged. A value between 1 and 1.00001 is set
    ''' to exactly 1 in the caller's matrix, because g is ByRef.
    ''' </summary>
    Private Sub MatToEuler_rad(ByRef g(,) As Double, ByRef xfi1 As Double, ByRef xfi As Double, ByRef xfi2 As Double)
        If (g(2, 2) > 1.00001) Then
            MsgBox(" g(2,2) =" & g(2, 2).ToString)
            Exit Sub
        End If

        If (g(2, 2) > 1.0) Then g(2, 2) = g(2, 2) / g(2, 2)
        xfi = Math.Acos(g(2, 2))

        Dim sinfi = Math.Sin(xfi)
        ' Near xfi = 0 or pi, sinfi is close to zero, so the division is avoided. xfi2 is fixed at 0 and
        ' the whole rotation goes into xfi1.
        If (Math.Abs(g(2, 2)) > 0.99999) Then
            xfi2 = 0.0
            xfi1 = Math.Atan2(g(0, 1), g(0, 0))
        Else
            ' Here xfi lies strictly between 0 and pi, so sinfi is positive and dividing by it
            ' does not change the angle Atan2 returns.
            xfi1 = Math.Atan2(g(2, 0) / sinfi, -g(2, 1) / sinfi)
            xfi2 = Math.Atan2(g(0, 2) / sinfi, g(1, 2) / sinfi)
        End If

        ' Atan2 returns values in (-pi, pi], so adding 2*pi moves negative results into [0, 2*pi).
        ' For example -pi/2 becomes 3*pi/2.
        If (xfi1 < 0.0) Then xfi1 = xfi1 + 2 * Math.PI
        If (xfi < 0.0) Then xfi = xfi + 2 * Math.PI
        If (xfi2 < 0.0) Then xfi2 = xfi2 + 2 * Math.PI

        If (xfi1 > 2 * Math.PI) Then xfi1 = xfi1 - 2 * Math.PI
        If (xfi > 2 * Math.PI) Then xfi = xfi - 2 * Math.PI
        If (xfi2 > 2 * Math.PI) Then xfi2 = xfi2 - 2 * Math.PI

    End Sub

    ''' <summary>
    ''' Maps direction indices (ph, pk, pl) to a Cartesian unit vector in Single precision. ph, pk
    ''' and pl are ByVal, so reassigning them does not reach the caller. For each system other than
    ''' Cubic, x = u*a + v*b*cos(ga) + w*c*cos(be), y = v*b*sin(ga) - w*c*sin(be)*cos(beta1), and z
    ''' = w*c*sin(be)*sin(beta1). Cubic keeps the indices as given.
    ''' </summary>
    Private Function calculDirection(ph As Single, pk As Single, pl As Single,
        ByVal Lo_Phase As Structure_Phase, ByVal Conv_Hexa As Integer) As vecteur
        Dim vec As vecteur

        'Conversion degre radians
        Dim eps1 As Single = CType(Lo_Phase.latt_al * 3.141592653589793 / 180, Single)
        Dim eps2 As Single = CType(Lo_Phase.latt_be * 3.141592653589793 / 180, Single)
        Dim eps3 As Single = CType(Lo_Phase.latt_ga * 3.141592653589793 / 180, Single)
        Dim UX0, UY0, UZ0 As Single
        Dim euclide As Single
        'Lo_Phase.latt_a=a;__Lo_Phase.Latt_b=b;Lo_Phase.latt_c=c
        'Lo_Phase.latt_al=al,Lo_Phase.latt_be=be,Lo_Phase.latt_ga=ga
        Dim a As Single = Lo_Phase.latt_a
        Dim b As Single = Lo_Phase.Latt_b
        Dim c As Single = Lo_Phase.latt_c
        Dim rh, rk, rl, alphastar1, beta1, deltastar1 As Single
        Select Case Lo_Phase.SystemCrist

            Case "Cubic"
            Case "Hexagonal"

                UX0 = ph : UY0 = pk : UZ0 = pl

                If Conv_Hexa = 1 Then ' Rh = 1

                    ' Both Conv_Hexa branches apply the same mapping, so Conv_Hexa does not change
                    ' the result. With a = b = 1, alpha = beta = 90 and gamma = 120, beta1 is 90
                    ' degrees and [0, 1, 0] maps to (-0.5, 0.866, 0).
                    beta1 = CType(Math.Acos((Math.Cos(eps3) * Math.Cos(eps2) - Math.Cos(eps1)) / Math.Sin(eps3) / Math.Sin(eps2)), Single)
                    ph = CType(UX0 * a + UY0 * b * Math.Cos(eps3) + UZ0 * c * Math.Cos(eps2), Single)
                    pk = CType(UY0 * b * Math.Sin(eps3) - UZ0 * c * Math.Sin(eps2) * Math.Cos(beta1), Single)
                    pl = CType(UZ0 * c * Math.Sin(eps2) * Math.Sin(beta1), Single)

                Else
                    beta1 = CType(Math.Acos((Math.Cos(eps3) * Math.Cos(eps2) - Math.Cos(eps1)) / Math.Sin(eps3) / Math.Sin(eps2)), Single)
                    ph = CType(UX0 * a + UY0 * b * Math.Cos(eps3) + UZ0 * c * Math.Cos(eps2), Single)
                    pk = CType(UY0 * b * Math.Sin(eps3) - UZ0 * c * Math.Sin(eps2) * Math.Cos(beta1), Single)
                    pl = CType(UZ0 * c * Math.Sin(eps2) * Math.Sin(beta1), Single)
                End If

            Case "Trigonal"
                If Lo_Phase.Motif = "R" Then
                    beta1 = CType(Math.Acos((Math.Cos(eps3) * Math.Cos(eps2) - Math.Cos(eps1)) / Math.Sin(eps3) / Math.Sin(eps2)), Single)
                    deltastar1 = CType(Math.Acos((Math.Cos(eps1) * Math.Cos(eps3) - Math.Cos(eps2)) / Math.Sin(eps1) / Math.Sin(eps3)), Single)
                    alphastar1 = CType(Math.Acos((Math.Cos(eps2) * Math.Cos(eps1) - Math.Cos(eps3)) / Math.Sin(eps2) / Math.Sin(eps1)), Single)
                    ' rh, rk and rl are computed here, but the mapping below uses only the cell
                    ' lengths and angles.
                    rh = CType(1 / a / Math.Sin(eps2) / Math.Sin(alphastar1), Single)
                    rk = CType(1 / b / Math.Sin(eps3) / Math.Sin(beta1), Single)
                    rl = CType(1 / c / Math.Sin(eps1) / Math.Sin(deltastar1), Single)
                    UX0 = ph : UY0 = pk : UZ0 = pl
                    beta1 = CType(Math.Acos((Math.Cos(eps3) * Math.Cos(eps2) - Math.Cos(eps1)) / Math.Sin(eps3) / Math.Sin(eps2)), Single)
                    ph = CType(UX0 * a + UY0 * b * Math.Cos(eps3) + UZ0 * c * Math.Cos(eps2), Single)
                    pk = CType(UY0 * b * Math.Sin(eps3) - UZ0 * c * Math.Sin(eps2) * Math.Cos(beta1), Single)
                    pl = CType(UZ0 * c * Math.Sin(eps2) * Math.Sin(beta1), Single)
                Else
                    UX0 = ph : UY0 = pk : UZ0 = pl
                    If Conv_Hexa = 1 Then ' Rh = 1
                        beta1 = CType(Math.Acos((Math.Cos(eps3) * Math.Cos(eps2) - Math.Cos(eps1)) / Math.Sin(eps3) / Math.Sin(eps2)), Single)
                        ph = CType(UX0 * a + UY0 * b * Math.Cos(eps3) + UZ0 * c * Math.Cos(eps2), Single)
                        pk = CType(UY0 * b * Math.Sin(eps3) - UZ0 * c * Math.Sin(eps2) * Math.Cos(beta1), Single)
                        pl = CType(UZ0 * c * Math.Sin(eps2) * Math.Sin(beta1), Single)
                    Else
                        beta1 = CType(Math.Acos((Math.Cos(eps3) * Math.Cos(eps2) - Math.Cos(eps1)) / Math.Sin(eps3) / Math.Sin(eps2)), Single)
                        ph = CType(UX0 * a + UY0 * b * Math.Cos(eps3) + UZ0 * c * Math.Cos(eps2), Single)
                        pk = CType(UY0 * b * Math.Sin(eps3) - UZ0 * c * Math.Sin(eps2) * Math.Cos(beta1), Single)
                        pl = CType(UZ0 * c * Math.Sin(eps2) * Math.Sin(beta1), Single)
                    End If 'If Conv_Hexa = 1
                End If 'Rhomboedrique
            Case "Tetragonal"
                UX0 = ph : UY0 = pk : UZ0 = pl
                ' With all angles at 90 degrees, beta1 is also 90 degrees and the mapping reduces
                ' to scaling by a, b and c. For a = b = 3 and c = 5, [1, 0, 1] gives (3, 0, 5),
                ' which normalises to about (0.514, 0, 0.857).
                beta1 = CType(Math.Acos((Math.Cos(eps3) * Math.Cos(eps2) - Math.Cos(eps1)) / Math.Sin(eps3) / Math.Sin(eps2)), Single)
                ph = CType(UX0 * a + UY0 * b * Math.Cos(eps3) + UZ0 * c * Math.Cos(eps2), Single)
                pk = CType(UY0 * b * Math.Sin(eps3) - UZ0 * c * Math.Sin(eps2) * Math.Cos(beta1), Single)
                pl = CType(UZ0 * c * Math.Sin(eps2) * Math.Sin(beta1), Single)

            Case "Orthorhombic"
                UX0 = ph : UY0 = pk : UZ0 = pl
                beta1 = CType(Math.Acos((Math.Cos(eps3) * Math.Cos(eps2) - Math.Cos(eps1)) / Math.Sin(eps3) / Math.Sin(eps2)), Single)
                ph = CType(UX0 * a + UY0 * b * Math.Cos(eps3) + UZ0 * c * Math.Cos(eps2), Single)
                pk = CType(UY0 * b * Math.Sin(eps3) - UZ0 * c * Math.Sin(eps2) * Math.Cos(beta1), Single)
                pl = CType(UZ0 * c * Math.Sin(eps2) * Math.Sin(beta1), Single)

            Case "Monoclinic"
                UX0 = ph : UY0 = pk : UZ0 = pl
                beta1 = CType(Math.Acos((Math.Cos(eps3) * Math.Cos(eps2) - Math.Cos(eps1)) / Math.Sin(eps3) / Math.Sin(eps2)), Single)
                ph = CType(UX0 * a + UY0 * b * Math.Cos(eps3) + UZ0 * c * Math.Cos(eps2), Single)
                pk = CType(UY0 * b * Math.Sin(eps3) - UZ0 * c * Math.Sin(eps2) * Math.Cos(beta1), Single)
                pl = CType(UZ0 * c * Math.Sin(eps2) * Math.Sin(beta1), Single)

            Case "Triclinic"
                UX0 = ph : UY0 = pk : UZ0 = pl
                beta1 = CType(Math.Acos((Math.Cos(eps3) * Math.Cos(eps2) - Math.Cos(eps1)) / Math.Sin(eps3) / Math.Sin(eps2)), Single)
                ph = CType(UX0 * a + UY0 * b * Math.Cos(eps3) + UZ0 * c * Math.Cos(eps2), Single)
                pk = CType(UY0 * b * Math.Sin(eps3) - UZ0 * c * Math.Sin(eps2) * Math.Cos(beta1), Single)
                pl = CType(UZ0 * c * Math.Sin(eps2) * Math.Sin(beta1), Single)
            Case Else
                ' After the message, execution still reaches normalisation with the indices
                ' unchanged.
                MsgBox("The symmetry is not supported by this Torvatro version", vbInformation, "A T E X - Info")
                Exit Select
        End Select

        'Normalisation
        euclide = CType(Math.Sqrt(ph * ph + pk * pk + pl * pl), Single)
        ' A zero-length result cannot be normalised, so (1, 0, 0) is returned in its place.
        If euclide = 0 Then
            vec.X = 1
            vec.Y = 0
            vec.Z = 0
        Else

            vec.X = CType(ph / euclide, Single)
            vec.Y = CType(pk / euclide, Single)
            vec.Z = CType(pl / euclide, Single)

        End If
        Return vec
    End Function


#End Region



End Class
