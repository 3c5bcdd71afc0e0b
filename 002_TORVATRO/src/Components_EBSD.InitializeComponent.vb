' The designer layout of this form is not in the sources: every control declared for it is created,
' named after its field and put in the form (tab pages in the first tab control, tool-strip items in
' the first tool strip, menu items in the first context menu, grid columns in the first grid).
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
        Me.SuspendLayout()
        Me.Controls.Add(Me.Panel19)
        Me.Controls.Add(Me.Label99)
        Me.Controls.Add(Me.LinkLabel2)
        Me.Controls.Add(Me.CB_GB_IDEAL)
        Me.Controls.Add(Me.TB_ref)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label34)
        Me.Controls.Add(Me.btn_createmapideal)
        Me.Controls.Add(Me.Label50)
        Me.Controls.Add(Me.btn_save)
        Me.Controls.Add(Me.ComboBoxColoringBGideal)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.CB_SampleSymIdeal)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.CB_colorbartype)
        Me.Controls.Add(Me.Labelmod)
        Me.Controls.Add(Me.RotationAngle)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.Label51)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.lbl_compo_sample_sym)
        Me.Controls.Add(Me.Btn_Compcolor)
        Me.Controls.Add(Me.TBRotAx1)
        Me.Controls.Add(Me.ListView_compo_ebsd)
        Me.Controls.Add(Me.LinkLabel1)
        Me.Controls.Add(Me.Btn_color)
        Me.Controls.Add(Me.Btn_Modify)
        Me.Controls.Add(Me.Btn_Rot)
        Me.Controls.Add(Me.TBRotAx3)
        Me.Controls.Add(Me.btn_remove)
        Me.Controls.Add(Me.Label16)
        Me.Controls.Add(Me.btn_Add)
        Me.Controls.Add(Me.TBRotAx2)
        Me.Controls.Add(Me.RB_single)
        Me.Controls.Add(Me.NUD_Spread)
        Me.Controls.Add(Me.TB_Mh)
        Me.Controls.Add(Me.TB_Mu)
        Me.Controls.Add(Me.RB_list)
        Me.Controls.Add(Me.TB_P1)
        Me.Controls.Add(Me.RB_Miller)
        Me.Controls.Add(Me.Label18)
        Me.Controls.Add(Me.RB_Euler)
        Me.Controls.Add(Me.Label19)
        Me.Controls.Add(Me.CB_Components)
        Me.Controls.Add(Me.NUDPhase)
        Me.Controls.Add(Me.CB_Ideal)
        Me.Controls.Add(Me.lbl_eulmin)
        Me.Controls.Add(Me.TB_NAME)
        Me.Controls.Add(Me.Label21)
        Me.Controls.Add(Me.TB_Mk)
        Me.Controls.Add(Me.Label20)
        Me.Controls.Add(Me.TB_Ml)
        Me.Controls.Add(Me.TB_P2)
        Me.Controls.Add(Me.TB_Mv)
        Me.Controls.Add(Me.TB_P0)
        Me.Controls.Add(Me.TB_Mw)
        Me.Controls.Add(Me.DataGridView1)
        Me.Controls.Add(Me.Chart1)
        Me.Controls.Add(Me.Panel5)
        Me.Controls.Add(Me.Panel4)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.Panel_Export)
        Me.Controls.Add(Me.Label137)
        Me.Controls.Add(Me.Panel6)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.CB_partition_files)
        Me.Controls.Add(Me.panel_euler)
        Me.Controls.Add(Me.TB_P1max)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.TB_P2max)
        Me.Controls.Add(Me.TB_P0max)
        Me.Controls.Add(Me.Panel_miller_fibre)
        Me.Controls.Add(Me.CB_fibre)
        Me.Controls.Add(Me.Panel_euler_fibre)
        Me.Controls.Add(Me.Panel_miller)
        Me.Controls.Add(Me.RB_mil_fibre_direction)
        Me.Controls.Add(Me.RB_mil_fibre_plane)
        Me.Controls.Add(Me.Panel7)
        Me.Controls.Add(Me.RB_perpendicular)
        Me.Controls.Add(Me.RB_parallele)
        Me.Controls.Add(Me.TB_hu_fibre)
        Me.Controls.Add(Me.Lbl_miller_fibre_indices)
        Me.Controls.Add(Me.TB_kv_fibre)
        Me.Controls.Add(Me.TB_lw_fibre)
        Me.Controls.Add(Me.Label17)
        Me.Controls.Add(Me.Label15)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.TB_SA_X)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.TB_SA_Y)
        Me.Controls.Add(Me.TB_SA_Z)
        Me.Controls.Add(Me.lbl_hexa_conv)
        Me.Controls.Add(Me.NUD_rot_ECAE)
        Me.Controls.Add(Me.lbl_ECAE_rot)
        Me.Name = "Components_EBSD"
        Me.ResumeLayout(False)
    End Sub

End Class
