' Sets up the orientation-relationship form when it loads. It picks defaults, builds a colour bar
' image for a button, sizes four per-pixel arrays to the current EBSD map, and sets the two phase
' selectors and their name labels. It then fills the relationship list, whose entries depend on
' the RB_x_in_a radio button of EBSD_Interface, and places each phase's last plane and direction
' controls by crystal system. The handler relies on lo_EBSD already holding pixels and phases.
Partial Public Class EBSD_Orientation_Relationship
    Inherits System.Windows.Forms.Form

    Private Sub EBSD_Orientation_Relationship_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' Items(0) throws if the combo box has no items, so its designer list must not be empty.
        ComboBoxColoringBGideal.SelectedItem = ComboBoxColoringBGideal.Items(0)
        ' The colour bar uses the MATLABHOT scheme with a linear scale and the colours currently
        ' on the Colorbars buttons. Its horizontal image is stretched over the button.
        colorbar_OR = Get_Colorbars_Structure(300, 100, "MATLABHOT", True, Colorbars.btn_color1.BackColor, Colorbars.btn_color2.BackColor, Colorbars.btn_monochrome.BackColor, "linear")
        btn_colorbar_OR.BackgroundImage = colorbar_OR.Image_Colorbar_H
        btn_colorbar_OR.BackgroundImageLayout = ImageLayout.Stretch

        ' Each array has one row per pixel and two columns. ReDim without Preserve discards any
        ' earlier contents, so every load starts from empty arrays sized to the current map.
        ReDim tthetaOR(0 To lo_EBSD.nbpix - 1, 0 To 1)
        ReDim AxeDeso1OR(0 To lo_EBSD.nbpix - 1, 0 To 1)
        ReDim AxeDeso2OR(0 To lo_EBSD.nbpix - 1, 0 To 1)
        ReDim AxeDeso3OR(0 To lo_EBSD.nbpix - 1, 0 To 1)

        ' The maxima are set before the values because a NumericUpDown rejects a Value above its
        ' Maximum. With three phases, the selectors start at 1 and 2. With one phase, both start
        ' at 1 and show the same name.
        NUDPhase1.Maximum = lo_EBSD.Nbphase
        NUDPhase2.Maximum = lo_EBSD.Nbphase
        NUDPhase1.Value = Math.Min(lo_EBSD.Nbphase, 1)
        NUDPhase2.Value = Math.Min(lo_EBSD.Nbphase, 2)

        lbl_phasename1.Text = lo_EBSD.les_phases(NUDPhase1.Value - 1).Nom
        lbl_phasename2.Text = lo_EBSD.les_phases(NUDPhase2.Value - 1).Nom

        actualise_combo_OR()
        actualise_4indice()
        ' The test matches the exact string "Hexagonal". Hexagonal phases put these controls at x
        ' = 295, and all other systems put them at 270.
        If lo_EBSD.les_phases(NUDPhase1.Value - 1).SystemCrist = "Hexagonal" Then
            NUD_Plane1_l.Location = New Point(295, NUD_Plane1_l.Location.Y)
            NUD_Dir1_w.Location = New Point(295, NUD_Dir1_w.Location.Y)
        Else
            NUD_Plane1_l.Location = New Point(270, NUD_Plane1_l.Location.Y)
            NUD_Dir1_w.Location = New Point(270, NUD_Dir1_w.Location.Y)
        End If

        If lo_EBSD.les_phases(NUDPhase2.Value - 1).SystemCrist = "Hexagonal" Then
            NUD_Plane2_l.Location = New Point(295, NUD_Plane2_l.Location.Y)
            NUD_Dir2_w.Location = New Point(295, NUD_Dir2_w.Location.Y)
        Else
            NUD_Plane2_l.Location = New Point(270, NUD_Plane2_l.Location.Y)
            NUD_Dir2_w.Location = New Point(270, NUD_Dir2_w.Location.Y)
        End If

    End Sub

    Private Sub actualise_combo_OR()
        ' The list is cleared first so repeated calls do not duplicate entries.
        CB_CSL.Items.Clear()
        ' Both branches add the same thirteen items in the same order, so an index means the same
        ' relationship either way. Only the hexagonal directions (<11-20> versus <10-10>) and the
        ' Porter plane and direction differ.
        If EBSD_Interface.RB_x_in_a.Checked = True Then
            CB_CSL.Items.Add("Bain: {010}g//{010}a - <001>g//<101>a")
            CB_CSL.Items.Add("K.-S.: {111}g//{110}a - <1-10>g//<1-11>a")
            CB_CSL.Items.Add("N.-W.: {111}g//{110}a - <0-11>g//<001>a")
            CB_CSL.Items.Add("G.-T.: {111}g//{110}a - <-12-1>g//<1-10>a")
            CB_CSL.Items.Add("G.T'.: {110}g//{111}a - <133>g//<123>a")
            CB_CSL.Items.Add("Pitsch: {001}g//{-101}a - <110>g//<111>a")
            CB_CSL.Items.Add("Burgers: {0001}//{110} - <11-20>//<1-11>")
            CB_CSL.Items.Add("Crawley: {0001}//{111} - <11-20>//<11-2>")
            CB_CSL.Items.Add("Gjonnes-Ostmoe: {0001}//{110} - <11-20>//<1-12>")
            CB_CSL.Items.Add("Porter: {1-21-1}//{110} - <10-10>//<1-10>")
            CB_CSL.Items.Add("Nishi: {0001}//{111} - <11-20>//<1-10>")
            CB_CSL.Items.Add("Ti2/Alum: {110}//{001} - <1-11>//<110>")
            CB_CSL.Items.Add("gTi/Alum: {0001}//{111} - <11-20>hcp//<1-10>")

        Else
            CB_CSL.Items.Add("Bain: {010}g//{010}a - <001>g//<101>a")
            CB_CSL.Items.Add("K.-S.: {111}g//{110}a - <1-10>g//<1-11>a")
            CB_CSL.Items.Add("N.-W.: {111}g//{110}a - <0-11>g//<001>a")
            CB_CSL.Items.Add("G.-T.: {111}g//{110}a - <-12-1>g//<1-10>a")
            CB_CSL.Items.Add("G.T'.: {110}g//{111}a - <133>g//<123>a")
            CB_CSL.Items.Add("Pitsch: {001}g//{-101}a - <110>g//<111>a")
            CB_CSL.Items.Add("Burgers: {0001}//{110} - <10-10>//<1-11>")
            CB_CSL.Items.Add("Crawley: {0001}//{111} - <10-10>//<11-2>")
            CB_CSL.Items.Add("Gjonnes-Ostmoe: {0001}//{110} - <10-10>//<1-12>")
            CB_CSL.Items.Add("Porter: {0-11-1}//{110} - <2-1-10>//<1-10>")
            CB_CSL.Items.Add("Nishi: {0001}//{111} - <10-10>//<1-10>")
            CB_CSL.Items.Add("Ti2/Alum: {110}//{001} - <1-11>//<110>")
            CB_CSL.Items.Add("gTi/Alum: {0001}//{111} - <10-10>hcp//<1-10>")
        End If
    End Sub

End Class
