Partial Class Properties_Figures
    Inherits System.Windows.Forms.Form

    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Friend WithEvents Panel6 As System.Windows.Forms.Panel
    Friend WithEvents FlowLayoutPanel1 As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents Panel18 As System.Windows.Forms.Panel
    Friend WithEvents lbl_localval As System.Windows.Forms.Label
    Friend WithEvents Pict_PF_1 As System.Windows.Forms.PictureBox
    Friend WithEvents Pict_PF_2 As System.Windows.Forms.PictureBox
    Friend WithEvents Pict_PF_3 As System.Windows.Forms.PictureBox
    Friend WithEvents Pict_PF_4 As System.Windows.Forms.PictureBox
    Friend WithEvents Pict_PF_5 As System.Windows.Forms.PictureBox
    Friend WithEvents Pict_PF_6 As System.Windows.Forms.PictureBox
    Friend WithEvents Pict_PF_7 As System.Windows.Forms.PictureBox
    Friend WithEvents Pict_PF_8 As System.Windows.Forms.PictureBox
    Friend WithEvents Pict_PF_9 As System.Windows.Forms.PictureBox
    Friend WithEvents Pict_PF_10 As System.Windows.Forms.PictureBox
    Friend WithEvents Pict_PF_11 As System.Windows.Forms.PictureBox
    Friend WithEvents Pict_PF_12 As System.Windows.Forms.PictureBox
    Friend WithEvents Pict_PF_13 As System.Windows.Forms.PictureBox
    Friend WithEvents Pict_PF_14 As System.Windows.Forms.PictureBox
    Friend WithEvents Pict_PF_15 As System.Windows.Forms.PictureBox
    Friend WithEvents ToolStrip2 As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripBtn_Redraw As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripButton_Xray_Zoom_Plus As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton_Xray_Zoom_moins As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton_Xray_Zoom_Resize As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripBtn_RefSys As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStrip_MinMax As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripBtn_colorbar As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripBtn_axes As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripBtn_Wulf As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripBtn_Boule As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStrip_InstantPlot As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripBtn_help As System.Windows.Forms.ToolStripButton
    Friend WithEvents ContextMenuStrip_XRay As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents toolstrip_btn_save As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PrintDialog1 As System.Windows.Forms.PrintDialog
End Class
