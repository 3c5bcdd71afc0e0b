Partial Class Euler_Sections
    Inherits System.Windows.Forms.Form

    Friend WithEvents Pict_ODF_8 As PictureBox
    Friend WithEvents Pict_ODF_9 As PictureBox
    Friend WithEvents Pict_ODF_10 As PictureBox
    Friend WithEvents Pict_ODF_11 As PictureBox
    Friend WithEvents Pict_ODF_12 As PictureBox
    Friend WithEvents Pict_ODF_13 As PictureBox
    Friend WithEvents Pict_ODF_14 As PictureBox
    Friend WithEvents Pict_ODF_15 As PictureBox
    Friend WithEvents Pict_ODF_16 As PictureBox
    Friend WithEvents Pict_ODF_17 As PictureBox
    Friend WithEvents Pict_ODF_18 As PictureBox
    Friend WithEvents Pict_ODF_19 As PictureBox
    Friend WithEvents Pict_ODF_20 As PictureBox
    Friend WithEvents Pict_ODF_21 As PictureBox
    Friend WithEvents Pict_ODF_22 As PictureBox
    Friend WithEvents Pict_ODF_23 As PictureBox
    Friend WithEvents Pict_ODF_24 As PictureBox
    Friend WithEvents Pict_ODF_25 As PictureBox
    Friend WithEvents Pict_ODF_26 As PictureBox
    Friend WithEvents Pict_ODF_27 As PictureBox
    Friend WithEvents Pict_ODF_28 As PictureBox
    Friend WithEvents Pict_ODF_29 As PictureBox
    Friend WithEvents Pict_ODF_30 As PictureBox
    Friend WithEvents lbl_localval As Label
    Friend WithEvents Pict_ODF_31 As PictureBox
    Friend WithEvents Pict_ODF_32 As PictureBox
    Friend WithEvents Pict_ODF_33 As PictureBox
    Friend WithEvents Pict_ODF_34 As PictureBox
    Friend WithEvents Pict_ODF_35 As PictureBox
    Friend WithEvents Pict_ODF_36 As PictureBox
    Friend WithEvents Pict_ODF_37 As PictureBox
End Class
