Imports System.IO
Imports System.Net.NetworkInformation
Imports System.Security.Cryptography

Partial Public Class MAIN
    Inherits System.Windows.Forms.Form

#Region "Acces licence utilisateur: dongle, liste des licences, enregistrement"

    ''' <summary>
    ''' The vendor's list of licences. One line per licence:
    ''' identifiant;nom;prenom;organisme;lieu;email;edition;categorie;modules
    ''' where identifiant is the computer (licence_number) or the dongle, and modules the activated
    ''' module names separated by spaces (PC_UL, EBSD_ADVANCED, HREBSD__HRTKD, JALROTEC ...).
    ''' </summary>
    Private Const LICENCES_LIST As String = "http://www.vendor.example/papers/LICENCES_LIST.txt"

    ''' <summary>
    ''' User record written by Registration_formulaire, crypted for the current Windows user.
    ''' </summary>
    Public Shared ReadOnly Property USER_INFO_FILE As String
        Get
            Return mypath & "\USER_INFO.crypt"
        End Get
    End Property

    ''' <summary>
    ''' The line of the licence list at url whose first field is identifiant, split on ";", or
    ''' Nothing when no line names it. Throws when the server can't be reached.
    ''' </summary>
    Private Function ligne_licence(ByVal url As String, ByVal identifiant As String) As String()
        For Each ligne As String In Readhtml(url).Split({vbCr, vbLf}, StringSplitOptions.RemoveEmptyEntries)
            Dim mots() As String = ligne.Split(";"c)
            If identifiant.Trim <> "" And mots(0).Trim = identifiant.Trim Then Return mots
        Next
        Return Nothing
    End Function

    ''' <summary>
    ''' Reads the dongle's licence holder into usernamedongle: the dongle must be plugged
    ''' (IsDonglePresent) and the vendor's list must hold a line for it. Otherwise usernamedongle
    ''' stays empty, as it does where SetupAPI does not exist.
    ''' </summary>
    Private Sub detect_USB_plug()
        usernamedongle = Nothing
        Try
            If Not IsDonglePresent() Then Exit Sub
            Dim id_dongle As String = "USB\VID_" & MyVendorId & "&PID_" & MyProductId
            Dim mots() As String = ligne_licence(LICENCES_LIST, id_dongle)
            If mots Is Nothing OrElse mots.Length < 9 Then Exit Sub
            Dim modules() As String = mots(8).Split(" "c)
            With usernamedongle
                .dongle = id_dongle
                .nom = mots(1)
                .prenom = mots(2)
                .compagny = mots(3)
                .address = mots(4)
                .email = mots(5)
                .EDTION = mots(6)
                .categorie = CInt(mots(7))
                .options_INDEXATION = modules.Contains("EBSD_ADVANCED")
                .options_____HREBSD = modules.Contains("HREBSD__HRTKD")
                .options_______XRAY = modules.Contains("XRAY_ADVANCED")
                .options____DEVICES = modules.Contains("DEVICES__CTRL")
                .options_____EVPFFT = modules.Contains("FDDM___EVPFFT")
                .options_EDUCTIONAL = modules.Contains("MOD_EDUCATION")
                .options_TENS_TESTS = modules.Contains("TENSILE_TESTS")
                .MODULE_USER_CUSTOM = modules.Contains("JALROTEC")
            End With
        Catch ex As Exception
            usernamedongle = Nothing
        End Try
    End Sub

    ''' <summary>
    ''' True when the vendor's list gives this computer (licence_number) the module le_module.
    ''' False when it does not, or when the list can't be read.
    ''' </summary>
    Private Function check_USER_INFO_MODULE_ACTIVATED(ByVal le_module As String) As Boolean
        Try
            Dim mots() As String = ligne_licence(LICENCES_LIST, licence_number)
            If mots Is Nothing OrElse mots.Length < 9 Then Return False
            Return mots(8).Split(" "c).Contains(le_module)
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' True when the list at url holds a line for this computer (host name and MAC address).
    ''' </summary>
    Private Function checklicence(ByVal url As String) As Boolean
        Try
            Return ligne_licence(url, licence_number) IsNot Nothing
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Older entries of the list name the computer by its board serial number and processor id.
    ''' </summary>
    Private Function checklicence_old(ByVal url As String) As Boolean
        Try
            Return ligne_licence(url, SystemSerialNumber() & " " & CpuId()) IsNot Nothing
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' True once the user has filled in Registration_formulaire on this computer.
    ''' </summary>
    Private Function Checkregistration() As Boolean
        Return File.Exists(USER_INFO_FILE)
    End Function

    ''' <summary>
    ''' Reads the crypted user record (name, first name, institution, place, e-mail) into
    ''' NomUTILISATEUR, NomUTILISATEUR2, user_from, user_place and user_email.
    ''' </summary>
    Private Sub read_USER_INFO_CRYPT()
        Dim clair As Byte() = ProtectedData.Unprotect(File.ReadAllBytes(USER_INFO_FILE), Nothing, DataProtectionScope.CurrentUser)
        Dim champs() As String = System.Text.Encoding.UTF8.GetString(clair).Split(vbLf)
        NomUTILISATEUR = champs(0)
        NomUTILISATEUR2 = champs(1)
        user_from = champs(2)
        user_place = champs(3)
        user_email = champs(4)
    End Sub

    ''' <summary>
    ''' Physical address of the first network interface that is up, other than the loopback one;
    ''' "" when there is none.
    ''' </summary>
    Private Function GetMACAddress() As String
        For Each carte As NetworkInterface In NetworkInterface.GetAllNetworkInterfaces()
            If carte.OperationalStatus = OperationalStatus.Up And carte.NetworkInterfaceType <> NetworkInterfaceType.Loopback Then
                Return carte.GetPhysicalAddress().ToString()
            End If
        Next
        Return ""
    End Function

    ''' <summary>
    ''' Builds lemask_mapEBSD, the mark of the unlicensed edition that the map drawers lay over
    ''' their pixels (indexed by output pixel): 0 on the letters of "TORVATRO - unregistered
    ''' version" repeated over the canvas, 1 elsewhere. The canvas is twice the export resolution
    ''' or the screen, whichever is larger; it is built once for that size.
    ''' </summary>
    Private Sub faislemask()
        Dim taille As Integer = 2 * Math.Max(Resol_Export_EBSD, Math.Max(Screen.PrimaryScreen.Bounds.Width, Screen.PrimaryScreen.Bounds.Height))
        If lemask_mapEBSD IsNot Nothing AndAlso lemask_mapEBSD.GetLength(0) = taille Then Exit Sub
        Dim motif As New Bitmap(400, 100)
        Using g As Graphics = Graphics.FromImage(motif)
            g.Clear(Color.Black)
            g.DrawString("TORVATRO - unregistered version", New Font("Arial", 14, FontStyle.Bold), Brushes.White, 10, 35)
        End Using
        Dim lettre(motif.Width - 1, motif.Height - 1) As Boolean
        For y As Integer = 0 To motif.Height - 1
            For x As Integer = 0 To motif.Width - 1
                lettre(x, y) = motif.GetPixel(x, y).R > 127
            Next
        Next
        ReDim lemask_mapEBSD(taille - 1, taille - 1)
        For y As Integer = 0 To taille - 1
            For x As Integer = 0 To taille - 1
                lemask_mapEBSD(x, y) = If(lettre(x Mod motif.Width, y Mod motif.Height), 0, 1)
            Next
        Next
        motif.Dispose()
    End Sub

#End Region

End Class
