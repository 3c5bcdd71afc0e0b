''' <summary>
''' Declares a public class that has no members at all.
''' </summary>
Public Class lo_calibration

End Class
