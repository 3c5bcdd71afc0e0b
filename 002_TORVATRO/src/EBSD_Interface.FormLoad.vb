' Prepares the orientation-map analysis form for the dataset already held in lo_EBSD when the form
' loads. The handler first drops every result cached from an earlier map and resets lists,
' selectors, collapsible panel heights and colour bars. It then builds the band contrast, band
' slope, MAD, Euler and phase maps in that order, each passed through affectemap and appended to
' listmap. The phase tree, the per-phase button strip, the phase selectors and their labels are
' all sized from lo_EBSD.Nbphase and les_phases, so both must be filled before Load runs. Progress
' is shared through I_Step_G out of N_Step_G: I_Step_G is advanced before each map or layer
' builder, and both are reset to zero once the boundary layers are drawn. FLAG_INIT_EBSD is set
' near the very end, followed only by the final menu resize.
Imports System.Windows.Forms.DataVisualization.Charting
Imports HDF5DotNet
Imports LiveCharts
Imports NationalInstruments.Scales.Analysis
Imports System.Speech.Synthesis
Imports LiveCharts.Wpf
Imports System.Drawing.Drawing2D
Imports NationalInstruments.Restricted
Imports TensileTest
Imports PureHDF
Imports System.Numerics
Imports System.Data.SqlClient
Imports System.Math
Imports System.Management
Imports System.IO.Ports
Imports Accord.Video.DirectShow
Imports Microsoft.Win32
Imports System.Security.AccessControl
Imports System.IO

Partial Public Class EBSD_Interface
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Form_load
    ''' </summary>
    Private Sub EBSD_Interface_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Any exception from user_particulier is ignored so the form still loads.
        Try
            user_particulier()
        Catch ex As Exception

        End Try

        ' autorise l'acces a l'EVPFFT pour user custom
        Dim utilisateur As String
        ' Both name parts are joined and lowercased before comparing, so the match ignores case.
        utilisateur = StrConv(NomUTILISATEUR & NomUTILISATEUR2, VbStrConv.Lowercase)
        ' Only the two exact lowercase names tested here enable Panel_EVPFFT. Nothing in this
        ' handler sets it to False, so for every other user the panel keeps the Enabled state the
        ' designer gave it. VB's Or evaluates both comparisons; neither has side effects.
        If utilisateur = "janedoe" Or utilisateur = "johnsmith" Then
            Panel_EVPFFT.Enabled = True
        End If

        ' Flat buttons with a fixed item size of 0 x 1 shrink the tab headers to almost nothing,
        ' so pages are switched from the menu buttons rather than by tabs.
        Tab_Control_EBSD.Appearance = TabAppearance.FlatButtons
        Tab_Control_EBSD.ItemSize = New Size(0, 1)
        ' Fixed mode makes every tab header take the ItemSize set above instead of sizing to its
        ' text, so no tab caption can widen a header back into view.
        Tab_Control_EBSD.SizeMode = TabSizeMode.Fixed

        ' The Tools and Data Base menu buttons start hidden. My Data starts highlighted, with
        ' green-yellow text and a 1-pixel border of the same colour.
        Btn_Tools.Visible = False
        Btn_Data_Base.Visible = False
        Btn_My_Data.ForeColor = Color.GreenYellow
        Btn_My_Data.FlatAppearance.BorderColor = Color.GreenYellow
        Btn_My_Data.FlatAppearance.BorderSize = 1

        ' resize_bouton_menu is called twice in this handler: here with 0 and a fixed 3000, and as
        ' the very last statement with 2 and the form's Height, once every control has been set
        ' up.
        resize_bouton_menu(FlowLayoutPanel_menu, 0, 3000)

        ' The ARGB value (255, 38, 46, 54) set here is reused below for each phase button's and
        ' colour strip's background and for btnremove's text colour. Changing this theme colour
        ' means changing it in all those places.
        Panel_Maps.BackColor = Color.FromArgb(255, 38, 46, 54)
        Me.Text = "- Orientation Maps Analysis : " & H5TORVATRO_File_Info.filename_sans_ext

        ' This runs before the band contrast, slope and MAD maps, which take their ranges from
        ' lo_EBSD's Min/Max fields.
        lo_EBSD.findminmax()
        ' Results computed for a previously loaded map are dropped here. Anything that tests one
        ' of these for Nothing will treat it as not yet computed for the new map.
        itriple = Nothing
        ' Clearing ttheta here is what makes the Is Nothing test further down call
        ' lo_EBSD.desoaxecarte(True) for the new map, unless a call in between fills it first.
        lo_EBSD.ttheta = Nothing
        GrSize = Nothing
        NbNbg = Nothing
        lo_NANO = Nothing

        gnd12 = Nothing
        ' The count nbtriplegrain and both triplelistgrain coordinate lists are cleared together,
        ' so none of them can be read against another one built for the previous map.
        nbtriplegrain = Nothing
        triplelistgrain_X = Nothing
        triplelistgrain_Y = Nothing
        ' Twelve arrays from this family are cleared here: ladesograv, ladesoaver and
        ' ladesocustom, then the numbered sets lacurvgrav1 to 3, ladesoaver1 to 3 and
        ' ladesocustom1 to 3.
        ladesograv = Nothing
        ladesoaver = Nothing
        ladesocustom = Nothing
        lacurvgrav1 = Nothing
        lacurvgrav2 = Nothing
        lacurvgrav3 = Nothing
        ladesoaver1 = Nothing
        ladesoaver2 = Nothing
        ladesoaver3 = Nothing
        ladesocustom1 = Nothing
        ladesocustom2 = Nothing
        ladesocustom3 = Nothing
        GrSize = Nothing
        GrElliptic = Nothing
        GrEllAngle = Nothing
        NbNbg = Nothing

        avdesograv = Nothing
        avdesoaver = Nothing
        ' laschmid and its _p and _d variants are cleared as a set. So are the six map_prop_
        ' arrays that follow (TE, E, TC, ER, ML, PE).
        laschmid = Nothing
        laschmid_p = Nothing
        laschmid_d = Nothing
        map_prop_TE = Nothing
        map_prop_E = Nothing
        map_prop_TC = Nothing
        map_prop_ER = Nothing
        map_prop_ML = Nothing
        map_prop_PE = Nothing

        ' Each nine-member family here (gnd, GNDc, dcl and gnd_smooth) is cleared for all index
        ' pairs 11 to 33, along with normgnd and normgnd3D. No component left from the previous
        ' map can then be mixed with new ones.
        gnd12 = Nothing
        gnd13 = Nothing
        gnd21 = Nothing
        gnd23 = Nothing
        gnd33 = Nothing
        normgnd = Nothing
        GND12c = Nothing
        GND13c = Nothing
        GND21c = Nothing
        GND23c = Nothing
        GND33c = Nothing
        GND11c = Nothing
        GND22c = Nothing
        GND31c = Nothing
        GND32c = Nothing
        gnd11 = Nothing
        gnd22 = Nothing
        gnd31 = Nothing
        gnd32 = Nothing
        normgnd3D = Nothing

        dcl13 = Nothing
        dcl23 = Nothing
        dcl33 = Nothing
        dcl11 = Nothing
        dcl21 = Nothing
        dcl31 = Nothing
        dcl12 = Nothing
        dcl22 = Nothing
        dcl32 = Nothing

        gnd11_smooth = Nothing
        gnd12_smooth = Nothing
        gnd13_smooth = Nothing
        gnd21_smooth = Nothing
        gnd22_smooth = Nothing
        gnd23_smooth = Nothing
        gnd31_smooth = Nothing
        gnd32_smooth = Nothing
        gnd33_smooth = Nothing

        couleurIPFaxes = Nothing
        avdesograv = Nothing
        avdesoaver = Nothing
        igrain = Nothing
        datafilefullADDMAP = Nothing

        ' lbl_gr_done starts hidden on each load, in step with the grain arrays cleared above.
        lbl_gr_done.Visible = False

        ' The map and layer lists and the picked grains start empty for the newly loaded data.
        listmap.Clear()
        ' Clear empties the existing List objects rather than replacing them, so any other code
        ' holding a reference to listmap, listlayer or pickedgrlist sees them empty too.
        listlayer.Clear()
        pickedgrlist.Clear()
        minmax_dans_TB_pat()
        ' Leaves a one-element array with a count of 0, so no custom area points are defined.
        ' lenumpointbouge = -1 lies outside every valid point index.
        ReDim listpointcustomarea(0)
        nbpointcustomarea = 0
        lenumpointbouge = -1
        ' Both views are repainted after the custom area is emptied, and PictureBox1 is put back
        ' at the panel origin. Its size is set to Panel43's further down.
        PictureBox1.Refresh()
        Panel43.Refresh()
        PictureBox1.Location = New Point(0, 0)

        color_bouton_menu(FlowLayoutPanel_menu, 2)

        ' The area, custom-shape and phase-change options start unchecked on every load, whatever
        ' the previous map left them at.
        CB_Area.Checked = False
        CB_parti_custom_shape.Checked = False
        CB_custom_change_phases.Checked = False

        ' Items(n) throws if the designer list is shorter. ComboBoxnbnbg and CB_CSL need at least
        ' two items.
        ComboBoxColoringBG.SelectedItem = ComboBoxColoringBG.Items(0)
        ComboBoxnbnbg.SelectedItem = ComboBoxnbnbg.Items(1)
        ComboBoxColoringBGInt.SelectedItem = ComboBoxColoringBGInt.Items(0)
        CB_CSL.SelectedItem = CB_CSL.Items(1)
        ' NumericUpDown.Value throws ArgumentOutOfRangeException if 55 lies outside the designer
        ' Minimum to Maximum range of NUD_MinAngle_par2.
        NUD_MinAngle_par2.Value = 55
        ComboBoxColoring_WBV.SelectedItem = ComboBoxColoring_WBV.Items(0)
        combo_arrows_axes_color.SelectedItem = combo_arrows_axes_color.Items(0)
        Combo_Gradient_color.SelectedItem = Combo_Gradient_color.Items(0)

        ' The reference-grain list is rebuilt on every load, so Items(0) is always "Gravity Center
        ' (1)". The fifth entry exists only when either module flag is True; with both False the
        ' list holds four items.
        CB_Reference_Grain_Int.Items.Clear()
        CB_Reference_Grain_Int.Items.Add("Gravity Center (1)")
        CB_Reference_Grain_Int.Items.Add("Best Quality Pattern (2)")
        CB_Reference_Grain_Int.Items.Add("Minimum Disorientation (3)")
        CB_Reference_Grain_Int.Items.Add("(2) and (3)")
        If Module_EBSD_ADVANCED Or Module_HREBSD__HRTKD Then
            CB_Reference_Grain_Int.Items.Add("Best Quality Pattern Old")

        End If

        ' Any EDITION value other than these three leaves CB_logo's visibility as set in the
        ' designer.
        Select Case EDITION
            Case "ACA"
                CB_logo.Visible = False
            Case "EDU", "PRO"
                CB_logo.Visible = True
        End Select

        ' This runs after the reference-grain list is refilled above, so Items(0) exists even
        ' though the list was cleared earlier in this handler. The other four combos rely on their
        ' designer items.
        CB_Reference_Grain_Int.SelectedItem = CB_Reference_Grain_Int.Items(0)
        CB_Method_texture.SelectedItem = CB_Method_texture.Items(0)
        CB_Sample_Sym_Texture.SelectedItem = CB_Sample_Sym_Texture.Items(0)
        CB_Ideal.SelectedItem = CB_Ideal.Items(0)
        CB_Twin_Variant_Fullmap.SelectedItem = CB_Twin_Variant_Fullmap.Items(0)

        combo_machine_type.SelectedItem = combo_machine_type.Items(0)

        ' initcontrol_EBSD is called here and again after the info trees are filled. Whatever it
        ' sets is therefore applied twice during Load, the second time with the phase controls and
        ' the five maps already built.
        initcontrol_EBSD()

        ' draw_axes on PB_FDP and Rotation_drawPF run once here, before any colour bar or map is
        ' built in this handler.
        draw_axes(PB_FDP)

        Rotation_drawPF()

        ' Every colour bar below is 300 x 100 and built once, here, from the Colorbars form
        ' settings at load time. Only the horizontal image is shown, stretched over its button.
        colorbar_GNDnorm = Public_Functions.Get_Colorbars_Structure(300, 100, "TORVATRO_EXT",
                                                          Colorbars.CB_colorbar_reverse.Checked,
                                                          Colorbars.btn_color1.BackColor,
                                                          Colorbars.btn_color2.BackColor,
                                                          Colorbars.btn_monochrome.BackColor, "linear")
        btn_normGND_colorbar.BackgroundImage = colorbar_GNDnorm.Image_Colorbar_H
        btn_normGND_colorbar.BackgroundImageLayout = ImageLayout.Stretch

        ' The GND component bar uses the ATEXPOSNEGIV_EXT palette, while the norm bar above uses
        ' TORVATRO_EXT. Every bar in this block passes the same reverse flag, the same three
        ' button colours and "linear" as its last argument.
        colorbar_GNDaij = Public_Functions.Get_Colorbars_Structure(300, 100, "ATEXPOSNEGIV_EXT",
                                                          Colorbars.CB_colorbar_reverse.Checked,
                                                          Colorbars.btn_color1.BackColor,
                                                          Colorbars.btn_color2.BackColor,
                                                          Colorbars.btn_monochrome.BackColor, "linear")
        btn_GNDaij_colorbar.BackgroundImage = colorbar_GNDaij.Image_Colorbar_H
        btn_GNDaij_colorbar.BackgroundImageLayout = ImageLayout.Stretch

        colorbar_desoint = Public_Functions.Get_Colorbars_Structure(300, 100, "TORVATRO",
                                                          Colorbars.CB_colorbar_reverse.Checked,
                                                          Colorbars.btn_color1.BackColor,
                                                          Colorbars.btn_color2.BackColor,
                                                          Colorbars.btn_monochrome.BackColor, "linear")
        btn_desoint_colorbar.BackgroundImage = colorbar_desoint.Image_Colorbar_H
        btn_desoint_colorbar.BackgroundImageLayout = ImageLayout.Stretch

        ' Component bars (desointcompo here, discli below) use ATEXPOSNEG, while their norm
        ' counterparts (desoint above, discli_norme below) use TORVATRO.
        colorbar_desointcompo = Public_Functions.Get_Colorbars_Structure(300, 100, "ATEXPOSNEG",
                                                          Colorbars.CB_colorbar_reverse.Checked,
                                                          Colorbars.btn_color1.BackColor,
                                                          Colorbars.btn_color2.BackColor,
                                                          Colorbars.btn_monochrome.BackColor, "linear")
        btn_desointcompo_colorbar.BackgroundImage = colorbar_desointcompo.Image_Colorbar_H
        btn_desointcompo_colorbar.BackgroundImageLayout = ImageLayout.Stretch

        colorbar_grainmap = Public_Functions.Get_Colorbars_Structure(300, 100, "TORVATRO",
                                                          Colorbars.CB_colorbar_reverse.Checked,
                                                          Colorbars.btn_color1.BackColor,
                                                          Colorbars.btn_color2.BackColor,
                                                          Colorbars.btn_monochrome.BackColor, "linear")
        btn_colorbar_grainmap.BackgroundImage = colorbar_grainmap.Image_Colorbar_H
        btn_colorbar_grainmap.BackgroundImageLayout = ImageLayout.Stretch

        colorbar_discli = Public_Functions.Get_Colorbars_Structure(300, 100, "ATEXPOSNEG",
                                                          Colorbars.CB_colorbar_reverse.Checked,
                                                          Colorbars.btn_color1.BackColor,
                                                          Colorbars.btn_color2.BackColor,
                                                          Colorbars.btn_monochrome.BackColor, "linear")
        btn_colorbar_discli.BackgroundImage = colorbar_discli.Image_Colorbar_H
        btn_colorbar_discli.BackgroundImageLayout = ImageLayout.Stretch

        colorbar_discli_norme = Public_Functions.Get_Colorbars_Structure(300, 100, "TORVATRO",
                                                          Colorbars.CB_colorbar_reverse.Checked,
                                                          Colorbars.btn_color1.BackColor,
                                                          Colorbars.btn_color2.BackColor,
                                                          Colorbars.btn_monochrome.BackColor, "linear")
        btn_colorbar_discli_norme.BackgroundImage = colorbar_discli_norme.Image_Colorbar_H
        btn_colorbar_discli_norme.BackgroundImageLayout = ImageLayout.Stretch


        colorbar_TALLAZA = Public_Functions.Get_Colorbars_Structure(300, 100, "TORVATRO",
                                                          Colorbars.CB_colorbar_reverse.Checked,
                                                          Colorbars.btn_color1.BackColor,
                                                          Colorbars.btn_color2.BackColor,
                                                          Colorbars.btn_monochrome.BackColor, "linear")
        btn_colorbar_TALLAZA.BackgroundImage = colorbar_TALLAZA.Image_Colorbar_H
        btn_colorbar_TALLAZA.BackgroundImageLayout = ImageLayout.Stretch


        ' From this bar on, each one uses TORVATRO_EXT, as does the default bar built for each
        ' phase further down.
        colorbar_aspect_ratio = Public_Functions.Get_Colorbars_Structure(300, 100, "TORVATRO_EXT",
                                              Colorbars.CB_colorbar_reverse.Checked,
                                              Colorbars.btn_color1.BackColor,
                                              Colorbars.btn_color2.BackColor,
                                              Colorbars.btn_monochrome.BackColor, "linear")
        btn_colorbar_aspect_ratio.BackgroundImage = colorbar_aspect_ratio.Image_Colorbar_H
        btn_colorbar_aspect_ratio.BackgroundImageLayout = ImageLayout.Stretch

        colorbar_distance_to_GB = Public_Functions.Get_Colorbars_Structure(300, 100, "TORVATRO_EXT",
                                              Colorbars.CB_colorbar_reverse.Checked,
                                              Colorbars.btn_color1.BackColor,
                                              Colorbars.btn_color2.BackColor,
                                              Colorbars.btn_monochrome.BackColor, "linear")
        btn_colorbar_distance_to_GB.BackgroundImage = colorbar_distance_to_GB.Image_Colorbar_H
        btn_colorbar_distance_to_GB.BackgroundImageLayout = ImageLayout.Stretch

        colorbar_operators = Public_Functions.Get_Colorbars_Structure(300, 100, "TORVATRO_EXT",
                                          Colorbars.CB_colorbar_reverse.Checked,
                                          Colorbars.btn_color1.BackColor,
                                          Colorbars.btn_color2.BackColor,
                                          Colorbars.btn_monochrome.BackColor, "linear")
        btn_operator_colorbar.BackgroundImage = colorbar_operators.Image_Colorbar_H
        btn_operator_colorbar.BackgroundImageLayout = ImageLayout.Stretch

        ' colorbar_grmap is a separate field from colorbar_grainmap above; each backs its own
        ' button, btn_colorbar_GRmap and btn_colorbar_grainmap respectively.
        colorbar_grmap = Public_Functions.Get_Colorbars_Structure(300, 100, "TORVATRO_EXT",
                                                                    Colorbars.CB_colorbar_reverse.Checked,
                                                                    Colorbars.btn_color1.BackColor,
                                                                    Colorbars.btn_color2.BackColor,
                                                                   Colorbars.btn_monochrome.BackColor, "linear")
        btn_colorbar_GRmap.BackgroundImage = colorbar_grmap.Image_Colorbar_H
        btn_colorbar_GRmap.BackgroundImageLayout = ImageLayout.Stretch


        colorbar_Cmaps = Public_Functions.Get_Colorbars_Structure(300, 100, "TORVATRO_EXT",
                                         Colorbars.CB_colorbar_reverse.Checked,
                                         Colorbars.btn_color1.BackColor,
                                         Colorbars.btn_color2.BackColor,
                                         Colorbars.btn_monochrome.BackColor, "linear")
        btn_Cmaps_colorbar.BackgroundImage = colorbar_Cmaps.Image_Colorbar_H
        btn_Cmaps_colorbar.BackgroundImageLayout = ImageLayout.Stretch


        colorbar_pat = Public_Functions.Get_Colorbars_Structure(300, 100, "TORVATRO_EXT",
                                                          Colorbars.CB_colorbar_reverse.Checked,
                                                          Colorbars.btn_color1.BackColor,
                                                          Colorbars.btn_color2.BackColor,
                                                          Colorbars.btn_monochrome.BackColor, "linear")
        btn_colorbar_pat.BackgroundImage = colorbar_pat.Image_Colorbar_H
        btn_colorbar_pat.BackgroundImageLayout = ImageLayout.Stretch

        colorbar_ANGLEAXIS = Public_Functions.Get_Colorbars_Structure(300, 100, "TORVATRO_EXT",
                                                          Colorbars.CB_colorbar_reverse.Checked,
                                                          Colorbars.btn_color1.BackColor,
                                                          Colorbars.btn_color2.BackColor,
                                                          Colorbars.btn_monochrome.BackColor, "linear")
        btn_colorbar_AngleAxisMap.BackgroundImage = colorbar_ANGLEAXIS.Image_Colorbar_H
        btn_colorbar_AngleAxisMap.BackgroundImageLayout = ImageLayout.Stretch


        colorbar_nano = Public_Functions.Get_Colorbars_Structure(300, 100, "TORVATRO_EXT",
                                                          Colorbars.CB_colorbar_reverse.Checked,
                                                          Colorbars.btn_color1.BackColor,
                                                          Colorbars.btn_color2.BackColor,
                                                          Colorbars.btn_monochrome.BackColor, "linear")
        btn_nano_colorbar.BackgroundImage = colorbar_nano.Image_Colorbar_H
        btn_nano_colorbar.BackgroundImageLayout = ImageLayout.Stretch

        ' One bar per phase, indexed 0 to Nbphase - 1 like les_phases. With Nbphase = 0 the ReDim
        ' gives an empty array with upper bound -1, and the loop body does not run.
        ReDim colorbar_phases(lo_EBSD.Nbphase - 1)
        For i = 0 To lo_EBSD.Nbphase - 1
            colorbar_phases(i) = Public_Functions.Get_Colorbars_Structure(300, 100, "TORVATRO_EXT",
                                                          Colorbars.CB_colorbar_reverse.Checked,
                                                          Colorbars.btn_color1.BackColor,
                                                          Colorbars.btn_color2.BackColor,
                                                          Colorbars.btn_monochrome.BackColor, "linear")
            ' The first two phases get their own palettes, replacing the TORVATRO_EXT bar just built
            ' for them. Every later phase keeps TORVATRO_EXT.
            If i = 0 Then colorbar_phases(i) = Public_Functions.Get_Colorbars_Structure(300, 100, "MATPLOTLIBMAGMA",
                                                          Colorbars.CB_colorbar_reverse.Checked,
                                                          Colorbars.btn_color1.BackColor,
                                                          Colorbars.btn_color2.BackColor,
                                                          Colorbars.btn_monochrome.BackColor, "linear")
            ' For example, with three phases, phase 0 ends up with MATPLOTLIBMAGMA, phase 1 with
            ' MATLABJET and phase 2 with the TORVATRO_EXT bar built first in the loop. With one
            ' phase, only the MATPLOTLIBMAGMA replacement happens.
            If i = 1 Then colorbar_phases(i) = Public_Functions.Get_Colorbars_Structure(300, 100, "MATLABJET",
                                                          Colorbars.CB_colorbar_reverse.Checked,
                                                          Colorbars.btn_color1.BackColor,
                                                          Colorbars.btn_color2.BackColor,
                                                          Colorbars.btn_monochrome.BackColor, "linear")

        Next

        ' val_gnd_min_max fills the val_nud_* limits shown below. The "0.00e0" format keeps three
        ' significant digits; for example, 1234567 is shown as "1.23e6".
        val_gnd_min_max()
        TB_gnd_aij_min.Text = val_nud_aij_min.ToString("0.00e0")
        TB_gnd_aij_max.Text = val_nud_aij_max.ToString("0.00e0")
        TB_gnd_nor_min.Text = val_nud_nor_min.ToString("0.00e0")
        TB_gnd_nor_max.Text = val_nud_nor_max.ToString("0.00e0")

        ' The WBV limits start from the norm GND range. The minimum to be plotted starts equal to
        ' the norm minimum.
        TB_WBV_min.Text = val_nud_nor_min.ToString("0.00e0")
        TB_WBV_max.Text = val_nud_nor_max.ToString("0.00e0")
        TB_min_WBV_to_be_plotted.Text = (1.0F * val_nud_nor_min).ToString("0.00e0")

        init_panel_info()


        ' normale is a panel's expanded height. reduite = 19 is its collapsed height, leaving only
        ' the header row. Each panel starts at its normale height unless noted.
        Panel_NANO_Graph_Taille.normale = 315
        Panel_NANO_IndentationZone_Taille.normale = 245
        Panel_NANO_Grains_Taille.normale = 75
        Panel_NANO_Export_Taille.normale = 75
        Panel_NANO_DisplayLayer_Taille.normale = 200
        Panel_NANO_MyData_Taille.normale = 155

        Panel_NANO_Graph_Taille.reduite = 19
        Panel_NANO_IndentationZone_Taille.reduite = 19
        Panel_NANO_Grains_Taille.reduite = 19
        Panel_NANO_Export_Taille.reduite = 19
        Panel_NANO_DisplayLayer_Taille.reduite = 19
        Panel_NANO_MyData_Taille.reduite = 19

        Panel_NANO_Graph.Height = Panel_NANO_Graph_Taille.normale
        Panel_NANO_IndentationZone.Height = Panel_NANO_IndentationZone_Taille.normale
        Panel_NANO_Grains.Height = Panel_NANO_Grains_Taille.normale
        Panel_NANO_Export.Height = Panel_NANO_Export_Taille.normale
        Panel_NANO_DisplayLayer.Height = Panel_NANO_DisplayLayer_Taille.normale
        Panel_NANO_MyData.Height = Panel_NANO_MyData_Taille.normale

        ' The texture, grain-boundary, GND, EBSD, partition and grain panel groups that follow
        ' repeat the three steps used for the nano group. Each panel stores its normale, stores a
        ' reduite of 19, then has its Height set.
        Panel_Texture_results_Taille.normale = 115
        Panel_Texture_Cmaps_Taille.normale = 137
        Panel_Texture_Hexa_Conv_Taille.normale = 80
        Panel_Texture_Options_Taille.normale = 203
        Panel_Texture_Plot_Textures_Taille.normale = 234
        Panel_Texture_Rotate_Data_Taille.normale = 317

        Panel_Texture_results_Taille.reduite = 19
        Panel_Texture_Cmaps_Taille.reduite = 19
        Panel_Texture_Hexa_Conv_Taille.reduite = 19
        Panel_Texture_Options_Taille.reduite = 19
        Panel_Texture_Plot_Textures_Taille.reduite = 19
        Panel_Texture_Rotate_Data_Taille.reduite = 19

        Panel_Texture_Results.Height = Panel_Texture_results_Taille.normale
        Panel_Texture_Cmaps.Height = Panel_Texture_Cmaps_Taille.normale
        Panel_Texture_Hexa_Conv.Height = Panel_Texture_Hexa_Conv_Taille.normale
        Panel_Texture_Options.Height = Panel_Texture_Options_Taille.normale
        ' Panel_Textures is the control sized by the Plot_Textures entry, so here the size field
        ' and the panel carry different names.
        Panel_Textures.Height = Panel_Texture_Plot_Textures_Taille.normale
        Panel_Texture_Rotate_Data.Height = Panel_Texture_Rotate_Data_Taille.normale

        Panel_GB_Bound_normal_taille.normale = 115
        Panel_GB_Distance_Taille.normale = 63
        Panel_GB_Triple_point_Taille.normale = 92
        Panel_GB_Completion_Taille.normale = 169
        Panel_GB_Exclude_taille.normale = 203

        Panel_GB_Bound_normal_taille.reduite = 19
        Panel_GB_Distance_Taille.reduite = 19
        Panel_GB_Triple_point_Taille.reduite = 19
        Panel_GB_Completion_Taille.reduite = 19
        Panel_GB_Exclude_taille.reduite = 19

        Panel_GB_Bound_normal.Height = Panel_GB_Bound_normal_taille.normale
        Panel_GB_Distance.Height = Panel_GB_Distance_Taille.normale
        Panel_GB_Triple_point.Height = Panel_GB_Triple_point_Taille.normale
        Panel_GB_Completion.Height = Panel_GB_Completion_Taille.normale
        Panel_GB_Exclude.Height = Panel_GB_Exclude_taille.normale

        Panel_EBSD_GND_Calparam_Taille.normale = 243
        Panel_EBSD_GND_plot_opt_Taille.normale = 218
        Panel_EBSD_GND_3D_Taille.normale = 124
        Panel_EBSD_GND_Disclin_Taille.normale = 338
        Panel_EBSD_GND_WBV_taille.normale = 335

        Panel_EBSD_GND_Calparam_Taille.reduite = 19
        Panel_EBSD_GND_plot_opt_Taille.reduite = 19
        Panel_EBSD_GND_3D_Taille.reduite = 19
        Panel_EBSD_GND_Disclin_Taille.reduite = 19
        Panel_EBSD_GND_WBV_taille.reduite = 19

        Panel_EBSD_GND_Calparam.Height = Panel_EBSD_GND_Calparam_Taille.normale
        Panel_EBSD_GND_plot_opt.Height = Panel_EBSD_GND_plot_opt_Taille.normale
        ' This is the only panel here that starts collapsed.
        Panel_EBSD_GND_3D.Height = Panel_EBSD_GND_3D_Taille.reduite
        Panel_EBSD_GND_Disclin.Height = Panel_EBSD_GND_Disclin_Taille.normale
        Panel_EBSD_GND_WBV.Height = Panel_EBSD_GND_WBV_taille.normale

        ' The internal, trace, unit-cell and cell-size panels get their normale values here, but
        ' their reduite values only after the KAM and GR-int panels are set up. All values are in
        ' place before any of their Heights is applied.
        Panel_EBSD_internal_Taille.normale = 420
        Panel_EBSD_trace_Taille.normale = 406
        Panel_EBSD_unitcell_Taille.normale = 305
        Panel_EBSD_cellule_size_Taille.normale = 73

        Panel_KAM_taille.normale = 85
        Panel_GRint_Plot_Options_taille.normale = 202

        Panel_KAM_taille.reduite = 19
        Panel_GRint_Plot_Options_taille.reduite = 19
        Panel_KAM.Height = Panel_KAM_taille.normale
        Panel_GRinT_Plot_options.Height = Panel_GRint_Plot_Options_taille.normale

        Panel_EBSD_internal_Taille.reduite = 19
        Panel_EBSD_trace_Taille.reduite = 19
        Panel_EBSD_unitcell_Taille.reduite = 19
        Panel_EBSD_cellule_size_Taille.reduite = 19

        Panel_EBSD_Internal.Height = Panel_EBSD_internal_Taille.normale
        Panel_EBSD_trace.Height = Panel_EBSD_trace_Taille.normale
        Panel_EBSD_unitcell.Height = Panel_EBSD_unitcell_Taille.normale
        Panel_EBSD_cellule_size.Height = Panel_EBSD_cellule_size_Taille.normale

        Panel_EBSD_parti_byrange_Taille.normale = 288
        Panel_EBSD_parti_trim_Taille.normale = 190
        Panel_EBSD_parti_adding_taille.normale = 117
        Panel_EBSD_parti_removing_taille.normale = 155
        Panel_EBSD_parti_binning_taille.normale = 55

        Panel_EBSD_parti_byrange_Taille.reduite = 19
        Panel_EBSD_parti_trim_Taille.reduite = 19
        Panel_EBSD_parti_adding_taille.reduite = 19
        Panel_EBSD_parti_removing_taille.reduite = 19
        Panel_EBSD_parti_binning_taille.reduite = 19

        Panel_EBSD_parti_byrange.Height = Panel_EBSD_parti_byrange_Taille.normale
        Panel_EBSD_parti_trim.Height = Panel_EBSD_parti_trim_Taille.normale
        Panel_EBSD_parti_adding.Height = Panel_EBSD_parti_adding_taille.normale
        Panel_EBSD_parti_removing.Height = Panel_EBSD_parti_removing_taille.normale
        Panel_EBSD_parti_binning.Height = Panel_EBSD_parti_binning_taille.normale


        Panel_EBSD_Grains_Detection_taille.normale = 226
        Panel_EBSD_Intercepts_taille.normale = 66
        Panel_EBSD_grains_plot_options_taille.normale = 59
        Panel_EBSD_shapefactor_taille.normale = 188
        Panel_line_Intercepts_taille.normale = 66
        Panel_EBSD_GR_map_taille.normale = 169

        Panel_EBSD_Grains_Detection_taille.reduite = 19
        Panel_EBSD_Intercepts_taille.reduite = 19
        Panel_EBSD_grains_plot_options_taille.reduite = 19
        Panel_EBSD_shapefactor_taille.reduite = 19
        Panel_line_Intercepts_taille.reduite = 19
        Panel_EBSD_GR_map_taille.reduite = 19

        Panel_EBSD_Grains_Detection.Height = Panel_EBSD_Grains_Detection_taille.normale
        Panel_EBSD_Intercepts.Height = Panel_EBSD_Intercepts_taille.normale
        Panel_EBSD_grains_plot_options.Height = Panel_EBSD_grains_plot_options_taille.normale
        Panel_EBSD_shapefactor.Height = Panel_EBSD_shapefactor_taille.normale
        Panel_line_intercepts.Height = Panel_EBSD_Intercepts_taille.normale
        Panel_EBSD_GR_map.Height = Panel_EBSD_GR_map_taille.normale

        ' initcontrol_EBSD_options and then initialise_GRec run only after every panel height is
        ' applied, and before the first map is built.
        initcontrol_EBSD_options()

        initialise_GRec()

        ' Alpha 0 makes non-indexed pixels fully transparent. Otherwise they take the colour
        ' chosen on btn_show_unindexed.
        If RB_non_index_transparent.Checked = True Then
            Couleur_non_indexed = System.Drawing.Color.FromArgb(0, 0, 0, 0)
        Else
            Couleur_non_indexed = btn_show_unindexed.BackColor
        End If


        ' With more than one phase, one more step is reserved in N_Step_G for the phase-boundary
        ' layer. That layer is created near the end only in the same case, and it advances
        ' I_Step_G by one.
        If lo_EBSD.Nbphase > 1 Then N_Step_G = N_Step_G + 1
        ' Because ttheta was cleared earlier in this handler, this normally calls
        ' desoaxecarte(True) on each load, before any of the maps below is built.
        If lo_EBSD.ttheta Is Nothing Then lo_EBSD.desoaxecarte(True)


        ' The previous instance is removed before a new one is created, so listmap keeps one entry
        ' per map kind even if this runs again.
        listmap.Remove(map_BC)
        ' A new MAP object is created on each load instead of reusing the old one, so any other
        ' reference to the previous map_BC still points at the old object.
        map_BC = New MAP
        ' I_Step_G counts progress across all map and layer builders, out of N_Step_G. It is
        ' incremented before each builder receives it.
        I_Step_G += 1
        ' This map file name, like every map file name built below, takes at most the first 8
        ' characters of FileSansExt.
        map_BC.faitunemap_old(lo_EBSD.BC, "Gray", Color.White, lo_EBSD.BCMin, lo_EBSD.BCMax, lo_EBSD.ifois, DirName_TORVATRO & "\" & "BAND_CONTRAST " & FileSansExt.Substring(0, Math.Min(8, FileSansExt.Length)) & ".png", True, I_Step_G, N_Step_G)
        ' Each map is built first, then passed to affectemap, then given its titre and appended to
        ' listmap. The same order is kept for all five maps in this handler.
        affectemap(map_BC)
        map_BC.titre = "Band Contrast"
        ' listmap was cleared at the start, so unless a call in between adds to it, the maps end
        ' up listed in build order: band contrast, band slope, MAD, Euler, then phases.
        listmap.Add(map_BC)

        listmap.Remove(map_BS)
        map_BS = New MAP
        I_Step_G += 1
        ' The prefixes "BAND_SLOPE", "M.A.D.    ", "All Euler " and "PHASES    " are each ten
        ' characters, padded with spaces, ahead of the file stem of at most eight characters.
        map_BS.faitunemap_old(lo_EBSD.BS, "Jetnonindex", Color.White, lo_EBSD.BSMin, lo_EBSD.BSMax, lo_EBSD.ifois, DirName_TORVATRO & "\" & "BAND_SLOPE " & FileSansExt.Substring(0, Math.Min(8, FileSansExt.Length)) & ".png", True, I_Step_G, N_Step_G)
        affectemap(map_BS)
        map_BS.titre = "Band Slope"
        listmap.Add(map_BS)

        listmap.Remove(map_MAD)
        map_MAD = New MAP
        map_MAD.unite = "°"
        I_Step_G += 1
        ' MAD is the only map in this handler given a degree unit. The band contrast, band slope
        ' and phase maps leave unite as the MAP object sets it.
        map_MAD.faitunemap_old(lo_EBSD.MAD, "Jetnonindex", Color.White, lo_EBSD.MADMin, lo_EBSD.MADMax, lo_EBSD.ifois, DirName_TORVATRO & "\" & "M.A.D.    " & FileSansExt.Substring(0, Math.Min(8, FileSansExt.Length)) & ".png", True, I_Step_G, N_Step_G)
        affectemap(map_MAD)
        map_MAD.titre = "Misorientation Average Deviation"
        listmap.Add(map_MAD)

        listmap.Remove(map_Euler)
        map_Euler = New MAP
        map_Euler.unite = ""
        I_Step_G += 1
        ' Unlike faitunemap_old, faitunemapEuler takes no Min/Max pair. The palette, background
        ' colour, ifois, file name and progress arguments are passed as for the other maps.
        map_Euler.faitunemapEuler(lo_EBSD.MAD, "Jetnonindex", Color.White, lo_EBSD.ifois, DirName_TORVATRO & "\" & "All Euler " & FileSansExt.Substring(0, Math.Min(8, FileSansExt.Length)) & ".png", True, I_Step_G, N_Step_G)
        affectemap(map_Euler)
        map_Euler.titre = "Euler Angles Map"
        map_Euler.COMMENTAIRE = "Each of the three Euler Angles (" & _phi & _1_sub & ", " & _phi & ", " & _phi & _2_sub & ") Ranges are placed respectively on Red, Green and Blue channels to color the map"
        listmap.Add(map_Euler)


        ' Hiding and then showing the panel forces it to lay out and repaint again.
        Panel_phase_map.Visible = False
        Panel_phase_map.Visible = True

        ' TreeView_phase_list
        TreeView_phase_list.Nodes.Clear()
        ' Node 0 is the root. Its children follow les_phases order, so Nodes(0).Nodes(i) belongs
        ' to les_phases(i).
        TreeView_phase_list.Nodes.Add("Nb. Phases: " & lo_EBSD.Nbphase.ToString)
        ' Noeud keeps a reference to the root node, so each phase name is added as its child
        ' rather than as a new root.
        Dim Noeud As TreeNode
        Noeud = TreeView_phase_list.Nodes(0)
        For i = 0 To lo_EBSD.Nbphase - 1
            Noeud.Nodes.Add(lo_EBSD.les_phases(i).Nom)
        Next
        Try
            ' With 1 to 5 phases, the first missing Nodes(k) or les_phases(k) throws and the Catch
            ' below swallows it. For example, with 3 phases nodes 0-2 are coloured, the access to
            ' node 3 throws, and colouring simply stops there.
            If lo_EBSD.Nbphase < 7 Then ' si plus de 6 phases alors ca pete donc je mets une palette jet un peu differente dans les couleurs random.
                ' With exactly six phases every line succeeds and no exception occurs. With no
                ' phases at all the very first access throws, so no node is coloured.
                TreeView_phase_list.Nodes(0).Nodes(0).ForeColor = lo_EBSD.les_phases(0).couleur
                TreeView_phase_list.Nodes(0).Nodes(1).ForeColor = lo_EBSD.les_phases(1).couleur
                TreeView_phase_list.Nodes(0).Nodes(2).ForeColor = lo_EBSD.les_phases(2).couleur
                TreeView_phase_list.Nodes(0).Nodes(3).ForeColor = lo_EBSD.les_phases(3).couleur
                TreeView_phase_list.Nodes(0).Nodes(4).ForeColor = lo_EBSD.les_phases(4).couleur
                TreeView_phase_list.Nodes(0).Nodes(5).ForeColor = lo_EBSD.les_phases(5).couleur
            Else
                Dim couleurjojo As Color
                ' From seven phases on, each node's colour is computed from jetcolorbar(1,
                ' Nbphase, i) instead of being read from les_phases. The phase buttons further
                ' down use a different call, jetcolorbarJET(0, Nbphase - 1, i), for the same case.
                For i = 0 To lo_EBSD.Nbphase - 1
                    couleurjojo = jetcolorbar(1, lo_EBSD.Nbphase, i)
                    TreeView_phase_list.Nodes(0).Nodes(i).ForeColor = couleurjojo
                Next
            End If
        Catch ex As Exception

        End Try

        TreeView_phase_list.ExpandAll()

        ' Phases are walked from last to first, and each control goes in at child index 0. So the
        ' first phase ends up at the top of the flow panel. Within one phase the final order is
        ' btnremove, btnadd, then the btn_col strip.
        For i = lo_EBSD.Nbphase - 1 To 0 Step -1
            Dim btnadd As New Button With {.Text = FPanel_listphase.Controls.Count.ToString}
            ' The Text carries the 1-based phase number; for example, the third phase reads "3".
            Dim btnremove As New Button With {.Text = (i + 1).ToString}
            Dim btn_col As New Button With {.Text = ""}
            Dim label_col As New Label With {.Text = "Colorbar"}
            ' No Tag or Name is set on these buttons, so apart from the sender itself, their Text
            ' is what differs from one phase to the next. btnremove shows the phase number; btnadd
            ' shows the name and lattice values.
            AddHandler btnadd.Click, AddressOf bt_ButtonClick
            AddHandler btnremove.Click, AddressOf bt_ButtonPlusClick
            AddHandler btn_col.Click, AddressOf bt_button_colorbarClick
            ' The phase name, then its six latt_ values each rounded to two decimals and joined by
            ' " - ". For example, 3.6149 shows as "3.61".
            btnadd.Text = lo_EBSD.les_phases(i).Nom & vbNewLine & Math.Round(lo_EBSD.les_phases(i).latt_a, 2).ToString & " - " & Math.Round(lo_EBSD.les_phases(i).Latt_b, 2).ToString & " - " & Math.Round(lo_EBSD.les_phases(i).latt_c, 2).ToString & " - " & Math.Round(lo_EBSD.les_phases(i).latt_al, 2).ToString & " - " & Math.Round(lo_EBSD.les_phases(i).latt_be, 2).ToString & " - " & Math.Round(lo_EBSD.les_phases(i).latt_ga, 2).ToString

            ' For more than six phases, les_phases(i).couleur is overwritten before it is read for
            ' the button, strip and label colours below, and the new colour stays in les_phases
            ' after Load. For example, with eight phases the range runs from 0 to 7 and phase i
            ' takes position i.
            If lo_EBSD.Nbphase > 6 Then
                lo_EBSD.les_phases(i).couleur = jetcolorbarJET(0, lo_EBSD.Nbphase - 1, i)
            End If
            btnadd.Font = New Font("Arial", 9, FontStyle.Bold)
            ' With the default 3-pixel margins, btnremove and btnadd take 31 + 231 = 262 pixels
            ' across. That equals the 256-wide colour strip plus its margins, so the strip spans
            ' the width of the pair.
            btnadd.Width = 225
            btnadd.Height = 45
            btnadd.FlatStyle = FlatStyle.Flat
            btnadd.Parent = FPanel_listphase
            btnadd.ForeColor = lo_EBSD.les_phases(i).couleur
            ' Same dark background as Panel_Maps (38, 46, 54), so the phase buttons blend into it.
            btnadd.BackColor = Color.FromArgb(255, 38, 46, 54)
            btnadd.FlatAppearance.BorderColor = lo_EBSD.les_phases(i).couleur
            btnadd.FlatAppearance.BorderSize = 2

            btnremove.Font = New Font("Arial", 9, FontStyle.Bold)
            btnremove.Width = 25
            btnremove.Height = 45
            btnremove.FlatStyle = FlatStyle.Flat
            btnremove.Parent = FPanel_listphase
            ' btnremove is drawn inverted, with the dark panel colour for its text on a DodgerBlue
            ' fill and border. Its phase number stands out from the phase-coloured btnadd beside
            ' it.
            btnremove.ForeColor = Color.FromArgb(255, 38, 46, 54)
            btnremove.BackColor = Color.DodgerBlue
            btnremove.FlatAppearance.BorderColor = Color.DodgerBlue
            btnremove.FlatAppearance.BorderSize = 2

            btn_col.Font = New Font("Arial", 9, FontStyle.Bold)
            btn_col.Width = 256
            ' At 10 pixels high with no border, btn_col is a thin strip that shows only the
            ' stretched horizontal bar from colorbar_phases(i).
            btn_col.Height = 10
            btn_col.FlatStyle = FlatStyle.Flat
            btn_col.Parent = FPanel_listphase
            btn_col.ForeColor = lo_EBSD.les_phases(i).couleur
            btn_col.BackColor = Color.FromArgb(255, 38, 46, 54)
            btn_col.FlatAppearance.BorderColor = lo_EBSD.les_phases(i).couleur
            btn_col.FlatAppearance.BorderSize = 0
            btn_col.BackgroundImage = colorbar_phases(i).Image_Colorbar_H
            btn_col.BackgroundImageLayout = ImageLayout.Stretch

            label_col.ForeColor = lo_EBSD.les_phases(i).couleur
            label_col.AutoSize = False
            label_col.Width = 57
            label_col.Height = 20
            label_col.Font = New Font("Arial", 9, FontStyle.Bold)
            label_col.TextAlign = ContentAlignment.MiddleCenter


            ' Layout is suspended while the three controls of one phase are added and reordered,
            ' then resumed once per phase.
            FPanel_listphase.SuspendLayout()
            FPanel_listphase.Controls.Add(btn_col)
            FPanel_listphase.Controls.SetChildIndex(btn_col, 0)

            FPanel_listphase.Controls.Add(btnadd)
            FPanel_listphase.Controls.SetChildIndex(btnadd, 0)
            FPanel_listphase.Controls.Add(btnremove)
            ' For example, with two phases, phase 2's three controls are placed first and are then
            ' pushed down by phase 1's. The result is remove 1, add 1, strip 1, remove 2, add 2,
            ' strip 2. Controls already in FPanel_listphase are not removed here, so they end up
            ' after all the new ones.
            FPanel_listphase.Controls.SetChildIndex(btnremove, 0)
            FPanel_listphase.ResumeLayout()
        Next

        ' phase map
        listmap.Remove(map_PH)
        map_PH = New MAP
        Dim filename_PH As String = DirName_TORVATRO & "\" & "PHASES    " & FileSansExt.Substring(0, Math.Min(8, FileSansExt.Length)) & ".png"

        I_Step_G += 1
        ' The phase map is built after the phase strip, so the les_phases colours replaced for
        ' more than six phases are already in place. It uses the Phase array with PhaseMin,
        ' PhaseMax and the phasemap palette.
        map_PH.faitunemap_phase(lo_EBSD.Phase, "phasemap", Color.White, lo_EBSD.PhaseMin, lo_EBSD.PhaseMax, lo_EBSD.ifois, filename_PH, True, I_Step_G, N_Step_G)
        affectemap(map_PH)
        map_PH.titre = "Phases"
        listmap.Add(map_PH)


        ' Phase selectors count from 1 up to Nbphase. The grain, IPF-axis and twin selectors also
        ' allow 0.
        IPF_NUDPhase.Maximum = lo_EBSD.Nbphase
        NUD_phase_tex_ebsd.Maximum = lo_EBSD.Nbphase
        NUD_phase_dirangle.Maximum = lo_EBSD.Nbphase
        NUD_traces_phases.Minimum = 1
        NUD_traces_phases.Maximum = lo_EBSD.Nbphase
        NUD_phase_grains.Minimum = 0
        NUD_phase_grains.Maximum = lo_EBSD.Nbphase
        ' The three Value assignments here throw if lo_EBSD.Nbphase is below them. With no phases
        ' the maximum becomes 0: setting the IPF-axis or twin selector to 1 fails, while
        ' NUD_phase_grains at 0 still succeeds.
        NUD_phase_grains.Value = 0

        NUD_ph_deso_axes_IPF.Minimum = 0
        NUD_ph_deso_axes_IPF.Maximum = lo_EBSD.Nbphase
        NUD_ph_deso_axes_IPF.Value = 1

        NUD_Twin_phase_color.Minimum = 0
        NUD_Twin_phase_color.Maximum = lo_EBSD.Nbphase
        NUD_Twin_phase_color.Value = 1

        ' These labels index les_phases(Value - 1), so each phase selector must hold a value of at
        ' least 1 here. Setting Maximum to Nbphase above clamps a larger current Value down to
        ' Nbphase. For example, with a single phase every selector reads 1.
        lbl_phasename_tex.Text = lo_EBSD.les_phases(NUD_phase_tex_ebsd.Value - 1).Nom
        lbl_phasename_trace.Text = lo_EBSD.les_phases(NUD_traces_phases.Value - 1).Nom

        ' IPF_NUDPhase and NUD_phase_dirangle get no Minimum in this handler, so their designer
        ' minimum decides whether Value - 1 can fall below 0.
        lbl_phasename_IPF.Text = lo_EBSD.les_phases(IPF_NUDPhase.Value - 1).Nom
        lbl_phasename_dirangle.Text = lo_EBSD.les_phases(NUD_phase_dirangle.Value - 1).Nom
        ' NUD_ph_deso_axes_IPF.Value was set to 1 just above, so at load this label always shows
        ' les_phases(0).Nom.
        lbl_phasename_axe_IPF.Text = lo_EBSD.les_phases(NUD_ph_deso_axes_IPF.Value - 1).Nom

        ' Both selection counters show a dash, matching pickedgrlist, which was emptied earlier in
        ' this handler.
        lbl_add_selected.Text = "Nb. of Grains selected: -"
        lbl_remove_selected.Text = "Nb. of Grains selected: -"

        ' Each of the three partition rows starts on its first criterion with a 0 to 100 range.
        ' Each Value assignment throws if 0 or 100 lies outside that selector's designer range.
        CB_Parti_1.SelectedItem = CB_Parti_1.Items(0)
        NUD_Parti_min_1.Value = 0
        NUD_Parti_max_1.Value = 100

        CB_Parti_2.SelectedItem = CB_Parti_2.Items(0)
        NUD_Parti_min_2.Value = 0
        NUD_Parti_max_2.Value = 100

        CB_Parti_3.SelectedItem = CB_Parti_3.Items(0)
        NUD_Parti_min_3.Value = 0
        NUD_Parti_max_3.Value = 100

        ListView1.Visible = True

        ' PictureBox1 is sized to Panel43 so the first map fills the visible panel. The same
        ' assignment is repeated just before redraw, and map_size_ini later records PictureBox1's
        ' size.
        PictureBox1.Size = Panel43.Size
        ' For example, 200 x 150 pixels with a step of 0.5 gives " 200x150=30000px - 100x75 step:
        ' 0.5". Only stepX is shown in the status bar.
        Dim quoi As String = " " & lo_EBSD.NbpixX.ToString & "x" & lo_EBSD.NbpixY.ToString & "=" & (lo_EBSD.NbpixX * lo_EBSD.NbpixY).ToString & "px - " & (lo_EBSD.NbpixX * lo_EBSD.stepX).ToString & "x" & (lo_EBSD.NbpixY * lo_EBSD.stepY).ToString & " step: " & lo_EBSD.stepX.ToString
        ToolStripStatusMapSize.Text = quoi
        ToolStripStatusMapSize.Size = New System.Drawing.Size(360, 17)

        ' texture
        acturesult()

        ' data info 
        Dim Noeud_info As TreeNode

        ' Rebuilt from scratch on every load. Node indexes 0 to 5 follow the order in which the
        ' groups are added.
        TreeView_data_info.Nodes.Clear()
        TreeView_data_info.Nodes.Add("Map Info")
        Noeud_info = TreeView_data_info.Nodes(0)
        Noeud_info.Nodes.Add("Nb of pixels: " & lo_EBSD.NbpixX.ToString & " x " & lo_EBSD.NbpixY.ToString & " = " & (lo_EBSD.NbpixX * lo_EBSD.NbpixY).ToString)
        Noeud_info.Nodes.Add("Map area: " & (lo_EBSD.NbpixX * lo_EBSD.stepX).ToString & " x " & (lo_EBSD.NbpixY * lo_EBSD.stepY).ToString)
        Noeud_info.Nodes.Add("Step size: " & lo_EBSD.stepX.ToString & " x " & lo_EBSD.stepY.ToString)
        ' indexrate is a field outside lo_EBSD, rounded to two decimals for display; for example,
        ' 87.456 shows as "87.46 %". ToString follows the current culture, so the decimal
        ' separator may be a comma.
        Noeud_info.Nodes.Add("Index. rate: " & Math.Round(indexrate, 2).ToString & " %")
        ' Math.Round with two digits rounds exact midpoints to even, so a rotation of 1.125° is
        ' shown as 1.12°, not 1.13°.
        Noeud_info.Nodes.Add("Data rot. Euler: " & Math.Round(lo_EBSD.DataRotation_EUL1, 2).ToString & "°, " & Math.Round(lo_EBSD.DataRotation_EUL2, 2).ToString & "°, " & Math.Round(lo_EBSD.DataRotation_EUL3, 2).ToString & "°")
        ' The bounding box sizes are printed unrounded with a µm unit. The map area above is
        ' NbpixX * stepX by NbpixY * stepY, with no unit.
        Noeud_info.Nodes.Add("Bounding Box Size: " & lo_EBSD.Bounding_Box_Size_largeur.ToString & " x " & lo_EBSD.Bounding_Box_Size_hauteur.ToString & " µm")

        TreeView_data_info.Nodes.Add("Microscope")
        Noeud_info = TreeView_data_info.Nodes(1)
        Noeud_info.Nodes.Add("Magnification: " & lo_EBSD.Magnification.ToString & " X")
        Noeud_info.Nodes.Add("Tension: " & lo_EBSD.Tension.ToString & " KV")
        Noeud_info.Nodes.Add("Acquisition Speed: " & lo_EBSD.Acquisition_Speed.ToString & " px/s")
        Noeud_info.Nodes.Add("Acquisition Time: " & lo_EBSD.Acquisition_Time.ToString & " s")
        ' Drift correction, like both background-correction entries below, goes through
        ' YES_NO_if_1_ou_0 instead of ToString.
        Noeud_info.Nodes.Add("Drift Correction: " & YES_NO_if_1_ou_0(lo_EBSD.Drift_Correction))
        Noeud_info.Nodes.Add("Relative Offset X/Y: " & lo_EBSD.Relative_Offset_X.ToString & " x " & lo_EBSD.Relative_Offset_Y.ToString)
        Noeud_info.Nodes.Add("Relative Size W/H: " & lo_EBSD.Relative_Size_X.ToString & " x " & lo_EBSD.Relative_Size_Y.ToString)

        ' The Pattern, Camera and Geometry groups here are built again below in TreeView_pat_info,
        ' with the same entries in the same order. A label changed in one tree has to be changed
        ' in the other to keep them matching.
        TreeView_data_info.Nodes.Add("Pattern")
        Noeud_info = TreeView_data_info.Nodes(2)
        Noeud_info.Nodes.Add("Pattern Size: " & lo_EBSD.Pattern_Width.ToString & " x " & lo_EBSD.Pattern_Height.ToString & " px")
        Noeud_info.Nodes.Add("Auto Background Correction: " & YES_NO_if_1_ou_0(lo_EBSD.Auto_Background_Correction))

        Noeud_info.Nodes.Add("Hough Resolution: " & lo_EBSD.Hough_Resolution.ToString)
        Noeud_info.Nodes.Add("Nb Bands Detected: " & lo_EBSD.Nb_Band_Detected.ToString)
        Noeud_info.Nodes.Add("Nb Frames Averaged: " & lo_EBSD.Nb_Frame_Averaged.ToString)
        Noeud_info.Nodes.Add("Static Backgroung Correction: " & YES_NO_if_1_ou_0(lo_EBSD.Static_Backgroung_Correction))
        Noeud_info.Nodes.Add("Indexing Mode: " & lo_EBSD.Indexing_Mode)
        Noeud_info.Nodes.Add("Band Detection Mode: " & lo_EBSD.Band_Detection_Mode)

        TreeView_data_info.Nodes.Add("Camera")
        Noeud_info = TreeView_data_info.Nodes(3)
        Noeud_info.Nodes.Add("Exposure Time: " & lo_EBSD.Camera_Exposure_Time.ToString & " ms")
        Noeud_info.Nodes.Add("Gain: " & lo_EBSD.Camera_Gain.ToString)
        Noeud_info.Nodes.Add("Binning Mode: " & lo_EBSD.Camera_Binning_Mode)
        Noeud_info.Nodes.Add("Lens Distorsion: " & lo_EBSD.Lens_Distorsion.ToString)
        Noeud_info.Nodes.Add("Lens Field View: " & lo_EBSD.Lens_Field_View.ToString & " mm")

        TreeView_data_info.Nodes.Add("Geometry")
        Noeud_info = TreeView_data_info.Nodes(4)
        Noeud_info.Nodes.Add("Working Distance: " & lo_EBSD.WorkingDistance.ToString & " mm")
        Noeud_info.Nodes.Add("Scanning Rotation Angle: " & lo_EBSD.Scanning_Rotation_Angle.ToString & "°")
        Noeud_info.Nodes.Add("Detector Euler: " & Math.Round(lo_EBSD.DetectorOrientationE1, 2).ToString & "°, " & Math.Round(lo_EBSD.DetectorOrientationE2, 2).ToString & "°, " & Math.Round(lo_EBSD.DetectorOrientationE3, 2).ToString & "°")
        Noeud_info.Nodes.Add("Detector Insertion Distance: " & lo_EBSD.Detector_Insertion_Distance.ToString & " mm")
        Noeud_info.Nodes.Add("Stage Position Rotation: " & lo_EBSD.Stage_Position_Rot.ToString & "°")
        Noeud_info.Nodes.Add("Stage Position Tilt: " & lo_EBSD.Stage_Position_Tilt.ToString & "°")
        Noeud_info.Nodes.Add("Stage Position X: " & lo_EBSD.Stage_Position_X.ToString & " mm")
        Noeud_info.Nodes.Add("Stage Position Y: " & lo_EBSD.Stage_Position_Y.ToString & " mm")
        Noeud_info.Nodes.Add("Stage Position Z: " & lo_EBSD.Stage_Position_Z.ToString & " mm")

        ' The File group appends lo_EBSD's text fields as they are. In VB, & treats a Nothing
        ' string as empty, so a missing field leaves nothing after the colon rather than throwing.
        TreeView_data_info.Nodes.Add("File")
        Noeud_info = TreeView_data_info.Nodes(5)
        Noeud_info.Nodes.Add("Manufacturer: " & lo_EBSD.manufacturer)
        Noeud_info.Nodes.Add("Version: " & lo_EBSD.H5oina_version)
        Noeud_info.Nodes.Add("Analysis Label: " & lo_EBSD.Analysis_Label)
        Noeud_info.Nodes.Add("Project File: " & lo_EBSD.Project_File)
        Noeud_info.Nodes.Add("Project label: " & lo_EBSD.Project_label)
        Noeud_info.Nodes.Add("Project Notes: " & lo_EBSD.Project_Notes)
        Noeud_info.Nodes.Add("Site Label: " & lo_EBSD.Site_Label)
        Noeud_info.Nodes.Add("Site Notes: " & lo_EBSD.Site_Notes)
        Noeud_info.Nodes.Add("Specimen Label: " & lo_EBSD.Specimen_Label)
        Noeud_info.Nodes.Add("Specimen Notes: " & lo_EBSD.Specimen_Notes)

        ' Pattern info
        TreeView_pat_info.Nodes.Clear()
        ' This tree is rebuilt from scratch like TreeView_data_info. Its root groups are Patterns,
        ' Camera and Geometry, at node indexes 0 to 2 in the order they are added.
        TreeView_pat_info.Nodes.Add("Patterns")
        Noeud_info = TreeView_pat_info.Nodes(0)
        Noeud_info.Nodes.Add("Pattern Size: " & lo_EBSD.Pattern_Width.ToString & " x " & lo_EBSD.Pattern_Height.ToString & " px")
        Noeud_info.Nodes.Add("Auto Background Correction: " & YES_NO_if_1_ou_0(lo_EBSD.Auto_Background_Correction))
        Noeud_info.Nodes.Add("Hough Resolution: " & lo_EBSD.Hough_Resolution.ToString)
        Noeud_info.Nodes.Add("Nb Bands Detected: " & lo_EBSD.Nb_Band_Detected.ToString)
        Noeud_info.Nodes.Add("Nb Frames Averaged: " & lo_EBSD.Nb_Frame_Averaged.ToString)
        Noeud_info.Nodes.Add("Static Backgroung Correction: " & YES_NO_if_1_ou_0(lo_EBSD.Static_Backgroung_Correction))
        Noeud_info.Nodes.Add("Indexing Mode: " & lo_EBSD.Indexing_Mode)
        Noeud_info.Nodes.Add("Band Detection Mode: " & lo_EBSD.Band_Detection_Mode)

        TreeView_pat_info.Nodes.Add("Camera")
        Noeud_info = TreeView_pat_info.Nodes(1)

        Noeud_info.Nodes.Add("Exposure Time: " & lo_EBSD.Camera_Exposure_Time.ToString & " ms")
        Noeud_info.Nodes.Add("Gain: " & lo_EBSD.Camera_Gain.ToString)
        Noeud_info.Nodes.Add("Binning Mode: " & lo_EBSD.Camera_Binning_Mode)
        Noeud_info.Nodes.Add("Lens Distorsion: " & lo_EBSD.Lens_Distorsion.ToString)
        Noeud_info.Nodes.Add("Lens Field View: " & lo_EBSD.Lens_Field_View.ToString & " mm")

        TreeView_pat_info.Nodes.Add("Geometry")
        Noeud_info = TreeView_pat_info.Nodes(2)

        Noeud_info.Nodes.Add("Working Distance: " & lo_EBSD.WorkingDistance.ToString & " mm")
        Noeud_info.Nodes.Add("Scanning Rotation Angle: " & lo_EBSD.Scanning_Rotation_Angle.ToString & "°")
        Noeud_info.Nodes.Add("Detector Euler: " & Math.Round(lo_EBSD.DetectorOrientationE1, 2).ToString & "°, " & Math.Round(lo_EBSD.DetectorOrientationE2, 2).ToString & "°, " & Math.Round(lo_EBSD.DetectorOrientationE3, 2).ToString & "°")
        Noeud_info.Nodes.Add("Detector Insertion Distance: " & lo_EBSD.Detector_Insertion_Distance.ToString & " mm")
        Noeud_info.Nodes.Add("Stage Position Rotation: " & lo_EBSD.Stage_Position_Rot.ToString & "°")
        Noeud_info.Nodes.Add("Stage Position Tilt: " & lo_EBSD.Stage_Position_Tilt.ToString & "°")
        Noeud_info.Nodes.Add("Stage Position X: " & lo_EBSD.Stage_Position_X.ToString & " mm")
        Noeud_info.Nodes.Add("Stage Position Y: " & lo_EBSD.Stage_Position_Y.ToString & " mm")
        Noeud_info.Nodes.Add("Stage Position Z: " & lo_EBSD.Stage_Position_Z.ToString & " mm")

        StatusStripDataFile.Visible = True

        ' map_size_ini takes PictureBox1's size at this point. That is Panel43's size from the
        ' assignment above, unless a call in between changed it.
        map_size_ini.Width = PictureBox1.Width
        map_size_ini.Height = PictureBox1.Height

        CB_filtre.SelectedItem = CB_filtre.Items(0)
        If lo_EBSD.nbpix > 1000 Then CB_Method_texture.SelectedItem = CB_Method_texture.Items(0) Else CB_Method_texture.SelectedItem = CB_Method_texture.Items(0)

        initcontrol_EBSD()


        ' on initialise le step de reference a la carte actuelle.
        NUD_refstep.Value = lo_EBSD.stepX
        NUD_refstep.Enabled = False
        NUD_refstepDCL.Value = lo_EBSD.stepX
        NUD_refstepDCL.Enabled = False


        ' initialisation des maps.

        map_preview()

        ' The band contrast map is shown first. The picture box is set back to the panel size so
        ' redraw fills the visible area.
        currentmap = map_BC
        PictureBox1.Size = Panel43.Size
        ' The band contrast map is drawn before the boundary layers exist. The layers are created
        ' next and only then drawn over it by redraw_layers.
        redraw(currentmap)

        ' draw_TALLAZA_cinq_couleur receives I_Step_G as left by the phase map build, before the
        ' +7 that follows.
        draw_TALLAZA_cinq_couleur(True, I_Step_G, N_Step_G)

        ' After the five-colour boundary layer, the shared progress counter advances by 7. Each
        ' further layer then adds one step. Keep these increments in line with N_Step_G if layers
        ' are added or removed.
        I_Step_G = I_Step_G + 7
        If lo_EBSD.Nbphase > 1 Then
            I_Step_G = I_Step_G + 1
            create_layer_TALLAZA_phase(True, True, I_Step_G, N_Step_G)
        End If
        ' The coloured boundary layer is always created, after the optional phase-boundary layer.
        I_Step_G = I_Step_G + 1
        create_layer_bound_colored(False, True, I_Step_G, N_Step_G)

        ' Draws the boundary layers over the current map once they all exist.
        redraw_layers()

        CreateMyListView()

        ' Both counters are reset so the next progress run starts from zero.
        I_Step_G = 0
        N_Step_G = 0

        fin_PGB()

        ' A Device value of 666666 opens FDDM_EVPFFT directly. Any other value goes through
        ' init_EVPFFT.
        If lo_EBSD.Device = 666666 Then
            ' Show on the default form instance opens FDDM_EVPFFT without blocking, so Load
            ' carries on and both forms stay open.
            FDDM_EVPFFT.Show()
        Else
            init_EVPFFT()
        End If

        ' Set only at the very end. An exception anywhere outside the two Try blocks leaves it
        ' unset, so it marks a load that reached this point.
        FLAG_INIT_EBSD = True

        ' The final resize runs with 2 and the form's Height, after every panel, map and flag has
        ' been set, so the menu is laid out for the fully loaded form.
        resize_bouton_menu(FlowLayoutPanel_menu, 2, Me.Height)

    End Sub

End Class
