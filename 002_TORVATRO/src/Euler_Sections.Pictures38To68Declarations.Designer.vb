Partial Class Euler_Sections
    Inherits System.Windows.Forms.Form

    Friend WithEvents Pict_ODF_38 As PictureBox
    Friend WithEvents Pict_ODF_39 As PictureBox
    Friend WithEvents Pict_ODF_40 As PictureBox
    Friend WithEvents Pict_ODF_41 As PictureBox
    Friend WithEvents Pict_ODF_42 As PictureBox
    Friend WithEvents Pict_ODF_43 As PictureBox
    Friend WithEvents Pict_ODF_44 As PictureBox
    Friend WithEvents Pict_ODF_45 As PictureBox
    Friend WithEvents Pict_ODF_46 As PictureBox
    Friend WithEvents Pict_ODF_47 As PictureBox
    Friend WithEvents Pict_ODF_48 As PictureBox
    Friend WithEvents Pict_ODF_49 As PictureBox
    Friend WithEvents Pict_ODF_50 As PictureBox
    Friend WithEvents Pict_ODF_51 As PictureBox
    Friend WithEvents Pict_ODF_52 As PictureBox
    Friend WithEvents Pict_ODF_53 As PictureBox
    Friend WithEvents Pict_ODF_54 As PictureBox
    Friend WithEvents Pict_ODF_55 As PictureBox
    Friend WithEvents Pict_ODF_56 As PictureBox
    Friend WithEvents Pict_ODF_57 As PictureBox
    Friend WithEvents Pict_ODF_58 As PictureBox
    Friend WithEvents Pict_ODF_59 As PictureBox
    Friend WithEvents Pict_ODF_60 As PictureBox
    Friend WithEvents Pict_ODF_61 As PictureBox
    Friend WithEvents Pict_ODF_62 As PictureBox
    Friend WithEvents Pict_ODF_63 As PictureBox
    Friend WithEvents Pict_ODF_64 As PictureBox
    Friend WithEvents Pict_ODF_65 As PictureBox
    Friend WithEvents Pict_ODF_66 As PictureBox
    Friend WithEvents Pict_ODF_67 As PictureBox
    Friend WithEvents Pict_ODF_68 As PictureBox
End Class
