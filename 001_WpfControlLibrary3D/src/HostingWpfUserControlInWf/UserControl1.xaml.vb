' Declares an empty UserControl1 class inside the HostingWpfUserControlInWf namespace, with no
' members of its own here.
Imports System.Windows.Controls

Namespace HostingWpfUserControlInWf
Public Class UserControl1

End Class
End Namespace
