' Defines an abstract base for stress–strain fit laws and six nested concrete laws: one for the
' elastic domain and five for the plastic domain. Each instance bundles several things: a law
' delegate; a delegate returning the partial derivatives of the law with respect to each
' parameter, in parameter order; a mutable parameter vector; and per-parameter lower, upper and
' step bounds. The constructor checks those bounds against the parameter count. ModelValue
' evaluates the law on one strain or an array, using either the stored or the supplied parameters.
' The init/found flags and R2 are plain state that only ResetParams clears here, together with
' zeroing the parameters.
Imports TensileTest.CurveDomain

''' <summary>
''' Concrete laws pass Shared Law and Derivative functions through AddressOf. The base class only
''' invokes them and never checks what they return.
''' </summary>
Public MustInherit Class FitModel
    Private ReadOnly _name As String
    Private ReadOnly _domain As Domains
    Private ReadOnly _lawtext As String
    Private ReadOnly _paramstext As String()

    ''' <summary>
    ''' Fixed from the length of the initial params array. Every setter and check below compares
    ''' against this count, not against the current array.
    ''' </summary>
    Private ReadOnly _nbParams As Integer
    ''' <summary>
    ''' Holds the array handed to the constructor without copying it. Param, ResetParams and any
    ''' holder of the Params getter result all share the same instance.
    ''' </summary>
    Private _params As Single()
    Private _upperBounds As Single()
    Private _lowerBounds As Single()
    Private _stepBounds As Single()
    Private ReadOnly _law As Func(Of Single, Single(), Single)
    Private ReadOnly _derivative As Func(Of Single, Single(), Single())
    Private _isparamsinit As Boolean = False
    Private _isparamfound As Boolean = False
    Private _r2 As Single = 0

    Public Sub New(ByVal name As String, ByVal domain As Domains, law As Func(Of Single, Single(), Single), derivative As Func(Of Single, Single(), Single()), params As Single(),
                   lowerBounds As Single(), upperBounds As Single(), stepBounds As Single(), Optional lawText As String = Nothing, Optional paramsText As String() = Nothing)

        _name = name
        _domain = domain
        _params = params
        _nbParams = params.Count
        _law = law
        _derivative = derivative
        _lowerBounds = lowerBounds
        _upperBounds = upperBounds
        _stepBounds = stepBounds
        ' Runs before the text defaults are set. Any mismatch throws ArgumentException, so
        ' construction fails instead of yielding a model with inconsistent bounds.
        CheckBounds()

        ' When no labels are given, generated names such as "Param 1" are used, one per parameter.
        _paramstext = If(paramsText Is Nothing, InitParamsText(), paramsText)
        _lawtext = If(lawText Is Nothing, "Undefined", lawText)
    End Sub

    Public ReadOnly Property Name As String
        Get
            Return _name
        End Get
    End Property

    Public ReadOnly Property Domain As String
        Get
            Return _domain.ToString
        End Get
    End Property

    ''' <summary>
    ''' Writes straight into the shared parameter array. An index outside 0 to ParamsNb - 1 throws
    ''' IndexOutOfRangeException.
    ''' </summary>
    Default Public Property Param(index As Integer) As Single
        Get
            Return _params(index)
        End Get
        Set(value As Single)
            _params(index) = value
        End Set
    End Property

    Public Property Params As Single()
        Get
            Return _params
        End Get
        Set(value As Single())
            ' An array of the wrong length is silently ignored and the old parameters are kept. An
            ' accepted array is stored by reference.
            If value.Count = _nbParams Then
                _params = value
            End If
        End Set
    End Property

    Public ReadOnly Property ParamsNb As Integer
        Get
            Return _nbParams
        End Get
    End Property

    Public ReadOnly Property Law As Func(Of Single, Single(), Single)
        Get
            Return _law
        End Get
    End Property

    Public ReadOnly Property Derivative As Func(Of Single, Single(), Single())
        Get
            Return _derivative
        End Get
    End Property

    Public Property LowerBounds() As Single()
        Get
            Return _lowerBounds
        End Get
        Set(value As Single())
            ' These bound setters check only Nothing and length. Unlike the constructor, they do
            ' not recheck lower against upper.
            If value IsNot Nothing AndAlso value.Count = _nbParams Then
                _lowerBounds = value
            End If
        End Set
    End Property

    Public Property UpperBounds() As Single()
        Get
            Return _upperBounds
        End Get
        Set(value As Single())
            If value IsNot Nothing AndAlso value.Count = _nbParams Then
                _upperBounds = value
            End If
        End Set
    End Property

    Public Property StepBounds() As Single()
        Get
            Return _stepBounds
        End Get
        Set(value As Single())
            If value IsNot Nothing AndAlso value.Count = _nbParams Then
                _stepBounds = value
            End If
        End Set
    End Property

    Public ReadOnly Property ParamsText() As String()
        Get
            Return _paramstext
        End Get
    End Property

    Public ReadOnly Property LawText() As String
        Get
            Return _lawtext
        End Get
    End Property

    Public Property IsParamInit As Boolean
        Get
            Return _isparamsinit
        End Get
        Set(value As Boolean)
            _isparamsinit = value
        End Set
    End Property

    Public Property IsParamFound As Boolean
        Get
            Return _isparamfound
        End Get
        Set(value As Boolean)
            _isparamfound = value
        End Set
    End Property

    Public Property R2 As Single
        Get
            Return _r2
        End Get
        Set(value As Single)
            _r2 = value
        End Set
    End Property

    Private Sub CheckBounds()
        ' The three length checks come first, so the loop below can index all arrays safely.
        If _lowerBounds.Count <> _nbParams Then
            Throw New ArgumentException($"Lower bounds arrays must have the same length as the number of parameters ({_nbParams})")
        End If
        If _upperBounds.Count <> _nbParams Then
            Throw New ArgumentException($"Upper bounds arrays must have the same length as the number of parameters ({_nbParams})")
        End If
        If _stepBounds.Count <> _nbParams Then
            Throw New ArgumentException($"Step bounds arrays must have the same length as the number of parameters ({_nbParams})")
        End If
        For i As Integer = 0 To _nbParams - 1
            ' Equal bounds are allowed. Lower {50} with upper {50} passes, while {60} with {50}
            ' throws.
            If _lowerBounds(i) > _upperBounds(i) Then
                Throw New ArgumentException($"Lower bounds of parameter {i} ({_lowerBounds(i)}) must be lower than upper bounds ({_upperBounds(i)})")
            End If
        Next
    End Sub

    Private Function InitParamsText() As String()
        ' Labels are 1-based: for three parameters the result is "Param 1", "Param 2", "Param 3".
        Dim result(_nbParams - 1) As String
        For i As Integer = 0 To _nbParams - 1
            result(i) = $"Param {i + 1}"
        Next
        Return result
    End Function

    Public Function ModelToText() As String
        Return $"{Name} ({LawText})"
    End Function

    Public Function ParamsToText(Optional params As Single() = Nothing) As String
        ' A supplied array is validated before falling back to the stored parameters. Each pair
        ' ends with "; ", so Linear with {200000, 5} gives "E = 200000; b = 5; ".
        If params IsNot Nothing AndAlso params.Count <> _nbParams Then
            Throw New ArgumentException($"Wrong number of parameters, {params.Count} given instead of {_nbParams}")
        End If
        params = If(params, Me._params)
        Dim result As String = ""
        For i As Integer = 0 To _nbParams - 1
            result &= $"{_paramstext(i)} = {params(i)}; "
        Next
        Return result
    End Function

    ''' <summary>
    ''' Zeroes the existing array in place rather than replacing it, so the bound and text arrays
    ''' stay untouched.
    ''' </summary>
    Public Sub ResetParams()
        IsParamInit = False
        IsParamFound = False
        R2 = 0
        For i As Integer = 0 To _nbParams - 1
            _params(i) = 0
        Next
    End Sub

    Public Function ModelValue(ByVal xData As Single, Optional ByVal params As Single() = Nothing) As Single
        ' Nothing falls back to the stored parameters, and the length check then applies to
        ' whichever array is used.
        params = If(params, _params)
        If params.Count <> _nbParams Then
            Throw New ArgumentException($"Wrong number of parameters, {params.Count} given instead of {_nbParams}")
        End If
        Return _law(xData, params)
    End Function

    Public Function ModelValue(ByVal xData As Single(), Optional ByVal params As Single() = Nothing) As Single()
        params = If(params, _params)
        If params.Count <> _nbParams Then
            Throw New ArgumentException($"Wrong number of parameters, {params.Count} given instead of {_nbParams}")
        End If
        ' The law is applied element by element. Linear with E = 200000 and b = 0 maps {0.001,
        ' 0.002} to {200, 400}.
        Dim result(xData.Count - 1) As Single
        For i As Integer = 0 To xData.Count - 1
            result(i) = _law(xData(i), params)
        Next
        Return result
    End Function

    Public Class Linear       ' σ = E * ε + b
        Inherits FitModel

        Public Sub New()
            ' The arguments are, in order: start params {0, 0}, lower bounds {0, 0}, upper bounds
            ' {1000000, 1000} and steps {10000, 100}, each listed as E then b.
            MyBase.New("Linear", CurveDomain.Domains.Elastic, AddressOf Law, AddressOf Derivative, {0, 0}, {0, 0}, {1000000, 1000}, {10000, 100}, "σ = E * ε + b", {"E", "b"})
        End Sub

        Private Shared Function Law(ByVal x As Single, params As Single()) As Single
            Dim E As Single = params(0)
            Dim b As Single = params(1)
            Return E * x + b
        End Function

        Private Shared Function Derivative(ByVal x As Single, params As Single()) As Single()
            Dim E As Single = params(0)
            Dim b As Single = params(1)
            ' Gradient in the order (E, b): ∂σ/∂E = ε and ∂σ/∂b = 1.
            Return {x, 1}
        End Function
    End Class

    Public Class Hollomon     ' σ = σ0 + K * ε ^ n
        Inherits FitModel

        Public Sub New()
            ' The array literals are created per constructor call, so each instance owns its own
            ' parameters. Bounds: σ0 from 50 to 1000, K from 100 to 5000, n from 0.05 to 0.5.
            MyBase.New("Hollomon", CurveDomain.Domains.Plastic, AddressOf Law, AddressOf Derivative, {0, 0, 0}, {50, 100, 0.05}, {1000, 5000, 0.5}, {50, 100, 0.05},
                       "σ = σ0 + K * ε ^ n", {"σ0", "K", "n"})
        End Sub

        Private Shared Function Law(ByVal x As Single, params As Single()) As Single
            Dim σ0 As Single = params(0)
            Dim k As Single = params(1)
            Dim n As Single = params(2)
            Return σ0 + k * x ^ n
        End Function

        Private Shared Function Derivative(ByVal x As Single, params As Single()) As Single()
            Dim σ0 As Single = params(0)
            Dim k As Single = params(1)
            Dim n As Single = params(2)
            ' Gradient in the order (σ0, K, n). ∂σ/∂n = K·ln(ε)·ε^n, because d(ε^n)/dn = ε^n·ln ε.
            Return {1, x ^ n, k * Math.Log(x) * x ^ n}
        End Function
    End Class

    Public Class Swift      ' σ = K * (ε0 + ε) ^ n
        Inherits FitModel

        Public Sub New()
            ' Bounds: K from 100 to 1000, ε0 from 0.1 to 1, n from 0.05 to 0.5, with steps equal
            ' to the lower bounds.
            MyBase.New("Swift", CurveDomain.Domains.Plastic, AddressOf Law, AddressOf Derivative, {0, 0, 0}, {100, 0.1, 0.05}, {1000, 1, 0.5}, {100, 0.1, 0.05},
                       "σ = K * (ε0 + ε) ^ n", {"K", "ε0", "n"})
        End Sub

        Private Shared Function Law(ByVal x As Single, params As Single()) As Single
            Dim K As Single = params(0)
            Dim ep0 As Single = params(1)
            Dim n As Single = params(2)
            Return K * (ep0 + x) ^ n
        End Function

        Private Shared Function Derivative(ByVal x As Single, params As Single()) As Single()
            Dim K As Single = params(0)
            Dim ep0 As Single = params(1)
            Dim n As Single = params(2)
            ' Gradient in the order (K, ε0, n). The ε0 entry uses the power rule,
            ' K·n·(ε0+ε)^(n-1), and the n entry uses K·(ε0+ε)^n·ln(ε0+ε).
            Return {(ep0 + x) ^ n, K * n * (ep0 + x) ^ (n - 1), K * (ep0 + x) ^ n * Math.Log(ep0 + x)}
        End Function
    End Class

    Public Class Voce       ' σ = σ0 + A * (1 - exp(-B * ε))
        Inherits FitModel

        Public Sub New()
            ' Bounds: σ0 and A from 100 to 1000, B from 10 to 100, with steps of 100, 100 and 10.
            MyBase.New("Voce", CurveDomain.Domains.Plastic, AddressOf Law, AddressOf Derivative, {0, 0, 0}, {100, 100, 10}, {1000, 1000, 100}, {100, 100, 10},
                       "σ = σ0 + A * (1 - exp(-B * ε))", {"σ0", "A", "B"})
        End Sub

        Private Shared Function Law(ByVal x As Single, params As Single()) As Single
            Dim σ0 As Single = params(0)
            Dim A As Single = params(1)
            Dim B As Single = params(2)
            Return σ0 + A * (1 - Math.Exp(-B * x))
        End Function

        Private Shared Function Derivative(ByVal x As Single, params As Single()) As Single()
            Dim σ0 As Single = params(0)
            Dim A As Single = params(1)
            Dim B As Single = params(2)
            ' Gradient in the order (σ0, A, B): 1, then 1 - e^(-Bε), then A·ε·e^(-Bε), which comes
            ' from the chain rule on -Bε.
            Return {1, 1 - Math.Exp(-B * x), A * x * Math.Exp(-x * B)}
        End Function
    End Class

    Public Class Bouaziz   ' σ = σ0 + σs * ln(1 + θ0 * ε / σs)
        Inherits FitModel

        Public Sub New()
            ' Bounds: σ0 from 100 to 2000, σs from 50 to 1000, θ0 from 500 to 10000.
            MyBase.New("Bouaziz", CurveDomain.Domains.Plastic, AddressOf Law, AddressOf Derivative, {0, 0, 0}, {100, 50, 500}, {2000, 1000, 10000}, {100, 50, 500},
                       "σ = σ0 + σs * ln(1 + θ0 * ε / σs)", {"σ0", "σs", "θ0"})
        End Sub

        Private Shared Function Law(ByVal x As Single, params As Single()) As Single
            Dim σ0 As Single = params(0)
            Dim σs As Single = params(1)
            Dim Θ As Single = params(2)
            Return σ0 + σs * Math.Log(1 + Θ * x / σs)
        End Function

        Private Shared Function Derivative(ByVal x As Single, params As Single()) As Single()
            Dim σ0 As Single = params(0)
            Dim σs As Single = params(1)
            Dim Θ As Single = params(2)
            ' Gradient in the order (σ0, σs, θ0). ∂σ/∂σs = ln(1+u) - θ0·ε/(σs·(1+u)), where u =
            ' θ0·ε/σs, combining the product rule with du/dσs = -u/σs. ∂σ/∂θ0 = ε/(1+u).
            Return {1, Math.Log(Θ * x / σs + 1) - Θ * x / ((Θ * x / σs + 1) * σs), x / (x * Θ / σs + 1)}
        End Function
    End Class

    Public Class Nordara  ' σ = (K1 * ε + K2 * ε ^ n) ^ m
        Inherits FitModel

        Public Sub New()
            ' All lower bounds are zero. K1 and K2 go up to 1000 in steps of 100, and n and m go
            ' up to 2 in steps of 0.1.
            MyBase.New("Nordara", CurveDomain.Domains.Plastic, AddressOf Law, AddressOf Derivative, {0, 0, 0, 0}, {0, 0, 0, 0}, {1000, 1000, 2, 2}, {100, 100, 0.1, 0.1},
                       "σ = (K1 * ε + K2 * ε ^ n) ^ m", {"K1", "K2", "n", "m"})
        End Sub

        Private Shared Function Law(ByVal x As Single, params As Single()) As Single
            Dim k1 As Single = params(0)
            Dim k2 As Single = params(1)
            Dim n As Single = params(2)
            Dim m As Single = params(3)
            Return (k1 * x + k2 * x ^ n) ^ m
        End Function

        Private Shared Function Derivative(ByVal x As Single, params As Single()) As Single()
            Dim k1 As Single = params(0)
            Dim k2 As Single = params(1)
            Dim n As Single = params(2)
            Dim m As Single = params(3)
            ' Gradient in the order (K1, K2, n, m), with S = K1·ε + K2·ε^n. The entries are
            ' m·ε·S^(m-1), m·ε^n·S^(m-1), K2·m·ε^n·ln(ε)·S^(m-1), and S^m·ln(S) for the exponent
            ' m.
            Return {m * x * (k1 * x + k2 * x ^ n) ^ (m - 1),
                    m * x ^ n * (k2 * x ^ n + k1 * x) ^ (m - 1),
                    k2 * m * x ^ n * Math.Log(x) * (k2 * x ^ n + k1 * x) ^ (m - 1),
                    (k2 * x ^ n + k1 * x) ^ m * Math.Log(k2 * x ^ n + k1 * x)}
        End Function
    End Class
End Class
