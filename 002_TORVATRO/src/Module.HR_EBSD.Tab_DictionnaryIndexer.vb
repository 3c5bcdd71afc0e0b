' Sets the Digital Image Correlation tab to its starting state and redraws it.
' TAB_DIC___Initialise_GV fills the tab's global variables with defaults and sets the ranges of
' the matching numeric controls, mostly from the pattern size Kiku_W by Kiku_H. It also sizes the
' pattern picture box and picks the reference grain from the pixel shown on the Pattern tab.
' TAB_DIC___Update_GUI then refreshes the panels, the header and the pattern picture box in a
' fixed order.
Imports System.Drawing
Imports TORVATRO.MOD_Graphics
Imports TORVATRO.MOD_Interface
Imports TORVATRO.MOD_Pattern
Imports TORVATRO.MOD_Power

Partial Public Class HR_EBSD
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Sets defaults for the DIC tab; Kiku_W and Kiku_H must already be set, as sizes and limits
    ''' derive from them.
    ''' </summary>
    Private Sub TAB_DIC___Initialise_GV()
        'Purpose: Initialise tab DIC global variables

        'Définition taille min panels
        Taille_Panel_TAB_DIC_IG.panel = Panel_TAB_DIC_IG
        ' H_repli and H_depli are the collapsed and expanded heights, and EstReplie False means
        ' this panel starts expanded.
        Taille_Panel_TAB_DIC_IG.H_repli = 55
        Taille_Panel_TAB_DIC_IG.H_depli = 165
        Taille_Panel_TAB_DIC_IG.EstReplie = False

        'IG
        TAB_DIC_IG_Method = "FFT_FMT_CC"
        TAB_DIC_IGCC_HomoInit = "COMPLETE"
        ' The default comes from the smaller pattern side, e.g. 480 for a 640 by 480 pattern,
        ' passed through Pow2___Find_Nearest_Lower.
        TAB_DIC_IGCC_Size = Pow2___Find_Nearest_Lower(Math.Min(Kiku_W, Kiku_H))
        ' The correlation size cannot exceed the smaller pattern side.
        NUD_TAB_DIC_IGCC_Size.Maximum = Math.Min(Kiku_W, Kiku_H)
        TAB_DIC_IGCC_SizeMin = 512
        TAB_DIC_IGCC_BP_Apply = False
        TAB_DIC_IGCC_BP_FHigh = 3
        TAB_DIC_IGCC_BP_F_Low = 40
        TAB_DIC_IGCC_BP_WHigh = 1.5
        TAB_DIC_IGCC_BP_W_Low = 20
        If Map_IsIndexed Then
            TAB_DIC_IGCC_FMT_AngRange = 20
        Else
            TAB_DIC_IGCC_FMT_AngRange = 20
        End If
        TAB_DIC_IGCC_FitXCF_Thr = 0.33
        TAB_DIC_IGCC_FitXCF_Inc = 1.05
        TAB_DIC_IGCC_FMT_XCFfit = True
        TAB_DIC_IGCC_FMT_XCFpo = False
        TAB_DIC_IGCC_FMT_LogPol = False
        TAB_DIC_IGCC_FMT_RowAvg = True
        TAB_DIC_IGCC_FMT_Mask = False
        TAB_DIC_IGCC_FT_XCFfit = True
        TAB_DIC_IGCC_FT_XCFpo = False
        TAB_DIC_IGCC_FMT_WindowType = "TUKEY___"
        TAB_DIC_IGCC_FMT_WindowDim = "WINDOW_ALL"
        TAB_DIC_IGCC_FT_WindowType = "TUKEY___"
        TAB_DIC_IGCC_FT_WindowDim = "WINDOW_ALL"

        'SetRad
        Taille_Panel_TAB_DIC_SR.panel = Panel_TAB_DIC_SR
        Taille_Panel_TAB_DIC_SR.H_repli = 130
        Taille_Panel_TAB_DIC_SR.H_depli = 365
        Taille_Panel_TAB_DIC_SR.EstReplie = False
        TAB_DIC_SR_X0_X = Kiku_W / 2
        TAB_DIC_SR_X0_Y = Kiku_H / 2
        ' The start point stays within 10 % to 90 % of each side, e.g. a 640-pixel width allows 64
        ' to 576.
        NUD_TAB_DIC_SR_X0_X.Minimum = Int(Kiku_W * 0.1)
        NUD_TAB_DIC_SR_X0_X.Maximum = Int(Kiku_W * 0.9)
        NUD_TAB_DIC_SR_X0_Y.Minimum = Int(Kiku_H * 0.1)
        NUD_TAB_DIC_SR_X0_Y.Maximum = Int(Kiku_H * 0.9)
        TAB_DIC_SR_Interp = "BQBS_STD"
        TAB_DIC_SR_Algo = "IC-GN"
        TAB_DIC_SR_NbItMaxi = 200
        TAB_DIC_SR_ConvCrit = 0.001
        TAB_DIC_SR_GradMeth = "BQBS__"
        TAB_DIC_SR_ErrorFct = "NONE________"
        ' The error function starts at NONE with its combo box disabled, so it cannot be chosen
        ' from the start.
        CBox_TAB_DIC_SR_ErrorFct.Enabled = False
        TAB_DIC_SR_Shape = "RECTANGLE"
        TAB_DIC_SR_ExcludeMask = True
        TAB_DIC_SR_Rect_W = Int(Kiku_W * 0.8)
        ' Makes the width odd: 512 becomes 513, while 511 stays 511.
        TAB_DIC_SR_Rect_W = TAB_DIC_SR_Rect_W - TAB_DIC_SR_Rect_W Mod 2 + 1
        TAB_DIC_SR_Rect_H = Int(Kiku_H * 0.8)
        TAB_DIC_SR_Rect_H = TAB_DIC_SR_Rect_H - TAB_DIC_SR_Rect_H Mod 2 + 1
        ' These limits sit above the defaults, e.g. width 640 gives Int(512) made odd as 513,
        ' below the maximum of 639.
        NUD_TAB_DIC_SR_Rect_W.Maximum = Kiku_W - 1
        NUD_TAB_DIC_SR_Rect_H.Maximum = Kiku_H - 1
        ' The ellipse starts with the same odd sizes as the rectangle.
        TAB_DIC_SR_Ellipse_W = TAB_DIC_SR_Rect_W
        TAB_DIC_SR_Ellipse_H = TAB_DIC_SR_Rect_H
        NUD_TAB_DIC_SR_Ellipse_W.Maximum = Kiku_W - 1
        NUD_TAB_DIC_SR_Ellipse_H.Maximum = Kiku_H - 1
        ' For 640 by 480, 0.9 times 480 is 432, and half of that is 216.
        TAB_DIC_SR_Donut_Rext = Int(Math.Min(0.9 * Kiku_W, 0.9 * Kiku_H) / 2)
        ' Mod binds before +, so this subtracts (Rext Mod 2) + 1 and always gives an odd value,
        ' e.g. for 640 by 480, 216 becomes 215.
        TAB_DIC_SR_Donut_Rext -= TAB_DIC_SR_Donut_Rext Mod 2 + 1
        NUD_TAB_DIC_SR_Donut_Rext.Minimum = 5
        ' The limit is just under half the short side, e.g. Int(480 / 2 - 1) = 239 for 640 by 480.
        NUD_TAB_DIC_SR_Donut_Rext.Maximum = Int(Math.Min(Kiku_W, Kiku_H) / 2 - 1)
        TAB_DIC_SR_Donut_Rint = Int(0.15 * TAB_DIC_SR_Donut_Rext)
        ' Same odd rounding: Int(0.15 * 215) = 32 becomes 31.
        TAB_DIC_SR_Donut_Rint -= TAB_DIC_SR_Donut_Rint Mod 2 + 1
        NUD_TAB_DIC_SR_Donut_Rint.Minimum = 0
        NUD_TAB_DIC_SR_Donut_Rint.Maximum = Int(Math.Min(Kiku_W, Kiku_H) / 2 - 1)

        'OptDist
        Taille_Panel_TAB_DIC_OptDist.panel = Panel_TAB_DIC_OptDist
        Taille_Panel_TAB_DIC_OptDist.H_repli = 55
        Taille_Panel_TAB_DIC_OptDist.H_depli = 55
        ' This panel starts collapsed; both heights are 55.
        Taille_Panel_TAB_DIC_OptDist.EstReplie = True
        ' Only this panel has its height set here, because it is the only one that starts
        ' collapsed.
        Panel_TAB_DIC_OptDist.Height = Taille_Panel_TAB_DIC_OptDist.H_repli
        TAB_DIC_OptDist_Model = "NO_CORRECTION_"
        ' The optical centre starts mid-pattern, and its limits span the whole side from 0 to
        ' Kiku_W, wider than the 10 % to 90 % allowed for the start point.
        TAB_DIC_OptDist_Xopt_X = Kiku_W / 2
        NUD_TAB_DIC_OptDist_Xopt_X.Minimum = 0
        NUD_TAB_DIC_OptDist_Xopt_X.Maximum = Kiku_W
        TAB_DIC_OptDist_Xopt_Y = Kiku_H / 2
        NUD_TAB_DIC_OptDist_Xopt_Y.Minimum = 0
        NUD_TAB_DIC_OptDist_Xopt_Y.Maximum = Kiku_H
        TAB_DIC_OptDist_PlotFact = 1
        TAB_DIC_OptDist_BC_OrderRd = 1
        TAB_DIC_OptDist_BC_OrderTg = 1
        DataGrid_TAB_DIC_OptDist_BC_Rd.RowCount = 1
        DataGrid_TAB_DIC_OptDist_BC_Tg.RowCount = 1
        ' Both orders were just set to 1, so only the visible branches run here, giving each grid
        ' one row and one column.
        If TAB_DIC_OptDist_BC_OrderRd > 0 Then
            DataGrid_TAB_DIC_OptDist_BC_Rd.Visible = True
            For i As Integer = 0 To TAB_DIC_OptDist_BC_OrderRd - 1
                ' ColumnCount is set on every pass to the same value; the first pass creates the
                ' columns before Columns(i) is used.
                DataGrid_TAB_DIC_OptDist_BC_Rd.ColumnCount = TAB_DIC_OptDist_BC_OrderRd
                ' Str puts a leading space before positive numbers, so headers read "K 1", "K 2".
                DataGrid_TAB_DIC_OptDist_BC_Rd.Columns(i).HeaderText = "K" & Str(i + 1)
                DataGrid_TAB_DIC_OptDist_BC_Rd.Columns(i).Width = 60
                ' Coefficients are read back from grid row 0, keeping the array in step with the
                ' grid.
                TAB_DIC_OptDist_BC_Ki(i) = DataGrid_TAB_DIC_OptDist_BC_Rd.Rows(0).Cells(i).Value
            Next
        Else
            DataGrid_TAB_DIC_OptDist_BC_Rd.Visible = False
        End If
        If TAB_DIC_OptDist_BC_OrderTg > 0 Then
            DataGrid_TAB_DIC_OptDist_BC_Tg.Visible = True
            For i As Integer = 0 To TAB_DIC_OptDist_BC_OrderTg - 1
                DataGrid_TAB_DIC_OptDist_BC_Tg.ColumnCount = TAB_DIC_OptDist_BC_OrderTg
                DataGrid_TAB_DIC_OptDist_BC_Tg.Columns(i).HeaderText = "P" & Str(i + 1)
                DataGrid_TAB_DIC_OptDist_BC_Tg.Columns(i).Width = 60
                TAB_DIC_OptDist_BC_Pi(i) = DataGrid_TAB_DIC_OptDist_BC_Tg.Rows(0).Cells(i).Value
            Next
        Else
            DataGrid_TAB_DIC_OptDist_BC_Tg.Visible = False
        End If

        'Affichage
        PB_TAB_DIC_Kiku_Ratio = Math.Min(PB_TAB_DIC_Kiku.Size.Width / Kiku_W, PB_TAB_DIC_Kiku.Size.Height / Kiku_H)
        PB_TAB_DIC_Kiku.Width = PB_TAB_DIC_Kiku_Ratio * Kiku_W
        PB_TAB_DIC_Kiku.Height = PB_TAB_DIC_Kiku_Ratio * Kiku_H
        TAB_DIC_PlotPC = True
        TAB_DIC_PlotX0 = True
        TAB_DIC_PlotXopt = False
        TAB_DIC_PlotIG = True
        TAB_DIC_PlotSR = True
        TAB_DIC_PlotIG_Fill = True
        TAB_DIC_PlotSR_Fill = True
        ' Plot colours start as the colours already on the buttons, so the buttons and the plots
        ' agree.
        TAB_DIC_PlotPC_Color = Btn_TAB_DIC_ColorPC.BackColor
        TAB_DIC_PlotX0_Color = Btn_TAB_DIC_ColorX0.BackColor
        TAB_DIC_PlotXopt_Color = Btn_TAB_DIC_ColorXopt.BackColor
        TAB_DIC_PlotIG_Color = Btn_TAB_DIC_ColorIG.BackColor
        TAB_DIC_PlotSR_Color = Btn_TAB_DIC_ColorSR.BackColor

        ''Grain to plot
        TAB_DIC_PlotRef_GrNb = Pix_GrainID(TAB_Pattern_Display_PixX, TAB_Pattern_Display_PixY)
        NUD_TAB_DIC_PlotRef_GrNb.Minimum = 1
        NUD_TAB_DIC_PlotRef_GrNb.Maximum = Map_NbGrain

    End Sub

    ''' <summary>
    ''' Refreshes the IG and SR panels with False, then the OptDist panel and the header, and
    ''' redraws the pattern box last with "all".
    ''' </summary>
    Private Sub TAB_DIC___Update_GUI()

        'Mise à jour interface utilisateur panel
        TAB_DIC___Update_GUI___Panel_IG(False)
        TAB_DIC___Update_GUI___Panel_SR(False)
        TAB_DIC___Update_GUI___Panel_OptDist()
        TAB_DIC___Update_GUI___PB_Header()
        TAB_DIC___Update_GUI___PB_Kiku("all")

    End Sub

End Class
