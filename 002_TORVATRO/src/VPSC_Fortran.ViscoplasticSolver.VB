Imports System.IO

Partial Public Class VPSC_Fortran
    '-----------------------------------------------------------------------
    Private Sub visc(ByRef sbar() As Double, ByRef dbar() As Double, ByRef s0av() As Double, ByRef dav() As Double, ByRef sav() As Double, ByRef isc As Integer, ByRef ierror As Integer)
        Dim var_S(5) As Double : Dim var_old(5) As Double
        Dim kfo(5) As Integer : Dim kpiv(5) As Integer
        Dim jin As Integer : Dim iter As Integer
        Dim iSyst As Integer : Dim i_S As Integer : Dim pwr As Double
        Dim tis As Double : Dim [error] As Double : Dim l As Integer
        Dim j_s As Integer : Dim k_s As Integer : Dim npw As Integer
        Dim denom As Double : Dim invar As Double
        Dim itv_S As Integer : Dim sumxnorm As Double : Dim jgr_S As Integer
        Dim det_S As Double : Dim errnorm As Double
        Dim IID As Integer : Dim IIY As Integer : Dim itrmod As Integer : Dim isimq As Integer
        Dim det As Double
        Dim jiem As Integer
        Dim j2a1 As Integer
        Dim sigs As Double
        Dim corf As Double
        Dim ms(5, 5) As Double : Dim dm(5, 5) As Double
        Dim id(5, 5) As Double : Dim enajt(5, 5) As Double
        Dim DeltaY(60) As Double : Dim disl(5) As Double
        Dim flat1(25) As Double : Dim flat2(25) As Double : Dim flat3(25) As Double
        jsc = isc : npw = CInt(nrs - 1.0)
        denom = xalfa * amu
        '------------Initialization-----------------------------------------
        For i_S = 1 To 5
            sb_int(i_S) = sbar(i_S) : db(i_S) = dbar(i_S) : s0av(i_S) = 0.0 : sav(i_S) = 0.0 : dav(i_S) = 0.0
            For JiEM = 1 To 5
                part(i_S, JiEM) = 0.0 : tident(i_S, JiEM) = 0.0
            Next JiEM
        Next i_S
        workav = 0.0 : corf = 0.0
        For JGr_S = 1 To ngrain
            corf = corf + wgt(JGr_S)
            For ISyst = 1 To nsyst
                tau_int(ISyst, 1) = crss(ISyst, JGr_S) : tau_int(ISyst, 2) = crss(ISyst, JGr_S)
                For IIY = 1 To 5
                    sc(IIY, ISyst) = sch(IIY, ISyst, JGr_S)
                Next IIY
            Next ISyst
            For jin = 1 To 5
                For JiEM = 1 To 5
                    tinter(jin, JiEM) = tmod(jin, JiEM, JGr_S) * denom
                Next JiEM
            Next jin
            For jiem = 1 To 5
                var_S(jiem) = stry(jiem, JGr_S)
            Next jiem
            '
            '2.2         Normalize the imposed stress
            tis = 0.0
            For ISyst = 1 To nsyst
                det_S = 0.0
                For jiem = 1 To 5
                    det_S = det_S + (var_S(jiem) * sch(jiem, ISyst, JGr_S))
                Next jiem
                l = 1
                If det_S < 0.0 Then
                    l = 2
                End If
                det_S = det_S / (tau_int(ISyst, l))
                If (Math.Abs(det_S) > tis) Then
                    tis = Math.Abs(det_S)
                End If
            Next ISyst
            '     TIS is the multiplicative tau which locates the critical system
            [error] = 1.0 / tis
            For j_s = 1 To 5
                cor(j_s) = clust(j_s, JGr_S)
                var_S(j_s) = var_S(j_s) * [error]
            Next j_s
            '
            '2.5.2       calling semi-implicit constant compliance stress solver
            '           uses first set of results as initial values for second loop
            itv_S = 5
            For IID = 1 To 5
                var_old(IID) = var_S(IID)
            Next IID
            ierror = 0
            sumxnorm = prec
1001:       Call snlnr(itv_S, var_S, itrmod, itmax, sumxnorm, iter, errnorm)
            If errnorm > sumxnorm Then
                ierror = 1
                Console.WriteLine("No convergence in subroutine snlnr!")
                Console. _
              WriteLine(" grain: " & JGr_S.ToString() & "   error: " & errnorm.ToString() & "   iter.: " & iter.ToString())
                Console.WriteLine(" amu: " & amu.ToString())
                sumxnorm = sumxnorm * 10
                Console.WriteLine(" prec= " & sumxnorm.ToString())
                For ISyst = 1 To 5
                    var_S(ISyst) = var_old(ISyst)
                Next ISyst
                GoTo 1001
            End If
            '     CONSTANT COMPLIANCE SOLUTIONS
            '
            '      -----------Solve for strain rates, stresses and texture
            sumxnorm = prec
            For jiem = 1 To 5
                sg(jiem, JGr_S) = var_S(jiem)
            Next jiem
            j_s = nsyst
            For i_S = 1 To j_s
                DeltaY(i_S) = sc(1, i_S) * var_S(1) + sc(2, i_S) * var_S(2) + sc(3, i_S) * var_S(3) + sc(4, i_S) * var_S(4) + sc(5, i_S) * var_S(5)
                l = 1
                If DeltaY(i_S) < 0.0 Then
                    l = 2
                End If
                DeltaY(i_S) = DeltaY(i_S) / (tau_int(i_S, l))
                gamdot(i_S, JGr_S) = DeltaY(i_S) * (Math.Abs(DeltaY(i_S))) ^ (nrs - 1.0)
                Tau_S(i_S, JGr_S) = DeltaY(i_S)
            Next i_S
            For ISyst = 1 To 5
                dg(ISyst, JGr_S) = 0.0  ' EVALUATES [dg]
                For i_S = 1 To nsyst
                    dg(ISyst, JGr_S) = dg(ISyst, JGr_S) + sch(ISyst, i_S, JGr_S) * gamdot(i_S, JGr_S)
                Next i_S
            Next ISyst
            ligne = dphi1(JGr_S).ToString("#0.000") & " " & dphi(JGr_S).ToString("#0.000") & " " & dphi2(JGr_S).ToString("#0.000")
            For i_S = 1 To j_s
                ligne = ligne & " " & gamdot(i_S, JGr_S).ToString("#0.00000")
            Next i_S
            VPSC_28.WriteLine(ligne)
            If isc = 1 Then
                '      -----------VISC tangent modulus option
                For JiEM = 1 To 5
                    For j2a1 = 1 To 5
                        ms(JiEM, j2a1) = 0.0
                    Next j2a1
                Next JiEM
                For i_S = 1 To nsyst
                    l = 1
                    If DeltaY(i_S) < 0.0 Then
                        l = 2
                    End If
                    For JiEM = 1 To 5
                        For j2a1 = 1 To 5
                            pwr = sch(JiEM, i_S, JGr_S) * sch(j2a1, i_S, JGr_S) / (tau_int(i_S, l))
                            ms(JiEM, j2a1) = ms(JiEM, j2a1) + nrs * pwr * (Math.Abs(DeltaY(i_S))) ^ npw
                        Next j2a1
                    Next JiEM
                Next i_S
                For JiEM = 1 To 5                                            ' [ms]=[M(s)]
                    For j2a1 = 1 To 5
                        dm(JiEM, j2a1) = ms(JiEM, j2a1) / nrs
                    Next j2a1
                Next JiEM
                If iconsb <> 1 Then
                    '     Compute stress redistribution tensor
                    '      tangent modulus averaging method
                    For j_s = 1 To 5
                        For k_s = 1 To 5
                            id(j_s, k_s) = ms(j_s, k_s)
                        Next k_s
                    Next j_s
                    For IID = 1 To 5
                        flat1((IID - 1) * 5 + 1) = id(IID, 1)
                        flat1((IID - 1) * 5 + 2) = id(IID, 2)
                        flat1((IID - 1) * 5 + 3) = id(IID, 3)
                        flat1((IID - 1) * 5 + 4) = id(IID, 4)
                        flat1((IID - 1) * 5 + 5) = id(IID, 5)
                    Next IID
                    Call minv(flat1, 5, det, kfo, kpiv)
                    For j_s = 1 To 5
                        id(j_s, 1) = flat1((j_s - 1) * 5 + 1)
                        id(j_s, 2) = flat1((j_s - 1) * 5 + 2)
                        id(j_s, 3) = flat1((j_s - 1) * 5 + 3)
                        id(j_s, 4) = flat1((j_s - 1) * 5 + 4)
                        id(j_s, 5) = flat1((j_s - 1) * 5 + 5)
                    Next j_s
                    ' [id] is [M(s)^-1]
                    For j_s = 1 To 5
                        For k_s = 1 To 5
                            enajt(j_s, k_s) = id(j_s, k_s) - (tmod(j_s, k_s, JGr_S) * denom)
                        Next k_s
                    Next j_s
                    For j_s = 1 To 5
                        For k_s = 1 To 5
                            id(j_s, k_s) = enajt(j_s, k_s) ' [id] IS NOW {m(s)^-1}
                        Next k_s
                    Next j_s
                    For IID = 1 To 5
                        flat1((IID - 1) * 5 + 1) = id(IID, 1)
                        flat1((IID - 1) * 5 + 2) = id(IID, 2)
                        flat1((IID - 1) * 5 + 3) = id(IID, 3)
                        flat1((IID - 1) * 5 + 4) = id(IID, 4)
                        flat1((IID - 1) * 5 + 5) = id(IID, 5)
                    Next IID
                    Call minv(flat1, 5, det, kfo, kpiv)
                    For j_s = 1 To 5
                        id(j_s, 1) = flat1((j_s - 1) * 5 + 1)
                        id(j_s, 2) = flat1((j_s - 1) * 5 + 2)
                        id(j_s, 3) = flat1((j_s - 1) * 5 + 3)
                        id(j_s, 4) = flat1((j_s - 1) * 5 + 4)
                        id(j_s, 5) = flat1((j_s - 1) * 5 + 5)
                    Next j_s
                    For j_s = 1 To 5
                        For k_s = 1 To 5
                            part(j_s, k_s) = part(j_s, k_s) + id(j_s, k_s) * (wgt(JGr_S)) ' [part]=<m^-1>
                        Next k_s
                    Next j_s
                ElseIf iconsb <> 1 Then
                    For j_s = 1 To 5
                        For k_s = 1 To 5
                            id(j_s, k_s) = 0.0
                            For JiEM = 1 To 5
                                id(j_s, k_s) = id(j_s, k_s) + tmod(j_s, JiEM, JGr_S) * denom * dm(JiEM, k_s)
                            Next JiEM
                            id(j_s, k_s) = j_s \ k_s * (k_s \ j_s) - id(j_s, k_s) 'kronecker's delta
                        Next k_s
                    Next j_s
                    For j_s = 1 To 5
                        For k_s = 1 To 5
                            enajt(j_s, k_s) = id(j_s, k_s) 'enajt = [1]-[Mtl]<m>[M(s)]
                        Next k_s
                    Next j_s
                    For IID = 1 To 5
                        flat2((IID - 1) * 5 + 1) = enajt(IID, 1)
                        flat2((IID - 1) * 5 + 2) = enajt(IID, 2)
                        flat2((IID - 1) * 5 + 3) = enajt(IID, 3)
                        flat2((IID - 1) * 5 + 4) = enajt(IID, 4)
                        flat2((IID - 1) * 5 + 5) = enajt(IID, 5)
                    Next IID
                    Call minv(flat2, 5, det, kfo, kpiv)
                    For j_s = 1 To 5
                        enajt(j_s, 1) = flat2((j_s - 1) * 5 + 1)
                        enajt(j_s, 2) = flat2((j_s - 1) * 5 + 2)
                        enajt(j_s, 3) = flat2((j_s - 1) * 5 + 3)
                        enajt(j_s, 4) = flat2((j_s - 1) * 5 + 4)
                        enajt(j_s, 5) = flat2((j_s - 1) * 5 + 5)
                    Next j_s
                    ' [enajt]=[1-Mtl <m> M(s)]^-1
                    For j_s = 1 To 5
                        For k_s = 1 To 5
                            id(j_s, k_s) = 0.0
                            For JiEM = 1 To 5
                                id(j_s, k_s) = id(j_s, k_s) + enajt(j_s, JiEM) * (JiEM \ k_s * (k_s \ JiEM) - tmod(JiEM, k_s, JGr_S) / nrs)
                            Next JiEM
                        Next k_s
                    Next j_s
                    For j_s = 1 To 5 ' BYterm= <m> * [enajt] * [M(alfa)]
                        For k_s = 1 To 5
                            tident(j_s, k_s) = tident(j_s, k_s) + id(j_s, k_s) * (wgt(JGr_S))
                        Next k_s
                    Next j_s
                Else
                    '-----------VPSC tangent modulus option
                    For j_s = 1 To 5
                        var_S(j_s) = dg(j_s, JGr_S)
                    Next j_s
                    invar = 0.0
                    For j_s = 1 To 5
                        flat3((j_s - 1) * 5 + 1) = ms(j_s, 1)
                        flat3((j_s - 1) * 5 + 2) = ms(j_s, 2)
                        flat3((j_s - 1) * 5 + 3) = ms(j_s, 3)
                        flat3((j_s - 1) * 5 + 4) = ms(j_s, 4)
                        flat3((j_s - 1) * 5 + 5) = ms(j_s, 5)
                    Next j_s
                    Call simq(invar, flat3, var_S, 5, isimq)
                    For j_s = 1 To 5
                        ms(j_s, 1) = flat3((j_s - 1) * 5 + 1)
                        ms(j_s, 2) = flat3((j_s - 1) * 5 + 2)
                        ms(j_s, 3) = flat3((j_s - 1) * 5 + 3)
                        ms(j_s, 4) = flat3((j_s - 1) * 5 + 4)
                        ms(j_s, 5) = flat3((j_s - 1) * 5 + 5)
                    Next j_s
                    '     [disl]=[ms unv^-1], stress polarization
                    For j_s = 1 To 5
                        disl(j_s) = sg(j_s, JGr_S) - var_S(j_s)
                    Next j_s
                    '
                End If
            End If
            '
            rpw(JGr_S) = 0.0 : sigs = 0.0
            '
            For ISyst = 1 To 5
                rpw(JGr_S) = rpw(JGr_S) + sg(ISyst, JGr_S) * dg(ISyst, JGr_S)
                sav(ISyst) = sav(ISyst) + sg(ISyst, JGr_S) * (wgt(JGr_S))
                dav(ISyst) = dav(ISyst) + dg(ISyst, JGr_S) * (wgt(JGr_S))
                s0av(ISyst) = s0av(ISyst) + disl(ISyst) * (wgt(JGr_S))
                stry(ISyst, JGr_S) = sg(ISyst, JGr_S)
                workav = workav + (sg(ISyst, JGr_S) * dg(ISyst, JGr_S) * (wgt(JGr_S)))
                sigs = sigs + sg(ISyst, JGr_S) * dg(ISyst, JGr_S)
            Next ISyst
            VPSC_27.WriteLine(JGr_S.ToString() & " " & sigs.ToString())
            Energy_Map(JGr_S) = sigs
        Next JGr_S
        '
        For jiem = 1 To 5
            sav(jiem) = sav(jiem) / (corf)
            dav(jiem) = dav(jiem) / (corf)
            s0av(jiem) = s0av(jiem) / (corf)
            For j2a1 = 1 To 5
                part(jiem, j2a1) = part(jiem, j2a1) / (corf)
                tident(jiem, j2a1) = tident(jiem, j2a1) / (corf)
            Next j2a1
        Next jiem
        workav = workav / (corf)
        '
    End Sub
    '-----------------------------------------------------------------------

    Private Sub snlnr(ByRef m As Integer, ByRef x() As Double, ByRef ier As Integer, ByRef kmax As Integer, ByRef eps As Double, ByRef iter As Integer, ByRef e As Double)

        Dim kk As Integer = 9999
        Dim downhl As Integer
        Dim a(5, 5) As Double : Dim aa(25) As Double
        Dim ap(5, 5) As Double : Dim b(5) As Double : Dim x1(5) As Double
        Dim xold(5) As Double
        Dim se(kk) As Double : Dim wksq As Double
        Dim jsubi As Integer : Dim i As Integer : Dim j As Integer
        Dim k As Integer : Dim jj As Integer : Dim jk As Integer : Dim wk(63) As Double
        Dim jak As Integer : Dim niter As Integer
        Dim alpha As Double = 0.2 : Dim pwr As Double
        Dim delta As Double : Dim lambda As Double
        Dim nmax As Double = 20.0
        '-----FIND SOLUTION
        ier = 0
        pwr = nrs - 1.0
        For niter = 1 To kmax
            '------CHECK WHETHER IN/OUTSIDE SUBROUTINE CORRECT(PERFORM LINESEARCH)
            downhl = 1
            For jsubi = 1 To nsyst
                se(jsubi) = sc(1, jsubi) * x(1) + sc(2, jsubi) * x(2) + sc(3, jsubi) * x(3) + sc(4, jsubi) * x(4) + sc(5, jsubi) * x(5)
                jj = 1
                If se(jsubi) < 0.0 Then
                    jj = 2
                End If
                se(jsubi) = se(jsubi) / (tau_int(jsubi, jj))
                If (Math.Abs(se(jsubi)) < 0.001) Then
                    se(jsubi) = 0.0
                End If
                If (Math.Abs(se(jsubi)) >= nmax) Then
                    downhl = 0
                    GoTo 540
                End If
            Next jsubi
            For jsubi = 1 To nsyst
                wk(jsubi) = (Math.Abs(se(jsubi))) ^ pwr
            Next jsubi
            For i = 1 To 5
                b(i) = 0.0
            Next i
            For jsubi = 1 To nsyst
                For i = 1 To 5
                    b(i) = b(i) + sc(i, jsubi) * se(jsubi) * wk(jsubi)
                Next i
            Next jsubi
            For i = 1 To 5
                b(i) = b(i) - db(i)     ' EVALUATE [b] (b=a.d)
            Next i
            For i = 1 To 5
                For jk = 1 To 5
                    a(jk, i) = 0.0
                Next jk
            Next i
            For jsubi = 1 To nsyst
                jj = 1
                If se(jsubi) < 0.0 Then
                    jj = 2
                End If
                wksq = wk(jsubi) / (tau_int(jsubi, jj))
                For jk = 1 To 5                         ' EVALUATES [a] (a=b)
                    a(jk, 1) = a(jk, 1) + sc(jk, jsubi) * sc(1, jsubi) * wksq
                    a(jk, 2) = a(jk, 2) + sc(jk, jsubi) * sc(2, jsubi) * wksq
                    a(jk, 3) = a(jk, 3) + sc(jk, jsubi) * sc(3, jsubi) * wksq
                    a(jk, 4) = a(jk, 4) + sc(jk, jsubi) * sc(4, jsubi) * wksq
                    a(jk, 5) = a(jk, 5) + sc(jk, jsubi) * sc(5, jsubi) * wksq
                Next jk
            Next jsubi
            For k = 1 To 5
                For i = 1 To 5
                    a(i, k) = -1.0 * nrs * a(i, k) ' A IS MULTIPLIED BY -n FOR BENEFISIAL PURPOSES
                    ap(i, k) = a(i, k)
                Next i
            Next k
            If jsc = 1 Then
                '     COMPUTE TANGENT STIFFNESS IN UNITS OF TIMES DAMPING
                For i = 1 To 5
                    x1(i) = b(i)
                Next i
                For j = 1 To 5                                                      ' MULTIPLY B AND A BY Q TANGENT(-INVERSE)
                    b(j) = tinter(j, 1) * x1(1) + tinter(j, 2) * x1(2) + tinter(j, 3) * x1(3) + tinter(j, 4) * x1(4) + tinter(j, 5) * x1(5)
                    b(j) = b(j) - x(j) + sb_int(j) - cor(j)
                Next j
                For k = 1 To 5
                    For j = 1 To 5
                        a(j, k) = tinter(j, 1) * ap(1, k) + tinter(j, 2) * ap(2, k) + tinter(j, 3) * ap(3, k) + tinter(j, 4) * ap(4, k) + tinter(j, 5) * ap(5, k)
                        a(j, k) = a(j, k) + j \ k * (k \ j) ' ADD 1 TO DIAGONAL OF A, CREATING -Q TANGENT()+unit MATRIX
                    Next j
                Next k
            End If

            For i = 1 To 5                              ' MOVE VECTOR B TO X1, VECTOR DELTAX
                x1(i) = b(i)
            Next i
540:        If downhl = 0 Then                          ' RELAX EACH COMPONENT OF STRESS TOWARD THE LAST ITERATE

                For i = 1 To 5
                    x(i) = xold(i) + alpha * (x(i) - xold(i))
                Next i

            Else

                If downhl = 1 Then                      ' EXCECUTES DIRECT SUBSTITUTION
                    For i = 1 To 5
                        xold(i) = x(i)
                    Next i

                End If
                delta = 0.0                             ' INVERT AND RESOLVE SIMULTANEOUS EQNS AND

                For i = 1 To 5                          ' OBTAIN: determinate, solution vactor
                    aa((i - 1) * 5 + 1) = a(1, i)
                    aa((i - 1) * 5 + 2) = a(2, i)
                    aa((i - 1) * 5 + 3) = a(3, i)
                    aa((i - 1) * 5 + 4) = a(4, i)
                    aa((i - 1) * 5 + 5) = a(5, i)
                Next i

                '    the matix aa is [Lij] (in this program)
                Call simq(delta, aa, x1, m, ier)
                ' the matix aa is [Uij]-1 (in this program)
                For i = 1 To 5
                    a(1, i) = aa((i - 1) * 5 + 1)
                    a(2, i) = aa((i - 1) * 5 + 2)
                    a(3, i) = aa((i - 1) * 5 + 3)
                    a(4, i) = aa((i - 1) * 5 + 4)
                    a(5, i) = aa((i - 1) * 5 + 5)
                Next i
                '
                lambda = 1.0
                If ier = 1 Then
                    lambda = lambda / 5.0
                    Console.WriteLine("singular fp " & lambda.ToString())
                End If
                '
                '      COMPUTE X(I+1)=X(I)-A(-1)B
                '      X1 CONTAINS THE SOLUTION AL .
                e = 0.0

                For jak = 1 To m                        ' COMPUTES DELTA OF CORRECTION NORM
                    e = e + Math.Abs(x1(jak))
                    x(jak) = xold(jak) + lambda * x1(jak)

                Next jak                                ' COMPARES CORRECTION NORM TO CONVERGENCE QUALITY

                If e < eps Then
                    Exit For
                End If

            End If

        Next niter
        '

        ier = 0
        iter = niter
        '
    End Sub

    '----------------------------------

    Private Sub uertst(ByVal ier As Integer)
        ' ---------------------------------------------------------------------
        '     PURPOSE
        '        TO TEST IF THERE HAS BEEN AN ERROR MESSAGE PRINTED OF A
        '        HIGHER LEVEL THAN THE ACTUAL ONE.
        '
        '     USAGE               CALL UERTST(IER)
        '
        '     PARAMETERS   IER  - THE ERROR PARAMETER
        ' ---------------------------------------------------------------------
        Dim IELEV(1) As Integer
        Dim IEMPOS(6) As Integer
        Dim IEREST(6) As Integer
        Dim NAMTRA(6) As Integer

        NAMTRA = {Asc("u"), Asc("e"), Asc("r"), Asc("t"), Asc("s"), Asc("t")}
        IEREST = {Asc(" "), Asc(" "), Asc(" "), Asc(" "), Asc(" "), Asc(" ")}
    End Sub

    Private Sub uerset(ByVal level As Integer, ByVal levold As Integer)
        levold = level
        uertst(levold)
    End Sub
    Private Sub minv(ByRef aa() As Double, ByRef n As Integer, ByRef da As Double, ByRef l() As Integer, ByRef m() As Integer)
        Dim d As Double : d = 0.0
        Dim a(100) As Double : Dim f As Double : Dim nk, j, k, i, ij, ji As Integer
        Dim q, ik, il, iz, jp, jk, kj, ki, jq, jr As Integer
        Dim p As Double : Dim c As Double
        '
        f = 1.0 : nk = -n
        For ij = 1 To n * n
            a(ij) = (aa(ij))
            If (Math.Abs((a(ij))) > d) Then
                d = Math.Abs((a(ij)))
            End If
        Next ij
        For ij = 1 To n * n
            a(ij) = a(ij) / d
        Next ij
        For k = 1 To n
            nk = nk + n : l(k) = k : m(k) = k : ik = nk + k : p = a(ik)
            For j = k To n
                iz = n * (j - 1)
                For i = k To n
                    ij = iz + i
                    If Math.Abs(p) - Math.Abs(a(ij)) < 0.0 Then
                        p = a(ij)
                        l(k) = i
                        m(k) = j                           ' SEARCH FOR MAXIMUM ELEMENT
                    End If
                Next i
            Next j
            j = l(k)                                  ' INTERCHANGE ROWS AND COLUMNS TO PUT THE PIVOT ELEMENT
            If j - k > 0 Then
                ki = k - n
                For i = 1 To n
                    ki = ki + n : c = -a(ki) : q = ki - k + j
                    a(ki) = a(q) : a(q) = c
                Next i
            End If
            i = m(k)
            If i - k > 0 Then
                jp = n * (i - 1)
                For j = 1 To n
                    jk = nk + j
                    ji = jp + j
                    c = -a(jk)
                    a(jk) = a(ji)
                    a(ji) = c
                Next j
            End If
            ' TEST FOR ZERO PIVOT (SINGULAR MATRIX)
            If p = 0.0 Then
                f = 0.0
                Return
            End If
            '
            For i = 1 To n
                If i - k <> 0 Then
                    il = nk + i
                    a(il) = a(il) / (-p)
                End If
            Next i
            '           REDUCE MATRIX
            For i = 1 To n
                il = nk + i
                c = a(il)
                kj = i - n
                For j = 1 To n
                    kj = kj + n
                    If i - k <> 0 AndAlso j - k <> 0 Then       ' ADJUST ELEMENTS NOT ON PIVOT ROW OR COLUMN
                        ij = kj - i + k
                        a(kj) = c * a(ij) + a(kj)
                    End If
                Next j
            Next i
            ' DIVIDE ROW BY PIVOT
            kj = k - n
            For j = 1 To n
                kj = kj + n
                If j - k <> 0 Then
                    a(kj) = a(kj) / p
                End If
            Next j
            ' PRODUCT OF PIVOTS
            f = f * p
            ' REPLACE PIVOT BY RECIPROCAL
            a(ik) = 1.0 / p
        Next k
        ' FINAL ROW AND COLUMN INTERCHANGE
        k = n
1200:   k = k - 1
        If k <= 0 Then GoTo 1430
        i = l(k)
        If i - k > 0 Then
            jq = n * (k - 1)
            jr = n * (i - 1)
            For j = 1 To n
                jk = jq + j
                c = a(jk)
                ki = jr + j
                a(jk) = -a(ki)
                a(ki) = c
            Next j
        End If
        j = m(k)
        If j - k > 0 Then
            ki = k - n
            For i = 1 To n
                ki = ki + n
                c = a(ki)
                ji = ki - k + j
                a(ki) = -a(ji)
                a(ji) = c
            Next i
        End If
        GoTo 1200
1430:   For ij = 1 To n * n
            aa(ij) = a(ij) / d
        Next ij
        da = f
    End Sub


    Private Sub euler(ByRef iopt As Integer, ByRef fi1 As Double, ByRef fi As Double, ByRef fi2 As Double, ByRef a(,) As Double)
        Dim pi, ssum, diff As Double
        Dim r As Double : Dim s As Double
        Dim c As Double : Dim co As Double
        Dim sp As Double : Dim cp As Double
        '     CONVERT ORIENTATION MATRIX TO EULER ANGLES

        pi = 4.0 * Math.Atan(1.0)
        '     RESTRICT MATRIX COMPONENTS, DUE TO MACHINE ROUND OFF
        '
        '    OPT=1   Convert matrix to Bunge's Euler angles
        '    OPT=-1  Convert Bunge's Euler angles to matrix
        If (iopt = 1) Then

            If Math.Abs(a(3, 3)) > 0.9999 And Math.Abs(a(3, 3)) <= 1.0001 Then
                a(3, 3) = (a(3, 3)) / (Math.Abs(a(3, 3)))
            End If
            c = Math.Acos(a(3, 3))
            s = Math.Sin(c)
            If (Math.Abs(a(3, 3)) >= 0.9999) Then
                ssum = 0.0
                diff = Math.Atan2(-a(1, 2), a(1, 1))
            Else
                ssum = Math.Atan2((a(3, 1) / s), (a(3, 2) / s))
                diff = Math.Atan2((a(1, 3) / s), (-a(2, 3) / s))
            End If
            fi1 = diff * 180.0 / pi
            fi = c * 180.0 / pi
            fi2 = ssum * 180.0 / pi

        Else

            sp = Math.Sin(fi) : cp = Math.Cos(fi)

            s = Math.Sin(fi1) : c = Math.Cos(fi1)

            r = Math.Sin(fi2) : co = Math.Cos(fi2)
            a(1, 1) = c * co - s * r * cp : a(2, 1) = s * co + c * r * cp
            a(3, 1) = r * sp : a(1, 2) = -c * r - s * co * cp
            a(2, 2) = -s * r + c * co * cp : a(3, 2) = co * sp
            a(1, 3) = s * sp : a(2, 3) = -c * sp : a(3, 3) = cp
        End If
        '
        '
        Return
    End Sub

End Class
