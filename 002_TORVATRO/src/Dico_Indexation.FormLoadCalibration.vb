' Sets up the indexation form and draws its calibration maps. On load, it stops and closes the
' form unless the Kikuchi patterns are available. Otherwise it reads the space group, Wyckoff and
' atom tables, shows the map image in three picture boxes and the pattern of pixel 0 in two, and
' sets the X/Y bound spinners to the full map size. trace_la_calibration turns the per-pixel PCX,
' PCY and DD arrays of lo_EBSD into Jet-coloured images and shows each one in its own box.
Partial Public Class Dico_Indexation
    Inherits System.Windows.Forms.Form

    Private Sub Dico_Indexation_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Every tab works on the Kikuchi patterns of the loaded map: they are looked for, and
        ' without them comes the same message as from the map's pattern buttons.
        If lo_EBSD IsNot Nothing Then MAIN.check_if_kiku_H5()
        ' When lo_EBSD is Nothing the check is skipped and flagkiku keeps its earlier value; on
        ' False the form closes before any lo_EBSD field is read.
        If Not flagkiku Then
            Dim MsgBox As New MessageBox("Please first load the kikuchi patterns to create a *.kiku.torvatro file", False, False, "info")
            MsgBox.ShowDialog()
            Me.Close()
            Exit Sub
        End If
        x_largeur_pat = lo_EBSD.Pattern_Width
        Me.Tab_Control_INDEXATION.Appearance = TabAppearance.FlatButtons
        ' A fixed item size of 0×1 with flat buttons shrinks the tab headers to one pixel, so
        ' pages are not picked through visible tabs.
        Me.Tab_Control_INDEXATION.ItemSize = New Size(0, 1)
        Me.Tab_Control_INDEXATION.SizeMode = TabSizeMode.Fixed

        Btn_menu_Materials.Visible = False
        Btn_menu_My_Data.ForeColor = Color.GreenYellow

        color_bouton_menu(FlowLayoutPanel10, 1)

        init_panel_data_info()

        read_space_groupe()
        Phases_IO.read_Wyckoff_ini(mypath & "\INI_FILE_TORVATRO_wyckoff.ini") 'read intensities or wyckoff positions for atoms
        Tableau_periodique.read_atome() 'read atom type and symbol
        Me.CbB_Color.SelectedItem = Me.CbB_Color.Items(0)
        lepixcourant = 0

        nbphase = 0


        'affichage des plot scans
        AutosizeImage_EBSDmap(map_BC.limage, Me.PB_Map, PictureBoxSizeMode.AutoSize)
        AutosizeImage_EBSDmap(map_BC.limage, Me.PB_Map2, PictureBoxSizeMode.AutoSize)
        AutosizeImage_EBSDmap(map_BC.limage, Me.PB_Map3, PictureBoxSizeMode.AutoSize)

        ' Both pattern boxes open on pixel lepixcourant, just reset to 0.
        update_pattern(lepixcourant, Me.PB_pattern_sim)
        update_pattern(lepixcourant, Me.PB_first_pattern)


        NUD_X_max.Minimum = 1
        NUD_X_max.Maximum = lo_EBSD.NbpixX

        NUD_Y_max.Minimum = 1
        NUD_Y_max.Maximum = lo_EBSD.NbpixY

        NUD_X_min.Value = 0
        NUD_Y_min.Value = 0

        ' The max spinners start at the full map size, e.g. 200 and 150 for a 200×150 map, inside
        ' their 1..size ranges set above.
        NUD_X_max.Value = lo_EBSD.NbpixX
        NUD_Y_max.Value = lo_EBSD.NbpixY

        active_interface = True
    End Sub

    Private Sub trace_la_calibration()
        Dim minimumPCX As Single = Minifromarray_SANS_ZEROS(lo_EBSD.PCX)
        Dim maximumPCX As Single = Maxifromarray(lo_EBSD.PCX)

        Dim minimumPCY As Single = Minifromarray_SANS_ZEROS(lo_EBSD.PCY)
        Dim maximumPCY As Single = Maxifromarray(lo_EBSD.PCY)

        Dim minimumD_D As Single = Minifromarray_SANS_ZEROS(lo_EBSD.DD)
        Dim maximumD_D As Single = Maxifromarray(lo_EBSD.DD)

        ' Equal bounds would give a zero-width colour range; for example, if every PCX gives 0.5
        ' for both, the range becomes 0 to 0.5.
        If minimumPCX = maximumPCX Then
            minimumPCX = 0.0F
        End If

        If minimumPCY = maximumPCY Then
            minimumPCY = 0.0F
        End If

        If minimumD_D = maximumD_D Then
            minimumD_D = 0.0F
        End If

        ' All three maps use the same Jet scale and final argument 1, each with its own bounds.
        Dim im1 = Indexation_Module.plotcalibrationimage(lo_EBSD.PCX, "Jet", minimumPCX, maximumPCX, 1)
        ' Each call overwrites the same three PNG files in DirName_TORVATRO; every image is saved
        ' before it is shown.
        im1.Save(DirName_TORVATRO & "\sav_calib_PCX.png", System.Drawing.Imaging.ImageFormat.Png)
        Image_to_PB(im1, Me.PB_pcx, PictureBoxSizeMode.AutoSize)

        Dim im2 = Indexation_Module.plotcalibrationimage(lo_EBSD.PCY, "Jet", minimumPCY, maximumPCY, 1)
        im2.Save(DirName_TORVATRO & "\sav_calib_PCY.png", System.Drawing.Imaging.ImageFormat.Png)
        Image_to_PB(im2, Me.PB_pcy, PictureBoxSizeMode.AutoSize)

        Dim im3 = Indexation_Module.plotcalibrationimage(lo_EBSD.DD, "Jet", minimumD_D, maximumD_D, 1)
        im3.Save(DirName_TORVATRO & "\sav_calib_D_D.png", System.Drawing.Imaging.ImageFormat.Png)
        Image_to_PB(im3, Me.PB_d_d, PictureBoxSizeMode.AutoSize)

    End Sub

End Class
