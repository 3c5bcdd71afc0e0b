Partial Class Euler_Sections
    Inherits System.Windows.Forms.Form

    Friend WithEvents Pict_ODF_100 As PictureBox
    Friend WithEvents Pict_ODF_101 As PictureBox
    Friend WithEvents Pict_ODF_102 As PictureBox
    Friend WithEvents Pict_ODF_103 As PictureBox
    Friend WithEvents Pict_ODF_104 As PictureBox
    Friend WithEvents Pict_ODF_105 As PictureBox
    Friend WithEvents Pict_ODF_106 As PictureBox
    Friend WithEvents Pict_ODF_107 As PictureBox
    Friend WithEvents Pict_ODF_108 As PictureBox
    Friend WithEvents Pict_ODF_109 As PictureBox
    Friend WithEvents Pict_ODF_110 As PictureBox
    Friend WithEvents Pict_ODF_111 As PictureBox
    Friend WithEvents Pict_ODF_112 As PictureBox
    Friend WithEvents Pict_ODF_113 As PictureBox
    Friend WithEvents Pict_ODF_114 As PictureBox
    Friend WithEvents Pict_ODF_115 As PictureBox
    Friend WithEvents Pict_ODF_116 As PictureBox
    Friend WithEvents Pict_ODF_117 As PictureBox
    Friend WithEvents Pict_ODF_118 As PictureBox
    Friend WithEvents Pict_ODF_119 As PictureBox
    Friend WithEvents Pict_ODF_120 As PictureBox
    Friend WithEvents Pict_ODF_121 As PictureBox
    Friend WithEvents Pict_ODF_Ref_Sys As PictureBox
    Friend WithEvents ContextMenuStrip_Euler As ContextMenuStrip
    Friend WithEvents ToolStripSeparator6 As ToolStripSeparator
    Friend WithEvents Toolstrip_Btn_Save As ToolStripMenuItem
    Friend WithEvents ToolStrip_clipboard As ToolStripMenuItem
    Friend WithEvents SaveFileDialog_Euler As SaveFileDialog
    Friend WithEvents Btn_Reset_Levels As Button
    Friend WithEvents ColorDialog1 As ColorDialog
    Friend WithEvents CB_Fond_Domain As CheckBox
    Friend WithEvents ToolStripSeparator5 As ToolStripSeparator
    Friend WithEvents ToolStrip_Add_Component As ToolStripMenuItem
    Friend WithEvents ToolStrip_Add_Report As ToolStripMenuItem
    Friend WithEvents ToolStrip_Btn_Save_All As ToolStripMenuItem
    Friend WithEvents ToolStrip_Add_Report_All As ToolStripMenuItem
    Friend WithEvents NUD_DirtProj_StepSize As NumericUpDown
End Class
