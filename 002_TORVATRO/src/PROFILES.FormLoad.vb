' Prepares the profile form when it loads by hiding the tab headers, fixing default panel heights
' and recording a normal and a reduced height for each collapsible panel. It then enables the 3D
' viewer button according to the scan count in lo_PROF. If a stored parameter file exists in
' mypath, the user can choose to load it before InitVal_Prof runs. Any exception stops the
' remaining steps and shows one generic message.
Imports Accord.Video.DirectShow
Imports Accord.Video.FFMPEG
Imports Lumenera
Imports Lumenera.Camera

Imports NationalInstruments.DAQmx
Imports NationalInstruments
Imports System.IO
Imports PureHDF.VOL.Native


Partial Public Class PROFILES
    Inherits System.Windows.Forms.Form

    Private Sub PROFILES_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try

            'Modification design pour onglets
            Tab_Control_PROF.Appearance = TabAppearance.FlatButtons
            ' With the fixed size mode and flat-button appearance, a one-pixel item height leaves
            ' the tab headers almost invisible.
            Tab_Control_PROF.ItemSize = New Size(0, 1)
            Tab_Control_PROF.SizeMode = TabSizeMode.Fixed

            'Par defaut, la premiere page
            Btn_menu_Plotting.ForeColor = Color.GreenYellow
            color_bouton_menu(FlowLayoutPanel10, 0)

            'Valeurs normales pour le format des panels
            Panel_Prof_calmet.Height = 49
            ' These heights must be set before the matching normale values are recorded below,
            ' because those values are read back from the panels.
            Panel_Prof_calculation_options.Height = 234
            Panel_Prof_Integration_options.Height = 82
            Panel_GOF.Height = 403


            Panel_Prof_Calculation_Options_Taille.normale = Panel_Prof_calculation_options.Height
            ' Every panel gets the same reduced height of 19, and its normal height is the one the
            ' panel has at this point.
            Panel_Prof_Calculation_Options_Taille.reduite = 19

            Panel_Prof_Integration_Options_Taille.normale = Panel_Prof_Integration_options.Height
            Panel_Prof_Integration_Options_Taille.reduite = 19

            Panel_Prof_Integration_Taille.normale = Panel_Prof_Integration.Height
            Panel_Prof_Integration_Taille.reduite = 19

            Panel_Prof_CalMet_TAille.normale = Panel_Prof_calmet.Height
            Panel_Prof_CalMet_TAille.reduite = 19

            Panel_Prof_ROI_Taille.normale = Panel_Prof_ROI.Height
            Panel_Prof_ROI_Taille.reduite = 19

            ' The ROI panel is hidden only after its normal height has been recorded, so that
            ' height stays available if it is shown later.
            Panel_Prof_ROI.Visible = False


            Panel_GOF_Taille.normale = Panel_GOF.Height
            Panel_GOF_Taille.reduite = 19

            Panel_prof_bkg_Taille.normale = Panel_Prof_BKG.Height
            Panel_prof_bkg_Taille.reduite = 19

            Panel_Prof_Absorption_Taille.normale = Panel_Prof_Absorption.Height
            Panel_Prof_Absorption_Taille.reduite = 19

            Panel_Prof_K_alpha_2_Taille.normale = Panel_Prof_K_alpha_2.Height
            Panel_Prof_K_alpha_2_Taille.reduite = 19

            Panel_Prof_Lorentz_Taille.normale = Panel_Prof_Lorentz.Height
            Panel_Prof_Lorentz_Taille.reduite = 19

            Panel_Prof_Plot_General_Taille.normale = Panel_PROF_Plot_General.Height
            Panel_Prof_Plot_General_Taille.reduite = 19

            Panel_Prof_Plot_ligne_Taille.normale = Panel_PROF_Plot_Ligne.Height
            Panel_Prof_Plot_ligne_Taille.reduite = 19

            Panel_Prof_Plot_scale_Taille.normale = Panel_PROF_Plot_Scale.Height
            Panel_Prof_Plot_scale_Taille.reduite = 19

            Panel_Austenite_Taille.normale = Panel_Austenite.Height
            Panel_Austenite_Taille.reduite = 19

            Panel_Strain_Taille.normale = Panel_Strain.Height
            Panel_Strain_Taille.reduite = 19

            ' A scan count of 0 or 1 disables the viewer and puts the reason in the button text.
            If lo_PROF.Nb_Scans < 2 Then
                btn_3Dviewer.Enabled = False
                btn_3Dviewer.Text = "3D Viewer (Need multiple scans)"
            Else
                btn_3Dviewer.Enabled = True
                btn_3Dviewer.Text = "3D Viewer"
            End If

            Dim location_file_prof As String = mypath & "\parametres.profile"
            If File.Exists(location_file_prof) Then
                Dim messageBoxVB As New System.Text.StringBuilder()
                messageBoxVB.Append("Use the stored parameters ?")
                Dim sample As DialogResult
                sample = New MessageBox(messageBoxVB.ToString, True, True, "info").ShowDialog()
                ' Only a Yes answer loads the stored file, and any other result keeps the current
                ' values.
                If sample = System.Windows.Forms.DialogResult.Yes Then
                    InitVal_Prof_Parametres(location_file_prof)
                End If
            End If
            ' Runs whether or not stored parameters were loaded, and always after them.
            InitVal_Prof()
        Catch ex As Exception
            MsgBox("Init Profile Pb")
        End Try
    End Sub


End Class
