' Sets up the Flowlines form when it loads, before the user sees it. It hides the tab headers,
' highlights the rolling menu button and configures both tooltips. It then resets the speed
' limits, thicknesses, roll values and every flag, fills the input boxes with defaults, and draws
' last.
Partial Public Class Flowlines
    Inherits System.Windows.Forms.Form

    Private Sub Flowlines_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Tab_Control_Flowline.Appearance = TabAppearance.FlatButtons
        ' With fixed size mode, a one-pixel item height shrinks the tab strip until its headers
        ' are nearly invisible.
        Tab_Control_Flowline.ItemSize = New Size(0, 1)
        Tab_Control_Flowline.SizeMode = TabSizeMode.Fixed
        Btn_menu_ROLLING.ForeColor = Color.GreenYellow
        color_bouton_menu(FlowLayoutPanel10, 0)
        ToolTip2.UseFading = True
        ToolTip2.UseAnimation = True
        ToolTip2.IsBalloon = True
        ToolTip2.ShowAlways = True
        ToolTip2.AutoPopDelay = 10000
        ToolTip2.InitialDelay = 100
        ToolTip2.ReshowDelay = 500
        ToolTip2.IsBalloon = True
        ToolTip2.ToolTipIcon = ToolTipIcon.Info
        ToolTip1.AutoPopDelay = 10000
        ToolTip1.InitialDelay = 100
        ToolTip1.ReshowDelay = 100
        minspeed = 0
        maxspeed = 170000000
        EntryThick = 0
        ExitThick = 0
        ' The radius is half of rolldiam, so rolldiam must already be set; for example, 160 gives
        ' 80.
        rollrayon = rolldiam / 2
        nuroll = 0.3
        Eroll = 210000
        flagtitle = False
        flagspeedup = False
        flagspeedlow = False
        flagentry = False
        flagexit = False
        flagreduction = False
        flagspeedratio = False
        flagtot = False
        flagtolelentgh = False
        flagtolelargeur = False
        flagrollradius = False
        [switch] = False
        switchcam = False
        lbl_diam.Text = rolldiam.ToString() + " mm"
        TB_Roll_Radius.Text = Math.Round(CDec(80), 0).ToString
        TB_Speed_Upper.Text = Math.Round(CDec(10), 0).ToString
        TB_Speed_Lower.Text = Math.Round(CDec(8), 0).ToString
        TB_Entry.Text = Math.Round(CDec(5), 0).ToString
        TB_Exit.Text = Math.Round(CDec(3), 0).ToString
        TB_LongTole.Text = Math.Round(CDec(100), 0).ToString
        TB_LargeTole.Text = Math.Round(CDec(25), 0).ToString
        TB_frot.Text = Math.Round(0.2, 1).ToString
        TB_Sigma0.Text = Math.Round(CDec(150), 0).ToString
        ' Both draw calls run only after every field and text box holds its starting value.
        draw_ecae()
        draw_wire_altan()

    End Sub


End Class
