Partial Class Colorbars
    Inherits System.Windows.Forms.Form

    Friend WithEvents PB_colorbar_MATLABCOOL As PictureBox
    Friend WithEvents PB_colorbar_MATLABBONE As PictureBox
    Friend WithEvents PB_colorbar_MATLABSPRING As PictureBox
    Friend WithEvents PB_colorbar_MATLABSUMMER As PictureBox
    Friend WithEvents PB_colorbar_MATLABAUTOMN As PictureBox
    Friend WithEvents PB_colorbar_MATLABWINTER As PictureBox
    Friend WithEvents lbl_colorbar_ATEXPOSNEG As Label
    Friend WithEvents lbl_colorbar_TORVATRO As Label
    Friend WithEvents lbl_colorbar_MATLABPINK As Label
    Friend WithEvents lbl_colorbar_MATLABWINTER As Label
    Friend WithEvents lbl_colorbar_MATLABCOPPER As Label
    Friend WithEvents lbl_colorbar_MATLABAUTOMN As Label
    Friend WithEvents lbl_colorbar_MATLABBONE As Label
    Friend WithEvents lbl_colorbar_MATLABCOOL As Label
    Friend WithEvents lbl_colorbar_MATLABSUMMER As Label
    Friend WithEvents lbl_colorbar_MATLABHOT As Label
    Friend WithEvents lbl_colorbar_MATLABSPRING As Label
    Friend WithEvents lbl_colorbar_MATLABHSV As Label
    Friend WithEvents lbl_colorbar_MATLABJET As Label
    Friend WithEvents lbl_colorbar_MATPLOTLIBTURBO As Label
    Friend WithEvents lbl_colorbar_MATPLOTLIBCIVIDIS As Label
    Friend WithEvents lbl_colorbar_MATPLOTLIBMAGMA As Label
    Friend WithEvents lbl_colorbar_MATPLOTLIBINFERNO As Label
    Friend WithEvents lbl_colorbar_MATPLOTLIBPLASMA As Label
    Friend WithEvents lbl_colorbar_MATPLOTLIBVIRIDIS As Label
    Friend WithEvents lbl_colorbar_MATPLOTLIBSEISMICPOSNEG As Label
    Friend WithEvents lbl_colorbar_MATLABPARULA As Label
    Friend WithEvents PB_colorbar_MATLABPARULA As PictureBox
    Friend WithEvents Label1 As Label
    Friend WithEvents lbl_colorbar_PRWCOOLTOWARM As Label
    Friend WithEvents lbl_colorbar_PRWRAINBOWDES As Label
    Friend WithEvents lbl_colorbar_PRWCOLDANDHOT As Label
    Friend WithEvents lbl_colorbar_PRWRAINBOWUNI As Label
    Friend WithEvents lbl_colorbar_PRWLINEARGREEN As Label
End Class
