' Fills the form's component fields when the user picks an entry from the CB_Ideal list of
' predefined texture components. Each list text is mapped to a Texture_Component through
' prends_une_component, and a group number is passed to refsyslink. The handler then writes either
' angle ranges or one set of Euler angles into the TB_P boxes. CB_fibre is the state shared
' between the two halves: it is cleared first, set again only by the fibre cases, and then read to
' choose which boxes to fill.
Partial Public Class Components_XIPF
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs on every index change of CB_Ideal, including changes made from code, so setting its
    ''' SelectedIndex programmatically also overwrites the name and angle boxes.
    ''' </summary>
    Private Sub CB_Ideal_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CB_Ideal.SelectedIndexChanged
        ' CB_fibre is forced off here so that, after the Select, it is True exactly when one of
        ' the eleven fibre cases ran; the If below depends on that.
        RB_Euler.Checked = True : CB_fibre.Checked = False
        TB_NAME.Text = CB_Ideal.SelectedItem
        ' Stays the freshly constructed Texture_Component when the text matches no case, and its
        ' default Nom and angles are then written to the boxes. For example, with no selection
        ' CStr gives an empty string.
        Dim ComponentSample As New Texture_Component
        Select Case CStr(CB_Ideal.SelectedItem)
            ' Fibre entries each check CB_fibre again. Their refsyslink arguments differ:
            ' Beta-fibre passes 4, B-fibre to C2-fibre pass 3, and the other fibres pass 5.
            Case "Alpha-fibre"
                ComponentSample = prends_une_component("Alpha-fibre")
                refsyslink(5)
                CB_fibre.Checked = True
            Case "Beta-fibre"
                ComponentSample = prends_une_component("Beta-fibre")
                refsyslink(4)
                CB_fibre.Checked = True
            Case "Gamma-fibre"
                ComponentSample = prends_une_component("Gamma-fibre")
                refsyslink(5)
                CB_fibre.Checked = True
            Case "Lambda-fibre"
                ComponentSample = prends_une_component("Lambda-fibre")
                refsyslink(5)
                CB_fibre.Checked = True
            Case "Epsilon-fibre"
                ComponentSample = prends_une_component("Epsilon-fibre")
                refsyslink(5)
                CB_fibre.Checked = True
            Case "B-fibre"
                ComponentSample = prends_une_component("B-fibre")
                refsyslink(3)
                CB_fibre.Checked = True
            Case "P-fibre"
                ComponentSample = prends_une_component("P-fibre")
                refsyslink(3)
                CB_fibre.Checked = True
            Case "Y1-fibre"
                ComponentSample = prends_une_component("Y1-fibre")
                refsyslink(3)
                CB_fibre.Checked = True
            Case "Y2-fibre"
                ComponentSample = prends_une_component("Y2-fibre")
                refsyslink(3)
                CB_fibre.Checked = True
            Case "C1-fibre"
                ComponentSample = prends_une_component("C1-fibre")
                refsyslink(3)
                CB_fibre.Checked = True
            Case "C2-fibre"
                ComponentSample = prends_une_component("C2-fibre")
                refsyslink(3)
                CB_fibre.Checked = True
            ' From here on the components are not fibres, so CB_fibre stays unchecked and only
            ' Euler angles are shown. The refsyslink arguments run in blocks: 1 for A1* to B, 2
            ' for D1 to T, 4 for Cube to Dillamore, 5 for Alpha1 to Zeta, 6 for RH1 and RH2, 8 for
            ' S to Q, and 9 for Goss/Brass to M.
            Case "A1*"
                ComponentSample = prends_une_component("A1*")
                refsyslink(1)
            Case "A2*"
                ComponentSample = prends_une_component("A2*")
                refsyslink(1)
            Case "Abar"
                ComponentSample = prends_une_component("Abar")
                refsyslink(1)
            ' The list text "A*" is looked up under the key "A", while "A1*" and "A2*" keep their
            ' asterisk.
            Case "A*"
                ComponentSample = prends_une_component("A")
                refsyslink(1)
            Case "C"
                ComponentSample = prends_une_component("C")
                refsyslink(1)
            Case "Bbar"
                ComponentSample = prends_une_component("Bbar")
                refsyslink(1)
            Case "B"
                ComponentSample = prends_une_component("B")
                refsyslink(1)
            Case "D1"
                ComponentSample = prends_une_component("D1")
                refsyslink(2)
            Case "D2"
                ComponentSample = prends_une_component("D2")
                refsyslink(2)
            Case "E1"
                ComponentSample = prends_une_component("E1")
                refsyslink(2)
            Case "E2"
                ComponentSample = prends_une_component("E2")
                refsyslink(2)
            Case "F"
                ComponentSample = prends_une_component("F")
                refsyslink(2)
            Case "J1"
                ComponentSample = prends_une_component("J1")
                refsyslink(2)
            Case "J2"
                ComponentSample = prends_une_component("J2")
                refsyslink(2)
            Case "T"
                ComponentSample = prends_une_component("T")
                refsyslink(2)
            Case "Cube"
                ComponentSample = prends_une_component("Cube")
                refsyslink(4)
            Case "Goss"
                ComponentSample = prends_une_component("Goss")
                refsyslink(4)
            Case "Brass"
                ComponentSample = prends_une_component("Brass")
                refsyslink(4)
            Case "Copper"
                ComponentSample = prends_une_component("Copper")
                refsyslink(4)
            Case "S1"
                ComponentSample = prends_une_component("S1")
                refsyslink(4)
            Case "S2"
                ComponentSample = prends_une_component("S2")
                refsyslink(4)
            Case "S3"
                ComponentSample = prends_une_component("S3")
                refsyslink(4)
            Case "Dillamore"
                ComponentSample = prends_une_component("Dillamore")
                refsyslink(4)
            Case "Alpha1"
                ComponentSample = prends_une_component("Alpha1")
                refsyslink(5)
            Case "Alpha2"
                ComponentSample = prends_une_component("Alpha2")
                refsyslink(5)
            Case "Alpha3"
                ComponentSample = prends_une_component("Alpha3")
                refsyslink(5)
            Case "Gamma1"
                ComponentSample = prends_une_component("Gamma1")
                refsyslink(5)
            Case "Gamma2"
                ComponentSample = prends_une_component("Gamma2")
                refsyslink(5)
            Case "Zeta"
                ComponentSample = prends_une_component("Zeta")
                refsyslink(5)
            Case "RH1"
                ComponentSample = prends_une_component("RH1")
                refsyslink(6)
            Case "RH2"
                ComponentSample = prends_une_component("RH2")
                refsyslink(6)
            Case "S"
                ComponentSample = prends_une_component("S")
                refsyslink(8)
            Case "RotCube"
                ComponentSample = prends_une_component("RotCube")
                refsyslink(8)
            Case "E"
                ComponentSample = prends_une_component("E")
                refsyslink(8)
            Case "R"
                ComponentSample = prends_une_component("R")
                refsyslink(8)
            Case "P"
                ComponentSample = prends_une_component("P")
                refsyslink(8)
            Case "Q"
                ComponentSample = prends_une_component("Q")
                refsyslink(8)
            Case "Goss/Brass"
                ComponentSample = prends_une_component("Goss/Brass")
                refsyslink(9)
            Case "CopperTwin"
                ComponentSample = prends_une_component("CopperTwin")
                refsyslink(9)
            Case "BR"
                ComponentSample = prends_une_component("BR")
                refsyslink(9)
            Case "Goss/Brass_Twin"
                ComponentSample = prends_une_component("Goss/Brass_Twin")
                refsyslink(9)
            Case "RotGoss"
                ComponentSample = prends_une_component("RotGoss")
                refsyslink(9)
            Case "K"
                ComponentSample = prends_une_component("K")
                refsyslink(9)
            Case "M"
                ComponentSample = prends_une_component("M")
                refsyslink(9)
        End Select
        ' Replaces the raw list text written above with the component's own Nom, so the box shows
        ' whatever name prends_une_component returned. For example, the "A*" entry shows the Nom
        ' of the component fetched as "A".
        TB_NAME.Text = ComponentSample.Nom
        If CB_fibre.Checked Then
            ' On the fibre path each of the three angles gets a min box and a max box. Index 0
            ' feeds the TB_P1 pair, index 1 the TB_P0 pair and index 2 the TB_P2 pair, so TB_P0
            ' shows the second stored value, not the first.
            TB_P1.Text = ComponentSample.min(0)
            TB_P1max.Text = ComponentSample.max(0)
            TB_P0.Text = ComponentSample.min(1)
            TB_P0max.Text = ComponentSample.max(1)
            TB_P2.Text = ComponentSample.min(2)
            TB_P2max.Text = ComponentSample.max(2)
        Else
            ' The single-orientation path uses the same index-to-box order with Euler. The max
            ' boxes are not written here, so they keep whatever they held before.
            TB_P1.Text = ComponentSample.Euler(0)
            TB_P0.Text = ComponentSample.Euler(1)
            TB_P2.Text = ComponentSample.Euler(2)
            ' Called only after all three Euler boxes are filled, and never on the fibre path.
            actualiseMiller()
        End If
        ' Resets the sample-symmetry choice to its first entry on every selection. Items(0) needs
        ' the list to hold at least one item, otherwise an ArgumentOutOfRangeException is thrown.
        CB_SampleSymIdeal.SelectedItem = CB_SampleSymIdeal.Items(0)
        ' Checked last for fibres and single components alike, after RB_Euler was checked at the
        ' start.
        RB_single.Checked = True
    End Sub

End Class
