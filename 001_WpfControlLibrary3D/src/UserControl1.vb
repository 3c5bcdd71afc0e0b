''' <summary>
''' Declares an empty UserControl1 class outside any Namespace block, so it stays distinct from
''' HostingWpfUserControlInWf.UserControl1.
''' </summary>
Public Class UserControl1

End Class
