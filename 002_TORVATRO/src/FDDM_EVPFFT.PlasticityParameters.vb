' Loads and shows per-system plasticity parameters for the material phase chosen in
' NUD_phase_material. The load handler reads a PSX file one system block at a time, writes each
' block's values into the numeric controls and passes the block's title line to add_SS. It then
' refreshes the ideal-system combo box for the phase's crystal system and calls apply_material.
' The selection handler goes the other way, copying one system's stored values from material back
' into the same controls.
Imports System.IO

Partial Public Class FDDM_EVPFFT
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The focused row's index is used as the system index into each per-system array of material;
    ''' the phase number is 1-based, so phase 2 reads material(1).
    ''' </summary>
    Private Sub ListView1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ListView1.SelectedIndexChanged
        ' With no focused row, for example after the list is cleared, the handler exits before any
        ' array is indexed.
        If ListView1.FocusedItem Is Nothing Then Exit Sub
        Dim valu_ As Integer = ListView1.FocusedItem.Index
        NUD_strainrate_sens.Value = material(CInt(NUD_phase_material.Value - 1)).nrsx(valu_)
        NUD_gamma0.Value = material(CInt(NUD_phase_material.Value - 1)).gamd0x(valu_)
        NUD_strength.Value = material(CInt(NUD_phase_material.Value - 1)).tau0xf(valu_)
        NUD_tau0xb.Value = material(CInt(NUD_phase_material.Value - 1)).tau0xb(valu_)
        NUD_tau1x.Value = material(CInt(NUD_phase_material.Value - 1)).tau1x(valu_)
        NUD_thet0.Value = material(CInt(NUD_phase_material.Value - 1)).thet0(valu_)
        NUD_thet1.Value = material(CInt(NUD_phase_material.Value - 1)).thet1(valu_)
        nud_q1.Value = material(CInt(NUD_phase_material.Value - 1)).hselfx(valu_)
        nud_q2.Value = material(CInt(NUD_phase_material.Value - 1)).hlatex(valu_)
        nud_q3.Value = material(CInt(NUD_phase_material.Value - 1)).vel0(valu_)
        nud_q4.Value = material(CInt(NUD_phase_material.Value - 1)).coefk0(valu_)
        NUD_eta.Value = material(CInt(NUD_phase_material.Value - 1)).eta(valu_)
        NUD_Burgers.Value = material(CInt(NUD_phase_material.Value - 1)).burgers(valu_)
        NUD_shmod.Value = material(CInt(NUD_phase_material.Value - 1)).shmod(valu_)
    End Sub

    Private Sub btn_load_plasticity_Click(sender As Object, e As EventArgs) Handles btn_load_plasticity.Click

        OpenFileDialogPlasticity.Multiselect = False
        OpenFileDialogPlasticity.Filter = "PSX file format|*.psx;"
        OpenFileDialogPlasticity.InitialDirectory = mypath + "\FDDM_EVPFFT\Plasticity\"
        OpenFileDialogPlasticity.DereferenceLinks = False ' enable shortcuts
        OpenFileDialogPlasticity.AutoUpgradeEnabled = False ' disable onedrive

        If OpenFileDialogPlasticity.ShowDialog() = DialogResult.OK Then
            ' Multiselect is off, so FileNames(0) is the only chosen file.
            Dim file As String = Path.GetFullPath(OpenFileDialogPlasticity.FileNames(0))

            Using TR As New StreamReader(file)

            TR.ReadLine() ' !PSX file format key XXX
            TR.ReadLine() ' !type crystallography?ori angles?
            ' Three header lines are skipped; the first token of the fourth line is the system
            ' count, e.g. "12 systems" gives 12.
            TR.ReadLine()
            Dim str() As String = TR.ReadLine.Split(New Char() {";", vbTab, " ", ":", "/", ","}, StringSplitOptions.RemoveEmptyEntries)
            Dim ntotSS As Integer = CInt(str(0)) ' Total number of slip/twin Systems defined 
            TR.ReadLine() ' !# num lin expr param   --   cle titre
            TR.ReadLine() ' !-----------------------------------

            ' The list and nbcomp are reset before any add_SS call, so the rows follow the file's
            ' block order.
            ListView1.Items.Clear()
            nbcomp = 0

            Dim Li As String = Nothing
            ' Each block is a title line, four parameter lines, then nk lines that are skipped,
            ' for 5 + nk lines in all.
            For k = 0 To ntotSS - 1
                Li = TR.ReadLine
                str = TR.ReadLine.Split(New Char() {";", vbTab, " ", ":", "/", ","}, StringSplitOptions.RemoveEmptyEntries)
                ' nk is the second token of the first parameter line and sets how many trailing
                ' lines are skipped.
                Dim nk As Integer = CInt(str(1))
                NUD_strainrate_sens.Value = CType(str(2), Single) 'strainrate_sensitivity
                NUD_gamma0.Value = CType(str(3), Single) 'NUD_gamma0
                If CInt(str(5)) = 1 Then 'CB_isectwx
                    CB_isectwx.Checked = True
                Else
                    CB_isectwx.Checked = False
                End If
                str = TR.ReadLine.Split(New Char() {";", vbTab, " ", ":", "/", ","}, StringSplitOptions.RemoveEmptyEntries)
                NUD_strength.Value = CType(str(0), Single)
                NUD_tau0xb.Value = CType(str(1), Single)
                ' CInt rounds fractional text for tau1x, thet1, q3 and shmod, and a NumericUpDown
                ' throws if a value falls outside its Minimum and Maximum.
                NUD_tau1x.Value = CInt(str(2))
                NUD_thet0.Value = CType(str(3), Single)
                NUD_thet1.Value = CInt(str(4))
                str = TR.ReadLine.Split(New Char() {";", vbTab, " ", ":", "/", ","}, StringSplitOptions.RemoveEmptyEntries)
                nud_q1.Value = CType(str(0), Single)
                nud_q2.Value = CType(str(1), Single)
                nud_q3.Value = CInt(str(2))
                nud_q4.Value = CType(str(3), Single)
                str = TR.ReadLine.Split(New Char() {";", vbTab, " ", ":", "/", ","}, StringSplitOptions.RemoveEmptyEntries)
                NUD_eta.Value = CType(str(0), Single)
                NUD_Burgers.Value = CType(str(1), Single)
                NUD_shmod.Value = CInt(str(2))
                For ns = 0 To nk - 1
                    TR.ReadLine()
                Next
                ' The controls are overwritten by every block, so after the loop they hold the
                ' last system's values and Li holds its title.
                add_SS(Li)
            Next
            Label_lasym.Text = lo_EBSD.les_phases(CInt(NUD_phase_material.Value - 1)).SystemCrist


            inti_combobox_SS(Label_lasym.Text)
            ' The item equal to the last title is selected; if none matches, the selection stays
            ' as inti_combobox_SS left it.
            For Each it In CB_Ideal.Items
                If it = Li Then CB_Ideal.SelectedItem = it
            Next

            End Using

            ' apply_material runs after the reader is closed, while the controls still hold the
            ' last block's values.
            apply_material()
        End If
    End Sub

End Class
