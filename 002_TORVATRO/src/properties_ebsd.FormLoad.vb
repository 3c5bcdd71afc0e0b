Partial Public Class properties_ebsd
    Inherits System.Windows.Forms.Form

    Private Sub properties_ebsd_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        'cache les tabcontrol headers
        Tab_Control_EBSD_PROP.Appearance = TabAppearance.FlatButtons
        ' With flat buttons and fixed size mode, an item size of (0, 1) collapses the tab headers,
        ' so pages change only through the menu buttons. Fixed mode is what makes ItemSize take
        ' effect.
        Tab_Control_EBSD_PROP.ItemSize = New Size(0, 1)
        Tab_Control_EBSD_PROP.SizeMode = TabSizeMode.Fixed
        ' affichage menu look
        Btn_menu_Elastic.ForeColor = Color.GreenYellow
        color_bouton_menu(FlowLayoutPanel10, 0)
        init_CBox_list_materials_properties(CB_Material)
        ' sélection dans la combo box pour lancer l'affichage le chargement de la liste
        CB_Material.SelectedItem = CB_Material.Items(0)
        ' The colour bar settings are read from the Colorbars form once, at load, so later changes
        ' there are not reflected here.
        colorbar_prop_ebsd = Get_Colorbars_Structure(300, 100, "TORVATRO", My.Forms.Colorbars.CB_colorbar_reverse.Checked, My.Forms.Colorbars.btn_color1.BackColor, My.Forms.Colorbars.btn_color2.BackColor, My.Forms.Colorbars.btn_monochrome.BackColor, "linear")
        btn_colorbar_proertiesEBSD.BackgroundImage = colorbar_prop_ebsd.Image_Colorbar_H
        btn_colorbar_proertiesEBSD.BackgroundImageLayout = ImageLayout.Stretch
    End Sub

    Private Sub initval()
        ' pour jouer avec le désactivé dans le designer :
        CB_SSSS.Visible = False
        ' init everything
        ' initialisation de la combo box contenant les Materials
        CB_Material.Items.Clear()
        ' The loop bound is inclusive, so listmat and temperature need at least nbmat + 1 entries,
        ' and the combo ends up with nbmat + 1 items.
        For i = 0 To nbmat
            CB_Material.Items.Add(i)
            ' Each entry shows the name and temperature in kelvin, for example "steel" at 293
            ' gives "steel (293K)".
            CB_Material.Items(i) = listmat(i) + " (" + temperature(i).ToString + "K)"
        Next
    End Sub
End Class
