''' <summary>
''' Declares a constructor and a routine taking a file id, EBSD data and an index.
''' </summary>
Public Class Public_PureHDF5
    Sub New()

    End Sub

    Public Sub write_torvatro_PureHDF5_EBSD(ByVal fileId As Long, ByVal lEBSD As TORVATRO.EBSD, ByVal lindex As Integer)
    End Sub
End Class
