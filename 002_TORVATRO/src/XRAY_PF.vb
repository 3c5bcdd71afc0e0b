' Prepares the X-ray form on load: it hides the tab headers, collapses the six specimen-correction
' panels to their reduced height, and records each panel's expanded height. It then derives the
' crystal system of lo_XIPF's sample phase from its six lattice parameters before initval_XIPF and
' redraw_xipf_exp run on that object.
Partial Public Class XRAY_PF
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Each Taille pairs one panel's expanded height (normale) with its collapsed height (reduite).
    ''' </summary>
    Dim Panel_Xray_SpecCorr_Circular_Taille, Panel_Xray_SpecCorr_FromFile_Taille, Panel_Xray_SpecCorr_Rectangular_Taille,
        Panel_Xray_SpecCorr_ThinFilm_Taille, Panel_Xray_SpecCorr_Tubular_Taille, Panel_Xray_SpecCorr_Wire_Taille As Taille

    Private Sub XRAY_PF_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        lbl_title.Text = FileSansExt

        Tab_Control_XRAY.Appearance = TabAppearance.FlatButtons
        ' Flat buttons with a fixed 1-pixel item height leave the tab headers practically
        ' invisible.
        Tab_Control_XRAY.ItemSize = New Size(0, 1)
        Tab_Control_XRAY.SizeMode = TabSizeMode.Fixed

        Btn_menu_Corrections.ForeColor = Color.GreenYellow

        color_bouton_menu(FlowLayoutPanel10, 0)
        Panel_XRAY.BackColor = Color.FromArgb(255, 38, 46, 54)

        Panel_Xray_SpecCorr_Circular_Taille.normale = 270
        Panel_Xray_SpecCorr_FromFile_Taille.normale = 100
        Panel_Xray_SpecCorr_Rectangular_Taille.normale = 330
        Panel_Xray_SpecCorr_ThinFilm_Taille.normale = 310
        Panel_Xray_SpecCorr_Tubular_Taille.normale = 330
        Panel_Xray_SpecCorr_Wire_Taille.normale = 270

        Panel_Xray_SpecCorr_Circular_Taille.reduite = 19
        Panel_Xray_SpecCorr_FromFile_Taille.reduite = 19
        Panel_Xray_SpecCorr_Rectangular_Taille.reduite = 19
        Panel_Xray_SpecCorr_ThinFilm_Taille.reduite = 19
        Panel_Xray_SpecCorr_Tubular_Taille.reduite = 19
        Panel_Xray_SpecCorr_Wire_Taille.reduite = 19

        ' Every panel starts collapsed at 19 pixels; CInt converts the stored value to the Integer
        ' that Height takes.
        Panel_Xray_SpecCorr_Circular.Height = CInt(Panel_Xray_SpecCorr_Circular_Taille.reduite)
        Panel_Xray_SpecCorr_FromFile.Height = CInt(Panel_Xray_SpecCorr_FromFile_Taille.reduite)
        Panel_Xray_SpecCorr_Rectangular.Height = CInt(Panel_Xray_SpecCorr_Rectangular_Taille.reduite)
        Panel_Xray_SpecCorr_ThinFilm.Height = CInt(Panel_Xray_SpecCorr_ThinFilm_Taille.reduite)
        Panel_Xray_SpecCorr_Tubular.Height = CInt(Panel_Xray_SpecCorr_Tubular_Taille.reduite)
        Panel_Xray_SpecCorr_Wire.Height = CInt(Panel_Xray_SpecCorr_Wire_Taille.reduite)


        ' SystemCrist is set first, so the phase handed to initval_XIPF already carries the
        ' detected symmetry.
        With lo_XIPF.Lo_Sample.la_Phase
            .SystemCrist = detectsym(.latt_a, .Latt_b, .latt_c, .latt_al, .latt_be, .latt_ga)
        End With


        initval_XIPF(lo_XIPF)

        StatusStripDataFile.Visible = True
        For Each updt In StatusStripDataFile.Items
            ' The exact runtime type name is compared, so classes derived from
            ' ToolStripStatusLabel are not auto-sized.
            If updt.GetType.ToString = "System.Windows.Forms.ToolStripStatusLabel" Then
                updt.autosize = True
            End If
        Next

        redraw_xipf_exp()

        TB_Info_Data.Text = lo_XIPF.Txt_Info_Data


    End Sub

End Class
