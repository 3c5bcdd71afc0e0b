''' <summary>
''' Measured and derived channels of a tensile test. Each channel is a DataSet: an array of values
''' in the unit of its PhysicalQuantity.
''' </summary>
Public Module Data

    Public Class DataSet
        Private ReadOnly _name As String
        Private ReadOnly _physicalQuantity As PhysicalQuantity
        Private _value As Double()

        ''' <summary>
        ''' The quantity takes the channel's name, so unit lists and lookups are keyed by it.
        ''' </summary>
        Public Sub New(name As String, physicalQuantity As PhysicalQuantity)
            _name = name
            _physicalQuantity = physicalQuantity
            _physicalQuantity.Name = name
        End Sub

        Public ReadOnly Property Name As String
            Get
                Return _name
            End Get
        End Property

        Public ReadOnly Property PhysicalQuantity As PhysicalQuantity
            Get
                Return _physicalQuantity
            End Get
        End Property

        Public Property Value As Double()
            Get
                Return _value
            End Get
            Set(value As Double())
                _value = value
            End Set
        End Property

        Public Function ConvertTo(unit As String) As Double()
            Return _physicalQuantity.ConvertTo(_value, unit)
        End Function
    End Class

    Public Class Acquisition
        Public Class AcquisitionParameter
            Public Property Temperature As Single
            Public Property StrainRate As Single
            Public Property Pressure As Single
        End Class

        ' Declaration order is the order the charts list the channels in.
        Public ReadOnly Property Displacement As New DataSet("Displacement", New PhysicalQuantity.Length)
        Public ReadOnly Property Force As New DataSet("Force", New PhysicalQuantity.Force)
        Public ReadOnly Property Time As New DataSet("Time", New PhysicalQuantity.Time)
        Public ReadOnly Property EngStrain As New DataSet("Engineering Strain", New PhysicalQuantity.DimensionlessQuantity)
        Public ReadOnly Property EngStress As New DataSet("Engineering Stress", New PhysicalQuantity.Pressure With {.Unit = "MPa"})
        Public ReadOnly Property TrueStrain As New DataSet("True Strain", New PhysicalQuantity.DimensionlessQuantity)
        Public ReadOnly Property TrueStress As New DataSet("True Stress", New PhysicalQuantity.Pressure With {.Unit = "MPa"})
        Public ReadOnly Property Parameter As New AcquisitionParameter

        ''' <summary>
        ''' Finds a channel by its property name, e.g. "TrueStrain" or "Force".
        ''' </summary>
        Public Function Find(name As String) As DataSet
            Return TryCast(GetType(Acquisition).GetProperty(name)?.GetValue(Me), DataSet)
        End Function
    End Class

End Module
