Partial Class Euler_Sections
    Inherits System.Windows.Forms.Form

    Friend WithEvents Pict_ODF_69 As PictureBox
    Friend WithEvents Pict_ODF_70 As PictureBox
    Friend WithEvents Pict_ODF_71 As PictureBox
    Friend WithEvents Pict_ODF_72 As PictureBox
    Friend WithEvents Pict_ODF_73 As PictureBox
    Friend WithEvents Pict_ODF_74 As PictureBox
    Friend WithEvents Pict_ODF_75 As PictureBox
    Friend WithEvents Pict_ODF_76 As PictureBox
    Friend WithEvents Pict_ODF_77 As PictureBox
    Friend WithEvents Pict_ODF_78 As PictureBox
    Friend WithEvents Pict_ODF_79 As PictureBox
    Friend WithEvents Pict_ODF_80 As PictureBox
    Friend WithEvents Pict_ODF_81 As PictureBox
    Friend WithEvents Pict_ODF_82 As PictureBox
    Friend WithEvents Pict_ODF_83 As PictureBox
    Friend WithEvents Pict_ODF_84 As PictureBox
    Friend WithEvents Pict_ODF_85 As PictureBox
    Friend WithEvents Pict_ODF_86 As PictureBox
    Friend WithEvents Pict_ODF_87 As PictureBox
    Friend WithEvents Pict_ODF_88 As PictureBox
    Friend WithEvents Pict_ODF_89 As PictureBox
    Friend WithEvents Pict_ODF_90 As PictureBox
    Friend WithEvents Pict_ODF_91 As PictureBox
    Friend WithEvents Pict_ODF_92 As PictureBox
    Friend WithEvents Pict_ODF_93 As PictureBox
    Friend WithEvents Pict_ODF_94 As PictureBox
    Friend WithEvents Pict_ODF_95 As PictureBox
    Friend WithEvents Pict_ODF_96 As PictureBox
    Friend WithEvents Pict_ODF_97 As PictureBox
    Friend WithEvents Pict_ODF_98 As PictureBox
    Friend WithEvents Pict_ODF_99 As PictureBox
End Class
