Partial Class Colorbars
    Inherits System.Windows.Forms.Form

    Friend WithEvents Panel7 As Panel
    Friend WithEvents Panel5 As Panel
    Friend WithEvents Panel6 As Panel
    Friend WithEvents Panel4 As Panel
    Friend WithEvents PB_colorbar_TORVATRO As PictureBox
    Friend WithEvents PB_colorbar_ATEXPOSNEG As PictureBox
    Friend WithEvents PB_colorbar_PRWCOOLTOWARMEXT As PictureBox
    Friend WithEvents PB_colorbar_PRWBBRADIATION As PictureBox
    Friend WithEvents PB_colorbar_PRWBGO As PictureBox
    Friend WithEvents PB_colorbar_PRWBBW As PictureBox
    Friend WithEvents PB_colorbar_PRWLINEARGREEN As PictureBox
    Friend WithEvents PB_colorbar_PRWRAINBOWUNI As PictureBox
    Friend WithEvents PB_colorbar_PRWCOLDANDHOT As PictureBox
    Friend WithEvents PB_colorbar_PRWRAINBOWDES As PictureBox
    Friend WithEvents PB_colorbar_PRWCOOLTOWARM As PictureBox
    Friend WithEvents PB_colorbar_PRWGRAYANDHOT As PictureBox
    Friend WithEvents PB_colorbar_MATPLOTLIBPLASMA As PictureBox
    Friend WithEvents PB_colorbar_MATPLOTLIBTURBO As PictureBox
    Friend WithEvents PB_colorbar_MATPLOTLIBVIRIDIS As PictureBox
    Friend WithEvents PB_colorbar_MATPLOTLIBINFERNO As PictureBox
    Friend WithEvents PB_colorbar_MATPLOTLIBMAGMA As PictureBox
    Friend WithEvents PB_colorbar_MATPLOTLIBCIVIDIS As PictureBox
    Friend WithEvents PB_colorbar_MATPLOTLIBSEISMICPOSNEG As PictureBox
    Friend WithEvents PB_colorbar_MATLABPINK As PictureBox
    Friend WithEvents PB_colorbar_MATLABCOPPER As PictureBox
    Friend WithEvents PB_colorbar_MATLABHOT As PictureBox
    Friend WithEvents PB_colorbar_MATLABJET As PictureBox
    Friend WithEvents PB_colorbar_MATLABHSV As PictureBox
End Class
