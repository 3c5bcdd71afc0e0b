' Declares, inside the MAIN form class, a private structure mirroring the Windows SetupAPI device
' information record: byte size, class GUID, device instance and a reserved pointer.
Imports System.Windows.Forms.VisualStyles.VisualStyleElement
Imports System.Security.Permissions
Imports System.Net.WebRequestMethods
Imports System.Speech.Synthesis
Imports System.Windows
Imports System.Management
Imports System.Decimal
Imports Accord
Imports Accord.Statistics

Partial Public Class MAIN
    Inherits System.Windows.Forms.Form

    Private Structure SP_DEVINFO_DATA
        Public cbSize As UInteger
        Public ClassGuid As Guid
        Public DevInst As UInteger
        Public Reserved As IntPtr ' Initialiser avec IntPtr
    End Structure

End Class
