' Stand-in for NationalInstruments.Common (AnalogWaveform): holds the samples a DAQmx read returns.
Namespace NationalInstruments

    Public Class AnalogWaveform(Of T)
        Public ReadOnly Property Samples As New List(Of AnalogWaveformSample(Of T))
    End Class

    Public Class AnalogWaveformSample(Of T)
        Public Property Value As T
    End Class

End Namespace
