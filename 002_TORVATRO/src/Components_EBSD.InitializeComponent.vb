' Every control declared for this form is created and named after its field, then placed as in its
' sibling window Components_XIPF, which holds the same controls under the same names (Panel19 and
' Panel6 stand where Components_XIPF has Panel1 and Panel_EBSD); the component lists hold the entries
' the selection code handles.
Partial Public Class Components_EBSD
    Inherits System.Windows.Forms.Form

    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.Panel19 = New Panel()
        Me.Panel19.Name = "Panel19"
        Me.Label99 = New Label()
        Me.Label99.Name = "Label99"
        Me.LinkLabel2 = New LinkLabel()
        Me.LinkLabel2.Name = "LinkLabel2"
        Me.CB_GB_IDEAL = New CheckBox()
        Me.CB_GB_IDEAL.Name = "CB_GB_IDEAL"
        Me.TB_ref = New TextBox()
        Me.TB_ref.Name = "TB_ref"
        Me.Label4 = New Label()
        Me.Label4.Name = "Label4"
        Me.Label34 = New Label()
        Me.Label34.Name = "Label34"
        Me.btn_createmapideal = New Button()
        Me.btn_createmapideal.Name = "btn_createmapideal"
        Me.Label50 = New Label()
        Me.Label50.Name = "Label50"
        Me.btn_save = New Button()
        Me.btn_save.Name = "btn_save"
        Me.ComboBoxColoringBGideal = New ComboBox()
        Me.ComboBoxColoringBGideal.Name = "ComboBoxColoringBGideal"
        ' Load picks from these lists: their entries are the ones the map code reads, as in Components_XIPF.
        Me.ComboBoxColoringBGideal.Items.AddRange(New Object() {"Band Contrast", "Band Slope", "M. A. D.", "Custom Color..."})
        Me.Label13 = New Label()
        Me.Label13.Name = "Label13"
        Me.CB_SampleSymIdeal = New ComboBox()
        Me.CB_SampleSymIdeal.Name = "CB_SampleSymIdeal"
        Me.CB_SampleSymIdeal.Items.AddRange(New Object() {"Triclinic", "Monoclinic / X", "Monoclinic / Y", "Monoclinic / Z", "Orthorhombic"})
        Me.Label5 = New Label()
        Me.Label5.Name = "Label5"
        Me.CB_colorbartype = New ComboBox()
        Me.CB_colorbartype.Name = "CB_colorbartype"
        Me.CB_colorbartype.Items.AddRange(New Object() {"From White", "From Black", "Transparent", "No Variation"})
        Me.Labelmod = New Label()
        Me.Labelmod.Name = "Labelmod"
        Me.RotationAngle = New TextBox()
        Me.RotationAngle.Name = "RotationAngle"
        Me.Label11 = New Label()
        Me.Label11.Name = "Label11"
        Me.Label14 = New Label()
        Me.Label14.Name = "Label14"
        Me.Label10 = New Label()
        Me.Label10.Name = "Label10"
        Me.Label51 = New Label()
        Me.Label51.Name = "Label51"
        Me.Label9 = New Label()
        Me.Label9.Name = "Label9"
        Me.lbl_compo_sample_sym = New Label()
        Me.lbl_compo_sample_sym.Name = "lbl_compo_sample_sym"
        Me.Btn_Compcolor = New Button()
        Me.Btn_Compcolor.Name = "Btn_Compcolor"
        Me.TBRotAx1 = New TextBox()
        Me.TBRotAx1.Name = "TBRotAx1"
        Me.ListView_compo_ebsd = New ListView()
        Me.ListView_compo_ebsd.Name = "ListView_compo_ebsd"
        Me.LinkLabel1 = New LinkLabel()
        Me.LinkLabel1.Name = "LinkLabel1"
        Me.Btn_color = New Button()
        Me.Btn_color.Name = "Btn_color"
        Me.Btn_Modify = New Button()
        Me.Btn_Modify.Name = "Btn_Modify"
        Me.Btn_Rot = New Button()
        Me.Btn_Rot.Name = "Btn_Rot"
        Me.TBRotAx3 = New TextBox()
        Me.TBRotAx3.Name = "TBRotAx3"
        Me.btn_remove = New Button()
        Me.btn_remove.Name = "btn_remove"
        Me.Label16 = New Label()
        Me.Label16.Name = "Label16"
        Me.btn_Add = New Button()
        Me.btn_Add.Name = "btn_Add"
        Me.TBRotAx2 = New TextBox()
        Me.TBRotAx2.Name = "TBRotAx2"
        Me.RB_single = New RadioButton()
        Me.RB_single.Name = "RB_single"
        Me.NUD_Spread = New NumericUpDown()
        Me.NUD_Spread.Name = "NUD_Spread"
        Me.TB_Mh = New TextBox()
        Me.TB_Mh.Name = "TB_Mh"
        Me.TB_Mu = New TextBox()
        Me.TB_Mu.Name = "TB_Mu"
        Me.RB_list = New RadioButton()
        Me.RB_list.Name = "RB_list"
        Me.TB_P1 = New TextBox()
        Me.TB_P1.Name = "TB_P1"
        Me.RB_Miller = New RadioButton()
        Me.RB_Miller.Name = "RB_Miller"
        Me.Label18 = New Label()
        Me.Label18.Name = "Label18"
        Me.RB_Euler = New RadioButton()
        Me.RB_Euler.Name = "RB_Euler"
        Me.Label19 = New Label()
        Me.Label19.Name = "Label19"
        Me.CB_Components = New ComboBox()
        Me.CB_Components.Name = "CB_Components"
        Me.NUDPhase = New NumericUpDown()
        Me.NUDPhase.Name = "NUDPhase"
        Me.CB_Ideal = New ComboBox()
        Me.CB_Ideal.Name = "CB_Ideal"
        Me.lbl_eulmin = New Label()
        Me.lbl_eulmin.Name = "lbl_eulmin"
        Me.TB_NAME = New TextBox()
        Me.TB_NAME.Name = "TB_NAME"
        Me.Label21 = New Label()
        Me.Label21.Name = "Label21"
        Me.TB_Mk = New TextBox()
        Me.TB_Mk.Name = "TB_Mk"
        Me.Label20 = New Label()
        Me.Label20.Name = "Label20"
        Me.TB_Ml = New TextBox()
        Me.TB_Ml.Name = "TB_Ml"
        Me.TB_P2 = New TextBox()
        Me.TB_P2.Name = "TB_P2"
        Me.TB_Mv = New System.Windows.Forms.TextBox()
        Me.TB_Mv.Name = "TB_Mv"
        Me.TB_P0 = New System.Windows.Forms.TextBox()
        Me.TB_P0.Name = "TB_P0"
        Me.TB_Mw = New System.Windows.Forms.TextBox()
        Me.TB_Mw.Name = "TB_Mw"
        Me.DataGridView1 = New System.Windows.Forms.DataGridView()
        Me.DataGridView1.Name = "DataGridView1"
        Me.Chart1 = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.Chart1.Name = "Chart1"
        Me.ColorDialog1 = New System.Windows.Forms.ColorDialog()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.Panel5.Name = "Panel5"
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.Panel4.Name = "Panel4"
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.Panel3.Name = "Panel3"
        Me.Panel_Export = New System.Windows.Forms.Panel()
        Me.Panel_Export.Name = "Panel_Export"
        Me.Label137 = New System.Windows.Forms.Label()
        Me.Label137.Name = "Label137"
        Me.Panel6 = New System.Windows.Forms.Panel()
        Me.Panel6.Name = "Panel6"
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label1.Name = "Label1"
        Me.CB_partition_files = New System.Windows.Forms.CheckBox()
        Me.CB_partition_files.Name = "CB_partition_files"
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog()
        Me.OpenFileDialog_components_ebsd = New System.Windows.Forms.OpenFileDialog()
        Me.SaveFileDialog_components_ebsd = New System.Windows.Forms.SaveFileDialog()
        Me.panel_euler = New System.Windows.Forms.Panel()
        Me.panel_euler.Name = "panel_euler"
        Me.TB_P1max = New System.Windows.Forms.TextBox()
        Me.TB_P1max.Name = "TB_P1max"
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label6.Name = "Label6"
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label2.Name = "Label2"
        Me.TB_P2max = New System.Windows.Forms.TextBox()
        Me.TB_P2max.Name = "TB_P2max"
        Me.TB_P0max = New System.Windows.Forms.TextBox()
        Me.TB_P0max.Name = "TB_P0max"
        Me.Panel_miller_fibre = New System.Windows.Forms.Panel()
        Me.Panel_miller_fibre.Name = "Panel_miller_fibre"
        Me.CB_fibre = New System.Windows.Forms.CheckBox()
        Me.CB_fibre.Name = "CB_fibre"
        Me.Panel_euler_fibre = New System.Windows.Forms.Panel()
        Me.Panel_euler_fibre.Name = "Panel_euler_fibre"
        Me.Panel_miller = New System.Windows.Forms.Panel()
        Me.Panel_miller.Name = "Panel_miller"
        Me.RB_mil_fibre_direction = New System.Windows.Forms.RadioButton()
        Me.RB_mil_fibre_direction.Name = "RB_mil_fibre_direction"
        Me.RB_mil_fibre_plane = New System.Windows.Forms.RadioButton()
        Me.RB_mil_fibre_plane.Name = "RB_mil_fibre_plane"
        Me.Panel7 = New System.Windows.Forms.Panel()
        Me.Panel7.Name = "Panel7"
        Me.RB_perpendicular = New System.Windows.Forms.RadioButton()
        Me.RB_perpendicular.Name = "RB_perpendicular"
        Me.RB_parallele = New System.Windows.Forms.RadioButton()
        Me.RB_parallele.Name = "RB_parallele"
        Me.TB_hu_fibre = New System.Windows.Forms.TextBox()
        Me.TB_hu_fibre.Name = "TB_hu_fibre"
        Me.Lbl_miller_fibre_indices = New System.Windows.Forms.Label()
        Me.Lbl_miller_fibre_indices.Name = "Lbl_miller_fibre_indices"
        Me.TB_kv_fibre = New System.Windows.Forms.TextBox()
        Me.TB_kv_fibre.Name = "TB_kv_fibre"
        Me.TB_lw_fibre = New System.Windows.Forms.TextBox()
        Me.TB_lw_fibre.Name = "TB_lw_fibre"
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label17.Name = "Label17"
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label15.Name = "Label15"
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label12.Name = "Label12"
        Me.TB_SA_X = New System.Windows.Forms.TextBox()
        Me.TB_SA_X.Name = "TB_SA_X"
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label7.Name = "Label7"
        Me.TB_SA_Y = New System.Windows.Forms.TextBox()
        Me.TB_SA_Y.Name = "TB_SA_Y"
        Me.TB_SA_Z = New System.Windows.Forms.TextBox()
        Me.TB_SA_Z.Name = "TB_SA_Z"
        Me.lbl_hexa_conv = New System.Windows.Forms.Label()
        Me.lbl_hexa_conv.Name = "lbl_hexa_conv"
        Me.NUD_rot_ECAE = New System.Windows.Forms.NumericUpDown()
        Me.NUD_rot_ECAE.Name = "NUD_rot_ECAE"
        Me.lbl_ECAE_rot = New System.Windows.Forms.Label()
        Me.lbl_ECAE_rot.Name = "lbl_ECAE_rot"
        Me.CB_Components.Items.AddRange(New Object() {"Sheared fcc", "Sheared bcc", "Sheared hcp", "Rolled fcc", "Rolled bcc", "Rolled hcp", "ECAE fcc", "ECAE bcc", "ECAE hcp", "User Defined"})
        Me.CB_Ideal.Items.AddRange(New Object() {"Cube", "Goss", "Brass", "Copper", "S1", "S2", "S3", "Taylor", "RotGoss", "RotBrass", "Alpha1", "Alpha2", "Alpha3",
            "Gamma1", "Gamma2", "Zeta", "A1*", "A2*", "Abar", "A", "C", "Bbar", "B", "D1", "D2", "E1", "E2", "F", "J1", "J2", "T", "RH1", "RH2"})
        Me.SuspendLayout()
        Dim place = Sub(c As Control, parent As Control, x As Integer, y As Integer, w As Integer, h As Integer, txt As String)
                        c.SetBounds(x, y, w, h)
                        If txt IsNot Nothing Then c.Text = txt
                        If TypeOf c Is Label OrElse TypeOf c Is CheckBox OrElse TypeOf c Is RadioButton Then c.AutoSize = True
                        parent.Controls.Add(c)
                    End Sub
        Dim sombre As Color = Color.FromArgb(38, 46, 54)
        Me.BackColor = sombre
        Me.ForeColor = Color.DodgerBlue
        For Each p In {Me.Panel3, Me.Panel4, Me.Panel5}
            p.BackColor = Color.FromArgb(68, 76, 84)
            p.Size = New Size(1, 1)
            Me.Controls.Add(p)
        Next
        Me.Panel3.Dock = DockStyle.Bottom
        Me.Panel4.Dock = DockStyle.Right
        Me.Panel5.Dock = DockStyle.Left
        ' Label4 is the title bar the form is dragged by.
        place(Me.Label4, Me, 5, 5, 420, 28, "Texture Components")
        Me.Label4.AutoSize = False
        Me.Label4.Size = New Size(420, 28)
        Me.Label4.Font = New Font("Segoe UI", 11.25!, FontStyle.Bold)
        ' How a component is defined (Components_XIPF's Panel1).
        place(Me.Panel19, Me, 5, 37, 420, 277, Nothing)
        place(Me.Label16, Me.Panel19, 0, 0, 420, 19, "Select From")
        Me.Label16.AutoSize = False
        Me.Label16.Size = New Size(420, 22)
        Me.Label16.Font = New Font("Segoe UI", 11.25!, FontStyle.Bold)
        place(Me.RB_Euler, Me.Panel19, 11, 27, 90, 19, "From Euler")
        place(Me.RB_Miller, Me.Panel19, 11, 54, 90, 19, "From Miller")
        place(Me.RB_list, Me.Panel19, 106, 26, 80, 19, "From List:")
        place(Me.RB_single, Me.Panel19, 106, 54, 80, 19, "Defined")
        place(Me.CB_Components, Me.Panel19, 188, 27, 132, 21, Nothing)
        place(Me.CB_Ideal, Me.Panel19, 188, 54, 132, 21, Nothing)
        Me.CB_Components.Enabled = False
        Me.CB_Ideal.Enabled = False
        place(Me.lbl_ECAE_rot, Me.Panel19, 333, 29, 85, 17, "ECAE Rot (°):")
        place(Me.NUD_rot_ECAE, Me.Panel19, 336, 53, 56, 20, Nothing)
        Me.NUD_rot_ECAE.Minimum = -360
        Me.NUD_rot_ECAE.Maximum = 360
        Me.NUD_rot_ECAE.Value = 45
        Me.lbl_ECAE_rot.Visible = False
        Me.NUD_rot_ECAE.Visible = False
        place(Me.CB_fibre, Me.Panel19, 11, 82, 60, 19, "Fibre")
        place(Me.Label2, Me.Panel19, 18, 117, 45, 17, "Phase:")
        place(Me.NUDPhase, Me.Panel19, 66, 115, 41, 20, Nothing)
        Me.NUDPhase.Minimum = 1
        place(Me.Label99, Me.Panel19, 19, 142, 45, 17, "Name:")
        place(Me.TB_NAME, Me.Panel19, 66, 141, 41, 20, "ID")
        place(Me.Label1, Me.Panel19, 24, 193, 42, 17, "Color:")
        place(Me.Btn_color, Me.Panel19, 66, 195, 41, 13, Nothing)
        Me.Btn_color.FlatStyle = FlatStyle.Flat
        Me.Btn_color.BackColor = Color.Honeydew
        place(Me.Label6, Me.Panel19, 2, 217, 64, 17, "Disor. (°):")
        place(Me.NUD_Spread, Me.Panel19, 66, 215, 41, 20, Nothing)
        Me.NUD_Spread.Minimum = 1
        Me.NUD_Spread.Maximum = 20
        Me.NUD_Spread.Value = 20
        place(Me.lbl_compo_sample_sym, Me.Panel19, 131, 220, 138, 17, "Component Symmetry:")
        place(Me.CB_SampleSymIdeal, Me.Panel19, 269, 218, 122, 21, Nothing)
        place(Me.Label50, Me.Panel19, 8, 248, 121, 17, "Rotation Angle (°):")
        place(Me.RotationAngle, Me.Panel19, 129, 247, 34, 20, "0")
        place(Me.Label51, Me.Panel19, 167, 249, 140, 17, "Sample Rotation Axis:")
        place(Me.TBRotAx1, Me.Panel19, 307, 248, 24, 20, "0")
        place(Me.TBRotAx2, Me.Panel19, 337, 248, 24, 20, "0")
        place(Me.TBRotAx3, Me.Panel19, 367, 248, 24, 20, "1")
        For Each cb In {Me.CB_Components, Me.CB_Ideal, Me.CB_SampleSymIdeal, Me.ComboBoxColoringBGideal, Me.CB_colorbartype}
            cb.DropDownStyle = ComboBoxStyle.DropDownList
        Next
        ' Euler angles, with the end angles of a fibre (Load moves the panels to their place).
        place(Me.panel_euler, Me.Panel19, 116, 85, 243, 80, Nothing)
        place(Me.Label19, Me.panel_euler, 52, 7, 170, 17, "   φ1             Φ              φ2")
        place(Me.Label18, Me.panel_euler, 10, 27, 40, 17, "Start:")
        place(Me.TB_P1, Me.panel_euler, 52, 25, 50, 20, "0")
        place(Me.TB_P0, Me.panel_euler, 108, 25, 50, 20, "0")
        place(Me.TB_P2, Me.panel_euler, 164, 25, 50, 20, "0")
        place(Me.Panel_euler_fibre, Me.panel_euler, 5, 46, 221, 34, Nothing)
        place(Me.Label17, Me.Panel_euler_fibre, 8, 5, 38, 17, "End:")
        place(Me.TB_P1max, Me.Panel_euler_fibre, 47, 5, 50, 20, "0")
        place(Me.TB_P0max, Me.Panel_euler_fibre, 103, 5, 50, 20, "0")
        place(Me.TB_P2max, Me.Panel_euler_fibre, 159, 5, 50, 20, "0")
        place(Me.lbl_eulmin, Me.panel_euler, 220, 27, 20, 17, Nothing)
        ' Miller indices: (h k l) // z and [u v w] // x.
        place(Me.Panel_miller, Me.Panel19, 116, 85, 243, 80, Nothing)
        place(Me.Label21, Me.Panel_miller, 0, 25, 52, 17, "hkl //z")
        place(Me.TB_Mh, Me.Panel_miller, 52, 23, 50, 20, "1")
        place(Me.TB_Mk, Me.Panel_miller, 108, 23, 50, 20, "0")
        place(Me.TB_Ml, Me.Panel_miller, 164, 23, 50, 20, "0")
        place(Me.Label20, Me.Panel_miller, 0, 51, 52, 17, "uvw //x")
        place(Me.TB_Mu, Me.Panel_miller, 52, 50, 50, 20, "1")
        place(Me.TB_Mv, Me.Panel_miller, 108, 50, 50, 20, "1")
        place(Me.TB_Mw, Me.Panel_miller, 164, 50, 50, 20, "1")
        ' Miller fibre: a crystal direction or plane normal along a sample axis.
        place(Me.Panel_miller_fibre, Me.Panel19, 121, 74, 274, 114, Nothing)
        place(Me.RB_mil_fibre_direction, Me.Panel_miller_fibre, 7, 4, 80, 19, "Direction")
        place(Me.RB_mil_fibre_plane, Me.Panel_miller_fibre, 90, 4, 110, 19, "Plane normal")
        place(Me.Lbl_miller_fibre_indices, Me.Panel_miller_fibre, 30, 28, 55, 17, "u, v, w")
        place(Me.TB_hu_fibre, Me.Panel_miller_fibre, 88, 26, 50, 20, "1")
        place(Me.TB_kv_fibre, Me.Panel_miller_fibre, 144, 26, 50, 20, "1")
        place(Me.TB_lw_fibre, Me.Panel_miller_fibre, 200, 26, 50, 20, "1")
        place(Me.Label9, Me.Panel_miller_fibre, 7, 50, 170, 17, "Parallele to sample axis :")
        place(Me.Panel7, Me.Panel_miller_fibre, 200, 97, 229, 23, Nothing)
        place(Me.RB_parallele, Me.Panel7, 4, 0, 87, 19, "Parallele to")
        place(Me.RB_perpendicular, Me.Panel7, 93, 0, 117, 19, "Perpendicular to")
        Me.Panel7.Visible = False
        place(Me.Label7, Me.Panel_miller_fibre, 35, 72, 50, 17, "x, y, z")
        place(Me.TB_SA_X, Me.Panel_miller_fibre, 88, 71, 50, 20, "0")
        place(Me.TB_SA_Y, Me.Panel_miller_fibre, 144, 71, 50, 20, "0")
        place(Me.TB_SA_Z, Me.Panel_miller_fibre, 200, 71, 50, 20, "1")
        place(Me.lbl_hexa_conv, Me.Panel_miller_fibre, 7, 95, 230, 15, "For hexagonal check the convention")
        Me.RB_mil_fibre_direction.Checked = True
        Me.RB_parallele.Checked = True
        Me.RB_Euler.Checked = True
        ' The components list and the buttons that act on it, each with its caption below.
        place(Me.Panel_Export, Me, 5, 320, 420, 330, Nothing)
        place(Me.Label137, Me.Panel_Export, 0, 0, 420, 19, "Orientations")
        Me.Label137.AutoSize = False
        Me.Label137.Size = New Size(420, 22)
        Me.Label137.Font = New Font("Segoe UI", 11.25!, FontStyle.Bold)
        place(Me.ListView_compo_ebsd, Me.Panel_Export, 3, 24, 414, 167, Nothing)
        Me.ListView_compo_ebsd.CheckBoxes = True
        Me.ListView_compo_ebsd.View = View.List
        Me.ListView_compo_ebsd.MultiSelect = False
        Me.ListView_compo_ebsd.HideSelection = False
        Me.ListView_compo_ebsd.BackColor = Color.FromArgb(43, 51, 59)
        Dim boutons = {Me.Btn_Compcolor, Me.Btn_Modify, Me.Btn_Rot, Me.btn_remove, Me.btn_Add, Me.btn_save, Me.btn_createmapideal}
        Dim legendes = {Me.Label13, Me.Labelmod, Me.Label14, Me.Label12, Me.Label11, Me.Label10, Me.Label15}
        Dim textes = {"Color", "Modify", "Rotate", "Remove", "Add", "Save", "Evaluate"}
        For k = 0 To 6
            place(boutons(k), Me.Panel_Export, 8 + 58 * k, 195, 55, 55, Nothing)
            boutons(k).FlatStyle = FlatStyle.Flat
            place(legendes(k), Me.Panel_Export, 8 + 58 * k, 253, 58, 17, textes(k))
        Next
        place(Me.LinkLabel1, Me.Panel_Export, 6, 272, 410, 32, Nothing)
        Me.LinkLabel1.AutoSize = False
        Me.LinkLabel1.Size = New Size(410, 32)
        place(Me.LinkLabel2, Me.Panel_Export, 3, 307, 59, 13, Nothing)
        place(Me.TB_ref, Me.Panel_Export, 45, 305, 370, 14, Nothing)
        Me.LinkLabel1.Visible = False
        Me.LinkLabel2.Visible = False
        Me.TB_ref.Visible = False
        ' Map options (Components_XIPF's Panel_EBSD).
        place(Me.Panel6, Me, 5, 651, 420, 80, Nothing)
        place(Me.Label34, Me.Panel6, 5, 28, 88, 17, "Bgd coloring:")
        place(Me.ComboBoxColoringBGideal, Me.Panel6, 96, 26, 108, 21, Nothing)
        place(Me.Label5, Me.Panel6, 222, 28, 62, 17, "Colorbar:")
        place(Me.CB_colorbartype, Me.Panel6, 287, 26, 122, 21, Nothing)
        place(Me.CB_partition_files, Me.Panel6, 11, 55, 270, 19, "Generate an TORVATRO file for each comp.")
        place(Me.CB_GB_IDEAL, Me.Panel6, 11, 3, 200, 19, "Add Grain Boundaries")
        ' Volume fractions: the bar chart and its table.
        place(Me.Chart1, Me, 439, 5, 779, 609, Nothing)
        Me.Chart1.ChartAreas.Add(New System.Windows.Forms.DataVisualization.Charting.ChartArea("ChartArea1"))
        Me.Chart1.BackColor = sombre
        Me.Chart1.ChartAreas(0).BackColor = sombre
        Me.Chart1.Visible = False
        place(Me.DataGridView1, Me, 435, 631, 777, 92, Nothing)
        Me.DataGridView1.AllowUserToAddRows = False
        Me.DataGridView1.ForeColor = Color.Black
        Me.DataGridView1.BackgroundColor = sombre
        Me.ClientSize = New Size(1224, 733)
        Me.Name = "Components_EBSD"
        Me.Text = "Texture Components"
        Me.ResumeLayout(False)
    End Sub

End Class
