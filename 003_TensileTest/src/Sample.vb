''' <summary>
''' Holds the material name and geometry of a test specimen. Material starts as N/A and accepts any
''' string. Section and Length throw on zero or negative values, but they start at zero, so an unset
''' sample still reads 0.
''' </summary>
Public Class Sample
    Private _material As String = "N/A"
    Private _section As Single
    Private _length As Single

    Property Material As String
        Get
            Material = _material
        End Get
        Set(value As String)
            _material = value
        End Set
    End Property

    Property Section As Single
        Get
            Section = _section
        End Get
        Set(value As Single)
            If value <= 0 Then Throw New Exception($"Sample section must be positive and higher than zero.")
            _section = value
        End Set
    End Property

    Property Length As Single
        Get
            Length = _length
        End Get
        Set(value As Single)
            If value <= 0 Then Throw New Exception($"Sample length must be positive and higher than zero.")
            _length = value
        End Set
    End Property

End Class
