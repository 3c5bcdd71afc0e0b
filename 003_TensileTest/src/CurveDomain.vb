''' <summary>
''' A named part of a tensile curve (elastic or plastic) with its fit models. XFrom and XTo hold the
''' (index, true strain) bounds of the region of interest, both ends included.
''' </summary>
Public Class CurveDomain
    Public Enum Domains
        Elastic
        Plastic
    End Enum

    Private ReadOnly _tensileTest As TensileTest
    Private ReadOnly _name As Domains
    Private ReadOnly _fitModelList As FitModel()
    Private _xFrom As (Integer, Double)
    Private _xTo As (Integer, Double)

    Public Sub New(tensileTest As TensileTest, name As Domains, fitModelList As FitModel())
        _tensileTest = tensileTest
        _name = name
        _fitModelList = fitModelList
    End Sub

    Public ReadOnly Property Name As Domains
        Get
            Return _name
        End Get
    End Property

    Public ReadOnly Property FitModelList As FitModel()
        Get
            Return _fitModelList
        End Get
    End Property

    Public Property XFrom As (Integer, Double)
        Get
            Return _xFrom
        End Get
        Set(value As (Integer, Double))
            _xFrom = value
        End Set
    End Property

    Public Property XTo As (Integer, Double)
        Get
            Return _xTo
        End Get
        Set(value As (Integer, Double))
            _xTo = value
        End Set
    End Property

    ''' <summary>
    ''' True strain inside the region of interest.
    ''' </summary>
    Public ReadOnly Property XROI As Single()
        Get
            Return InRoi(_tensileTest.Acquisition.TrueStrain.Value)
        End Get
    End Property

    ''' <summary>
    ''' True stress inside the region of interest.
    ''' </summary>
    Public ReadOnly Property YROI As Single()
        Get
            Return InRoi(_tensileTest.Acquisition.TrueStress.Value)
        End Get
    End Property

    ''' <summary>
    ''' Work of the force over the displacement inside the region of interest, in joules
    ''' (trapezoidal rule).
    ''' </summary>
    Public ReadOnly Property Energy As Double
        Get
            Dim x = _tensileTest.Acquisition.Displacement.ConvertTo("m")
            Dim f = _tensileTest.Acquisition.Force.ConvertTo("N")
            Dim result As Double = 0
            For i = Math.Max(_xFrom.Item1, 0) + 1 To Math.Min(_xTo.Item1, x.Count - 1)
                result += (f(i) + f(i - 1)) / 2 * (x(i) - x(i - 1))
            Next
            Return result
        End Get
    End Property

    Private Function InRoi(values As Double()) As Single()
        Return values.Skip(_xFrom.Item1).Take(_xTo.Item1 - Math.Max(_xFrom.Item1, 0) + 1).Select(Function(v) CSng(v)).ToArray
    End Function
End Class
