' Computes the error function, its complement, the log of the complement and the standard normal
' CDF in double precision. erf sums a series for |x| ≤ 2.2 and passes larger arguments to erfc,
' while erfc uses a continued fraction, reflects negative arguments and passes small ones back to
' erf. Because both use the same 2.2 threshold, the two never call each other endlessly.
Imports System.Math

Public Class NormalDistribution
    ''' <summary>
    ''' Relative stopping tolerance for both the series and the continued fractions, close to double
    ''' precision.
    ''' </summary>
    Private Shared rel_error As Double = 1.0E-15
    Public Shared Function erf(ByVal x As Double) As Double
        If Abs(x) > 2.2 Then
            Return 1 - erfc(x)
        End If
        ' erf(x) = 2/√(pi) * Integrate[Exp[-(t^2), {t, 0, x}]
        ' = 2/√(pi) * Sum[(-1)^n * x^(2n+1)/n!/(2n+1), {n, 0, inf}]
        ' = 2/√(pi) * (x - x^3/3 + x^5/(2!5) - x^7/(3!7) + ...)
        ' = 2/√(pi) * (x - x*x*x*(1/3 - x*x*(1/(2!5) - x*x*(1/(3!7) - ... ))))
        Dim result As Double = x, x2 As Double = x * x, ck As Double = x, k As Integer = 1
        Do
            ' ck holds x^(2k+1)/k!, so each pass adds two alternating terms: x³/3 is subtracted at
            ' k=1, then x⁵/(2!·5) is added at k=2.
            ck *= x2 / k
            result = result - ck / (2 * k + 1)
            k += 1
            ck *= x2 / k
            result = result + ck / (2 * k + 1)
            k += 1
        Loop While Abs(ck / result) > rel_error
        ' The constant is 2/√π.
        Return 1.1283791670955126 * result
    End Function

    Public Shared Function erfc(ByVal x As Double) As Double
        Dim one_sqrtpi As Double = 0.5641895835477563
        If Abs(x) < 2.2 Then
            Return 1 - erf(x)
        End If
        If x <= 0 Then
            Return 2 - erfc(-x)
        End If
        ' a/b are successive convergents built by a three-term recurrence. fact is the next
        ' partial numerator, taking 1, 1.5, 2, … after the initial 0.5 in b1.
        Dim a0 As Double = 1, a1 As Double = x, b0 As Double = x, b1 As Double = x * x + 0.5, fact As Double = 1, frac0 As Double, frac As Double
        frac = a1 / b1
        Do
            Dim a2 As Double = a0 * fact + a1 * x
            a0 = a1
            a1 = a2
            Dim b2 As Double = b0 * fact + b1 * x
            b0 = b1
            b1 = b2
            fact += 0.5
            frac0 = frac
            frac = a1 / b1
        Loop While Abs(frac0 - frac) / frac > rel_error
        Return one_sqrtpi * Exp(-x * x) * frac
    End Function

    Public Shared Function logerfc(ByVal x As Double) As Double
        ' Log(Erfc[x])  erfc(x) = 2/√(pi) * Integrate[Exp[-(t^2), {t, x, inf}]
        ' which is related to the incomplete gamma function.
        ' Hence, Erfc[x] = GammaInc(1/2, x^2)/Sqrt[Pi]
        Dim one_sqrtpi As Double = 0.5641895835477563
        If Abs(x) < 2.2 Then
            Return Log(1 - erf(x))
        End If
        If x <= 0 Then
            Return Log(2 - erfc(-x))
        End If
        Dim a0 As Double = 1, a1 As Double = x, b0 As Double = x, b1 As Double = x * x + 0.5, fact As Double = 1, frac0 As Double, frac As Double
        frac = a1 / b1
        Do
            Dim a2 As Double = a0 * fact + a1 * x
            a0 = a1
            a1 = a2
            Dim b2 As Double = b0 * fact + b1 * x
            b0 = b1
            b1 = b2
            fact += 0.5
            frac0 = frac
            frac = a1 / b1
        Loop While Abs(frac0 - frac) / frac > rel_error

        ' Subtracting x² instead of multiplying by Exp keeps large x finite. At x = 30, Exp(−900)
        ' would underflow to 0, and Log(0) is −infinity.
        Return Log(one_sqrtpi * frac) - x * x
    End Function

    Public Shared Function erfexp(ByVal y As Double, ByVal argExp As Double) As Double
        ' When both arguments are positive, the logs are summed so that a tiny erfc(y) and a huge
        ' Exp(argExp) still combine into a finite product.
        If y <= 0 Or argExp <= 0 Then
            Return erfc(y) * Exp(argExp)
        Else
            Return Exp(logerfc(y) + argExp)
        End If
    End Function

    Public Shared Function Phi(ByVal z As Double)
        Return (0.5 * (1 + erf(z / Sqrt(2))))
    End Function

End Class
