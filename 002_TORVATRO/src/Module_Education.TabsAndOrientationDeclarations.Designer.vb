Partial Class Module_Education
    Inherits System.Windows.Forms.Form

    Friend WithEvents NUD_PF2_K As System.Windows.Forms.NumericUpDown
    Friend WithEvents NUD_PF2_H As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents NUD_PF1_L As System.Windows.Forms.NumericUpDown
    Friend WithEvents NUD_PF1_K As System.Windows.Forms.NumericUpDown
    Friend WithEvents NUD_PF1_H As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label256 As System.Windows.Forms.Label
    Friend WithEvents btn_6_XD_YB_ZR As System.Windows.Forms.Button
    Friend WithEvents btn_4_XH_YG_ZS As System.Windows.Forms.Button
    Friend WithEvents btn_8_XG_YH_ZR As System.Windows.Forms.Button
    Friend WithEvents btn_3_XD_YH_ZS As System.Windows.Forms.Button
    Friend WithEvents btn_5_XB_YG_ZR As System.Windows.Forms.Button
    Friend WithEvents btn_1_XG_YB_ZS As System.Windows.Forms.Button
    Friend WithEvents btn_2_XB_YD_ZS As System.Windows.Forms.Button
    Friend WithEvents btn_7_XH_YD_ZR As System.Windows.Forms.Button
    Friend WithEvents TabControl_Education As System.Windows.Forms.TabControl
    Friend WithEvents Tab_General As System.Windows.Forms.TabPage
    Friend WithEvents Tab_FDP As System.Windows.Forms.TabPage
    Friend WithEvents Tab_IPF As System.Windows.Forms.TabPage
    Friend WithEvents Tab_Euler As System.Windows.Forms.TabPage
    Friend WithEvents PB_IPF_1 As System.Windows.Forms.PictureBox
    Friend WithEvents PB_IPF_2 As System.Windows.Forms.PictureBox
    Friend WithEvents PB_IPF_3 As System.Windows.Forms.PictureBox
    Friend WithEvents NUD_IPF_Z_3 As System.Windows.Forms.NumericUpDown
    Friend WithEvents NUD_IPF_Y_3 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents NUD_IPF_X_3 As System.Windows.Forms.NumericUpDown
    Friend WithEvents NUD_IPF_X_1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents NUD_IPF_Y_1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents NUD_IPF_Z_2 As System.Windows.Forms.NumericUpDown
    Friend WithEvents NUD_IPF_Z_1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents NUD_IPF_Y_2 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents NUD_IPF_X_2 As System.Windows.Forms.NumericUpDown
    Friend WithEvents lbl_uvw As System.Windows.Forms.Label
    Friend WithEvents lbl_hkl As System.Windows.Forms.Label
    Friend WithEvents NUD_q4 As System.Windows.Forms.NumericUpDown
    Friend WithEvents NUD_q3 As System.Windows.Forms.NumericUpDown
    Friend WithEvents NUD_Mw As System.Windows.Forms.NumericUpDown
    Friend WithEvents NUD_AA1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents NUD_Mh As System.Windows.Forms.NumericUpDown
    Friend WithEvents NUD_q1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents NUD_Mu As System.Windows.Forms.NumericUpDown
    Friend WithEvents NUD_AA2 As System.Windows.Forms.NumericUpDown
    Friend WithEvents NUD_q2 As System.Windows.Forms.NumericUpDown
    Friend WithEvents NUD_Mk As System.Windows.Forms.NumericUpDown

End Class
