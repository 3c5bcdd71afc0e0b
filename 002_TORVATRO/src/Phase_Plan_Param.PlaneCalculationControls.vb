' Computes the diffracting plane families of the current phase for a chosen radiation and shows
' them with their Bragg angles; it also drives the simulated profile chart and exports it as CSV.
' Update_Plans is the central path: Claque_dans_Phase copies the control values into
' la_phase_courante and Lambda, the families are generated and sorted by d_hkl, and the grid,
' fit_2theta and fit_FWHM are rebuilt together. Most handlers only recompute when their own
' control has focus, so values set from code don't cause repeated recomputation. Grid clicks reuse
' fit_2theta to place a marker, so these arrays must stay index-aligned with famille.
Imports System.IO


Partial Public Class Phase_Plan_Param
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Stores the cursor's offset from the form's origin so the drag keeps it. For example, form at
    ''' (100,50) and click at (130,60) gives an offset of (30,10).
    ''' </summary>
    Private Sub Panel1_MouseDown(sender As Object, e As MouseEventArgs) Handles Label4.MouseDown 'permet de dedcaler la form (tant qu'elle nest pas maximized
        leX = System.Windows.Forms.Control.MousePosition.X - Me.Location.X
        leY = System.Windows.Forms.Control.MousePosition.Y - Me.Location.Y
    End Sub

    Private Sub Panel1_MouseMove(sender As Object, e As MouseEventArgs) Handles Label4.MouseMove
        ' Moves only while the left button is held. With the (30,10) offset, a cursor at (200,90)
        ' puts the form at (170,80).
        If e.Button <> Windows.Forms.MouseButtons.Left Then Exit Sub
        newpoint = System.Windows.Forms.Control.MousePosition
        newpoint.X -= leX
        newpoint.Y -= leY
        Me.Location = newpoint
    End Sub

    Private Sub Btn_Small_Exit_Click(sender As Object, e As EventArgs)
        Me.Close()
        Me.Dispose()
    End Sub

    Private Sub Btn_Small_mini_Click(sender As Object, e As EventArgs)
        Me.WindowState = FormWindowState.Minimized
    End Sub

    ''' <summary>
    ''' The single phase slot is filled from la_phase_courante, and then the tab headers are hidden
    ''' so tabs change only through the menu buttons.
    ''' </summary>
    Private Sub Phase_Plan_Param_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Phases_IO.load_default_phases()

        NbPhases = 1
        ReDim les_phases(NbPhases - 1)
        les_phases(0) = New Structure_Phase
        les_phases(0) = la_phase_courante

        actualise_phase()


        Tab_Control_Diffraction.Appearance = TabAppearance.FlatButtons
        ' A one-pixel fixed item size with flat buttons collapses the tab strip.
        Tab_Control_Diffraction.ItemSize = New Size(0, 1)
        Tab_Control_Diffraction.SizeMode = TabSizeMode.Fixed

        Btn_menu_Phases.ForeColor = Color.GreenYellow

        Public_Functions.color_bouton_menu(FlowLayoutPanel11, 0)

        Update_Plans()
        Claque_dans_les_NUD()

        ' Selecting the first radiation can raise SelectedIndexChanged, and Traite_Lambda is then
        ' called explicitly so that Lambda matches the combo before the profile is drawn.
        CmB_Lambda.SelectedItem = CmB_Lambda.Items(0)
        Traite_Lambda()

        Calcul_Profile()

    End Sub

    ''' <summary>
    ''' The focus check means a programmatic PerformClick or value change elsewhere doesn't
    ''' recompute. fit_fact_form is reset before each profile computation started from here.
    ''' </summary>
    Private Sub btn_calcul_plans_Click(sender As Object, e As EventArgs) Handles btn_calcul_plans.Click
        If Me.ActiveControl Is btn_calcul_plans Then
            Update_Plans()
            fit_fact_form = 2.1
            Calcul_Profile()
        End If
    End Sub

    ''' <summary>
    ''' Runs without a focus guard, because changing the radiation always changes Lambda and
    ''' therefore every Bragg angle.
    ''' </summary>
    Private Sub CmB_Lambda_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CmB_Lambda.SelectedIndexChanged
        Traite_Lambda()
        Update_Plans()
    End Sub

    Private Sub NUD_Phase_D_hkl_Limit_ValueChanged(sender As Object, e As EventArgs) Handles NUD_Phase_D_hkl_Limit.ValueChanged
        ' Guarded by focus because Claque_dans_les_NUD writes this value from code.
        If Me.ActiveControl Is NUD_Phase_D_hkl_Limit Then
            Update_Plans()
        End If
    End Sub


    Private Sub NUD_Struct_Fac_Threshold_ValueChanged(sender As Object, e As EventArgs) Handles NUD_Struct_Fac_Threshold.ValueChanged
        If Me.ActiveControl Is NUD_Struct_Fac_Threshold Then
            Update_Plans()
        End If
    End Sub

    Private Sub NUD_Phase_Miller_max_ValueChanged(sender As Object, e As EventArgs) Handles NUD_Phase_Miller_max.ValueChanged
        If Me.ActiveControl Is NUD_Phase_Miller_max Then
            Update_Plans()
        End If
    End Sub

    Private Sub NUD_Param_Lambda_ValueChanged(sender As Object, e As EventArgs) Handles NUD_Param_Lambda.ValueChanged
        ' Guarded by focus because Traite_Lambda writes fixed wavelengths into this control.
        If Me.ActiveControl Is NUD_Param_Lambda Then
            Update_Plans()
        End If

    End Sub

    ''' <summary>
    ''' The file uses semicolon separators: a header block with phase, lattice and wavelength, then
    ''' one row per atom, then every point of the "Simu" chart series as angle;intensity.
    ''' </summary>
    Private Sub ExportValuesToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ExportValuesToolStripMenuItem.Click
        Dim outFile As StreamWriter
        Dim sFullPath As String
        Dim i As Integer
        SaveFileDialogue.Filter = "Text files (*.csv)|*.csv"
        SaveFileDialogue.FileName = "Theta_2Theta_" & la_phase_courante.Nom & ".csv"
        If SaveFileDialogue.ShowDialog() = DialogResult.OK Then
            sFullPath = Path.GetFullPath(SaveFileDialogue.FileName)
            ' The writer stays open until after the confirmation dialog closes, and it is then
            ' closed together with the progress bar.
            outFile = New StreamWriter(sFullPath)


            debut_PGB("Writing csv file", 0, 0)

            outFile.WriteLine("Theoretical Theta-2Theta diagram")

            outFile.WriteLine("Phase: ; " & la_phase_courante.Nom)
            outFile.WriteLine("Space Group: ; " & CStr(la_phase_courante.Spatial_Grp))
            outFile.WriteLine("Lattice Paramters: ; " & la_phase_courante.latt_a.ToString & ";" & la_phase_courante.Latt_b.ToString & ";" & la_phase_courante.latt_c.ToString & " ; ; " &
                              la_phase_courante.latt_al.ToString & ";" & la_phase_courante.latt_be.ToString & ";" & la_phase_courante.latt_ga.ToString)
            outFile.WriteLine("Wave length: ; " & Lambda.ToString)
            outFile.WriteLine("Number of atoms: ; " & la_phase_courante.NbAtome.ToString)
            outFile.WriteLine("Atom # ; Symbol ; X coord. ; Y coord. ; Z coord.")
            For i = 0 To la_phase_courante.NbAtome - 1
                outFile.WriteLine((i + 1).ToString & ";" & la_phase_courante.symbol(i) & ";" & la_phase_courante.Coord_X(i).ToString & ";" & la_phase_courante.Coord_Y(i).ToString & ";" & la_phase_courante.Coord_Z(i).ToString)
            Next i
            outFile.WriteLine("Theta-2Theta (°) ; Intensity")
            For i = 0 To Chart_prof.Series("Simu").Points.Count - 1
                outFile.WriteLine(Chart_prof.Series("Simu").Points(i).XValue.ToString & ";" & Chart_prof.Series("Simu").Points(i).YValues(0).ToString)
            Next i

            Dim msg As String = "The csv file" & sFullPath & " has been written successfully."
            Dim b1 As Boolean = False
            Dim b2 As Boolean = False

            Dim r As Windows.Forms.DialogResult = (New MessageBox(msg, b1, b2, "succes")).ShowDialog
            If r = Windows.Forms.DialogResult.Yes Then
            ElseIf r = Windows.Forms.DialogResult.No Then
            End If
            outFile.Close()
            fin_PGB()

        End If
    End Sub

    ''' <summary>
    ''' Pushes the phase's limits into the numeric controls and rebuilds the grid and fit arrays
    ''' from the families already stored, without generating them again, unlike Update_Plans.
    ''' </summary>
    Sub Claque_dans_les_NUD()
        Dim i As Integer
        Dim arg As Single
        NUD_Phase_Miller_max.Value = la_phase_courante.max_indices_reflecteurs
        NUD_Phase_D_hkl_Limit.Value = la_phase_courante.seuil_dhkl
        NUD_Struct_Fac_Threshold.Value = la_phase_courante.seuil_fact_struct
        ' Both arrays are sized to Nb_Famille, so a row index is a valid family index.
        ReDim fit_2theta(la_phase_courante.Nb_Famille - 1)
        ReDim fit_FWHM(la_phase_courante.Nb_Famille - 1)
        DataGridView_Planes.Rows.Clear()
        For i = 0 To la_phase_courante.Nb_Famille - 1
            DataGridView_Planes.Rows.Add()
            DataGridView_Planes.Rows(i).Cells(0).Value = "(" & la_phase_courante.famille(i).h.ToString & " " & la_phase_courante.famille(i).k.ToString & " " & la_phase_courante.famille(i).l.ToString & ")"
            DataGridView_Planes.Rows(i).Cells(1).Value = (la_phase_courante.famille(i).d_hkl / 10.0!).ToString("#0.0000")
            DataGridView_Planes.Rows(i).Cells(2).Value = (la_phase_courante.famille(i).Struct_Fact).ToString("#0.0000")

            ' The factor 10 brings Lambda onto the d_hkl scale, which the grid shows divided by
            ' 10. Bragg's law then gives sin(theta) = lambda/(2d).
            arg = 10.0! * Lambda / 2.0! / la_phase_courante.famille(i).d_hkl
            ' When arg is above 1 the plane can't diffract at this wavelength. A dash is shown and
            ' -1 marks the angle as absent for later lookups.
            If arg <= 1.0! Then
                DataGridView_Planes.Rows(i).Cells(3).Value = (Math.Asin(arg) * 2.0 * 180.0 / Math.PI).ToString("#.000")
                fit_2theta(i) = (Math.Asin(arg) * 2.0 * 180.0 / Math.PI)
            Else
                DataGridView_Planes.Rows(i).Cells(3).Value = "-"
                fit_2theta(i) = -1.0
            End If
            ' Every family starts with the same default peak width.
            fit_FWHM(i) = 0.7
        Next i
    End Sub

    ''' <summary>
    ''' Must run before plane generation, because the phase limits and Lambda are read from the
    ''' controls here.
    ''' </summary>
    Private Sub Claque_dans_Phase()
        la_phase_courante.max_indices_reflecteurs = NUD_Phase_Miller_max.Value
        la_phase_courante.seuil_dhkl = NUD_Phase_D_hkl_Limit.Value
        la_phase_courante.seuil_fact_struct = NUD_Struct_Fac_Threshold.Value
        ' In electron mode the numeric control holds a voltage rather than a wavelength, so Lambda
        ' has to be derived again instead of being copied.
        If CStr(CmB_Lambda.SelectedItem) = "Electrons" Then
            Traite_Lambda()
        Else
            Lambda = (NUD_Param_Lambda.Value)
        End If
    End Sub

    ''' <summary>
    ''' Fixed-anode cases write their wavelength into the control and lock it. "User defined"
    ''' unlocks the control and reads it, and "Electrons" reinterprets it as a voltage.
    ''' </summary>
    Private Sub Traite_Lambda()
        Lbl_Lambda.Visible = False
        Lbl_Wave_Length.Text = "Lambda (nm):"

        Select Case CmB_Lambda.SelectedItem
            Case "Cu"
                NUD_Param_Lambda.Value = 0.15418703
                NUD_Param_Lambda.Enabled = False
                Lambda = NUD_Param_Lambda.Value
            Case "Co"
                NUD_Param_Lambda.Value = 0.1792803
                NUD_Param_Lambda.Enabled = False
                Lambda = (NUD_Param_Lambda.Value)
            Case "Cr"
                NUD_Param_Lambda.Value = 0.2290994
                NUD_Param_Lambda.Enabled = False
                Lambda = NUD_Param_Lambda.Value
            Case "Mo"
                NUD_Param_Lambda.Value = 0.07093
                NUD_Param_Lambda.Enabled = False
                Lambda = NUD_Param_Lambda.Value
            Case "V"
                NUD_Param_Lambda.Value = 0.2507386
                NUD_Param_Lambda.Enabled = False
                Lambda = (NUD_Param_Lambda.Value)
            Case "Fe"
                NUD_Param_Lambda.Value = 0.19373517
                NUD_Param_Lambda.Enabled = False
                Lambda = (NUD_Param_Lambda.Value)
            Case "Ag"
                NUD_Param_Lambda.Value = 0.0560885
                NUD_Param_Lambda.Enabled = False
                Lambda = (NUD_Param_Lambda.Value)
            Case "User defined"
                NUD_Param_Lambda.Enabled = True
                Lambda = (NUD_Param_Lambda.Value)
            Case "Electrons"
                Accelerating_voltage = (NUD_Param_Lambda.Value)
                NUD_Param_Lambda.Enabled = True
                Lbl_Wave_Length.Text = "Voltage (KV):"
                ' The wavelength is a constant divided by sqrt(k·V·(c + k·V)), with V taken from
                ' the control. It is then scaled by 1e9 so that it matches the nanometre values of
                ' the other cases.
                Lambda = 1.986445512387602E-25 / Math.Sqrt(1.6021770000000001E-16 * Accelerating_voltage * (1.6373521846227343E-13 + 1.6021770000000001E-16 * Accelerating_voltage))
                Lambda *= 1000000000.0
                Lbl_Lambda.Text = "Lambda: " & Lambda.ToString("#0.00000")
                Lbl_Lambda.Visible = True
            Case Else

        End Select
    End Sub

    Private Sub btn_color_planes_Click(sender As Object, e As EventArgs) Handles btn_color_planes.Click
        ' The profile is recomputed whether or not a colour was chosen, and any error from the
        ' computation is shown to the user instead of being raised.
        If ColorDialog1.ShowDialog() = DialogResult.OK Then btn_color_planes.BackColor = ColorDialog1.Color
        Try
            Update_Plans()
            fit_fact_form = 2.1
            Calcul_Profile()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub DataGridView_Planes_CellMouseDown(sender As Object, e As DataGridViewCellMouseEventArgs) Handles DataGridView_Planes.CellMouseDown
        Dim val_y As Single
        ' Skips the header row (index -1) and families without a Bragg angle (fit_2theta = -1).
        If e.RowIndex >= 0 AndAlso fit_2theta(e.RowIndex) >= 0 Then
            For i = 0 To Chart_prof.Series("Simu").Points.Count - 1
                ' Takes the height of the first simulated point within 0.05° of the peak. If none
                ' matches, val_y stays 0.
                If Math.Abs(Chart_prof.Series("Simu").Points(i).XValue - fit_2theta(e.RowIndex)) < 0.05 Then
                    val_y = Chart_prof.Series("Simu").Points(i).YValues(0)
                    Exit For
                End If
            Next i
            ' Both X values are equal, so the marker is a vertical line from the peak height up to
            ' 1.2.
            Marqueur_X(0) = fit_2theta(e.RowIndex)
            Marqueur_X(1) = fit_2theta(e.RowIndex)
            Marqueur_Y(0) = val_y
            Marqueur_Y(1) = 1.2
            Calcul_Profile()
        End If
    End Sub

    Private Sub Update_Plans()
        Claque_dans_Phase()

        ' Generates the families for the current settings; sorting follows so that rows run from
        ' large to small d_hkl.
        Generation_Plans_Phase_2(la_phase_courante, 5, True)
        Tri_selon_Dhkl(la_phase_courante)

        ReDim fit_2theta(la_phase_courante.Nb_Famille - 1)
        ReDim fit_FWHM(la_phase_courante.Nb_Famille - 1)

        DataGridView_Planes.Rows.Clear()
        For i = 0 To la_phase_courante.Nb_Famille - 1
            DataGridView_Planes.Rows.Add()
            DataGridView_Planes.Rows(i).Cells(0).Value = "(" & la_phase_courante.famille(i).h.ToString & " " & la_phase_courante.famille(i).k.ToString & " " & la_phase_courante.famille(i).l.ToString & ")"
            DataGridView_Planes.Rows(i).Cells(1).Value = (la_phase_courante.famille(i).d_hkl / 10.0!).ToString("#0.0000")
            DataGridView_Planes.Rows(i).Cells(2).Value = (la_phase_courante.famille(i).Struct_Fact).ToString("#0.0000")

            ' Worked example with Cu (0.15418703) and d_hkl = 2.0: arg = 1.5418703/2/2.0 ≈ 0.3855,
            ' theta ≈ 22.67°, and the grid shows 2θ ≈ 45.35.
            Dim arg As Double = 10.0! * Lambda / 2.0! / la_phase_courante.famille(i).d_hkl
            If arg <= 1.0 Then
                DataGridView_Planes.Rows(i).Cells(3).Value = (Math.Asin(arg) * 2.0 * 180.0 / Math.PI).ToString("#.000")
                fit_2theta(i) = (Math.Asin(arg) * 2.0 * 180.0 / Math.PI)
            Else
                DataGridView_Planes.Rows(i).Cells(3).Value = "-"
                fit_2theta(i) = -1.0
            End If
            fit_FWHM(i) = 0.7
        Next i
    End Sub

    ''' <summary>
    ''' A descending bubble sort on d_hkl, which gives ascending 2θ. After pass i the i+1 smallest
    ''' spacings sit at the end, so the inner loop stops i positions earlier each time.
    ''' </summary>
    Private Sub Tri_selon_Dhkl(ByRef La_phase As Structure_Phase)
        Dim i As Integer
        Dim j As Integer
        Dim tmp As Double
        Dim tmpi As Integer

        For i = 0 To la_phase.Nb_Famille - 1
            For j = 0 To la_phase.Nb_Famille - 2 - i
                ' Structure factor, h, k, l, d_hkl and nbysm are swapped field by field so that
                ' each family's values stay together. For example, d values 1.5 then 2.3 are
                ' swapped to 2.3 then 1.5.
                If la_phase.famille(j).d_hkl < la_phase.famille(j + 1).d_hkl Then
                    tmp = la_phase.famille(j).Struct_Fact
                    la_phase.famille(j).Struct_Fact = la_phase.famille(j + 1).Struct_Fact
                    la_phase.famille(j + 1).Struct_Fact = tmp
                    tmp = la_phase.famille(j).h
                    la_phase.famille(j).h = la_phase.famille(j + 1).h
                    la_phase.famille(j + 1).h = tmp
                    tmp = la_phase.famille(j).k
                    la_phase.famille(j).k = la_phase.famille(j + 1).k
                    la_phase.famille(j + 1).k = tmp
                    tmp = la_phase.famille(j).l
                    la_phase.famille(j).l = la_phase.famille(j + 1).l
                    la_phase.famille(j + 1).l = tmp
                    tmp = la_phase.famille(j).d_hkl
                    la_phase.famille(j).d_hkl = la_phase.famille(j + 1).d_hkl
                    la_phase.famille(j + 1).d_hkl = tmp
                    tmpi = la_phase.famille(j).nbysm
                    la_phase.famille(j).nbysm = la_phase.famille(j + 1).nbysm
                    la_phase.famille(j + 1).nbysm = tmpi
                End If
            Next j
        Next i
    End Sub

    Private Sub CmB_Phases_lues_SelectedIndexChanged(sender As Object, e As EventArgs)

    End Sub


    'Menu et onglets
    Private Sub Btn_menu_Phases_Click(sender As Object, e As EventArgs) Handles Btn_menu_Phases.Click, Btn_menu_Options.Click
        ' Every button in the menu panel is reset to plain white text with no border, and then
        ' only the clicked one is highlighted.
        Try

            Public_Functions.color_bouton_menu(FlowLayoutPanel11, 0)

            For Each MyControl In FlowLayoutPanel11.Controls
                If TypeOf (MyControl) Is System.Windows.Forms.Button Then
                    MyControl.ForeColor = Color.GhostWhite
                    MyControl.FlatAppearance.BorderSize = (0)
                End If
            Next


            Dim MySender As Button
            MySender = sender
            ' Alpha is forced to 255, so the highlight is an opaque version of the button's own
            ' background colour, used for both text and border.
            Dim col As Color = Color.FromArgb(255, MySender.BackColor)
            MySender.ForeColor = col
            MySender.FlatAppearance.BorderColor = col
            MySender.FlatAppearance.BorderSize = (1)


            ' The clicked button's name selects the tab; any other name leaves the tab unchanged,
            ' and exceptions here are ignored.
            Select Case MySender.Name
                Case "Btn_menu_Phases"
                    Me.Tab_Control_Diffraction.SelectedTab = Tab_Phases
                Case "Btn_menu_Options"
                    Me.Tab_Control_Diffraction.SelectedTab = Tab_Options
            End Select


        Catch ex As Exception

        End Try
    End Sub


    Private Sub Phase_Plan_Param_SizeChanged(sender As Object, e As EventArgs) Handles Me.SizeChanged

    End Sub

End Class
