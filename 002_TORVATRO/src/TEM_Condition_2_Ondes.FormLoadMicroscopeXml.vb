' Sets up the two-beam condition form, reads microscope calibrations from XML and keeps several
' controls in step with the selected crystal system and holder type. The Load handler decides
' which controls to show for the current user and loads the microscope list into TEM and Combo_TEM
' through Lire_TEM_Depuis_XML. It then sets the panel heights, builds the frame rotation matrix
' and loads the current phase. It finishes by calling the refresh routines in order and then
' redraw_all. actualise_panels, actualise_TEM_type and update_value each switch labels, enabled
' states or positions from radio buttons or the phase's crystal system.
Imports System.Data.OleDb
Imports TORVATRO.Public_Functions
Imports TORVATRO.various_functions
Imports System.Drawing.Drawing2D
Imports System.Windows.Forms.DataVisualization.Charting
Imports System.Xml
Imports System.Security.AccessControl
Imports NationalInstruments.DAQmx
Imports Point = System.Drawing.Point
Imports lumenera
Imports lumenera.Lucam.Constants
Imports Accord.Video.DirectShow
Imports Accord.Imaging.Filters
Partial Public Class TEM_Condition_2_Ondes
    Inherits System.Windows.Forms.Form

    Private Sub TEM_Condition_2_Ondes_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' to_us is True only when the first-name/last-name pair matches one of four fixed pairs,
        ' and it controls which extra controls are visible below.
        If (NomUTILISATEUR = "Alice" And NomUTILISATEUR2 = "MARTIN") Or (NomUTILISATEUR = "Bruno" And NomUTILISATEUR2 = "DURAND") Or (NomUTILISATEUR = "Camille" And NomUTILISATEUR2 = "PETIT") Or (NomUTILISATEUR = "Denis" And NomUTILISATEUR2 = "ROUX") Then
            to_us = True
        Else
            to_us = False
        End If

        If to_us Then
            RB_Indexation.Visible = True
            RB_SPOTS.Visible = True
        Else
            RB_Indexation.Visible = False
            RB_SPOTS.Visible = False
        End If


        ' KeyPreview sends key events to the form before the focused control, and making PB_KIKU a
        ' tab stop lets it take the initial focus.
        Me.KeyPreview = True
        PB_KIKU.TabStop = True
        PB_KIKU.Focus()

        TEM = New List(Of TEM_Condition_2_Ondes.un_TEM)

        ' The whole microscope list comes from this file, and XDocument.Load throws if the file is
        ' missing or is not well-formed XML.
        TEM = Lire_TEM_Depuis_XML(mypath & "\TEM_Aligner_Calibration.xml")


        Combo_TEM.Items.Clear()
        For Each un_truc In TEM
            Combo_TEM.Items.Add(un_truc.nom)
        Next
        ' Items(0) requires at least one Microscope element in the XML, otherwise an
        ' ArgumentOutOfRangeException ends the Load handler here.
        Combo_TEM.SelectedItem = Combo_TEM.Items(0)

        Dim Loca_Panel_KIKU_Diffraction_Diagramme As New Point(330, 105)
        Dim Taille_Panel_KIKU_Diffraction_Diagramme As New Size(726, 755)

        Dim Loca_Panel_Conditions As New Point(1067, 104)
        Dim TaillePanel_Conditions As New Size(356, 375)

        Dim Loca_Panel_options_activites_Mesurer_a_l_instant_t As New Point(1067, 485)
        Dim TaillePanel_options_activites_Mesurer_a_l_instant_t As New Size(356, 375)
        ' COULEUR DES BOUTONS
        resize_bouton_menu_horizontal(FlowLayoutPanel10, 0, 3000)

        ' en Blanc transparent
        Panel_2zones.BackColor = Color.FromArgb(96, Color.GhostWhite)

        '########################################################################################################
        '                               PAS de TAB_CONTROL mais des panels
        '########################################################################################################

        Tab_Control_2ONDDES.Appearance = Windows.Forms.TabAppearance.FlatButtons
        ' With SizeMode Fixed, an ItemSize of 0 by 1 shrinks the tab headers to nearly nothing, so
        ' the visible page is chosen from code rather than by clicking tabs.
        Tab_Control_2ONDDES.ItemSize = New Size(0, 1)
        Tab_Control_2ONDDES.SizeMode = TabSizeMode.Fixed

        Btn_menu_Plotting.ForeColor = Color.GreenYellow
        color_bouton_menu(FlowLayoutPanel10, 0)

        ' Each options panel gets two heights: a normal one that varies per panel, from 55 to 274,
        ' and a reduced one of 19 shared by all of them.
        Panel_Options_Reflectors_Taille.normale = 274
        Panel_Options_ZA_DIR_Taille.normale = 55
        Panel_Options_Phases_Taille.normale = 88
        Panel_Options_Conditions_Taille.normale = 88
        Panel_Options_Kikuchi_Taille.normale = 90
        Panel_Options_Pole_Figure_Taille.normale = 90
        Panel_Options_Diffraction_Diagramme_Taille.normale = 90

        Panel_Options_Microscope_Taille.normale = 273
        Panel_Options_Others_Taille.normale = 70

        Panel_Options_Reflectors_Taille.reduite = 19
        Panel_Options_ZA_DIR_Taille.reduite = 19
        Panel_Options_Phases_Taille.reduite = 19
        Panel_Options_Conditions_Taille.reduite = 19
        Panel_Options_Kikuchi_Taille.reduite = 19
        Panel_Options_Pole_Figure_Taille.reduite = 19
        Panel_Options_Diffraction_Diagramme_Taille.reduite = 19


        Panel_Options_Microscope_Taille.reduite = 19
        Panel_Options_Others_Taille.reduite = 19

        If to_us Then
            lbl_instructions_kiku.Visible = True
        End If

        ' The text is always set, but the label is only made visible here for to_us users;
        ' otherwise it keeps its designer visibility.
        lbl_instructions_kiku.Text = "--> Select a point to get the needed sample holder rotations"

        Dim R0T1 As Single = 0       ' azimuth
        ' Math.PI is stored as a Single, so functions of this angle come out near, not exactly,
        ' zero or one; clean_mat_rot then receives the matrix with a 0.000001 tolerance.
        Dim R0T2 As Single = Math.PI         ' tilt pour incider sur l'échantillon côté CCD
        Dim R0T3 As Single = 0       ' rotation plan de la grille
        mat_rot_frame = EULER1D(R0T1, R0T2, R0T3)
        mat_rot_frame = clean_mat_rot(mat_rot_frame, 0.000001)

        '           LA PHASE COURANTE
        la_phase_courante = Phases_IO.phase_from_fichier_xml(mypath & "\phases\TORVATRO_CoCrV.xml", NUD_max_indices.Value)

        '           mise à jour pour la famille de plan considérée
        actualise_la_phase()
        ' The phase must be loaded before these refreshes run, and active_interface is set only
        ' after all of them, just before the first full redraw.
        actualise_Listview_famille()
        actualise_panels()
        actualise_TEM_type()

        active_interface = True
        redraw_all()

    End Sub

    ''' <summary>
    ''' Builds one un_TEM for each Microscope element at any depth of the file. A missing Detector,
    ''' Beam or Holder block leaves those fields at their defaults, while each Tension child adds
    ''' one une_tension.
    ''' </summary>
    Public Function Lire_TEM_Depuis_XML(fichierXML As String) As List(Of TEM_Condition_2_Ondes.un_TEM)
        Dim Liste_TEMs As New List(Of TEM_Condition_2_Ondes.un_TEM)
        Dim xdoc As XDocument = XDocument.Load(fichierXML)
        For Each microElem In xdoc.Descendants("Microscope")
            Dim TEM_i As New TEM_Condition_2_Ondes.un_TEM
            ' A missing model attribute leaves nom as Nothing because of the ?. operator.
            TEM_i.nom = microElem.Attribute("model")?.Value

            ' Détecteur
            Dim detElem = microElem.Element("Detector")
            If detElem IsNot Nothing Then
                TEM_i.Detector_Width_mm = CSng(detElem.Element("Width_mm")?.Value)
                TEM_i.Detector_Height_mm = CSng(detElem.Element("Height_mm")?.Value)
                TEM_i.Detector_Width_Resolution_pixels = CSng(detElem.Element("Width_pixels")?.Value)
                TEM_i.Detector_Height_Resolution_pixels = CSng(detElem.Element("Height_pixels")?.Value)
                TEM_i.Detector_Tilt_DEG = CSng(detElem.Element("Tilt_deg")?.Value)
                TEM_i.Detector_Camera_Above = CBool(detElem.Element("Camera_Above")?.Value)
            End If

            ' Faisceau
            Dim beamElem = microElem.Element("Beam")
            If beamElem IsNot Nothing Then
                TEM_i.Beam_Convergence_mrad = CSng(beamElem.Element("Convergence_mrad")?.Value)
                TEM_i.Beam_Divergence_mrad = CSng(beamElem.Element("Divergence_mrad")?.Value)
                TEM_i.Beam_ShiftX_mrad = CSng(beamElem.Element("ShiftX_mrad")?.Value)
                TEM_i.Beam_ShiftY_mrad = CSng(beamElem.Element("ShiftY_mrad")?.Value)
                TEM_i.Beam_TiltX_mrad = CSng(beamElem.Element("TiltX_mrad")?.Value)
                TEM_i.Beam_TiltY_mrad = CSng(beamElem.Element("TiltY_mrad")?.Value)
            End If

            ' Holder
            Dim holderElem = microElem.Element("Holder")
            If holderElem IsNot Nothing Then
                TEM_i.Holder_Type = holderElem.Element("Type")?.Value
                TEM_i.Holder_max_alpha_DEG = CSng(holderElem.Element("Max_Tilt_X_deg")?.Value)
                TEM_i.Holder_max_gamma_or_beta_DEG = CSng(holderElem.Element("Max_Tilt_Y_deg")?.Value)
            End If

            ' Tensions
            TEM_i.tensions = New List(Of une_tension)
            For Each tensionElem In microElem.Elements("Tension")
                Dim TensionTEM_i_j As New une_tension
                ' The value_kV attribute is stored without unit conversion, so value_kV="200"
                ' gives Beam_tension_V = 200.
                TensionTEM_i_j.Beam_tension_V = CSng(tensionElem.Attribute("value_kV")?.Value)

                ' Both lists are created even when their XML block is absent, so a tension can
                ' hold an empty list but never Nothing.
                TensionTEM_i_j.Camera_Lenght = New List(Of cam_lenght)

                ' Camera Length
                Dim camAElem = tensionElem.Element("CameraLengths")
                If camAElem IsNot Nothing Then
                    For Each entry In camAElem.Elements("Entry")
                        Dim L As New cam_lenght
                        ' In each Entry, L is the displayed camera length, L_real the effective
                        ' one and AlphaD the rotation.
                        L.displayed = CSng(entry.Attribute("L")?.Value)
                        L.effective = CSng(entry.Attribute("L_real")?.Value)
                        L.rotation = CSng(entry.Attribute("AlphaD")?.Value)
                        TensionTEM_i_j.Camera_Lenght.Add(L)
                    Next
                End If

                TensionTEM_i_j.Camera_Magnification = New List(Of magnification)

                ' Camera Magnification
                Dim camMElem = tensionElem.Element("Magnifications")
                If camMElem IsNot Nothing Then
                    For Each entry In camMElem.Elements("Entry")
                        Dim M As New magnification
                        ' Magnification entries use M, M_real and Alpha for the displayed value,
                        ' the effective value and the rotation.
                        M.displayed = CSng(entry.Attribute("M")?.Value)
                        M.effective = CSng(entry.Attribute("M_real")?.Value)
                        M.rotation = CSng(entry.Attribute("Alpha")?.Value)
                        TensionTEM_i_j.Camera_Magnification.Add(M)
                    Next
                End If
                TEM_i.tensions.Add(TensionTEM_i_j)
            Next



            Liste_TEMs.Add(TEM_i)
        Next

        Return Liste_TEMs
    End Function

    Private Sub actualise_panels()
        ' In two-beam mode the zone-axis panel is disabled and lbl_T is left unchanged.
        If RB_TWO_BEAMS.Checked Then
            Panel_Options_ZA_DIR.Enabled = False
        Else
            Panel_Options_ZA_DIR.Enabled = True
            If la_phase_courante.SystemCrist = "Hexagonal" Then
                ' For hexagonal phases the third Miller-Bravais index is t = -(u + v); with U = 1
                ' and V = 2 the label shows -3.
                lbl_T.Text = (-NUD_U.Value - NUD_V.Value).ToString
            Else
                lbl_T.Text = " -"
            End If
        End If

    End Sub

    Private Sub actualise_TEM_type()
        ' Double tilt uses Beta wording and enables the maximum beta control; any other choice
        ' switches to Gamma wording, disables that control and shows the gamma schema.
        If RB_Condition_Double_TILT.Checked Then
            btn_ref_PF.BackgroundImage = My.Resources._0_XD_YH_ZB_BLEU
            lbl_max_beta_tilt.Text = "Maximum Beta Rotation (°):"
            lbl_max_beta_ini.Text = "Beta (°):"
            lbl_max_beta_ini_ini.Text = "Initial Beta (°):"
            NUD_max_beta_tilt.Enabled = True
            lbl_max_beta_tilt.Enabled = True
            Label_ROT.Text = "Beta:"
            Label_ONLY_BETA.Visible = True
            lbl_BETA_ONLY.Visible = True
            PB_schema.BackgroundImage = My.Resources.TEM_beta_alpha
        Else
            btn_ref_PF.BackgroundImage = My.Resources._7_XD_YH_ZS_BLEU
            lbl_max_beta_tilt.Text = "Maximum Gamma Rotation (°):"
            lbl_max_beta_ini.Text = "Gamma (°):"
            lbl_max_beta_ini_ini.Text = "Initial Gamma (°):"
            NUD_max_beta_tilt.Enabled = False
            lbl_max_beta_tilt.Enabled = False
            Label_ROT.Text = "Gamma:"
            Label_ONLY_BETA.Visible = False
            lbl_BETA_ONLY.Visible = False
            PB_schema.BackgroundImage = My.Resources.TEM_gamma_alpha
        End If

    End Sub

    Private Sub update_value()
        ' This reads the crystal system from les_phases(0), not from la_phase_courante, so
        ' les_phases must hold at least one entry.
        If les_phases(0).SystemCrist = "Hexagonal" Then
            lbl_4ind.Visible = True
            lbl_hkil.Visible = True
            ' The hexagonal index is i = -(h + k); with H = 1 and K = 1 the label shows -2.
            lbl_4ind.Text = (-CSng(NUD_H.Value) - CSng(NUD_K.Value)).ToString

            ' Label12 and NUD_L move 20 pixels to the right, from 151 to 171 and from 168 to 188,
            ' to make room for the fourth index, and move back for other systems.
            Label12.Location = New Point(171, Label12.Location.Y)
            NUD_L.Location = New Point(188, NUD_L.Location.Y)
        Else
            lbl_4ind.Visible = False
            lbl_hkil.Visible = False
            Label12.Location = New Point(151, Label12.Location.Y)
            NUD_L.Location = New Point(168, NUD_L.Location.Y)
        End If


    End Sub
End Class
