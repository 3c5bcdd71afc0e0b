' Keeps the DIC tab of the HR_EBSD form in step with its TAB_DIC_* settings, in both directions.
' The Update_GUI routines copy stored codes and numbers into combo boxes, spinners, check boxes
' and panel heights. The event handlers do the reverse, turning control choices back into those
' codes and then calling the matching Update_GUI routine to redraw. The shared EventsOn flag is
' cleared while controls are set from code, so that handlers ignore the change events this raises.
' Panel refreshes end by redrawing the pattern picture box, either fully or as overlays only.
Option Explicit On
Imports System.Runtime.InteropServices
Imports NationalInstruments.DAQmx
Imports System.Windows.Forms.DataVisualization.Charting
Imports Accord.Video.FFMPEG

Imports HDF.PInvoke
Imports hdf5dotnet
Imports System.Management
Imports System.Math
Imports PureHDF
Imports PureHDF.Filters
Imports Microsoft.VisualBasic.FileIO
Imports System
Imports System.IO.Compression
Imports Flee.PublicTypes

Partial Public Class HR_EBSD
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Shows the initial-guess panel for the current TAB_DIC_IG_Method. Pass MAJ_picturebox = False
    ''' to update the controls without reloading the pattern image.
    ''' </summary>
    Private Sub TAB_DIC___Update_GUI___Panel_IG(Optional MAJ_picturebox As Boolean = True)

        ' Handlers test EventsOn, so setting SelectedItem and Value below does not write back into
        ' the settings it was read from.
        EventsOn = False

        ' Hidden by default; only the two cross-correlation methods show it again, so the other
        ' cases leave it hidden.
        Panel_TAB_DIC_IGCC_Options.Visible = False

        ' The method codes are fixed-width strings and must match exactly. A code matching no case
        ' leaves the combo and the plot controls as they were.
        Select Case TAB_DIC_IG_Method

            Case "NONE______"

                CBox_TAB_DIC_IG_Method.SelectedItem = "None"
                ' Without extra options the expanded height stays small; the cross-correlation
                ' case raises it to 165 so the options panel fits.
                Taille_Panel_TAB_DIC_IG.H_depli = 55
                ' No initial-guess region is drawn for these methods, so its plot, colour and fill
                ' controls are disabled.
                CB_TAB_DIC_PlotIG.Enabled = False
                Btn_TAB_DIC_ColorIG.Enabled = False
                CB_TAB_DIC_PlotIG_Fill.Enabled = False

            Case "INDEXATION"

                CBox_TAB_DIC_IG_Method.SelectedItem = "From Indexing"
                Taille_Panel_TAB_DIC_IG.H_depli = 55
                CB_TAB_DIC_PlotIG.Enabled = False
                Btn_TAB_DIC_ColorIG.Enabled = False
                CB_TAB_DIC_PlotIG_Fill.Enabled = False

            Case "FFT_FMT_CC", "FFTCC_ONLY"

                CB_TAB_DIC_PlotIG.Enabled = True
                Btn_TAB_DIC_ColorIG.Enabled = True
                CB_TAB_DIC_PlotIG_Fill.Enabled = True
                If TAB_DIC_IG_Method = "FFT_FMT_CC" Then
                    CBox_TAB_DIC_IG_Method.SelectedItem = "FMT-CC & FT-CC"
                Else
                    CBox_TAB_DIC_IG_Method.SelectedItem = "FT-CC"
                End If

                Panel_TAB_DIC_IGCC_Options.Visible = True
                Taille_Panel_TAB_DIC_IG.H_depli = 165

                ' The index order (0 = PARTIAL_, 1 = COMPLETE) must match the mapping in
                ' CBox_TAB_DIC_IGCC_HomoInit_SelectedIndexChanged.
                Select Case TAB_DIC_IGCC_HomoInit
                    Case "PARTIAL_"
                        CBox_TAB_DIC_IGCC_HomoInit.SelectedIndex = 0
                    Case "COMPLETE"
                        CBox_TAB_DIC_IGCC_HomoInit.SelectedIndex = 1
                End Select

                NUD_TAB_DIC_IGCC_Size.Value = TAB_DIC_IGCC_Size
                ' Built from TAB_DIC_IGCC_SizeMin; with a value of 32 the label reads "Subset <
                ' 32x32 px will be resized."
                Lbl_TAB_DIC_IGCC_MinSize.Text = "Subset < " & TAB_DIC_IGCC_SizeMin.ToString() + "x" + TAB_DIC_IGCC_SizeMin.ToString() + " px will be resized."

        End Select

        ' The height is applied only while the panel is not flagged EstReplie. A collapsed panel
        ' keeps its height, and H_depli is used the next time it opens.
        If Taille_Panel_TAB_DIC_IG.EstReplie = False Then Panel_TAB_DIC_IG.Height = Taille_Panel_TAB_DIC_IG.H_depli

        ' Check boxes and colour buttons are refreshed every time, because the Enabled states
        ' above may just have changed.
        TAB_DIC___Update_GUI___PB_Header()
        If MAJ_picturebox = True Then TAB_DIC___Update_GUI___PB_Kiku()
        EventsOn = True
        Exit Sub

    End Sub

    ''' <summary>
    ''' Shows the subpixel-registration panel: X0 spinners, interpolation, algorithm, and for IC-GN
    ''' its gradient, error function and subset shape. MAJ_picturebox works as in the initial-guess
    ''' panel.
    ''' </summary>
    Private Sub TAB_DIC___Update_GUI___Panel_SR(Optional MAJ_picturebox As Boolean = True)
        EventsOn = False

        ' X0 is written whatever algorithm is chosen, because X0 overlays are drawn even when the
        ' algorithm is None.
        NUD_TAB_DIC_SR_X0_X.Value = TAB_DIC_SR_X0_X
        NUD_TAB_DIC_SR_X0_Y.Value = TAB_DIC_SR_X0_Y

        ' Algo Interp
        Select Case TAB_DIC_SR_Interp
            Case "BQBS_STD" : CBox_TAB_DIC_SR_Interp.SelectedItem = "Biquintic B-Spline"
            Case "BICUBIC_" : CBox_TAB_DIC_SR_Interp.SelectedItem = "Bicubic"
            Case "BILIN_3P" : CBox_TAB_DIC_SR_Interp.SelectedItem = "Bilinear 3 points"
            Case "BILIN_4P" : CBox_TAB_DIC_SR_Interp.SelectedItem = "Bilinear 4 points"
        End Select

        ' Algo de correlation d'image
        Select Case TAB_DIC_SR_Algo

            Case "NONE_"

                CBox_TAB_DIC_SR_Algo.SelectedItem = "None"
                Panel_TAB_DIC_SR_Options.Visible = False
                Taille_Panel_TAB_DIC_SR.H_depli = 130
                CB_TAB_DIC_PlotSR.Enabled = False
                Btn_TAB_DIC_ColorSR.Enabled = False
                CB_TAB_DIC_PlotSR_Fill.Enabled = False

            Case "IC-GN"

                CBox_TAB_DIC_SR_Algo.SelectedItem = "IC-GN"
                Panel_TAB_DIC_SR_Options.Visible = True
                Taille_Panel_TAB_DIC_SR.H_depli = 365
                CB_TAB_DIC_PlotSR.Enabled = True
                Btn_TAB_DIC_ColorSR.Enabled = True
                CB_TAB_DIC_PlotSR_Fill.Enabled = True
                NUD_TAB_DIC_SR_NbItMaxi.Value = TAB_DIC_SR_NbItMaxi
                NUD_TAB_DIC_SR_ConvCrit.Value = TAB_DIC_SR_ConvCrit
                ' With B-spline interpolation the gradient comes from the spline coefficients, so
                ' the gradient combo is locked to that choice and the stored code is forced to
                ' BQBS__.
                If TAB_DIC_SR_Interp = "BQBS_STD" Then

                    CBox_TAB_DIC_SR_GradMethod.Enabled = False
                    TAB_DIC_SR_GradMeth = "BQBS__"
                    CBox_TAB_DIC_SR_GradMethod.SelectedItem = "B-Splines Coefficients"

                Else

                    CBox_TAB_DIC_SR_GradMethod.Enabled = True
                    Select Case TAB_DIC_SR_GradMeth
                        ' A leftover BQBS__ code from an earlier B-spline interpolation is mapped
                        ' to PAN___, so switching the interpolation away always leaves a gradient
                        ' method the combo can show.
                        Case "PAN___", "BQBS__"
                            CBox_TAB_DIC_SR_GradMethod.SelectedItem = "Mask by Pan et al. 2009"
                            TAB_DIC_SR_GradMeth = "PAN___"
                        Case "SCHARR" : CBox_TAB_DIC_SR_GradMethod.SelectedItem = "Scharr"
                        Case "SOBEL_" : CBox_TAB_DIC_SR_GradMethod.SelectedItem = "Sobel"
                        Case "CENTRE" : CBox_TAB_DIC_SR_GradMethod.SelectedItem = "Central difference"
                    End Select

                End If

                Select Case TAB_DIC_SR_ErrorFct
                    Case "NONE________" : CBox_TAB_DIC_SR_ErrorFct.SelectedItem = "None"
                    Case "LORENTZIAN__" : CBox_TAB_DIC_SR_ErrorFct.SelectedItem = "Lorentzian"
                    Case "CHARBONNIER_" : CBox_TAB_DIC_SR_ErrorFct.SelectedItem = "Charbonnier"
                End Select

                If TAB_DIC_SR_ExcludeMask = True Then
                    CB_TAB_DIC_SR_ExcludeMask.Checked = True
                Else
                    CB_TAB_DIC_SR_ExcludeMask.Checked = False
                End If

                ' All shape radios are cleared and all size spinners disabled first. Only the
                ' shape matching TAB_DIC_SR_Shape is then checked and enabled, so exactly one set
                ' of size inputs stays editable.
                RB_TAB_DIC_SR_Rectangle.Checked = False
                RB_TAB_DIC_SR_Ellipse.Checked = False
                RB_TAB_DIC_SR_Donut.Checked = False
                NUD_TAB_DIC_SR_Rect_W.Enabled = False
                NUD_TAB_DIC_SR_Rect_H.Enabled = False
                NUD_TAB_DIC_SR_Ellipse_W.Enabled = False
                NUD_TAB_DIC_SR_Ellipse_H.Enabled = False
                NUD_TAB_DIC_SR_Donut_Rint.Enabled = False
                NUD_TAB_DIC_SR_Donut_Rext.Enabled = False

                Select Case TAB_DIC_SR_Shape
                    Case "RECTANGLE"
                        RB_TAB_DIC_SR_Rectangle.Checked = True
                        NUD_TAB_DIC_SR_Rect_W.Enabled = True
                        NUD_TAB_DIC_SR_Rect_H.Enabled = True
                    Case "ELLIPSE__"
                        RB_TAB_DIC_SR_Ellipse.Checked = True
                        NUD_TAB_DIC_SR_Ellipse_W.Enabled = True
                        NUD_TAB_DIC_SR_Ellipse_H.Enabled = True
                    Case "DONUT____"
                        RB_TAB_DIC_SR_Donut.Checked = True
                        NUD_TAB_DIC_SR_Donut_Rint.Enabled = True
                        NUD_TAB_DIC_SR_Donut_Rext.Enabled = True
                End Select

                ' Runs after the Enabled flags are settled and before the stored sizes are written
                ' into the spinners.
                TAB_DIC___X0_Changed___Adjust_Disabled_NUD_SR()

                ' Values are written to all six size spinners, including disabled ones, so
                ' switching shape later shows the stored sizes.
                NUD_TAB_DIC_SR_Rect_W.Value = TAB_DIC_SR_Rect_W
                NUD_TAB_DIC_SR_Rect_H.Value = TAB_DIC_SR_Rect_H
                NUD_TAB_DIC_SR_Ellipse_W.Value = TAB_DIC_SR_Ellipse_W
                NUD_TAB_DIC_SR_Ellipse_H.Value = TAB_DIC_SR_Ellipse_H
                NUD_TAB_DIC_SR_Donut_Rint.Value = TAB_DIC_SR_Donut_Rint
                NUD_TAB_DIC_SR_Donut_Rext.Value = TAB_DIC_SR_Donut_Rext

        End Select

        If Taille_Panel_TAB_DIC_SR.EstReplie = False Then Panel_TAB_DIC_SR.Height = Taille_Panel_TAB_DIC_SR.H_depli

        TAB_DIC___Update_GUI___PB_Header()
        If MAJ_picturebox = True Then TAB_DIC___Update_GUI___PB_Kiku()

        EventsOn = True
        Exit Sub

    End Sub

    ''' <summary>
    ''' Shows the optical-distortion panel. Unlike the other panel routines it does not reload the
    ''' pattern image.
    ''' </summary>
    Private Sub TAB_DIC___Update_GUI___Panel_OptDist()

        EventsOn = False

        Select Case TAB_DIC_OptDist_Model

            ' No correction: the model has no inputs, so the panel is forced open at its small
            ' height and the Xopt overlay is switched off both in settings and in the check box.
            Case "NO_CORRECTION_"
                CBox_TAB_DIC_OptDist_Model.SelectedItem = "No Correction"

                FlowPanel_TAB_DIC_OptDist.Visible = False
                Taille_Panel_TAB_DIC_OptDist.H_depli = 55
                Taille_Panel_TAB_DIC_OptDist.EstReplie = False
                CB_TAB_DIC_PlotXopt.Enabled = False
                Btn_TAB_DIC_ColorXopt.Enabled = False
                TAB_DIC_PlotXopt = False
                CB_TAB_DIC_PlotXopt.Checked = False

            Case Else

                CB_TAB_DIC_PlotXopt.Enabled = True
                Btn_TAB_DIC_ColorXopt.Enabled = True
                NUD_TAB_DIC_OptDist_Xopt_X.Value = TAB_DIC_OptDist_Xopt_X
                NUD_TAB_DIC_OptDist_Xopt_Y.Value = TAB_DIC_OptDist_Xopt_Y
                NUD_TAB_DIC_OptDist_PlotFact.Value = TAB_DIC_OptDist_PlotFact
                FlowPanel_TAB_DIC_OptDist.Visible = True
                ' Base height for the Xopt inputs. Brown-Conrady adds the coefficient panel height
                ' below, e.g. 125 + 200 = 325 for a 200 px panel.
                Taille_Panel_TAB_DIC_OptDist.H_depli = 125

                Panel_TAB_DIC_OptDist_BC.Visible = False

                If TAB_DIC_OptDist_Model = "BROWN_CONRADY_" Then

                    CBox_TAB_DIC_OptDist_Model.SelectedItem = "Brown-Conrady"

                    NUD_TAB_DIC_OptDist_BC_OrderRd.Value = TAB_DIC_OptDist_BC_OrderRd

                    ' One grid column per radial coefficient. TAB_DIC_OptDist_BC_Ki must hold at
                    ' least OrderRd values, and the grid must already have row 0.
                    If TAB_DIC_OptDist_BC_OrderRd > 0 Then
                        DataGrid_TAB_DIC_OptDist_BC_Rd.Visible = True
                        For i = 0 To TAB_DIC_OptDist_BC_OrderRd - 1
                            ' ColumnCount is reset on every pass; the value is the same each time,
                            ' so the column count only changes on the first pass.
                            DataGrid_TAB_DIC_OptDist_BC_Rd.ColumnCount = TAB_DIC_OptDist_BC_OrderRd
                            ' Str puts a leading space before positive numbers, so headers read "K
                            ' 1", "K 2" and so on.
                            DataGrid_TAB_DIC_OptDist_BC_Rd.Columns(i).HeaderText = "K" & Str(i + 1)
                            DataGrid_TAB_DIC_OptDist_BC_Rd.Columns(i).Width = 60

                            DataGrid_TAB_DIC_OptDist_BC_Rd.Rows(0).Cells(i).Value = TAB_DIC_OptDist_BC_Ki(i)
                        Next
                    Else
                        DataGrid_TAB_DIC_OptDist_BC_Rd.Visible = False
                    End If

                    NUD_TAB_DIC_OptDist_BC_OrderTg.Value = TAB_DIC_OptDist_BC_OrderTg

                    ' Same layout for the tangential coefficients, read from
                    ' TAB_DIC_OptDist_BC_Pi.
                    If TAB_DIC_OptDist_BC_OrderTg > 0 Then
                        DataGrid_TAB_DIC_OptDist_BC_Tg.Visible = True
                        For i = 0 To TAB_DIC_OptDist_BC_OrderTg - 1
                            DataGrid_TAB_DIC_OptDist_BC_Tg.ColumnCount = TAB_DIC_OptDist_BC_OrderTg
                            DataGrid_TAB_DIC_OptDist_BC_Tg.Columns(i).HeaderText = "P" & Str(i + 1)
                            DataGrid_TAB_DIC_OptDist_BC_Tg.Columns(i).Width = 60

                            DataGrid_TAB_DIC_OptDist_BC_Tg.Rows(0).Cells(i).Value = TAB_DIC_OptDist_BC_Pi(i)
                        Next
                    Else
                        DataGrid_TAB_DIC_OptDist_BC_Tg.Visible = False
                    End If

                    Panel_TAB_DIC_OptDist_BC.Visible = True
                    Taille_Panel_TAB_DIC_OptDist.H_depli = Taille_Panel_TAB_DIC_OptDist.H_depli + Panel_TAB_DIC_OptDist_BC.Height

                End If

        End Select

        If Taille_Panel_TAB_DIC_OptDist.EstReplie = False Then Panel_TAB_DIC_OptDist.Height = Taille_Panel_TAB_DIC_OptDist.H_depli
        EventsOn = True
        Exit Sub

    End Sub

    ''' <summary>
    ''' Copies the overlay switches and colours (PC, X0, Xopt, initial guess, subpixel) and the
    ''' reference-grain number into the header controls above the pattern image.
    ''' </summary>
    Private Sub TAB_DIC___Update_GUI___PB_Header()

        EventsOn = False
        If TAB_DIC_PlotPC Then CB_TAB_DIC_PlotPC.Checked = True Else CB_TAB_DIC_PlotPC.Checked = False
        Btn_TAB_DIC_ColorPC.BackColor = TAB_DIC_PlotPC_Color

        If TAB_DIC_PlotX0 Then CB_TAB_DIC_PlotX0.Checked = True Else CB_TAB_DIC_PlotX0.Checked = False
        Btn_TAB_DIC_ColorX0.BackColor = TAB_DIC_PlotX0_Color

        If TAB_DIC_PlotXopt Then CB_TAB_DIC_PlotXopt.Checked = True Else CB_TAB_DIC_PlotXopt.Checked = False
        Btn_TAB_DIC_ColorXopt.BackColor = TAB_DIC_PlotXopt_Color

        If TAB_DIC_PlotIG Then CB_TAB_DIC_PlotIG.Checked = True Else CB_TAB_DIC_PlotIG.Checked = False
        Btn_TAB_DIC_ColorIG.BackColor = TAB_DIC_PlotIG_Color
        If TAB_DIC_PlotIG_Fill Then CB_TAB_DIC_PlotIG_Fill.Checked = True Else CB_TAB_DIC_PlotIG_Fill.Checked = False

        If TAB_DIC_PlotSR Then CB_TAB_DIC_PlotSR.Checked = True Else CB_TAB_DIC_PlotSR.Checked = False
        Btn_TAB_DIC_ColorSR.BackColor = TAB_DIC_PlotSR_Color
        If TAB_DIC_PlotSR_Fill Then CB_TAB_DIC_PlotSR_Fill.Checked = True Else CB_TAB_DIC_PlotSR_Fill.Checked = False

        ' For AUTO and CUST the grain number is clamped to at least 1 before being shown. UNIQ has
        ' a single reference point, so the spinner is disabled and fixed at 1.
        Select Case TAB_Map_Refs_Method

            Case "AUTO", "CUST"
                NUD_TAB_DIC_PlotRef_GrNb.Enabled = True
                NUD_TAB_DIC_PlotRef_GrNb.Value = Max(1, TAB_DIC_PlotRef_GrNb)

            Case "UNIQ"
                NUD_TAB_DIC_PlotRef_GrNb.Enabled = False
                NUD_TAB_DIC_PlotRef_GrNb.Value = 1

        End Select
        EventsOn = True

    End Sub

    ''' <summary>
    ''' Redraws the pattern picture box. "graphics_only" redraws just the overlays over the current
    ''' image, "all" reloads the image for the reference pixel, and any other code only refreshes
    ''' the box.
    ''' </summary>
    Private Sub TAB_DIC___Update_GUI___PB_Kiku(Optional code As String = "all")

        Dim _In, _Jn As Integer

        EventsOn = False

        ' Refresh runs before every mode, so even overlay-only redraws start from a repainted box.
        PB_TAB_DIC_Kiku.Refresh()

        Select Case code

            Case "graphics_only"
                TAB_DIC___Update_GUI___Plot_Graphics()

            Case "all"

                ' Reference point chosen by the map reference method. An unrecognised method
                ' leaves _In and _Jn at 0, which selects pixel 0.
                Select Case TAB_Map_Refs_Method
                    Case "AUTO"
                        _In = Grain_Ref_Default(TAB_DIC_PlotRef_GrNb).X
                        _Jn = Grain_Ref_Default(TAB_DIC_PlotRef_GrNb).Y
                    Case "CUST"
                        _In = Grain_Ref_Custom(TAB_DIC_PlotRef_GrNb).X
                        _Jn = Grain_Ref_Custom(TAB_DIC_PlotRef_GrNb).Y
                    Case "UNIQ"
                        _In = TAB_Map_Refs_Uniq_X
                        _Jn = TAB_Map_Refs_Uniq_Y
                End Select

                ' Row-major linear index into the map; with Map_NbpixX = 100, _In = 5 and _Jn = 3
                ' it gives 305. Plot_Graphics reads Kiku_LePix later, so it must be set here
                ' first.
                Kiku_LePix = _Jn * Map_NbpixX + _In

                ' A positive Kiku_ID leads to the background-corrected pattern plus overlays.
                ' Otherwise the raw pattern is shown with no DIC overlays.
                If Kiku_ID(Kiku_LePix) > 0 Then
                    HR_EBSD___Pattern_BackgroundCorr(PB_TAB_DIC_Kiku, Kiku_LePix)
                    TAB_DIC___Update_GUI___Plot_Graphics()
                Else
                    HR_EBSD___Pattern_ShowKiku(PB_TAB_DIC_Kiku, Kiku_LePix, False)
                End If

        End Select

        EventsOn = True

    End Sub

    ''' <summary>
    ''' Draws the subsets first and then the PC, X0 and Xopt crosses on top, each only when its plot
    ''' switch is on.
    ''' </summary>
    Private Sub TAB_DIC___Update_GUI___Plot_Graphics()

        Dim _Xpc, _Ypc, _Xsc As Single

        TAB_DIC___Subsets___Plot()

        'Overlay PC
        If TAB_DIC_PlotPC = True Then
            ' PC position comes from the projection geometry of the current pixel, converted to
            ' image pixels; _Xsc is returned but not used here.
            HR_EBSD___Get_ProjGeomy_in_Pixels(Kiku_LePix, _Xpc, _Ypc, _Xsc)
            ' CrossKiku_CrossParam and CrossKiku_TexteParam are shared by all three crosses. Each
            ' block sets its own colour and label placement before drawing so the previous cross's
            ' settings do not carry over.
            CrossKiku_CrossParam.color = TAB_DIC_PlotPC_Color
            CrossKiku_TexteParam.color = TAB_DIC_PlotPC_Color
            CrossKiku_TexteParam.disposition = "BRC"
            MOD_Graphics.Graphics___plot_Cross_with_Name(PB_TAB_DIC_Kiku, PB_TAB_DIC_Kiku_Ratio, CInt(_Xpc), CInt(_Ypc), "PC", CrossKiku_CrossParam, CrossKiku_TexteParam)
        End If

        'Overlay X0
        If TAB_DIC_PlotX0 = True Then
            CrossKiku_CrossParam.color = TAB_DIC_PlotX0_Color
            CrossKiku_TexteParam.color = TAB_DIC_PlotX0_Color
            CrossKiku_TexteParam.disposition = "ULC"
            ' CInt rounds the stored coordinates to whole pixels for drawing only; the stored
            ' values keep their precision.
            MOD_Graphics.Graphics___plot_Cross_with_Name(PB_TAB_DIC_Kiku, PB_TAB_DIC_Kiku_Ratio, CInt(TAB_DIC_SR_X0_X), CInt(TAB_DIC_SR_X0_Y), "X0", CrossKiku_CrossParam, CrossKiku_TexteParam)
        End If

        'Overlay Xopt
        If TAB_DIC_PlotXopt = True Then
            CrossKiku_CrossParam.color = TAB_DIC_PlotXopt_Color
            CrossKiku_TexteParam.color = TAB_DIC_PlotXopt_Color
            CrossKiku_TexteParam.disposition = "URC"
            MOD_Graphics.Graphics___plot_Cross_with_Name(PB_TAB_DIC_Kiku, PB_TAB_DIC_Kiku_Ratio, CInt(TAB_DIC_OptDist_Xopt_X), CInt(TAB_DIC_OptDist_Xopt_Y), "Xopt", CrossKiku_CrossParam, CrossKiku_TexteParam)
        End If

    End Sub

    Private Sub Lbl_Panel_TAB_DIC_IG_Click(sender As Object, e As EventArgs) Handles Lbl_Panel_TAB_DIC_IG.Click
        If EventsOn = True Then MOD_Interface.Panel_Repli_ou_Depli(Taille_Panel_TAB_DIC_IG)
    End Sub

    ''' <summary>
    ''' Maps the chosen combo text back to a method code, checks it can be used, then re-renders the
    ''' panel from the stored state.
    ''' </summary>
    Private Sub CBox_TAB_DIC_IG_Method_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CBox_TAB_DIC_IG_Method.SelectedIndexChanged
        If EventsOn = True Then

            Select Case CBox_TAB_DIC_IG_Method.SelectedItem

                Case "None"

                    ' Initial guess and subpixel registration cannot both be None. The combo is
                    ' put back to the current method with events suppressed, so the restore does
                    ' not run this handler again.
                    If TAB_DIC_SR_Algo = "NONE_" Then
                        MOD_Interface.MsgBox___OK("You cannot select ""None"" for both the initial guess and the subpixel registration.")
                        EventsOn = False
                        Select Case TAB_DIC_IG_Method
                            Case "INDEXATION" : CBox_TAB_DIC_IG_Method.SelectedItem = "From Indexing"
                            Case "FFT_FMT_CC" : CBox_TAB_DIC_IG_Method.SelectedItem = "FMT-CC & FT-CC"
                            Case "FFTCC_ONLY" : CBox_TAB_DIC_IG_Method.SelectedItem = "FT-CC"
                        End Select
                        EventsOn = True
                    Else
                        TAB_DIC_IG_Method = "NONE______"
                    End If

                Case "From Indexing"

                    ' Indexing-based guesses need orientations. If the map is not indexed the code
                    ' is left unchanged, and the closing panel refresh puts the combo back to it.
                    If Map_IsIndexed = True Then
                        TAB_DIC_IG_Method = "INDEXATION"
                    Else
                        MOD_Interface.MsgBox___OK("Impossible to use this method, crystallographics orientations are required.")
                    End If

                Case "FMT-CC & FT-CC"

                    TAB_DIC_IG_Method = "FFT_FMT_CC"
                    ' Choosing a cross-correlation method opens the panel and turns on the
                    ' initial-guess overlay so the subset is visible at once.
                    Taille_Panel_TAB_DIC_IG.EstReplie = False
                    TAB_DIC_PlotIG = True

                Case "FT-CC"

                    TAB_DIC_IG_Method = "FFTCC_ONLY"
                    Taille_Panel_TAB_DIC_IG.EstReplie = False
                    TAB_DIC_PlotIG = True

            End Select

            TAB_DIC___Update_GUI___Panel_IG()

        End If
    End Sub

    Private Sub CBox_TAB_DIC_IGCC_HomoInit_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CBox_TAB_DIC_IGCC_HomoInit.SelectedIndexChanged
        If EventsOn = True Then
            Select Case CBox_TAB_DIC_IGCC_HomoInit.SelectedIndex
                Case 0 : TAB_DIC_IGCC_HomoInit = "PARTIAL_"
                Case 1 : TAB_DIC_IGCC_HomoInit = "COMPLETE"
            End Select
            TAB_DIC___Update_GUI___Panel_IG()
        End If
    End Sub

    ''' <summary>
    ''' Reads the new subset size, checks it, and writes the accepted value back to the spinner.
    ''' </summary>
    Private Sub NUD_TAB_DIC_IGCC_Size_ValueChanged(sender As Object, e As EventArgs) Handles NUD_TAB_DIC_IGCC_Size.ValueChanged
        If EventsOn = True Then
            Dim OldValue As Single = TAB_DIC_IGCC_Size
            ' The spinner value goes through force_a_un_nombre_pair along with the previous size.
            TAB_DIC_IGCC_Size = force_a_un_nombre_pair(NUD_TAB_DIC_IGCC_Size.Value, OldValue)
            ' If the subsets with the new size would leave the pattern, the previous size is
            ' restored.
            If TAB_DIC___Subsets___Detect_If_Goes_Out() Then TAB_DIC_IGCC_Size = OldValue
            ' The accepted size is written back with events off, so the spinner shows it without
            ' running this handler again.
            EventsOn = False
            NUD_TAB_DIC_IGCC_Size.Value = TAB_DIC_IGCC_Size
            EventsOn = True
            ' A size change only moves overlays, so the pattern image is not reloaded.
            TAB_DIC___Update_GUI___PB_Kiku("graphics_only")
        End If
    End Sub

    Private Sub Btn_TAB_DIC_IGCC_Adv_Click(sender As Object, e As EventArgs) Handles Btn_TAB_DIC_IGCC_Adv.Click
        ' Opens the advanced dialog modally; the tab waits until it closes.
        If EventsOn = True Then HR_EBSD_Advanced_IGCC.ShowDialog()
    End Sub

    Private Sub Lbl_Panel_TAB_DIC_SR_Click(sender As Object, e As EventArgs) Handles Lbl_Panel_TAB_DIC_SR.Click
        If EventsOn = True Then MOD_Interface.Panel_Repli_ou_Depli(Taille_Panel_TAB_DIC_SR)
    End Sub

    Private Sub NUD_TAB_DIC_SR_X0_X_ValueChanged(sender As Object, e As EventArgs) Handles NUD_TAB_DIC_SR_X0_X.ValueChanged
        If EventsOn = True Then
            ' The out-of-bounds test runs before TAB_DIC_SR_X0_X is updated. On failure the
            ' spinner goes back to the stored coordinate with events suppressed; otherwise the
            ' stored coordinate takes the spinner value.
            If TAB_DIC___Subsets___Detect_If_Goes_Out() Then
                EventsOn = False
                NUD_TAB_DIC_SR_X0_X.Value = TAB_DIC_SR_X0_X
                EventsOn = True
            Else
                TAB_DIC_SR_X0_X = NUD_TAB_DIC_SR_X0_X.Value
            End If
            ' Runs in both branches, so dependent spinners always follow the X0 that is actually
            ' stored.
            TAB_DIC___X0_Changed___Adjust_Disabled_NUD_SR()
            TAB_DIC___Update_GUI___PB_Kiku("graphics_only")
        End If
    End Sub

    Private Sub NUD_TAB_DIC_SR_X0_Y_ValueChanged(sender As Object, e As EventArgs) Handles NUD_TAB_DIC_SR_X0_Y.ValueChanged
        If EventsOn = True Then
            ' Same check-then-commit order as for X0_X, applied to the vertical coordinate.
            If TAB_DIC___Subsets___Detect_If_Goes_Out() Then
                EventsOn = False
                NUD_TAB_DIC_SR_X0_Y.Value = TAB_DIC_SR_X0_Y
                EventsOn = True
            Else
                TAB_DIC_SR_X0_Y = NUD_TAB_DIC_SR_X0_Y.Value
            End If
            TAB_DIC___X0_Changed___Adjust_Disabled_NUD_SR()
            TAB_DIC___Update_GUI___PB_Kiku("graphics_only")
        End If
    End Sub

End Class
