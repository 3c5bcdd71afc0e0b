' Sets up the Schmid factor form when it loads and keeps its list of user-defined components. On
' load it builds two horizontal colorbar images, limits the phase selector to the phases in the
' loaded EBSD data, and fills the slip and twin system list from that phase's crystal system.
' Components live in shared parallel arrays indexed by component number, with nbcomp as the count.
' Adding one grows every array, stores the form's inputs in the new slot, and appends a matching
' ListView row, so row index and component index must stay equal.
Imports TORVATRO.Public_Functions

Partial Public Class Schmid_factor
    Inherits System.Windows.Forms.Form



    Private Sub Schmid_factor_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        Me.Focus() : Me.WindowState = FormWindowState.Normal

        ' Picks the third predefined entry, so the combo must already hold at least three items or
        ' indexing fails.
        CB_colorbartype.SelectedItem = CB_colorbartype.Items(2)
        ComboBoxColoringBGideal.SelectedItem = ComboBoxColoringBGideal.Items(0)

        ' Reads the reverse flag and the two colors plus the monochrome color from the Colorbars
        ' form, so this bar follows the user's global colorbar settings.
        colorbar_schmid = Get_Colorbars_Structure(300, 100, "TORVATRO", Colorbars.CB_colorbar_reverse.Checked, Colorbars.btn_color1.BackColor, Colorbars.btn_color2.BackColor, Colorbars.btn_monochrome.BackColor, "linear")
        btn_colorbar_Schmid.BackgroundImage = colorbar_schmid.Image_Colorbar_H
        btn_colorbar_Schmid.BackgroundImageLayout = ImageLayout.Stretch

        ' The phase-difference scale uses the two-sided "ATEXPOSNEG" palette instead of the plain
        ' "TORVATRO" one.
        colorbar_schmid_pd = Get_Colorbars_Structure(300, 100, "ATEXPOSNEG", Colorbars.CB_colorbar_reverse.Checked, Colorbars.btn_color1.BackColor, Colorbars.btn_color2.BackColor, Colorbars.btn_monochrome.BackColor, "linear")
        btn_colorbar_Schmid_pd.BackgroundImage = colorbar_schmid_pd.Image_Colorbar_H
        btn_colorbar_Schmid_pd.BackgroundImageLayout = ImageLayout.Stretch

        ' The spinner counts phases from 1, while les_phases is indexed from 0, hence Value - 1 on
        ' the next line.
        NUDPhase.Minimum = 1 : NUDPhase.Maximum = lo_EBSD.Nbphase
        Label_lasym.Text = lo_EBSD.les_phases(NUDPhase.Value - 1).SystemCrist

        ' The system list depends on the crystal system just shown in the label, so the label must
        ' be set before this call.
        inti_combobox_SS(Label_lasym.Text)

    End Sub

    ''' <summary>
    ''' Clears CB_Ideal and refills it for the given crystal system name; "Orthorhombic" and
    ''' "Tetragonal" share one list.
    ''' </summary>
    Private Sub inti_combobox_SS(ByVal lasym As String)

        CB_Ideal.Items.Clear()

        Select Case lasym
            Case "Cubic"

                CB_Ideal.Items.Add("(111)<110>")
                CB_Ideal.Items.Add("(111)<112>")
                CB_Ideal.Items.Add("(100)<110>")
                CB_Ideal.Items.Add("(110)<110>")
                CB_Ideal.Items.Add("(110)<100>")
                CB_Ideal.Items.Add("(110)<111>")
                CB_Ideal.Items.Add("(112)<111>")
                CB_Ideal.Items.Add("(123)<111>")
                CB_Ideal.Items.Add("(332)<113>Twin")
                CB_Ideal.Items.Add("(111)<121>Twin")
                CB_Ideal.Items.Add("(110)<110>Twin")
                CB_Ideal.Items.Add("(130)<310>Twin")
                CB_Ideal.Items.Add("{111}a'' Type I")
                CB_Ideal.Items.Add("<112>a'' Type II")

            Case "Hexagonal"

                CB_Ideal.Items.Add("(00.1)<12.0>")
                CB_Ideal.Items.Add("(10.0)<12.0>")
                CB_Ideal.Items.Add("(10.1)<12.0>")
                CB_Ideal.Items.Add("(10.1)<21.3>")
                CB_Ideal.Items.Add("(21.2)<21.3>")
                CB_Ideal.Items.Add("(10.2)<10.1>Twin")
                CB_Ideal.Items.Add("(11.1)<11.6>Twin")
                CB_Ideal.Items.Add("(11.2)<11.3>Twin")
                CB_Ideal.Items.Add("(10.1)<10.2>Twin")
                CB_Ideal.Items.Add("(10.3)<30.2>Twin")

            Case "Orthorhombic", "Tetragonal"

                CB_Ideal.Items.Add("(111)<110>tetra")
                CB_Ideal.Items.Add("(111)<101>tetra")
                CB_Ideal.Items.Add("(111)<112>tetra")

            Case Else

                ' Any other symmetry leaves CB_Ideal empty after the Clear above, so no system can
                ' be selected for that phase.
                Dim message As String = "The crystal symmetry of the selected phase is not considered by the simulation"

                Dim _MessageBox As MessageBox

                Dim mssg As DialogResult
                _MessageBox = New MessageBox(message, False, False, "echec")

                mssg = _MessageBox.ShowDialog()

                If mssg = System.Windows.Forms.DialogResult.Yes Then
                ElseIf mssg = System.Windows.Forms.DialogResult.No Then
                End If
        End Select

    End Sub

    ''' <summary>
    ''' Appends one row per stored component without clearing first, so rows line up with component
    ''' indices only if the ListView starts empty. For example, name A, uvw 1 1 0, hkl 0 0 1 and
    ''' Euler angles 10.456, 20, 30 give "A: [1 1 0](0 0 1) (10.46, 20, 30) " followed by the misor
    ''' value.
    ''' </summary>
    Sub initgraph()

        TB_NAME.Text = "ID"
        For ii = 0 To nbcomp - 1

            lastring = PRM_comp_name(ii).ToString + ": [" _
                                        + PRM_comp_uvw(0, ii).ToString + " " _
                                        + PRM_comp_uvw(1, ii).ToString + " " _
                                        + PRM_comp_uvw(2, ii).ToString + "](" _
                                        + PRM_comp_hkl(0, ii).ToString + " " _
                                        + PRM_comp_hkl(1, ii).ToString + " " _
                                        + PRM_comp_hkl(2, ii).ToString + ") (" _
                                        + Math.Round((PRM_comp_eul(0, ii)), 2).ToString + ", " _
                                        + Math.Round((PRM_comp_eul(1, ii)), 2).ToString + ", " _
                                        + Math.Round((PRM_comp_eul(2, ii)), 2).ToString + ") " _
                                        + PRM_comp_misor(ii).ToString
            ListView1.Items.Add(lastring)
            ' Index ii serves as both the row index and the component index, restoring each
            ' component's stored color and check state.
            ListView1.Items(ii).ForeColor = PRM_comp_color(ii)
            If prm_comp_check(ii) = True Then
                ListView1.Items(ii).Checked = True
            End If

        Next

    End Sub

    Private Sub CB_Symbol_1_MeasureItem(sender As Object, e As MeasureItemEventArgs)
        ' Makes each owner-drawn item exactly as large as the images in imageListLarge.
        e.ItemHeight = imageListLarge.ImageSize.Height
        e.ItemWidth = imageListLarge.ImageSize.Width
    End Sub

    Private Sub btn_Add_Click(sender As Object, e As EventArgs) Handles btn_Add.Click

        ' The count is raised first so nbcomp - 1 is the new slot; with 2 components, nbcomp
        ' becomes 3 and the new data goes to index 2. ReDim Preserve can only resize the last
        ' dimension, which is why the component index is the second one in the 2D arrays.
        nbcomp += 1
        ReDim Preserve PRM_comp_color(nbcomp - 1)
        ReDim Preserve PRM_comp_name(nbcomp - 1)
        ReDim Preserve PRM_comp_uvw(2, nbcomp - 1)
        ReDim Preserve PRM_comp_hkl(2, nbcomp - 1)
        ReDim Preserve PRM_comp_eul(2, nbcomp - 1)
        ReDim Preserve PRM_comp_phase(nbcomp - 1)
        ReDim Preserve prm_comp_check(nbcomp - 1)
        ReDim Preserve PRM_comp_misor(nbcomp - 1)
        PRM_comp_color(nbcomp - 1) = Btn_color.BackColor
        PRM_comp_name(nbcomp - 1) = TB_NAME.Text
        PRM_comp_phase(nbcomp - 1) = NUDPhase.Value
        prm_comp_check(nbcomp - 1) = True

        ' Text box values are converted implicitly to the arrays' element type on assignment.
        PRM_comp_uvw(0, nbcomp - 1) = TB_Mu.Text
        PRM_comp_uvw(1, nbcomp - 1) = TB_Mv.Text
        PRM_comp_uvw(2, nbcomp - 1) = TB_Mw.Text
        PRM_comp_hkl(0, nbcomp - 1) = TB_Mh.Text
        PRM_comp_hkl(1, nbcomp - 1) = TB_Mk.Text
        PRM_comp_hkl(2, nbcomp - 1) = TB_Ml.Text
        PRM_comp_misor(nbcomp - 1) = NUD_TAU_zero.Value

        ' Unlike initgraph rows, this row shows no name or Euler angles; the new Euler slot keeps
        ' its default value here.
        lastring = "[" + PRM_comp_uvw(0, nbcomp - 1).ToString + " " _
                                        + PRM_comp_uvw(1, nbcomp - 1).ToString + " " _
                                        + PRM_comp_uvw(2, nbcomp - 1).ToString + "](" _
                                        + PRM_comp_hkl(0, nbcomp - 1).ToString + " " _
                                        + PRM_comp_hkl(1, nbcomp - 1).ToString + " " _
                                        + PRM_comp_hkl(2, nbcomp - 1).ToString + ") Tau0 = " _
                                        + PRM_comp_misor(nbcomp - 1).ToString
        ListView1.Items.Add(lastring)
        ' Uses nbcomp - 1 as the row index, relying on the ListView holding exactly one row per
        ' component.
        ListView1.Items(nbcomp - 1).ForeColor = Btn_color.BackColor
        ListView1.Items(nbcomp - 1).Checked = True

        ' Works from whatever system is currently selected in CB_Ideal.
        genere_equivalent(CB_Ideal.SelectedItem)

    End Sub

End Class
