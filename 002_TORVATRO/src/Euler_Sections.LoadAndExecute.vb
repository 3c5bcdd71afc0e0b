' Sets up the Euler-section form on load and recomputes the sections on demand. Loading
' initialises the ODF data and closes the form if that fails. Otherwise it adapts the controls to
' TORVATRO_TYPE and computes the sections once. Both loading and the execute button set the step
' counters before Calcul_sections, reset them afterwards and call fin_PGB.
Imports Accord.Math
Imports NationalInstruments

Imports System.Runtime.InteropServices
Imports System.Security
Imports System.Windows.Forms.DataVisualization.Charting

Imports Microsoft.Win32
Imports Accord.Math.Optimization
Imports NationalInstruments.DAQmx


Partial Public Class Euler_Sections
    Inherits System.Windows.Forms.Form

    Private Sub Euler_Sections_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Pads the base name with underscores to at least 8 characters, so "abc" becomes
        ' "abc_____".
        While FileSansExt.Length < 8
            FileSansExt = FileSansExt + "_"
        End While
        ' Set to True before InitVal_ODF, so a False value afterwards closes the form before any
        ' UI setup or calculation.
        Texturex_Succes = True

        leresize = False
        Init_Euler_Section = False

        InitVal_ODF()

        If Texturex_Succes = False Then
            Me.Close()
            Exit Sub
        End If

        Init_Euler_Section = True

        ' A fixed 1-pixel item size with flat buttons hides the tab headers, so pages are switched
        ' from code instead.
        Tab_Control_EULER.Appearance = TabAppearance.FlatButtons
        Tab_Control_EULER.ItemSize = New Size(0, 1)
        Tab_Control_EULER.SizeMode = TabSizeMode.Fixed

        Btn_menu_Plotting.ForeColor = Color.GreenYellow
        color_bouton_menu(FlowLayoutPanel10, 0)


        Panel_Select_ORLI.Visible = False

        Panel_Stability.Visible = False


        ToolStrip_Add_Report.Enabled = True
        ToolStripodfexport.Enabled = True
        ToolStrip_Add_Report_All.Enabled = True

        CB_predefined.SelectedItem = CB_predefined.Items(0)

        FlowLayoutPanel1.CreateControl()
        checkcheckstate()

        ' Each data type decides whether the direction-projection and ODF options are available.
        ' For symmetry C1, direction projection is pre-selected.
        Select Case TORVATRO_TYPE
            Case "EBSD", "E_3D"
                RB_DirProj.Enabled = True
                RB_ODF.Enabled = True
                If lo_ODF_Sections.Lo_Sample.la_Phase.SYM = "C1" Then RB_DirProj.Checked = True
            Case "ORLI"
                RB_DirProj.Enabled = True
                RB_ODF.Enabled = True
                If lo_ODF_Sections.Lo_Sample.la_Phase.SYM = "C1" Then RB_DirProj.Checked = True
            Case "VPSC"
                RB_DirProj.Enabled = True
                RB_ODF.Enabled = True
                If lo_ODF_Sections.Lo_Sample.la_Phase.SYM = "C1" Then RB_DirProj.Checked = True
                Panel_Select_ORLI.Visible = True

                ' Maximum is assigned before Value because a NumericUpDown rejects values above
                ' its Maximum. The control ends at Nb_Orli.
                NUD_Select_Orientation_Set.Value = NUD_Select_Orientation_Set.Maximum
                NUD_Select_Orientation_Set.Maximum = lo_VPSC.Nb_Orli
                NUD_Select_Orientation_Set.Value = lo_VPSC.Nb_Orli

                ' The stability panel is shown only for the listed user-name pairs.
                If (NomUTILISATEUR.ToLower = "alice" And NomUTILISATEUR2.ToLower = "smith") Or
                (NomUTILISATEUR = "Alice" And NomUTILISATEUR2 = "SMITH") Or
                (NomUTILISATEUR = "Bob" And NomUTILISATEUR2 = "JONES") Or
                (NomUTILISATEUR = "Carol" And NomUTILISATEUR2 = "BROWN") Then
                    Panel_Stability.Visible = True
                Else
                    Panel_Stability.Visible = False
                End If

            Case "CLMN", "XIPF"
                RB_DirProj.Checked = False
                RB_DirProj.Enabled = False
                RB_ODF.Enabled = False
            Case "GODF"
                RB_DirProj.Checked = False
                RB_DirProj.Enabled = False
                RB_ODF.Enabled = False
                ToolStrip_Add_Report.Enabled = False
                ToolStripodfexport.Enabled = False
                ToolStrip_Add_Report_All.Enabled = False
            Case Else

        End Select


        ' The step count of 3 drives the progress display during Calcul_sections. It is cleared
        ' before fin_PGB.
        N_Step_G = 3
        I_Step_G = 0
        Calcul_sections()

        N_Step_G = 0
        I_Step_G = 0
        fin_PGB()
    End Sub

    Private Sub ToolStripBtn_EXE_Click(sender As Object, e As EventArgs) Handles ToolStripBtn_EXE.Click
        N_Step_G = 3
        I_Step_G = 0
        Calcul_sections()

        N_Step_G = 0
        I_Step_G = 0
        fin_PGB()

        ' Unlike loading, re-executing also refreshes the texture results shown in EBSD_Interface.
        EBSD_Interface.actualise_results_texture()
    End Sub

End Class
