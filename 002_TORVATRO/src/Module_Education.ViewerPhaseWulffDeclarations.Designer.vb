Imports System.Drawing.Imaging

Partial Class Module_Education
    Inherits System.Windows.Forms.Form

    Friend WithEvents lbl_ZOOM As Label
    Friend WithEvents lbl_HROT As Label
    Friend WithEvents lbl_VROT As Label
    Friend WithEvents Label3 As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents Label1 As Label
    Friend WithEvents Label7 As Label
    Friend WithEvents TrB_Zoom As TrackBar
    Friend WithEvents TrB_Theta As TrackBar
    Friend WithEvents TrB_Alpha As TrackBar
    Public WithEvents ElementHost1 As Integration.ElementHost
    Friend WithEvents FP_Figures_de_Poles As FlowLayoutPanel
    Friend WithEvents FP_Inverse_Figures_de_Poles As FlowLayoutPanel
    Friend WithEvents Panel3D As Panel
    Friend WithEvents NUD_phi2 As NumericUpDown
    Friend WithEvents NUD_phi0 As NumericUpDown
    Friend WithEvents NUD_phi1 As NumericUpDown
    Friend WithEvents CB_show_lattice As CheckBox
    Friend WithEvents Panel_Texture_Hexa_Conv As Panel
    Friend WithEvents btn_Y_A As Button
    Friend WithEvents btn_X_A As Button
    Friend WithEvents RB_y_in_a As RadioButton
    Friend WithEvents RB_x_in_a As RadioButton
    Friend WithEvents Label_Texture_Hexa_Conv As Label
    Friend WithEvents Panel68 As Panel
    Friend WithEvents Label34 As Label
    Friend WithEvents btn_choose_phase As Button
    Friend WithEvents Label306 As Label
    Friend WithEvents Label324 As Label
    Friend WithEvents Label307 As Label
    Friend WithEvents Label308 As Label
    Friend WithEvents Label309 As Label
    Friend WithEvents Label311 As Label
    Friend WithEvents Label310 As Label
    Friend WithEvents CB_draw_faces As CheckBox
    Friend WithEvents PB_FDP_1 As PictureBox
    Friend WithEvents PB_FDP_2 As PictureBox
    Friend WithEvents PB_FDP_3 As PictureBox
    Friend WithEvents CB_Wulf As CheckBox
    Friend WithEvents RB_Equal_Area As RadioButton
    Friend WithEvents RB_stereo As RadioButton
    Friend WithEvents Panel10 As Panel
    Friend WithEvents NUD_taille_wulf As NumericUpDown
    Friend WithEvents Label33 As Label
    Friend WithEvents Label4 As Label
    Friend WithEvents Label51 As Label
    Friend WithEvents Label50 As Label
    Friend WithEvents NUD_wulf_ax3 As NumericUpDown
    Friend WithEvents NUD_wulf_ax2 As NumericUpDown
    Friend WithEvents NUD_wulf_ax1 As NumericUpDown
    Friend WithEvents NUD_wulf_rot As NumericUpDown
    Friend WithEvents NUD_PF3_L As NumericUpDown
    Friend WithEvents NUD_PF3_K As NumericUpDown
    Friend WithEvents NUD_PF3_H As NumericUpDown
    Friend WithEvents Label8 As Label
    Friend WithEvents NUD_PF2_L As NumericUpDown
End Class
