' Stand-in for NI-DAQmx (.NET): no DAQ board is present. DaqSystem lists no device, and every
' physical channel, device lookup, read or write raises DaqException, as the driver does for a
' device it cannot find, so the callers' own DaqException handling runs.
Namespace NationalInstruments.DAQmx

    ''' <summary>
    ''' Carries only a message; the driver's DaqException also exposes the numeric DAQmx error code,
    ''' which this one has no member for.
    ''' </summary>
    Public Class DaqException
        Inherits Exception

        Public Sub New(message As String)
            MyBase.New(message)
        End Sub

        Friend Shared Function NoDevice(name As String) As DaqException
            Return New DaqException("Device cannot be found: '" & name & "'. No DAQ device is present.")
        End Function

        Friend Shared Function NoChannel() As DaqException
            Return New DaqException("The task contains no channels: no DAQ device is present.")
        End Function
    End Class

    Public NotInheritable Class DaqSystem
        Public Shared ReadOnly Property Local As New DaqSystem

        Public ReadOnly Property Devices As String()
            Get
                Return New String() {}
            End Get
        End Property

        Public Function LoadDevice(deviceName As String) As Device
            Throw DaqException.NoDevice(deviceName)
        End Function
    End Class

    Public Class Device
        ''' <summary>
        ''' All these properties keep their defaults (Nothing, or CompactDaq for BusType), where the
        ''' driver's Device reads them from the board; LoadDevice here never returns one anyway.
        ''' </summary>
        Public ReadOnly Property ProductType As String
        Public ReadOnly Property AIPhysicalChannels As String()
        Public ReadOnly Property AOPhysicalChannels As String()
        Public ReadOnly Property DOLines As String()
        Public ReadOnly Property AITriggerUsage As String
        Public ReadOnly Property BusType As BusType
        Public ReadOnly Property CompactDaqChassisDeviceName As String
    End Class

    Public Class Task
        Implements IDisposable

        Public ReadOnly Property AIChannels As New AIChannelCollection
        Public ReadOnly Property AOChannels As New AOChannelCollection
        Public ReadOnly Property DOChannels As New DOChannelCollection
        Public ReadOnly Property COChannels As New COChannelCollection
        Public ReadOnly Property Timing As New Timing
        Public ReadOnly Property Triggers As New Triggers
        Public ReadOnly Property Stream As DaqStream

        Public Sub New()
            Stream = New DaqStream(Me)
        End Sub

        Public Sub Control(action As TaskAction)
            Throw DaqException.NoChannel()
        End Sub

        Public Sub Start()
            Throw DaqException.NoChannel()
        End Sub

        ' Stopping a task that never ran does nothing.
        Public Sub [Stop]()
        End Sub

        ''' <summary>
        ''' Does nothing here; the driver's Dispose clears the task and frees what it holds.
        ''' </summary>
        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub
    End Class

    Public Class DaqStream
        Public ReadOnly Property Task As Task

        Public Sub New(owner As Task)
            Task = owner
        End Sub
    End Class

    ' The device part of a physical channel name ("Dev1/ai0" -> "Dev1") names a board that is absent.
    Friend Module Channels
        Friend Sub NoBoard(physicalChannel As String)
            Throw DaqException.NoDevice(Split(physicalChannel, "/")(0))
        End Sub
    End Module

    Public Class AIChannelCollection
        Public Sub CreateVoltageChannel(physicalChannelName As String, nameToAssignChannel As String, terminalConfiguration As AITerminalConfiguration,
                                        minimumValue As Double, maximumValue As Double, units As AIVoltageUnits)
            NoBoard(physicalChannelName)
        End Sub

        Public Sub CreateStrainGageChannel(physicalChannelName As String, nameToAssignChannel As String, minimumValue As Double, maximumValue As Double,
                                           strainConfiguration As AIStrainGageConfiguration, excitationSource As AIExcitationSource,
                                           excitationValue As Double, gageFactor As Double, initialBridgeVoltage As Double,
                                           nominalGageResistance As Double, poissonRatio As Double, leadWireResistance As Double, units As AIStrainUnits)
            NoBoard(physicalChannelName)
        End Sub
    End Class

    Public Class AOChannelCollection
        Public Sub CreateVoltageChannel(physicalChannelName As String, nameToAssignChannel As String,
                                        minimumValue As Double, maximumValue As Double, units As AOVoltageUnits)
            NoBoard(physicalChannelName)
        End Sub
    End Class

    Public Class DOChannelCollection
        Public Sub CreateChannel(lines As String, nameToAssignChannel As String, lineGrouping As ChannelLineGrouping)
            NoBoard(lines)
        End Sub
    End Class

    Public Class COChannelCollection
        Public Sub CreatePulseChannelFrequency(counter As String, nameToAssignChannel As String, units As COPulseFrequencyUnits,
                                               idleState As COPulseIdleState, initialDelay As Double, frequency As Double, dutyCycle As Double)
            NoBoard(counter)
        End Sub
    End Class

    Public Class Timing
        Public Sub ConfigureSampleClock(signalSource As String, rate As Double, activeEdge As SampleClockActiveEdge,
                                        sampleMode As SampleQuantityMode, samplesPerChannel As Integer)
            Throw DaqException.NoChannel()
        End Sub

        Public Sub ConfigureImplicit(sampleMode As SampleQuantityMode)
            Throw DaqException.NoChannel()
        End Sub
    End Class

    Public Class Triggers
        Public ReadOnly Property StartTrigger As New StartTrigger
    End Class

    Public Class StartTrigger
        Public Sub ConfigureDigitalEdgeTrigger(source As String, edge As DigitalEdgeStartTriggerEdge)
            Throw DaqException.NoChannel()
        End Sub
    End Class

    Public Class AnalogMultiChannelReader
        ''' <summary>
        ''' The stream is ignored here; the driver's reader reads through it.
        ''' </summary>
        Public Sub New(stream As DaqStream)
        End Sub

        Public Function ReadWaveform(samplesPerChannel As Integer) As AnalogWaveform(Of Double)()
            Throw DaqException.NoChannel()
        End Function

        Public Function ReadSingleSample() As Double()
            Throw DaqException.NoChannel()
        End Function
    End Class

    Public Class AnalogSingleChannelReader
        Public Property SynchronizeCallbacks As Boolean

        Public Sub New(stream As DaqStream)
        End Sub

        Public Function ReadSingleSample() As Double
            Throw DaqException.NoChannel()
        End Function

        Public Function ReadMultiSample(samplesPerChannel As Integer) As Double()
            Throw DaqException.NoChannel()
        End Function

        Public Function BeginReadMultiSample(samplesPerChannel As Integer, callback As AsyncCallback, state As Object) As IAsyncResult
            Throw DaqException.NoChannel()
        End Function

        Public Function EndReadMultiSample(asyncResult As IAsyncResult) As Double()
            Throw DaqException.NoChannel()
        End Function
    End Class

    Public Class AnalogSingleChannelWriter
        Public Sub New(stream As DaqStream)
        End Sub

        Public Sub WriteSingleSample(autoStart As Boolean, data As Double)
            Throw DaqException.NoChannel()
        End Sub

        Public Sub WriteMultiSample(autoStart As Boolean, data As Double())
            Throw DaqException.NoChannel()
        End Sub
    End Class

    Public Class DigitalSingleChannelWriter
        Public Sub New(stream As DaqStream)
        End Sub

        Public Sub WriteSingleSampleMultiLine(autoStart As Boolean, data As Boolean())
            Throw DaqException.NoChannel()
        End Sub
    End Class

    ''' <summary>
    ''' These enums hold only the members the program names, numbered from 0, while the driver's
    ''' enums use the DAQmx constant values and have many more members.
    ''' </summary>
    Public Enum AITerminalConfiguration
        Differential
        Rse
    End Enum

    Public Enum AIVoltageUnits
        Volts
    End Enum

    Public Enum AOVoltageUnits
        Volts
    End Enum

    Public Enum AIStrainGageConfiguration
        FullBridgeI
    End Enum

    Public Enum AIExcitationSource
        Internal
    End Enum

    Public Enum AIStrainUnits
        Strain
    End Enum

    Public Enum SampleClockActiveEdge
        Rising
        Falling
    End Enum

    Public Enum SampleQuantityMode
        FiniteSamples
        ContinuousSamples
    End Enum

    Public Enum TaskAction
        Verify
        Commit
    End Enum

    Public Enum ChannelLineGrouping
        OneChannelForAllLines
    End Enum

    Public Enum COPulseFrequencyUnits
        Hertz
    End Enum

    Public Enum COPulseIdleState
        Low
    End Enum

    Public Enum DigitalEdgeStartTriggerEdge
        Rising
    End Enum

    Public Enum BusType
        CompactDaq
    End Enum

End Namespace
