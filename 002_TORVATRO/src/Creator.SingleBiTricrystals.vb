' Builds synthetic orientation maps of one, two or three grains on a pixel grid, filling the
' shared per-pixel arrays tabpixcolor, phase, phi1, phi0 and phi2 from the form's spinners, then
' drawing the color array into PB_map and showing the save button. Each builder first reads the
' grid size and step, then checks the phase table with readphase and each phase's lattice with
' detectsym_bonne, and draws nothing if any check fails. After the grains are written,
' inclusion_only may overwrite part of the map before plotting. The radio-button and inclination
' handlers regenerate the map and set inclination limits and panel states, the menu handlers
' switch tabs, and the phase-count spinner resizes the phase grid and les_phases_creator together.
Partial Public Class Creator
	Inherits System.Windows.Forms.Form


#Region "NUD"
	''' <summary>
	''' Fills every pixel with grain 1: an orange color, grain 1's three Euler angles converted from
	''' degrees to radians, and the phase picked by the grain 1 phase spinner.
	''' </summary>
	Private Sub monocrystal()
		stepsize = NUD_stepsize.Value
		nbpixX = NUD_NbpixX.Value
		nbpixY = NUD_NbpixY.Value
		' Derived sizes, for example a 100 by 50 grid with step 0.5 gives nbpix 5000, surfacepix
		' 0.25 and surfacemap 1250.
		nbpix = nbpixX * nbpixY
		surfacepix = stepsize * stepsize
		surfacemap = nbpixX * nbpixY * stepsize * stepsize
		' ReDim without Preserve clears the previous map, and here it happens before validation,
		' so a failed check leaves zeroed arrays behind.
		ReDim tabpixcolor(0 To nbpixX - 1, 0 To nbpixY - 1)
		ReDim phase(0 To nbpixX - 1, 0 To nbpixY - 1)
		ReDim phi1(0 To nbpixX - 1, 0 To nbpixY - 1)
		ReDim phi0(0 To nbpixX - 1, 0 To nbpixY - 1)
		ReDim phi2(0 To nbpixX - 1, 0 To nbpixY - 1)
		' The first argument is the number of grains, and unused phase slots are passed as 0; a
		' False result means the phase table could not be read.
		Dim bonne As Boolean = readphase(1, nud_phase_gr1.Value, 0, 0, 0)
		If bonne = False Then
			Dim msgVigenere As New MessageBox("There is a mistake in the phase table", False, False, "echec")
			Dim Reponse As DialogResult = msgVigenere.ShowDialog()
			' The Yes and No branches are empty, but all generation sits in the outer Else, so
			' every answer ends the method with nothing drawn.
			If Reponse = Windows.Forms.DialogResult.Yes Then
			ElseIf Reponse = Windows.Forms.DialogResult.No Then
			Else
				Exit Sub
			End If

		Else
			Dim pasdesy As Boolean = False
			' Every phase in the table is checked, not only the one in use; the first unsupported
			' symmetry exits on any dialog answer.
			For i = 0 To nbphase - 1
				pasdesy = detectsym_bonne(asy(i), bsy(i), csy(i), alsy(i), besy(i), gasy(i))
				If pasdesy = False Then
					Dim msgVigenere As New MessageBox("The symmetry of the phase " & (i + 1).ToString & " is not supported by the current TORVATRO version", False, False, "echec")
					Dim Reponse As DialogResult = msgVigenere.ShowDialog()
					If Reponse = Windows.Forms.DialogResult.Yes Then
						Exit Sub
					ElseIf Reponse = Windows.Forms.DialogResult.No Then
						Exit Sub
					Else
						Exit Sub
					End If
				End If
			Next
			For i = 0 To nbpixX - 1
				For j = 0 To nbpixY - 1
					tabpixcolor(i, j) = Color.FromArgb(255, 255, 69, 0)
					' Degrees become radians, for example 45 gives about 0.785.
					phi1(i, j) = NUD_Tricrystal_phi1_Gr1.Value * Math.PI / 180
					phi0(i, j) = NUD_Tricrystal_phi0_Gr1.Value * Math.PI / 180
					phi2(i, j) = NUD_Tricrystal_phi2_Gr1.Value * Math.PI / 180
					' The spinner is 1-based while tabphasetrier is indexed from 0, hence the
					' minus one.
					phase(i, j) = tabphasetrier(nud_phase_gr1.Value - 1)
				Next
			Next
			' Inclusions are added after the grains are written so they can replace grain pixels,
			' and before plotting so they appear in the image.
			If CB_add_inclusion_tri.Checked = True Then
				inclusion_only()

			End If

			' plotmap2 renders only the color array; the angle and phase arrays stay in the shared
			' fields for later use such as saving.
			lacarte = plotmap2(tabpixcolor, 1)
			Indexation.AutosizeImageCCfromImage(lacarte, PB_map, PictureBoxSizeMode.AutoSize)
			Btn_Save_micgen.Visible = True
		End If
	End Sub
	''' <summary>
	''' Splits the grid into two grains along a straight boundary through the grid centre, tilted by
	''' the inclination spinner; pixels on grain 1's side are orange and the rest blue.
	''' </summary>
	Private Sub bicrystal()
		stepsize = NUD_stepsize.Value
		nbpixX = NUD_NbpixX.Value
		nbpixY = NUD_NbpixY.Value
		nbpix = nbpixX * nbpixY
		surfacepix = stepsize * stepsize
		surfacemap = nbpixX * nbpixY * stepsize * stepsize
		ReDim tabpixcolor(0 To nbpixX - 1, 0 To nbpixY - 1)
		ReDim phase(0 To nbpixX - 1, 0 To nbpixY - 1)
		ReDim phi1(0 To nbpixX - 1, 0 To nbpixY - 1)
		ReDim phi0(0 To nbpixX - 1, 0 To nbpixY - 1)
		ReDim phi2(0 To nbpixX - 1, 0 To nbpixY - 1)

		Dim bonne As Boolean = readphase(2, nud_phase_gr1.Value, nud_phase_gr2.Value, 0, 0)
		If bonne = False Then
			Dim msgVigenere As New MessageBox("There is a mistake in the phase table", False, False, "echec")
			Dim Reponse As DialogResult = msgVigenere.ShowDialog()
			If Reponse = Windows.Forms.DialogResult.Yes Then
			ElseIf Reponse = Windows.Forms.DialogResult.No Then
			Else
				Exit Sub
			End If

		Else
			Dim pasdesy As Boolean = False
			For i = 0 To nbphase - 1
				pasdesy = detectsym_bonne(asy(i), bsy(i), csy(i), alsy(i), besy(i), gasy(i))
				If pasdesy = False Then
					Dim msgVigenere As New MessageBox("The symmetry of the phase " & (i + 1).ToString & " is not supported by the current TORVATRO version", False, False, "echec")
					Dim Reponse As DialogResult = msgVigenere.ShowDialog()
					If Reponse = Windows.Forms.DialogResult.Yes Then
						Exit Sub
					ElseIf Reponse = Windows.Forms.DialogResult.No Then
						Exit Sub
					Else
						Exit Sub
					End If
				End If
			Next
			Dim gamma As Single
			Dim h, w As Single

			' The boundary slope is tan(gamma), with gamma equal to 90° plus the inclination.
			' Inclination 90 gives tan near 0, a horizontal boundary, and inclination 0 gives
			' tan(90°), which is unbounded, so both are handled as special cases below.
			gamma = (Math.PI / 2) + (NUD_Inclination.Value * Math.PI / 180)
			For i = 0 To nbpixX - 1
				' At 90 the boundary is the row nbpixY/2 across the full width. At 0 it is the
				' column nbpixX/2, with h set to the full height so that only the column test
				' decides.
				If NUD_Inclination.Value = 90 Then
					h = Int(nbpixY / 2)
					w = nbpixX
				ElseIf NUD_Inclination.Value = 0 Then
					w = Int(nbpixX / 2)
					h = nbpixY
				Else
					' h is the boundary row in column i, and the line passes through the centre
					' (nbpixX/2, nbpixY/2). On a 100 by 100 grid at 45°, tan(135°) is -1, so h =
					' 100 - i: column 0 is all grain 1, column 50 splits at row 50 and column 99
					' at row 1.
					h = Int(Math.Tan(gamma) * i + (nbpixY / 2) - (nbpixX / 2) * Math.Tan(gamma))
					w = nbpixX
				End If
				For j = 0 To nbpixY - 1
					' Grain 1 needs both tests; a pixel that fails either one goes to grain 2, so
					' the strict comparisons put the boundary row and column in grain 2.
					If j < h And i < w Then
						tabpixcolor(i, j) = Color.FromArgb(255, 255, 69, 0)
						phi1(i, j) = NUD_Tricrystal_phi1_Gr1.Value * Math.PI / 180
						phi0(i, j) = NUD_Tricrystal_phi0_Gr1.Value * Math.PI / 180
						phi2(i, j) = NUD_Tricrystal_phi2_Gr1.Value * Math.PI / 180
						phase(i, j) = tabphasetrier(nud_phase_gr1.Value - 1)
					Else
						tabpixcolor(i, j) = Color.FromArgb(255, 30, 144, 255)
						phi1(i, j) = NUD_Tricrystal_phi1_Gr2.Value * Math.PI / 180
						phi0(i, j) = NUD_Tricrystal_phi0_Gr2.Value * Math.PI / 180
						phi2(i, j) = NUD_Tricrystal_phi2_Gr2.Value * Math.PI / 180
						phase(i, j) = tabphasetrier(nud_phase_gr2.Value - 1)
					End If
				Next
			Next
			If CB_add_inclusion_tri.Checked = True Then
				inclusion_only()
			End If

			lacarte = plotmap2(tabpixcolor, 1)
			Indexation.AutosizeImageCCfromImage(lacarte, PB_map, PictureBoxSizeMode.AutoSize)
			Btn_Save_micgen.Visible = True
		End If
	End Sub
	Private Sub tricrystal()
		stepsize = NUD_stepsize.Value
		nbpixX = NUD_NbpixX.Value
		nbpixY = NUD_NbpixY.Value
		nbpix = nbpixX * nbpixY
		surfacepix = stepsize * stepsize
		surfacemap = nbpixX * nbpixY * stepsize * stepsize
		' Unlike the other two builders, this one resizes the arrays only after both checks pass,
		' so a failed check leaves the previous map's arrays in place.
		Dim bonne As Boolean = readphase(3, nud_phase_gr1.Value, nud_phase_gr2.Value, nud_phase_gr3.Value, 0)
		If bonne = False Then
			Dim msgVigenere As New MessageBox("There is a mistake in the phase table", False, False, "echec")
			Dim Reponse As DialogResult = msgVigenere.ShowDialog()
			If Reponse = Windows.Forms.DialogResult.Yes Then
			ElseIf Reponse = Windows.Forms.DialogResult.No Then
			Else
				Exit Sub
			End If
		Else
			Dim pasdesy As Boolean = False
			For i = 0 To nbphase - 1
				pasdesy = detectsym_bonne(asy(i), bsy(i), csy(i), alsy(i), besy(i), gasy(i))
				If pasdesy = False Then
					Dim msgVigenere As New MessageBox("The symmetry of the phase " & (i + 1).ToString & " is not supported by the current TORVATRO version", False, False, "echec")
					Dim Reponse As DialogResult = msgVigenere.ShowDialog()
					If Reponse = Windows.Forms.DialogResult.Yes Then
						Exit Sub
					ElseIf Reponse = Windows.Forms.DialogResult.No Then
						Exit Sub
					Else
						Exit Sub
					End If
				End If
			Next
			ReDim tabpixcolor(0 To nbpixX - 1, 0 To nbpixY - 1)
			ReDim phase(0 To nbpixX - 1, 0 To nbpixY - 1)
			ReDim phi1(0 To nbpixX - 1, 0 To nbpixY - 1)
			ReDim phi0(0 To nbpixX - 1, 0 To nbpixY - 1)
			ReDim phi2(0 To nbpixX - 1, 0 To nbpixY - 1)

			Dim gamma1, gamma2, gamma3 As Single
			Dim h1, h2, h3, w1, w2, w3 As Single

			' Line k's angle is 90° plus the inclination plus 60° plus (k-1)·120°. At inclination
			' 0 this gives 150°, 270° and 390°, with slopes of about -0.577, an unbounded value
			' and about 0.577.
			gamma1 = (Math.PI / 2) + (NUD_Inclination.Value * Math.PI / 180) + (2 * Math.PI / 6)
			gamma2 = gamma1 + (2 * Math.PI / 3)
			gamma3 = gamma2 + (2 * Math.PI / 3)
			For i = 0 To nbpixX - 1
				For j = 0 To nbpixY - 1
					' For each line, h is the row where the line crosses column i and w is the
					' column where it crosses row j, both through the centre. The w formula is the
					' h formula solved for the column, and the zero test only guards that division
					' when an angle is exactly zero.
					h1 = Int(Math.Tan(gamma1) * i + (nbpixY / 2) - (nbpixX / 2) * Math.Tan(gamma1))
					If gamma1 = 0 Then
						w1 = nbpixX
					Else
						w1 = (j - (nbpixY / 2) + Math.Tan(gamma1) * (nbpixX / 2)) / Math.Tan(gamma1)
					End If

					h2 = Int(Math.Tan(gamma2) * i + (nbpixY / 2) - (nbpixX / 2) * Math.Tan(gamma2))
					If gamma2 = 0 Then
						w2 = nbpixX
					Else
						w2 = (j - (nbpixY / 2) + Math.Tan(gamma2) * (nbpixX / 2)) / Math.Tan(gamma2)
					End If

					h3 = Int(Math.Tan(gamma3) * i + (nbpixY / 2) - (nbpixX / 2) * Math.Tan(gamma3))
					If gamma3 = 0 Then
						w3 = nbpixX
					Else
						w3 = (j - (nbpixY / 2) + Math.Tan(gamma3) * (nbpixX / 2)) / Math.Tan(gamma3)
					End If

					If j <= h1 And i < w2 Then
						tabpixcolor(i, j) = Color.FromArgb(255, 255, 69, 0)
						phi1(i, j) = NUD_Tricrystal_phi1_Gr1.Value * Math.PI / 180
						phi0(i, j) = NUD_Tricrystal_phi0_Gr1.Value * Math.PI / 180
						phi2(i, j) = NUD_Tricrystal_phi2_Gr1.Value * Math.PI / 180
						phase(i, j) = tabphasetrier(nud_phase_gr1.Value - 1)
					ElseIf i >= w2 And j <= h3 Then
						tabpixcolor(i, j) = Color.FromArgb(255, 30, 144, 255)
						phi1(i, j) = NUD_Tricrystal_phi1_Gr2.Value * Math.PI / 180
						phi0(i, j) = NUD_Tricrystal_phi0_Gr2.Value * Math.PI / 180
						phi2(i, j) = NUD_Tricrystal_phi2_Gr2.Value * Math.PI / 180
						phase(i, j) = tabphasetrier(nud_phase_gr2.Value - 1)
					ElseIf j > h1 And j > h3 Then
						tabpixcolor(i, j) = Color.FromArgb(255, 173, 255, 47)
						phi1(i, j) = NUD_Tricrystal_phi1_Gr3.Value * Math.PI / 180
						phi0(i, j) = NUD_Tricrystal_phi0_Gr3.Value * Math.PI / 180
						phi2(i, j) = NUD_Tricrystal_phi2_Gr3.Value * Math.PI / 180
						phase(i, j) = tabphasetrier(nud_phase_gr3.Value - 1)
					Else
						tabpixcolor(i, j) = Color.FromArgb(255, 173, 255, 47)
						phi1(i, j) = NUD_Tricrystal_phi1_Gr3.Value * Math.PI / 180
						phi0(i, j) = NUD_Tricrystal_phi0_Gr3.Value * Math.PI / 180
						phi2(i, j) = NUD_Tricrystal_phi2_Gr3.Value * Math.PI / 180
						phase(i, j) = tabphasetrier(nud_phase_gr3.Value - 1)
					End If
				Next
			Next
			If CB_add_inclusion_tri.Checked = True Then
				inclusion_only()
			End If
			lacarte = plotmap2(tabpixcolor, 1)
			Indexation.AutosizeImageCCfromImage(lacarte, PB_map, PictureBoxSizeMode.AutoSize)
			Btn_Save_micgen.Visible = True
		End If

	End Sub
	''' <summary>
	''' Any inclination change rebuilds the map for whichever grain-count mode is selected.
	''' </summary>
	Private Sub NUD_Inclination_ValueChanged(sender As Object, e As EventArgs) Handles NUD_Inclination.ValueChanged
		If RB_Monocrystal.Checked = True Then
			monocrystal()
		End If
		If RB_bicristal.Checked = True Then
			bicrystal()
		End If
		If RB_tricristal.Checked = True Then
			tricrystal()
		End If

	End Sub
	''' <summary>
	''' Selecting the tricrystal mode caps the inclination at 60, and deselecting it sets the cap
	''' back to 90. Both branches enable the grain 2 and grain 3 panels.
	''' </summary>
	Private Sub RB_tricristal_CheckedChanged(sender As Object, e As EventArgs) Handles RB_tricristal.CheckedChanged
		If RB_tricristal.Checked = True Then
			NUD_Inclination.Maximum = 60
			Panel_gr2.Enabled = True
			Panel_gr3.Enabled = True
		Else
			NUD_Inclination.Maximum = 90
			Panel_gr2.Enabled = True
			Panel_gr3.Enabled = True
		End If
	End Sub

	''' <summary>
	''' The bicrystal mode uses one boundary, so the grain 3 panel is disabled; deselecting this
	''' mode only changes the inclination cap.
	''' </summary>
	Private Sub RB_bicristal_CheckedChanged(sender As Object, e As EventArgs) Handles RB_bicristal.CheckedChanged
		If RB_bicristal.Checked = True Then
			NUD_Inclination.Maximum = 90
			Panel_gr2.Enabled = True
			Panel_gr3.Enabled = False

		Else
			NUD_Inclination.Maximum = 60
		End If
	End Sub

	''' <summary>
	''' Resets every button in the menu panel to GhostWhite text with no border, then gives the
	''' clicked button an opaque copy of its own back color as text and border color and selects the
	''' matching tab by control name. Any exception is silently ignored.
	''' </summary>
	Private Sub Btn_menu_Elastic_Click(sender As Object, e As EventArgs) Handles Btn_menu_Microstructure.Click, Btn_menu_Texture.Click
		Try
			color_bouton_menu(FlowLayoutPanel10, 0)
			For Each ctrl In FlowLayoutPanel10.Controls
				If TypeOf (ctrl) Is Button Then
					ctrl.ForeColor = Color.GhostWhite
					ctrl.FlatAppearance.BorderSize = 0
				End If
			Next

			Dim clickedButton As Button = DirectCast(sender, Button)
			' FromArgb(255, color) keeps the button's RGB but forces full opacity.
			Dim btnColor As Color = Color.FromArgb(255, clickedButton.BackColor)
			clickedButton.ForeColor = btnColor
			DirectCast(clickedButton, Button).FlatAppearance.BorderColor = btnColor
			DirectCast(clickedButton, Button).FlatAppearance.BorderSize = 1
			Select Case (DirectCast(sender, Button)).Name
				Case "Btn_menu_Microstructure"
					Tab_Control_MICGEN.SelectedTab = TP_microstructure
				Case "Btn_menu_Texture"

					Tab_Control_MICGEN.SelectedTab = TP_texture
			End Select
		Catch ex As Exception
		End Try
	End Sub

	''' <summary>
	''' Same highlighting scheme as the other menu handler, choosing among the four map-kind tabs.
	''' </summary>
	Private Sub btn_menu_mic_Click(sender As Object, e As EventArgs) Handles btn_menu_mic.Click, btn_menu_lam.Click, btn_menu_bic.Click, btn_menu_inc.Click
		Try
			color_bouton_menu(FlowLayoutPanel1, 0)
			For Each ctrl In FlowLayoutPanel1.Controls
				If TypeOf (ctrl) Is Button Then
					ctrl.ForeColor = Color.GhostWhite
					ctrl.FlatAppearance.BorderSize = 0
				End If
			Next

			Dim clickedButton As Button = DirectCast(sender, Button)
			Dim btnColor As Color = Color.FromArgb(255, clickedButton.BackColor)
			clickedButton.ForeColor = btnColor
			DirectCast(clickedButton, Button).FlatAppearance.BorderColor = btnColor
			DirectCast(clickedButton, Button).FlatAppearance.BorderSize = 1
			Select Case (DirectCast(sender, Button)).Name
				Case "btn_menu_mic"
					Tab_Control_MICGEN_KIND.SelectedTab = Tab_mic
				Case "btn_menu_lam"
					Tab_Control_MICGEN_KIND.SelectedTab = Tab_lam
				Case "btn_menu_bic"
					Tab_Control_MICGEN_KIND.SelectedTab = Tab_bic
				Case "btn_menu_inc"
					Tab_Control_MICGEN_KIND.SelectedTab = Tab_inc
			End Select
		Catch ex As Exception
		End Try
	End Sub

	''' <summary>
	''' Monocrystal mode disables the grain 2 and grain 3 panels and the inclination, since one
	''' grain has no boundary. Deselecting this mode re-enables only the inclination and leaves the
	''' panels to the other mode handlers.
	''' </summary>
	Private Sub RB_Monocrystal_CheckedChanged(sender As Object, e As EventArgs) Handles RB_Monocrystal.CheckedChanged
		If RB_Monocrystal.Checked = True Then
			Panel_gr2.Enabled = False
			Panel_gr3.Enabled = False
			NUD_Inclination.Enabled = False
		Else
			NUD_Inclination.Enabled = True

		End If
	End Sub

	Private Sub nud_nbphase_tricrystal_ValueChanged(sender As Object, e As EventArgs) Handles nud_nbphase_tricrystal.ValueChanged

		' Every phase selector is capped at the phase count, so a chosen phase number cannot point
		' past the last row of the phase table.
		NUD_lam_lay1.Maximum = nud_nbphase_tricrystal.Value
		NUD_lam_lay2.Maximum = nud_nbphase_tricrystal.Value
		NUD_lam_lay3.Maximum = nud_nbphase_tricrystal.Value
		nud_phase_gr1.Maximum = nud_nbphase_tricrystal.Value
		nud_phase_gr2.Maximum = nud_nbphase_tricrystal.Value
		nud_phase_gr3.Maximum = nud_nbphase_tricrystal.Value
		NUD_phase_mic1.Maximum = nud_nbphase_tricrystal.Value
		NUD_phase_mic2.Maximum = nud_nbphase_tricrystal.Value
		NUD_phase_mic3.Maximum = nud_nbphase_tricrystal.Value
		NUD_Incl_phase.Maximum = nud_nbphase_tricrystal.Value
		NUD_mat_phase.Maximum = nud_nbphase_tricrystal.Value

		Dim column2 As DataGridViewButtonCell = New DataGridViewButtonCell
		column2.FlatStyle = FlatStyle.Flat
		column2.Style.ForeColor = Color.GhostWhite
		column2.Style.BackColor = Color.DodgerBlue

		' Nine columns: cells 0 to 5 hold the lattice lengths and angles, cell 7 the phase label
		' and cell 8 a button.
		DataGridView_prof.ColumnCount = 9

		Dim ancien_nb As Integer = DataGridView_prof.RowCount
		' Setting RowCount truncates the grid when the count drops and appends blank rows when it
		' rises.
		DataGridView_prof.RowCount = nud_nbphase_tricrystal.Value

		For i = 0 To nud_nbphase_tricrystal.Value - 1
			DataGridView_prof.Rows(i).HeaderCell.Value = "#" & (i + 1).ToString
		Next
		' Only a new last row gets defaults, a cubic cell with a=b=c=1 and all angles 90°. If the
		' count rises by more than one at once, the rows in between stay blank.
		If nud_nbphase_tricrystal.Value > ancien_nb Then
		DataGridView_prof.Rows(nud_nbphase_tricrystal.Value - 1).Cells(0).Value = "1"
		DataGridView_prof.Rows(nud_nbphase_tricrystal.Value - 1).Cells(1).Value = "1"
		DataGridView_prof.Rows(nud_nbphase_tricrystal.Value - 1).Cells(2).Value = "1"
		DataGridView_prof.Rows(nud_nbphase_tricrystal.Value - 1).Cells(3).Value = "90"
		DataGridView_prof.Rows(nud_nbphase_tricrystal.Value - 1).Cells(4).Value = "90"
		DataGridView_prof.Rows(nud_nbphase_tricrystal.Value - 1).Cells(5).Value = "90"

		DataGridView_prof.Rows(nud_nbphase_tricrystal.Value - 1).Cells(6).Value = 229
		DataGridView_prof.Rows(nud_nbphase_tricrystal.Value - 1).Cells(7).Value = "Ph. " & nud_nbphase_tricrystal.Value.ToString
		' Each new row gets its own clone of the styled button cell rather than sharing one
		' instance.
		DataGridView_prof.Rows(nud_nbphase_tricrystal.Value - 1).Cells(8) = column2.Clone
		DataGridView_prof.Rows(nud_nbphase_tricrystal.Value - 1).Cells(8).Value = "Custom..."
		End If

		' CtrlPhase runs after the grid has its final row count.
		CtrlPhase()
		DataGridView_prof.Visible = True

		' Preserve keeps the existing phases; only a new last slot gets a fresh Structure_Phase.
		ReDim Preserve les_phases_creator(nud_nbphase_tricrystal.Value - 1)
		If nud_nbphase_tricrystal.Value > ancien_nb Then
			les_phases_creator(nud_nbphase_tricrystal.Value - 1) = New Structure_Phase
		End If
	End Sub
	''' <summary>
	''' Writes the lattice preset for the crystal system named in CB_prof_crys into the last phase
	''' row. Blank strings mark the lengths or angles the user must enter, and a name not listed
	''' writes nothing but still calls CtrlPhase.
	''' </summary>
	Private Sub addphase()

		Dim ligne As Integer = nud_nbphase_tricrystal.Value - 1
		Select Case CB_prof_crys.Text
			Case "Cubic"
				DataGridView_prof.Rows(ligne).Cells(0).Value = 1
				DataGridView_prof.Rows(ligne).Cells(1).Value = 1
				DataGridView_prof.Rows(ligne).Cells(2).Value = 1
				DataGridView_prof.Rows(ligne).Cells(3).Value = 90
				DataGridView_prof.Rows(ligne).Cells(4).Value = 90
				DataGridView_prof.Rows(ligne).Cells(5).Value = 90

			' Hexagonal and tetragonal fill a = b = 1 and leave c blank; hexagonal sets gamma to
			' 120.
			Case "Hexagonal"
				DataGridView_prof.Rows(ligne).Cells(0).Value = 1
				DataGridView_prof.Rows(ligne).Cells(1).Value = 1
				DataGridView_prof.Rows(ligne).Cells(2).Value = ""
				DataGridView_prof.Rows(ligne).Cells(3).Value = 90
				DataGridView_prof.Rows(ligne).Cells(4).Value = 90
				DataGridView_prof.Rows(ligne).Cells(5).Value = 120

			Case "Tetragonal"
				DataGridView_prof.Rows(ligne).Cells(0).Value = 1
				DataGridView_prof.Rows(ligne).Cells(1).Value = 1
				DataGridView_prof.Rows(ligne).Cells(2).Value = ""
				DataGridView_prof.Rows(ligne).Cells(3).Value = 90
				DataGridView_prof.Rows(ligne).Cells(4).Value = 90
				DataGridView_prof.Rows(ligne).Cells(5).Value = 90
			Case "Orthorhombic"
				DataGridView_prof.Rows(ligne).Cells(0).Value = ""
				DataGridView_prof.Rows(ligne).Cells(1).Value = ""
				DataGridView_prof.Rows(ligne).Cells(2).Value = ""
				DataGridView_prof.Rows(ligne).Cells(3).Value = 90
				DataGridView_prof.Rows(ligne).Cells(4).Value = 90
				DataGridView_prof.Rows(ligne).Cells(5).Value = 90
			' The monoclinic preset puts 120 in the second angle cell and 90 in the other two.
			Case "Monoclinic"
				DataGridView_prof.Rows(ligne).Cells(0).Value = ""
				DataGridView_prof.Rows(ligne).Cells(1).Value = ""
				DataGridView_prof.Rows(ligne).Cells(2).Value = ""
				DataGridView_prof.Rows(ligne).Cells(3).Value = 90
				DataGridView_prof.Rows(ligne).Cells(4).Value = 120
				DataGridView_prof.Rows(ligne).Cells(5).Value = 90
			Case "Triclinic"
				DataGridView_prof.Rows(ligne).Cells(0).Value = ""
				DataGridView_prof.Rows(ligne).Cells(1).Value = ""
				DataGridView_prof.Rows(ligne).Cells(2).Value = ""
				DataGridView_prof.Rows(ligne).Cells(3).Value = ""
				DataGridView_prof.Rows(ligne).Cells(4).Value = ""
				DataGridView_prof.Rows(ligne).Cells(5).Value = ""
		End Select
		CtrlPhase()
	End Sub

#End Region

End Class
