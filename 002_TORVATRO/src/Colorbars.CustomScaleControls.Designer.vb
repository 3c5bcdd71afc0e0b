Partial Class Colorbars
    Inherits System.Windows.Forms.Form

    Friend WithEvents lbl_colorbar_PRWBGO As Label
    Friend WithEvents lbl_colorbar_PRWBBW As Label
    Friend WithEvents lbl_colorbar_PRWBBRADIATION As Label
    Friend WithEvents lbl_colorbar_PRWCOOLTOWARMEXT As Label
    Friend WithEvents lbl_colorbar_PRWGRAYANDHOT As Label
    Friend WithEvents Btn_Select As Button
    Friend WithEvents btn_cancel As Button
    Friend WithEvents PB_colorbar_BLACKANDWHITE As PictureBox
    Friend WithEvents lbl_colorbar_BLACKANDWHITE As Label
    Friend WithEvents CB_colorbar_reverse As CheckBox
    Friend WithEvents PB_colorbar_CUSTOM As PictureBox
    Friend WithEvents btn_color2 As Button
    Friend WithEvents btn_color1 As Button
    Friend WithEvents ColorDialog_colorbars As ColorDialog
    Friend WithEvents lbl_colorbar_CUSTOM As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents CB_log As CheckBox
    Friend WithEvents lbl_colorbar_MONOCHROME As Label
    Friend WithEvents btn_monochrome As Button
    Friend WithEvents lbl_colorbar_TORVATRO_EXT As Label
    Friend WithEvents PB_colorbar_TORVATRO_EXT As PictureBox
    Friend WithEvents lbl_colorbar_ATEXPOSNEGII As Label
    Friend WithEvents PB_colorbar_ATEXPOSNEGII As PictureBox
    Friend WithEvents lbl_colorbar_ATEXPOSNEGIII As Label
    Friend WithEvents PB_colorbar_ATEXPOSNEGIII As PictureBox
    Friend WithEvents lbl_colorbar_ATEXPOSNEG_EXT As Label
    Friend WithEvents PB_colorbar_ATEXPOSNEG_EXT As PictureBox
    Friend WithEvents lbl_colorbar_ATEXPOSNEGII_EXT As Label
    Friend WithEvents PB_colorbar_ATEXPOSNEGII_EXT As PictureBox
    Friend WithEvents lbl_colorbar_ATEXPOSNEGIII_EXT As Label
    Friend WithEvents PB_colorbar_ATEXPOSNEGIII_EXT As PictureBox
    Friend WithEvents lbl_colorbar_ATEXPOSNEGIV As Label
    Friend WithEvents lbl_colorbar_ATEXPOSNEGIV_EXT As Label
    Friend WithEvents PB_colorbar_ATEXPOSNEGIV As PictureBox
    Friend WithEvents PB_colorbar_ATEXPOSNEGIV_EXT As PictureBox
End Class
