' Decides at startup which licence the running machine holds and configures the main form to
' match. It tries sources in a fixed order: a USB dongle, then a campus key in the stored user
' info, then an online path that checks the latest version, forces registration and looks the
' machine up in the online licence list. The resulting FULLVERSION, flag_dongle and usernamedongle
' values then drive the welcome texts, the colours, the module flags, the edition and the logo.
' Registration can close the form outright, so no later step runs when that happens.
Imports System.Diagnostics.Process
Imports System.IO
Imports System.Collections.Generic
Imports System.Windows.Threading
Imports Accord.Video.FFMPEG
Imports Accord.Video
Imports System.Net
Imports System.Net.Sockets
Imports System.Security.Cryptography
Imports System.Management
Imports Microsoft.Win32


Partial Public Class MAIN
    Inherits System.Windows.Forms.Form


#Region "Acces licence utilisateur"

    ''' <summary>
    ''' Shared form fields written here (FULLVERSION, flag_dongle, the Module_* flags, EDITION,
    ''' LOGO_USER) are read by the rest of the form. This method therefore has to run before any
    ''' code that gates features on them, and every source must end at the Suite label so the
    ''' display section always runs.
    ''' </summary>
    Private Sub REGISTRATION_CHECK()

        'Check whether featuress option are present or not 
        EBSD_Interface.Panel_EVPFFT.Enabled = False


        'EDITION:  defines the type of edition, leading to whether logo exists and the available feautures
        EDITION = "ACA"
        ' Starts as not licensed and is raised only when one of the checks below succeeds. Host
        ' name, two spaces and the MAC text form the machine identifier shown in
        ' LBL_Computer_Licence.
        FULLVERSION = False
        licence_number = Dns.GetHostName() & "  " & GetMACAddress()

        'Dongle access
        detect_USB_plug()
        ' A non-blank nom after detect_USB_plug is what counts as a dongle being present. Dongle
        ' holders skip every network and registration step, because the whole Else branch is
        ' bypassed.
        flag_dongle = False
        If usernamedongle.nom <> "" Then
            FULLVERSION = True
            FULLVERSION_INDEXATION = True
            btn_apt_get.Visible = False
            flag_dongle = True
            lbl_computer.Text = "Dongle:"
        Else

            'UNIV BRILEVO ACCESS
            Try
                ' Any exception from the user-info check is swallowed, so a failure here simply
                ' falls through to the network path. On success, fixed identity strings are set
                ' and GoTo skips the version check, registration and licence list.
                PC_UL = check_USER_INFO_MODULE_ACTIVATED("PC_UL")
                If PC_UL Then
                    NomUTILISATEUR = "UNIV-BRILEVO"
                    NomUTILISATEUR2 = ""
                    FULLVERSION = True
                    btn_apt_get.Visible = False
                    user_from = "Université de Brilevo"
                    user_place = "Metz, France"
                    user_email = "contact@vendor.example"
                    GoTo suite
                End If
            Catch ex As Exception

            End Try



            'FULL LICENCE ACCESS:
            MODE_LICENCE_FLOTTANTE = False

            If MODE_LICENCE_FLOTTANTE Then
                Dim user_ACTIVATION As String = "QUALENEX"
                Dim CODE_ACTIVATION As String = "licence_2022_2023"

                Dim request As WebRequest = System.Net.WebRequest.Create("http://www.vendor.example/licences/" & user_ACTIVATION & "/" & CODE_ACTIVATION)

                Try
                    request.GetResponse()
                    FULLVERSION = True
                    FULLVERSION_INDEXATION = False
                    btn_apt_get.Visible = False
                    flag_dongle = True
                    lbl_computer.Text = "Dongle:"


                    usernamedongle = Nothing
                    Select Case user_ACTIVATION
                        Case "QUALENEX"
                            usernamedongle.nom = "Minodex"
                            usernamedongle.prenom = "QUALENEX"
                            usernamedongle.compagny = "QUALENEX Minodex"
                            usernamedongle.address = "Minodex, France"
                            usernamedongle.email = "licensing@campus.example"
                            usernamedongle.EDTION = "EDU"
                            usernamedongle.LOGO_USER = My.Resources.logo_qualenex_minodex
                        Case "TORLARIX"
                            usernamedongle.nom = "Peltaza"
                            usernamedongle.prenom = "College of Engineering"
                            usernamedongle.compagny = "College of Engineering Peltaza"
                            usernamedongle.address = "Peltaza, India"
                            usernamedongle.email = "licensing@campus.example"
                            usernamedongle.LOGO_USER = My.Resources.logo_torlarix_logo_black
                            usernamedongle.EDTION = "EDU"
                    End Select

                    usernamedongle.categorie = 3
                    usernamedongle.dongle = "Floatting Licence"


                    usernamedongle.options_____HREBSD = False
                    usernamedongle.options_______XRAY = True
                    usernamedongle.options_INDEXATION = False
                    usernamedongle.options____DEVICES = False

                    usernamedongle.MODULE_USER_CUSTOM = False

                Catch ex As Exception
                    FULLVERSION = False
                    FULLVERSION_INDEXATION = False
                    btn_apt_get.Visible = False
                    flag_dongle = True
                    lbl_computer.Text = "Dongle:"

                End Try
            Else

                'NO FULL LICENCE FOUND: CONTROL OF TORVATRO MANUALLY CONNECTED VERSION
                'Recuperation serial number and verif version TORVATRO
                SystemSerialNumber()
                CpuId()

                ' Polls the version page up to 20 times. The loop stops as soon as Readhtml
                ' returns text.
                Try
                    Dim tentative As Integer = 0
                    Dim reading As String = Nothing
                    While tentative < 20 And reading = Nothing
                        reading = Readhtml("http://www.vendor.example/checkversion.html")


                        ' Each pass repaints from the latest reply, so the final colours and the
                        ' visibility of the update button reflect the last attempt. A reply
                        ' differing from lbl_version_licence marks an update as available.
                        If reading <> lbl_version_licence.Text Then
                            btn_apt_get.Visible = True
                            Btn_Small_update.BackgroundImage = My.Resources.upload2_orangered3
                            lbl_version_licence.ForeColor = Color.OrangeRed
                            Btn_Small_update.ForeColor = Color.OrangeRed
                        Else
                            btn_apt_get.Visible = False
                            Btn_Small_update.BackgroundImage = My.Resources.upload2_ghostwhite3
                            lbl_version_licence.ForeColor = Color.GreenYellow
                            Btn_Small_update.ForeColor = Color.Gainsboro
                        End If
                        tentative += 1
                    End While
                Catch ex As Exception
                    ' Any exception while reaching the server is treated as offline. The machine
                    ' is left unlicensed, a message is shown, and the jump to Suite skips
                    ' registration and the licence-list lookup.
                    btn_apt_get.Visible = False
                    Btn_Small_update.BackgroundImage = My.Resources.upload2_ghostwhite3
                    Btn_Small_update.ForeColor = Color.Gainsboro
                    FULLVERSION = False
                    Dim msg As New MessageBox("Your computer can not access to our server, check your internet connection or firewall exceptions.", False, False, "echec")
                    Dim res = msg.ShowDialog
                    Select Case res
                        Case DialogResult.Yes
                        Case DialogResult.No
                    End Select
                    GoTo suite
                End Try

                'Registration in the user list XLS
                If Not Checkregistration() Then
                    ' The registration form is modal. Checkregistration is asked again afterwards
                    ' so that a user who cancels is caught below.
                    Registration_formulaire.ShowDialog()
                End If

                'Finalize registration, only allowing torvatro opening and closing closing
                If Not Checkregistration() Or regisclose Then
                    ' Still unregistered, or regisclose set by the registration form, ends
                    ' startup. The form is disposed and closed and the sub returns before any
                    ' label or module setup.
                    MyBase.Dispose()
                    Me.Close()
                    Exit Sub
                End If

                'Registration done, reading of listing with validated computers
                'Recuperation of UL computer list and comparison with actual computer
                FULLVERSION = checklicence("http://www.vendor.example/papers/LICENCES_LIST.txt")

                If Not FULLVERSION Then FULLVERSION = checklicence_old("http://www.vendor.example/papers/LICENCES_LIST.txt")

                If Not FULLVERSION Then
                    NomUTILISATEUR = "  "
                    NomUTILISATEUR2 = "  "
                    ' Both lookups failed. The user names are set to blanks so the later
                    ' named-user overrides cannot match.
                    Dim msg As New MessageBox("Your computer could not be identified." & vbCrLf & "If you have just registered, please wait 24h for the licence activation." & vbCrLf & "You will receive an email within the next 24h after registration," & vbCrLf & "if not, send an email to contact@vendor.example", False, False, "echec")
                    Dim res = msg.ShowDialog
                    Select Case res
                        Case DialogResult.Yes
                        Case DialogResult.No
                    End Select
                End If
            End If
        End If

Suite:
        'Suite traitement
1234:

        Try
            If flag_dongle Then
                ' The identifier is split across two lines, with the last 38 characters on the
                ' second. For an identifier shorter than 38 characters, Substring throws and the
                ' empty Catch leaves the label's text unchanged.
                LBL_Computer_Licence.Text = usernamedongle.dongle
            Else
                LBL_Computer_Licence.Text = licence_number.Substring(0, licence_number.Length - 38) & vbCrLf & licence_number.Substring(licence_number.Length - 38, 38)
            End If
        Catch ex As Exception
        End Try


        REM main page update
        lbl_TORVATRO.ForeColor = Color.GreenYellow
        lbl_licence.ForeColor = Color.GreenYellow
        lbl_version_licence.ForeColor = Color.GreenYellow

        ' All module flags are cleared first, so a repeated call cannot keep modules granted by an
        ' earlier outcome.
        Module_EBSD_ADVANCED = False
        Module_HREBSD__HRTKD = False
        Module_XRAY_ADVANCED = False
        Module_DEVICES__CTRL = False
        Module_FDDM___EVPFFT = False
        Module___EDUCATIONAL = False
        Module_TENSILE_TESTS = False

        If FULLVERSION Then

            If flag_dongle Then

                ' Dongle path: the texts, the edition, the logo and each module flag are copied
                ' straight from the usernamedongle record. The record's edition replaces the
                ' starting "ACA".
                lbl_TORVATRO.Text = usernamedongle.compagny
                lbl_licence.Text = "Licenced to " & usernamedongle.prenom & " " & usernamedongle.nom
                lbl_licence.ForeColor = Color.GreenYellow

                LBL_reg_from.Text = usernamedongle.compagny
                LBL_reg_place.Text = usernamedongle.address
                LBL_reg_email.Text = usernamedongle.email

                EDITION = usernamedongle.EDTION
                LOGO_USER = usernamedongle.LOGO_USER

                ' The taller panel shows the activated-module list for dongle users.
                Panel_Unregistered.Height = 162
                panel_activated_module.Visible = True

                If usernamedongle.options_INDEXATION Then
                    Module_EBSD_ADVANCED = True
                End If

                If usernamedongle.options_____HREBSD Then
                    Module_HREBSD__HRTKD = True
                End If

                If usernamedongle.options_______XRAY Then
                    Module_XRAY_ADVANCED = True
                End If

                If usernamedongle.options____DEVICES Then
                    Module_DEVICES__CTRL = True
                End If


                If usernamedongle.options_____EVPFFT Then
                    Module_FDDM___EVPFFT = True
                End If
                If usernamedongle.options_EDUCTIONAL Then
                    Module___EDUCATIONAL = True
                End If
                If usernamedongle.options_TENS_TESTS Then
                    Module_TENSILE_TESTS = True
                End If


                ' Category 1 dongles replace the welcome title set just above.
                If usernamedongle.categorie = 1 Then
                    Dim NOir_orange As Color = Color.FromArgb(255, 58, 46, 34)
                    lbl_TORVATRO.Text = "Welcome My Creator"
                    lbl_licence.Text = "Licenced to " & usernamedongle.prenom & " " & usernamedongle.nom
                End If
            Else
                Try
                    ' PC_UL users already got fixed identity strings in the campus branch. Only
                    ' other licence-list users load their stored encrypted user info.
                    If Not PC_UL Then _
                        read_USER_INFO_CRYPT()
                Catch ex As Exception

                End Try

                lbl_TORVATRO.Text = "Welcome " & NomUTILISATEUR
                lbl_licence.Text = "Licenced to " & NomUTILISATEUR & " " & NomUTILISATEUR2

                lbl_licence.ForeColor = Color.GreenYellow

                LBL_reg_from.Text = user_from
                LBL_reg_place.Text = user_place
                LBL_reg_email.Text = user_email

                ' These are defaults for non-dongle full licences. The Try below overwrites five
                ' of them in order. X-ray and tensile are not queried and stay True. If a query
                ' throws part-way, the flags assigned before it keep their new values and the rest
                ' keep these defaults.
                Module_EBSD_ADVANCED = True
                Module_HREBSD__HRTKD = False
                Module_XRAY_ADVANCED = True
                Module_DEVICES__CTRL = False
                Module_FDDM___EVPFFT = False
                Module___EDUCATIONAL = False
                Module_TENSILE_TESTS = True

                Try
                    Module_EBSD_ADVANCED = check_USER_INFO_MODULE_ACTIVATED("EBSD_ADVANCED")
                    Module_HREBSD__HRTKD = check_USER_INFO_MODULE_ACTIVATED("HREBSD__HRTKD")
                    Module_DEVICES__CTRL = check_USER_INFO_MODULE_ACTIVATED("DEVICES__CTRL")
                    Module_FDDM___EVPFFT = check_USER_INFO_MODULE_ACTIVATED("FDDM___EVPFFT")
                    Module___EDUCATIONAL = check_USER_INFO_MODULE_ACTIVATED("MOD_EDUCATION")
                Catch ex As Exception

                End Try


                ' Registered non-dongle users get blue detail labels and grey border panels. The
                ' unlicensed branch below uses OrangeRed for the same controls.
                LBL_reg_from.ForeColor = Color.DodgerBlue
                LBL_reg_place.ForeColor = Color.DodgerBlue
                LBL_reg_email.ForeColor = Color.DodgerBlue
                LBL_Computer_Licence.ForeColor = Color.DodgerBlue
                Panel_HAUT.BackColor = Color.FromArgb(255, 100, 100, 100)
                Panel_BAS.BackColor = Color.FromArgb(255, 100, 100, 100)
                Panel_GAUCHE.BackColor = Color.FromArgb(255, 100, 100, 100)
                Panel_DROIT.BackColor = Color.FromArgb(255, 100, 100, 100)

            End If

        Else

            lbl_TORVATRO.Text = "Welcome in TORVATRO"
            lbl_licence.Text = "Unregistered version or licence not found"
            lbl_TORVATRO.ForeColor = Color.OrangeRed
            lbl_licence.ForeColor = Color.OrangeRed
            lbl_version_licence.ForeColor = Color.OrangeRed

            LBL_reg_from.ForeColor = Color.OrangeRed
            LBL_reg_place.ForeColor = Color.OrangeRed
            LBL_reg_email.ForeColor = Color.OrangeRed
            LBL_Computer_Licence.ForeColor = Color.OrangeRed
            Panel_HAUT.BackColor = Color.OrangeRed
            Panel_BAS.BackColor = Color.OrangeRed
            Panel_GAUCHE.BackColor = Color.OrangeRed
            Panel_DROIT.BackColor = Color.OrangeRed

        End If

        ' The user's two names are joined and lower-cased so the comparisons below ignore letter
        ' case. For example, first name "Ann" and last name "Lee" give "annlee".
        Dim displayname As String = StrConv(NomUTILISATEUR & NomUTILISATEUR2, VbStrConv.Lowercase)

        If displayname = "alicedupont" Or displayname = "brunodubois" Or displayname = "claude-henrilefevre" Then
            ' These named users get every module, whatever the licence source decided above.
            Module_EBSD_ADVANCED = True
            Module_HREBSD__HRTKD = True
            Module_XRAY_ADVANCED = True
            Module_DEVICES__CTRL = True
            Module_FDDM___EVPFFT = True
            Module___EDUCATIONAL = True
            Module_TENSILE_TESTS = True

        End If


        'Texture max level
        Texture_log_level = 0
        ' Texture_log_level defaults to 0, and only the listed names raise it to 10 or 4.
        If displayname = "alicedupont" Or displayname = "claude-henrilefevre" Then Texture_log_level = 10
        If displayname = "denisroux" Or displayname = "emilemorel" Then Texture_log_level = 4

        If displayname = "fabiengarnier" Then
            ' This fixed module set is applied after the all-modules override, so it wins for this
            ' name.
            Module_EBSD_ADVANCED = True
            Module_HREBSD__HRTKD = False
            Module_XRAY_ADVANCED = True
            Module_DEVICES__CTRL = True
            Module_FDDM___EVPFFT = False
            Module___EDUCATIONAL = False
            Module_TENSILE_TESTS = True
        End If

        flagtest = False
        If displayname = "gerardleroy" Or displayname = "alicedupont" Or displayname = "claude-henrilefevre" Then

            ' flagtest is reset on every call and set only for the listed names.
            flagtest = True
        End If

        'PAGE MAIN les modules disponibles
        lbl_Acti_Mod_EBSD_ADVANCED.ForeColor = Color.DimGray
        lbl_Acti_Mod_HREBSD.ForeColor = Color.DimGray
        lbl_Acti_Mod_XRAY.ForeColor = Color.DimGray
        lbl_Acti_Mod_DEVICES.ForeColor = Color.DimGray
        lbl_Acti_Mod_EDUC.ForeColor = Color.DimGray
        lbl_Acti_Mod_EVPFFT.ForeColor = Color.DimGray
        lbl_Acti_Mod_TENSILE.ForeColor = Color.DimGray

        ' Each availability label stays DimGray unless its module flag is True, in which case it
        ' turns GreenYellow. Without a full version, all seven labels turn OrangeRed regardless of
        ' the flags.
        If FULLVERSION Then

            If usernamedongle.categorie = 1 Then


                If Module_EBSD_ADVANCED = True Then
                    lbl_Acti_Mod_EBSD_ADVANCED.ForeColor = Color.GreenYellow
                End If

                If Module_HREBSD__HRTKD = True Then
                    lbl_Acti_Mod_HREBSD.ForeColor = Color.GreenYellow
                End If

                If Module_XRAY_ADVANCED = True Then
                    lbl_Acti_Mod_XRAY.ForeColor = Color.GreenYellow
                End If

                If Module_DEVICES__CTRL = True Then
                    lbl_Acti_Mod_DEVICES.ForeColor = Color.GreenYellow
                End If

                If Module___EDUCATIONAL = True Then
                    lbl_Acti_Mod_EDUC.ForeColor = Color.GreenYellow
                End If

                If Module_FDDM___EVPFFT = True Then
                    lbl_Acti_Mod_EVPFFT.ForeColor = Color.GreenYellow
                End If

                If Module_TENSILE_TESTS = True Then
                    lbl_Acti_Mod_TENSILE.ForeColor = Color.GreenYellow
                End If


            Else

                If Module_EBSD_ADVANCED = True Then
                    lbl_Acti_Mod_EBSD_ADVANCED.ForeColor = Color.GreenYellow
                End If

                If Module_HREBSD__HRTKD = True Then
                    lbl_Acti_Mod_HREBSD.ForeColor = Color.GreenYellow
                End If

                If Module_XRAY_ADVANCED = True Then
                    lbl_Acti_Mod_XRAY.ForeColor = Color.GreenYellow
                End If

                If Module_DEVICES__CTRL = True Then
                    lbl_Acti_Mod_DEVICES.ForeColor = Color.GreenYellow
                End If

                If Module___EDUCATIONAL = True Then
                    lbl_Acti_Mod_EDUC.ForeColor = Color.GreenYellow
                End If

                If Module_FDDM___EVPFFT = True Then
                    lbl_Acti_Mod_EVPFFT.ForeColor = Color.GreenYellow
                End If

                If Module_TENSILE_TESTS = True Then
                    lbl_Acti_Mod_TENSILE.ForeColor = Color.GreenYellow
                End If


            End If

        Else

            lbl_Acti_Mod_EBSD_ADVANCED.ForeColor = Color.OrangeRed
            lbl_Acti_Mod_HREBSD.ForeColor = Color.OrangeRed
            lbl_Acti_Mod_XRAY.ForeColor = Color.OrangeRed
            lbl_Acti_Mod_DEVICES.ForeColor = Color.OrangeRed
            lbl_Acti_Mod_EDUC.ForeColor = Color.OrangeRed
            lbl_Acti_Mod_EVPFFT.ForeColor = Color.OrangeRed
            lbl_Acti_Mod_TENSILE.ForeColor = Color.OrangeRed

        End If


        ' The user-list checks run only for full licences that came from the network or campus
        ' paths. Each match sets the PRO edition and its resource logo. The checks run in
        ' sequence, so when several match, the last one's logo is the one kept.
        If FULLVERSION And Not flag_dongle Then
            'check licence user list
            If check_USER_INFO_MODULE_ACTIVATED("JALROTEC") Then
                Module_USER_JALROTEC = True
                EDITION = "PRO"

                LOGO_USER = My.Resources.JALROTEC


                PB_logo_entreprise.BackgroundImage = LOGO_USER

            End If

            If check_USER_INFO_MODULE_ACTIVATED("SELLANEX_CONS_SER") Then

                EDITION = "PRO"

                LOGO_USER = My.Resources.Sellanex_Consultancy_Services


                PB_logo_entreprise.BackgroundImage = LOGO_USER
            End If

            If check_USER_INFO_MODULE_ACTIVATED("GMP_LAB_GROUP") Then

                EDITION = "PRO"

                LOGO_USER = My.Resources.logo_gmp_group


                PB_logo_entreprise.BackgroundImage = LOGO_USER
            End If




            If flag_dongle And usernamedongle.categorie = 1 Then
                Module_USER_JALROTEC = True
                EDITION = "PRO"

                LOGO_USER = My.Resources.JALROTEC


                PB_logo_entreprise.BackgroundImage = LOGO_USER
            End If

            ' The custom-user button is collapsed to zero height unless the custom-user module
            ' flag is set. nb_boutons_main records whether 7 or 8 main buttons are shown.
            btn_Custom_USER.Visible = False
            btn_Custom_USER.Height = 0
            nb_boutons_main = 7
            If Module_USER_JALROTEC Then
                btn_Custom_USER.Visible = True
                btn_Custom_USER.Height = 50
                nb_boutons_main = 8
            End If

        End If

        'EDITION FOR NOT ATEXed FOLDER
        Select Case EDITION
            ' EDITION is still "ACA" unless a dongle record or a user-list match changed it. The
            ' academic edition hides the company logo on both the main form and the EBSD
            ' interface.
            Case "ACA"
                lbl_edition.Text = "Academic Edition"
                PB_logo_entreprise.Visible = False
                EBSD_Interface.CB_logo.Visible = False
            Case "EDU"
                lbl_edition.Text = "Educational"
                PB_logo_entreprise.Visible = True
                EBSD_Interface.CB_logo.Visible = True

                ' A LOGO_USER.png file in mypath takes precedence over the logo resource chosen
                ' earlier. Image.FromFile keeps that file open for as long as the image is in use.
                Dim file_path As String = mypath & "\LOGO_USER.png"
                If FileIO.FileSystem.FileExists(file_path) Then
                    PB_logo_entreprise.BackgroundImage = Image.FromFile(file_path)
                Else
                    PB_logo_entreprise.BackgroundImage = LOGO_USER
                End If
            Case "PRO"
                lbl_edition.Text = "Professional"
                PB_logo_entreprise.Visible = True
                EBSD_Interface.CB_logo.Visible = True

                Dim file_path As String = mypath & "\LOGO_USER.png"
                If FileIO.FileSystem.FileExists(file_path) Then
                    PB_logo_entreprise.BackgroundImage = Image.FromFile(file_path)
                Else
                    PB_logo_entreprise.BackgroundImage = LOGO_USER
                End If
            ' Any unrecognised edition string is displayed exactly as the academic edition.
            Case Else
                lbl_edition.Text = "Academic Edition"
                PB_logo_entreprise.Visible = False
                EBSD_Interface.CB_logo.Visible = False
        End Select

    End Sub


#End Region

End Class
