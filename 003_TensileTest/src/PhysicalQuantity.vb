''' <summary>
''' Describes a physical quantity whose values can be converted between units, with each unit
''' written as an optional SI prefix (such as "k" or "µ") followed by a base unit symbol. Each
''' nested subclass supplies a dictionary from base unit symbol to a pair of functions: the first
''' maps a value to the SI unit and the second maps it back. ConvertTo runs every value through both
''' functions and scales each step by the prefix factor raised to Dimension. SplitOrderAndUnit finds
''' the prefix in a unit string, and CheckUnit uses it to reject any current or listed unit that has
''' no entry in the conversion dictionary.
''' </summary>
Public MustInherit Class PhysicalQuantity

    Private _name As String
    Private ReadOnly _SIUnit As String
    Private _unitList() As String
    ''' <summary>
    ''' Keyed by base unit without prefix; Item1 converts a value of that unit to the SI unit, Item2
    ''' converts an SI value back to that unit.
    ''' </summary>
    Private ReadOnly _convertDict As Dictionary(Of String, (Func(Of Double, Double), Func(Of Double, Double)))
    Private _unit As String
    ''' <summary>
    ''' Exponent applied to the prefix factor, so dimension 2 turns "mm" into a factor of 10^-6.
    ''' Zero marks a dimensionless quantity and disables both checking and conversion.
    ''' </summary>
    Private _dimension As Integer
    ''' <summary>
    ''' Prefix symbol to multiplier. The empty key (factor 1) lets SplitOrderAndUnit return "" as
    ''' the prefix of an unprefixed unit.
    ''' </summary>
    Private ReadOnly _orderFactorDict As New Dictionary(Of String, Double) From {
        {"Q", 10 ^ 30},
        {"R", 10 ^ 27},
        {"Y", 10 ^ 24},
        {"Z", 10 ^ 21},
        {"E", 10 ^ 18},
        {"P", 10 ^ 15},
        {"T", 10 ^ 12},
        {"G", 10 ^ 9},
        {"M", 10 ^ 6},
        {"k", 10 ^ 3},
        {"h", 10 ^ 2},
        {"da", 10 ^ 1},
        {"", 10 ^ 0},
        {"d", 10 ^ -1},
        {"c", 10 ^ -2},
        {"m", 10 ^ -3},
        {"µ", 10 ^ -6},
        {"n", 10 ^ -9},
        {"p", 10 ^ -12},
        {"f", 10 ^ -15},
        {"a", 10 ^ -18},
        {"z", 10 ^ -21},
        {"y", 10 ^ -24},
        {"r", 10 ^ -27},
        {"q", 10 ^ -30}
    }

    Public Sub New(name As String, SIunit As String, unit As String, dimension As Integer, unitList() As String, convertDict As Dictionary(Of String, (Func(Of Double, Double), Func(Of Double, Double))))
        _name = name
        _dimension = dimension
        _SIUnit = SIunit
        _unit = unit
        _unitList = unitList
        _convertDict = convertDict
        ' Dimensionless quantities pass an empty conversion dictionary, so checking them would
        ' always throw.
        If _dimension <> 0 Then
            CheckUnit()
        End If
    End Sub

    ''' <summary>
    ''' Throws ArgumentException when the SI unit, the current unit or any entry of the unit list
    ''' cannot be resolved to a base unit in the conversion dictionary. The current unit and list
    ''' entries may carry a prefix, but the SI unit must be an exact key.
    ''' </summary>
    Private Sub CheckUnit()
        If Not _convertDict.ContainsKey(_SIUnit) Then
            Throw New ArgumentException($"The convertion dictionnary does not contain the SI unit given ({_SIUnit})")
        End If

        If Not _convertDict.ContainsKey(SplitOrderAndUnit(_unit).Item2) Then
            Throw New ArgumentException($"The convertion dictionnary does not contain the unit given ({_unit})")
        End If

        For Each unit As String In _unitList
            If Not _convertDict.ContainsKey(SplitOrderAndUnit(unit).Item2) Then
                Throw New ArgumentException($"The convertion dictionnary does not contain the unit given ({SplitOrderAndUnit(unit).Item2}) in the unit list ({unit})")
            End If
        Next
    End Sub

    Public Property Name As String
        Get
            Return _name
        End Get
        Set(value As String)
            _name = value
        End Set
    End Property

    Public ReadOnly Property SIUnit As String
        Get
            Return _SIUnit
        End Get
    End Property

    Public Property Unit As String
        Get
            Return _unit
        End Get
        Set(value As String)
            _unit = value
        End Set
    End Property

    Public Property Dimension As Integer
        Get
            Return _dimension
        End Get
        Set(value As Integer)
            _dimension = value
        End Set
    End Property


    Public ReadOnly Property FormatedUnit As String
        Get
            Return _unit
        End Get
    End Property

    Public Property UnitList As String()
        Get
            Return _unitList
        End Get
        Set(value As String())
            ' Keeps the old list so a rejected assignment leaves the object unchanged before the
            ' exception is rethrown.
            Dim previous = _unitList
            _unitList = value
            If _dimension <> 0 Then
                Try
                    CheckUnit()
                Catch
                    _unitList = previous
                    Throw
                End Try
            End If
        End Set
    End Property

    Public ReadOnly Property ConvertDict As Dictionary(Of String, (Func(Of Double, Double), Func(Of Double, Double)))
        Get
            Return _convertDict
        End Get
    End Property


    ''' <summary>
    ''' Converts from the current Unit to the given unit and returns a new array. When Dimension is
    ''' 0, the input array itself is returned. Example for Length: 25.4 in "mm" gives 25.4 × 10^-3 =
    ''' 0.0254 m, then 0.0254 × 39.3701 / 10^0 ≈ 1.0 in "in".
    ''' </summary>
    Public Function ConvertTo(value() As Double, unit As String) As Double()
        If _dimension = 0 Then
            Return value
        End If

        ' Either split throws if its unit string cannot be resolved, before any value is
        ' converted.
        Dim oldUnitTuple = SplitOrderAndUnit(_unit)
        Dim newUnitTuple = SplitOrderAndUnit(unit)

        Dim newValues(value.Count - 1) As Double
        For i = 0 To value.Count - 1
            ' Convert value in SI
            newValues(i) = _convertDict(oldUnitTuple.Item2).Item1(value(i)) * (_orderFactorDict(oldUnitTuple.Item1) ^ _dimension)
            ' Convert SI value in new unit with desired order
            newValues(i) = _convertDict(newUnitTuple.Item2).Item2(newValues(i)) /
                          (_orderFactorDict(newUnitTuple.Item1) ^ _dimension)
        Next

        Return newValues
    End Function

    ''' <summary>
    ''' An exact dictionary key wins first, so Time's "min" stays minutes instead of milli-"in".
    ''' Otherwise prefixes are tried from shortest to longest. For Length, "mm" matches at the first
    ''' letter as ("m", "m"), and "dam" fails on "d" before matching ("da", "m").
    ''' </summary>
    Private Function SplitOrderAndUnit(FullUnit As String) As (Order As String, Unit As String)
        If _convertDict.ContainsKey(FullUnit) Then
            Return ("", FullUnit)
        End If

        For i = 0 To FullUnit.Length - 1
            Dim Letters = FullUnit.Substring(0, i + 1)
            Dim Unit = FullUnit.Substring(i + 1)
            ' Both sides must match. A prefix alone, such as "k" with nothing known after it, does
            ' not split.
            If _orderFactorDict.ContainsKey(Letters) And _convertDict.ContainsKey(Unit) Then
                Return (Letters, Unit)
            End If
        Next
        ' Reached for unknown units or for prefixes not listed in the prefix table.
        Throw New Exception($"Can not split order and unit from {FullUnit}.")
    End Function

    ''' <summary>
    ''' Uses an empty dictionary and dimension 0, so no unit is ever checked and ConvertTo returns
    ''' its input unchanged.
    ''' </summary>
    Public Class DimensionlessQuantity
        Inherits PhysicalQuantity

        Sub New()
            MyBase.New("AdimensionedUnit", "", "", 0, {""}, New Dictionary(Of String, (Func(Of Double, Double), Func(Of Double, Double))))
        End Sub
    End Class

    ''' <summary>
    ''' "min" and "h" are exact keys, so they are not read as prefixed units.
    ''' </summary>
    Public Class Time
        Inherits PhysicalQuantity
        Sub New()
            MyBase.New("Time", "s", "s", 1, {"s", "min", "h"}, New Dictionary(Of String, (Func(Of Double, Double), Func(Of Double, Double))) From {
                {"s", (Function(x As Double) x, Function(x As Double) x)},
                {"min", (Function(x As Double) x * 60, Function(x As Double) x / 60)},
                {"h", (Function(x As Double) x * 3600, Function(x As Double) x / 3600)}
            })
        End Sub
    End Class

    ''' <summary>
    ''' Units such as "mN", "kN" and "kp" are not keys; they resolve through a prefix on "N" or "p".
    ''' </summary>
    Public Class Force
        Inherits PhysicalQuantity
        Sub New()
            MyBase.New("Load", "N", "N", 1, {"N", "mN", "kN", "dyn", "kp", "lbf", "pdl"}, New Dictionary(Of String, (Func(Of Double, Double), Func(Of Double, Double))) From {
                {"N", (Function(x As Double) x, Function(x As Double) x)},
                {"dyn", (Function(x As Double) x * 0.00001, Function(x As Double) x * 100000)},
                {"p", (Function(x As Double) x * 0.009806649759411812, Function(x As Double) x * 101.97162129779)},
                {"lbf", (Function(x As Double) x * 4.44822161526, Function(x As Double) x * 0.2248089431)},
                {"pdl", (Function(x As Double) x * 0.13825495438, Function(x As Double) x * 7.23301385121)}
                })
        End Sub
    End Class

    ''' <summary>
    ''' Starts in "mm", which resolves to the "m" entry with the milli prefix.
    ''' </summary>
    Public Class Length
        Inherits PhysicalQuantity
        Sub New()
            MyBase.New("Length", "m", "mm", 1, {"m", "mm", "in"}, New Dictionary(Of String, (Func(Of Double, Double), Func(Of Double, Double))) From {
                {"m", (Function(x As Double) x, Function(x As Double) x)},
                {"in", (Function(x As Double) x * 0.0254, Function(x As Double) x * 39.3701)}
                })
        End Sub
    End Class

    ''' <summary>
    ''' "MPa", "GPa", "kPa" and "mbar" resolve through prefixes on "Pa" and "bar". The default unit
    ''' is "GPa", so ConvertTo treats stored values as gigapascals until Unit changes.
    ''' </summary>
    Public Class Pressure
        Inherits PhysicalQuantity
        Sub New()
            MyBase.New("Pressure", "Pa", "GPa", 1, {"Pa", "MPa", "GPa", "kPa", "psi", "bar", "mbar", "Torr", "atm"}, New Dictionary(Of String, (Func(Of Double, Double), Func(Of Double, Double))) From {
                {"Pa", (Function(x As Double) x, Function(x As Double) x)},
                {"psi", (Function(x As Double) x * 6894.76, Function(x As Double) x * 0.000145038)},
                {"bar", (Function(x As Double) x * 100000, Function(x As Double) x * 0.00001)},
                {"Torr", (Function(x As Double) x * 133.322, Function(x As Double) x * 0.00750062)},
                {"atm", (Function(x As Double) x * 101325, Function(x As Double) x * 0.0000098692)}
                })
        End Sub
    End Class

    ''' <summary>
    ''' These conversions add offsets as well as scaling, so the prefix factor multiplies the whole
    ''' converted result rather than just the temperature difference.
    ''' </summary>
    Public Class Temperature
        Inherits PhysicalQuantity
        Sub New()
            MyBase.New("Temperature", "K", "K", 1, {"K", "°C", "°F", "°R", "°Ré"}, New Dictionary(Of String, (Func(Of Double, Double), Func(Of Double, Double))) From {
                {"K", (Function(x As Double) x, Function(x As Double) x)},
                {"°C", (Function(x As Double) x + 273.15, Function(x As Double) x - 273.15)},
                {"°F", (Function(x As Double) 5 / 9 * (x + 459.67), Function(x As Double) 9 / 5 * x - 459.67)},
                {"°R", (Function(x As Double) 5 * x / 9, Function(x As Double) 9 * x / 5)},
                {"°Ré", (Function(x As Double) 5 * x / 4 + 273.15, Function(x As Double) 4 / 5 * (x - 273.15))}
            })
        End Sub
    End Class

End Class
