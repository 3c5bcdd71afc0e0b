Imports System.IO

Partial Public Class VPSC_Fortran

    ''' <summary>
    ''' Bronkhorst hardening (type 1 of sc.ctl) over one step of length tdot: each grain's total
    ''' slip rate is added to its accumulated shear gamma, and every critical stress grows by
    ''' h0 (1 - crss/tausat)^ap times the shear of the step, so it tends to tausat.
    ''' </summary>
    Private Sub hard(ByRef ngrain As Integer, ByRef nsyst As Integer, ByRef tdot As Double)
        Dim igr, np As Integer
        Dim gamtot, rapport As Double
        For igr = 1 To ngrain
            gamtot = 0.0
            For np = 1 To nsyst
                gamtot = gamtot + Math.Abs(gamdot(np, igr))
            Next np
            gamma(igr) = gamma(igr) + gamtot * tdot
            For np = 1 To nsyst
                rapport = 1.0 - crss(np, igr) / tausat
                crss(np, igr) = crss(np, igr) + h0 * Math.Sign(rapport) * Math.Abs(rapport) ^ ap * gamtot * tdot
            Next np
        Next igr
    End Sub

    ''' <summary>
    ''' First guess of the stress of grain igr: along the imposed strain rate dbar. The caller then
    ''' scales it by the largest resolved shear over critical stress, so the most loaded system of
    ''' the grain sits on its critical stress.
    ''' </summary>
    Private Sub guess(ByRef dbar() As Double, ByRef nrs As Double, ByVal ndim As Integer, ByVal nsmax As Integer, ByRef igr As Integer)
        For i As Integer = 1 To ndim
            stry(i, igr) = dbar(i)
        Next i
    End Sub

    ''' <summary>
    ''' Parameters of the dislocation cell hardening model (hardestrin) from vpsc\cell.ctl, written
    ''' by the cell_hardening window. Without the file they stay at zero.
    ''' </summary>
    Private Sub dislhard()
        Dim v() As Double = cell_hardening.Lire_cell_ctl(mypath & "\vpsc\cell.ctl")
        If v Is Nothing Then Exit Sub
        row0 = v(0) : roc0 = v(1) : f1 = v(2) : f2 = v(3) : f_inf = v(4)
        kvol = v(5) : res_bar = v(6) : res1 = v(7) : res2 = v(8)
        G = v(9) : b = v(10) : hm = v(11) : hn = v(12) : res0 = v(13)
        k0 = v(14) : holt = v(15) : alfs = v(16) : bets = v(17) : kszi = v(18)
    End Sub

    ''' <summary>
    ''' Reorientation of grain igr by its twin system ktwin: the crystal is turned by 180° about the
    ''' system's axis axe(:, ktwin), given in the crystal frame. a (crystal to sample) becomes a·R.
    ''' </summary>
    Private Sub twinor(ByRef ktwin As Double, ByRef igr As Integer, ByRef a(,) As Double, ByRef axe(,) As Double)
        Dim kt As Integer = CInt(ktwin)
        Dim i, j, k As Integer
        Dim nrm As Double = 0.0
        Dim v(3) As Double
        Dim rot(3, 3), anew(3, 3) As Double
        For i = 1 To 3
            nrm = nrm + axe(i, kt) * axe(i, kt)
        Next i
        nrm = Math.Sqrt(nrm)
        For i = 1 To 3
            v(i) = axe(i, kt) / nrm
        Next i
        For i = 1 To 3
            For j = 1 To 3
                rot(i, j) = 2.0 * v(i) * v(j) - (i \ j) * (j \ i)
            Next j
        Next i
        For i = 1 To 3
            For j = 1 To 3
                anew(i, j) = 0.0
                For k = 1 To 3
                    anew(i, j) = anew(i, j) + a(i, k) * rot(k, j)
                Next k
            Next j
        Next i
        For i = 1 To 3
            For j = 1 To 3
                a(i, j) = anew(i, j)
            Next j
        Next i
    End Sub

End Class
