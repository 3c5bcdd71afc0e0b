' Prepares the pattern analysis form and draws its mask overlays. The load handler takes the
' pattern geometry from lo_EBSD and finds the first map pixel with a positive KIKU_coormap entry.
' It then shows that pixel's pattern as a grayscale image and sizes the numeric controls to the
' pattern's width and height. It also draws the histogram and profiles, runs grain detection for
' the map view, and builds the sector lists. init_pattern_anal copies the control values into
' squared radii, the centre and zeroed per-mask accumulators, and redraw repaints the image and
' then draws one overlay for each checked mask option.
Partial Public Class PatternAnal
    Inherits System.Windows.Forms.Form

    Private Sub PatternCorrection_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        colorbar_patternanal = Public_Functions.Get_Colorbars_Structure(300, 100, "TORVATRO_EXT", Colorbars.CB_colorbar_reverse.Checked, Colorbars.btn_color1.BackColor, Colorbars.btn_color2.BackColor, Colorbars.btn_monochrome.BackColor, "linear")

        btn_custommap_colorbar.BackgroundImage = colorbar_patternanal.Image_Colorbar_H
        btn_custommap_colorbar.BackgroundImageLayout = ImageLayout.Stretch

        ' Each panel gets two heights, stored in .normale and .reduite, and starts at its .normale
        ' height.
        Panel_areas_Taille.normale = 820
        panel_subset_Taille.normale = 92
        Panel_operations_Taille.normale = 107
        Panel_areas_Taille.reduite = 19
        panel_subset_Taille.reduite = 19
        Panel_operations_Taille.reduite = 19

        Panel_areas.Height = Panel_areas_Taille.normale
        Panel_subset.Height = panel_subset_Taille.normale
        Panel_operations.Height = Panel_operations_Taille.normale

        largeur = lo_EBSD.KIKU_largeur
        hauteur = lo_EBSD.KIKU_hauteur
        pat_nbpixX = lo_EBSD.NbpixX
        pat_nbpixY = lo_EBSD.NbpixY
        ' Int floors the ratio before adding 1, so with a minimum resolution of 500 and NbpixX of
        ' 200 this gives Int(2.5) + 1 = 3.
        pat_ifois = Int(Convert.ToSingle(EBSD_Interface.NUD_min_reso_map.Value) / lo_EBSD.NbpixX) + 1
        pat_stepX = lo_EBSD.stepX
        pat_stepY = lo_EBSD.stepY

        Dim xx, yy, lepix As Integer

        ' Scans the map in row-major order and keeps the first index whose coormap entry is
        ' positive. With NbpixX = 100 and j = 250, xx = 50 and yy = Int(2.5) = 2. If no entry is
        ' positive, lepix, xx and yy stay 0.
        For j As Integer = 0 To lo_EBSD.nbpix - 1
            If lo_EBSD.KIKU_coormap(j) > 0 Then
                lepix = j
                lepixcurrent = lepix
                xx = Int(j Mod (lo_EBSD.NbpixX))
                yy = Int(j / lo_EBSD.NbpixX)
                Exit For
            End If
        Next

        Dim Nom_Image_F As String
        Dim Image_F As Image
        Nom_Image_F = "GRAYSCALE"

        ' The pattern of pixel lepix is read as a 1D Single array, converted, then wrapped in an
        ' 8-bit bitmap of largeur by hauteur pixels.
        Image_F = MOD_Interface.BMP_8bits_from_8bits_image(MOD_Pattern.Pattern___Convert_Sng1D_to_Xbits(MOD_Pattern.Pattern___Sng1D_from_BinaryFile(lepix), 1), largeur, hauteur, Nom_Image_F)
        MOD_Interface.PicBox___Image_Zoom_and_TopLeftAlignment_modifben(PatternImage, Image_F, System.Drawing.Drawing2D.InterpolationMode.NearestNeighbor)

        'Affichage ligne 3 du pattern sélectionné (position et taille)
        Binning_X = 1
        Binning_Y = 1
        nbpixKIKU = largeur * hauteur
        ratio = PatternImage.Image.Width / largeur 'facteur de zoom
        ' Start trims stop at largeur - 1 and end trims at largeur, so the default trim 0 to
        ' largeur covers the whole pattern.
        NUD_trim_X1_CC.Maximum = largeur - 1
        NUD_trim_Y1_CC.Maximum = hauteur - 1
        NUD_trim_X2_CC.Maximum = largeur
        NUD_trim_Y2_CC.Maximum = hauteur

        'trim correction par défaut pattern entier
        NUD_trim_X1_CC.Value = 0
        NUD_trim_Y1_CC.Value = 0
        NUD_trim_X2_CC.Value = largeur
        NUD_trim_Y2_CC.Value = hauteur

        ' centre et profil par défaut
        NuD_Centre_X.Value = CInt(largeur / 2)
        NuD_Centre_Y.Value = CInt(hauteur / 2)
        NUD_Prof_V.Value = CInt(largeur / 2)
        NUD_Prof_H.Value = CInt(hauteur / 2)
        NUD_Prof_V.Maximum = largeur
        NUD_Prof_H.Maximum = hauteur
        NUD_CDF_R.Value = CInt(largeur / 4)

        ledecY = (PatternImage.Height - hauteur * ratio) / 2

        ' dimension maxi pour ROI
        NUD_X0.Minimum = 0
        NUD_X0.Maximum = largeur
        NUD_X.Minimum = 0
        NUD_X.Maximum = largeur
        NUD_Y0.Minimum = 0
        NUD_Y0.Maximum = hauteur
        NUD_Y.Minimum = 0
        NUD_Y.Maximum = hauteur

        ' Minimum and Maximum are set before Value because a NumericUpDown throws if Value falls
        ' outside its range.
        NUD_FSD_Hauteur.Minimum = 1
        NUD_FSD_Hauteur.Maximum = hauteur
        NUD_FSD_Hauteur.Value = CInt(hauteur / 3)

        NUD_FSD_Position.Minimum = 0
        NUD_FSD_Position.Maximum = hauteur
        NUD_FSD_Position.Value = 0

        'max pour rayons secteurs , rayon , ...

        NUD_Rext_Sect.Minimum = 1
        ' Half the smaller side, so a sector circle at the pattern centre stays inside. A 640 x
        ' 480 pattern gives 240 here and an inner radius of CInt(240 / 3) = 80.
        NUD_Rext_Sect.Maximum = System.Math.Min(CInt(hauteur / 2), CInt(largeur / 2))
        NUD_Rext_Sect.Value = System.Math.Min(CInt(hauteur / 2), CInt(largeur / 2))

        NUD_Rint_Sect.Minimum = 1
        NUD_Rint_Sect.Maximum = System.Math.Min(CInt(hauteur / 2), CInt(largeur / 2))
        NUD_Rint_Sect.Value = CInt(System.Math.Min(CInt(hauteur / 2), CInt(largeur / 2)) / 3)

        'valeurs maxi et min ROI
        NUD_X0.Value = 0
        NUD_Y0.Value = 0
        NUD_X.Value = largeur
        NUD_Y.Value = hauteur

        'valeurs centre par défaut pour correction du centre
        sav_center_X = largeur / 2
        sav_center_Y = hauteur / 2

        LbL_Info_Cliche.Text = " Pattern size: " + CInt(largeur).ToString + " x " + CInt(hauteur).ToString + " pixels, pattern location: " & xx.ToString & " , " & yy.ToString
        'affiche histogramme et profil horizontal et vertical
        faislhisto(lepix, 0)
        ' The disorientation axes are computed only when they do not exist yet.
        If lo_EBSD.AxeDeso1 Is Nothing Then lo_EBSD.desoaxecarte(True)
        If EBSD_Interface.CB_Ex_1.Checked = True Or EBSD_Interface.CB_Ex_2.Checked = True Or EBSD_Interface.CB_Ex_3.Checked = True Then
            excludebound()
        End If

        Dim Nom_perso As New Grain_Detection

        ' These two values are nonzero only while detectgr runs from this handler and are reset to
        ' 0 just after it.
        N_Step_G = 5
        I_Step_G = 0
        'sub=false affichage  color=true   BC=false Reinit=true 
        Nom_perso.detectgr(False, True, False, True)
        N_Step_G = 0
        I_Step_G = 0

        ' Sizes the map picture box from the grain image after the grain detection above.
        Indexation.AutosizeImageCCfromImage(map_GRAIN.limage, PB_Ki_Carto, PictureBoxSizeMode.AutoSize)

        ' Secteur personnalisé
        ListView1.Clear()
        Dim i As Decimal

        ' One list row per sector, all checked. i is Decimal because NumericUpDown.Value is
        ' Decimal, so CInt is needed for indexing.
        ListView1.Columns.Add(0)
        ListView1.Columns(0).Width = 40

        For i = 1 To NUD_Secteur.Value
            ListView1.Items.Add(i.ToString)
            ListView1.Items(CInt(i - 1)).Checked = True
        Next i
        ' Four rows and one column per custom sector. Str puts a leading space before positive
        ' numbers, so the headers read " 1", " 2", and so on.
        DataGridView2.RowCount = 4
        DataGridView2.ColumnCount = NUD_custom_sector.Value

        For i = 0 To NUD_custom_sector.Value - 1
            DataGridView2.Columns.Item(CInt(i)).HeaderText = Str(i + 1)
            DataGridView2.Columns(CInt(i)).Width = 50
        Next i
    End Sub
    Private Sub init_pattern_anal()
        ' Radii are stored squared, so a radius of 10 is held as 100.
        Rayon_Circ = Nud_Mask_Circulaire.Value * Nud_Mask_Circulaire.Value
        Rayon_Int = NuD_Annulaire_R_int.Value
        Rayon_Ext = NuD_Annulaire_R_Ext.Value
        Rayon_int2_Annu = Rayon_Int * Rayon_Int
        Rayon_Ext2_Annu = Rayon_Ext * Rayon_Ext
        Rayon_int_sect = NUD_Rint_Sect.Value * NUD_Rint_Sect.Value
        Rayon_Ext_sect = NUD_Rext_Sect.Value * NUD_Rext_Sect.Value
        ' Rayon_Int and Rayon_Ext are reused here: after the annular squares are taken, they are
        ' overwritten with the HAADF radii and keep those values afterwards.
        Rayon_Int = NuD_Annulaire_R_HAADF_int.Value
        Rayon_Ext = NuD_Annulaire_R_HAADF_Ext.Value
        Rayon_int2_HAADF = Rayon_Int * Rayon_Int
        Rayon_Ext2_HAADF = Rayon_Ext * Rayon_Ext
        X_C = NuD_Centre_X.Value
        Y_C = NuD_Centre_Y.Value
        Nb_Secteur = NUD_Secteur.Value
        Nb_Secteur_C = NUD_custom_sector.Value
        ' Clamping to at least 1 keeps the ReDim upper bound non-negative.
        If Nb_Secteur < 1 Then Nb_Secteur = 1
        ReDim X_dummy_Secteur(Nb_Secteur - 1)
        Nb_PX = largeur
        Nb_PY = hauteur
        X_dummy_Annu = 0
        X_dummy_Circ = 0
        X_dummy_HAADF = 0
        For indice_secteur = 0 To Nb_Secteur - 1
            X_dummy_Secteur(indice_secteur) = 0
        Next
        ' The custom sector array is resized and zeroed only when that mask is enabled.
        If Chk_Mask_Secteur_custom.Checked Then
            ReDim X_dummy_Secteur_custom(Nb_Secteur_C - 1)
            For indice_secteur_C As Integer = 0 To Nb_Secteur_C - 1
                X_dummy_Secteur_custom(indice_secteur_C) = 0
            Next
        End If
    End Sub
    Private Sub redraw()
        ' Refresh repaints the image and erases earlier overlays. Shapes drawn through
        ' CreateGraphics are not kept across repaints, so all enabled overlays are drawn again
        ' here. Later ones in this order are drawn on top of earlier ones.
        PatternImage.Refresh() 'dessin rectangle dans image initiale
        myGraphics = PatternImage.CreateGraphics()

        If ChK_Mask_Rectangulaire.Checked = True Then dessine_rectangle()
        If ChK_Mask_Circulaire.Checked = True Then dessine_cercle()
        If Chk_Mask_Annulaire.Checked = True Then dessine_anneaux()
        If Chk_Mask_Secteur.Checked = True Then dessine_secteur()
        If Chk_Mask_Secteur_custom.Checked = True Then dessine_secteur_custom()
        If Chk_Mask_FSD.Checked = True Then dessine_FSD()
        If Chk_Mask_CDF.Checked = True Then dessine_CDF()
        If CB_Profile.Checked = True Then dessine_profile()
        If CB_ROI.Checked = True Then dessine_ROI()
        If CB_mask_ray.Checked Then dessine_une_ray()
    End Sub

End Class
