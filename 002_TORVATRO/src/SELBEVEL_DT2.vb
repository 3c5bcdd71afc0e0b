''' <summary>
''' Holds a ThetaTwoTheta range as three values: start, end and step.
''' </summary>
Public Class SELBEVEL_DT2
    Public ThetaTwoTheta_ini As Single
    Public ThetaTwoTheta_end As Single
    Public ThetaTwoTheta_step As Single
End Class
