' Turns the Nye-tensor component arrays into map objects for the EBSD form, in one method driven
' by its checkboxes. After checking the four scale text boxes, it takes one of two paths. The 2D
' path plots the sample-frame components and norm, and can also rotate five components into each
' pixel's crystal frame. The 3D path plots nine components and a 3D norm. Each plotted map loses
' its old object from the shared listmap, gets a new MAP with unit and title, is plotted with
' typed or val_nud_* limits, and is appended again; CreateMyListView then runs, and the last
' redraw sets the current map.
Imports Accord.Imaging
Imports Accord.Imaging.Filters
Imports NationalInstruments.DAQmx
Imports System.ComponentModel
Imports NationalInstruments
Imports System.Math
Imports System.Runtime.CompilerServices
Imports System.Windows.Forms.DataVisualization
Imports System.Windows.Forms.DataVisualization.Charting
Imports Accord.Math
Imports Accord.Math.Geometry
Imports Accord.Math.Distances
Imports System.Windows.Forms.VisualStyles.VisualStyleElement.Menu
Imports System.Windows.Interop
Imports System.Threading.Thread
Imports System.Windows.Media.Media3D
Imports System.Drawing.Text
Imports TORVATRO.MapRegionExtractor
Imports TORVATRO.PhaseMap
Imports Accord
Imports Accord.Video.FFMPEG
Imports System.Windows.Documents
Imports TORVATRO.Checkpoint
Imports Accord.MachineLearning
Imports System.Management
Imports System.Net.Mail
Imports System.Speech.Synthesis


Partial Public Class EBSD_Interface
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Rebuilds and redisplays the dislocation density maps chosen by the GND checkboxes, with
    ''' either the typed scale or automatic limits. Maps already in listmap are replaced by new
    ''' objects, and the list view is rebuilt afterwards.
    ''' </summary>
    Public Sub redraw_GND_SAVE()
        ' All four text boxes must be numeric before anything is redrawn, even when the custom
        ' scale is not selected. Or rather than OrElse means every box is tested.
        If Not IsNumeric(TB_gnd_aij_min.Text) Or Not IsNumeric(TB_gnd_aij_max.Text) Or Not IsNumeric(TB_gnd_nor_min.Text) Or Not IsNumeric(TB_gnd_nor_max.Text) Then
            Dim m_string As String = "At least one Of your custom scale values Is Not correct, please check them."
            ' The two flags start False and are passed unchanged, with this text and the caption
            ' "echec", to the MessageBox constructor below.
            Dim existingimg As Boolean = False
            Dim existingtxt As Boolean = False
            ' The dialog is modal, so the method waits here for the user's answer.
            Dim _MSGBOX As New MessageBox(m_string, existingimg, existingtxt, "echec") : Dim result_msgbox1 As DialogResult = _MSGBOX.ShowDialog()
            ' Whatever the reply, this call redraws nothing: Yes and No fall out of the If, and
            ' all the redraw work lies in the Else branch.
            If Not (result_msgbox1 = DialogResult.Yes Or result_msgbox1 = DialogResult.No) Then
                ' Exit Sub covers every other DialogResult, such as Cancel. The If has no code
                ' after it in this branch, so both outcomes end the call with listmap and every
                ' map object unchanged.
                Exit Sub
            End If
        Else
            Dim valsurval_gnd As Single = Convert.ToSingle(NUD_GND_colorbar_factor.Value)
            ' These four hold the limits read from the text boxes, converted to Single on
            ' assignment by VB's implicit string conversion. In the automatic paths they stay at
            ' zero, except in the 3D norm step, which copies val_nud_nor_* into the two norm
            ' values.
            Dim val_gnd_aij_min, val_gnd_aij_max, val_gnd_nor_min, val_gnd_nor_max As Single

            ' The 2D branch rebuilds the sample-frame and crystal-frame maps; the 3D branch below
            ' builds the nine-component and 3D norm maps instead.
            If CB_GND_3D.Checked = False Then
                ' CB_GND_GND gates only the sample-frame maps. The crystal-frame block further
                ' down has its own checkbox and runs whether or not this one is checked.
                If CB_GND_GND.Checked = True Then
                    ' The old maps leave listmap while the variables still refer to them. This
                    ' must come before the New MAP assignments, because afterwards the variables
                    ' no longer point at the objects held in the list.
                    listmap.Remove(map_gndnor)
                    ' When all components is unchecked, the previous component maps are neither
                    ' removed nor rebuilt, so any drawn earlier stay in listmap with their old
                    ' plot.
                    If CB_GND_all_Compo.Checked = True Then
                        listmap.Remove(map_gnd12)
                        listmap.Remove(map_gnd13)
                        listmap.Remove(map_gnd21)
                        listmap.Remove(map_gnd23)
                        listmap.Remove(map_gnd33)
                    End If
                    'redim all the map classes.
                    If CB_GND_all_Compo.Checked = True Then
                        ' Each component map starts from a new object rather than the one drawn
                        ' last time.
                        map_gnd12 = New MAP
                        map_gnd13 = New MAP
                        map_gnd21 = New MAP
                        map_gnd23 = New MAP
                        map_gnd33 = New MAP
                        ' With the Burgers vector or the step in use the unit is m⁻², built from
                        ' the superscript minus and superscript two characters; otherwise it is
                        ' µm⁻¹. The same rule recurs for every map below.
                        If CB_Burgers_vector.Checked = True Or CB_Use_Step.Checked = True Then
                            map_gnd12.unite = "m" & ChrW(&H207B) & ChrW(&HB2)
                            map_gnd13.unite = "m" & ChrW(&H207B) & ChrW(&HB2)
                            map_gnd21.unite = "m" & ChrW(&H207B) & ChrW(&HB2)
                            map_gnd23.unite = "m" & ChrW(&H207B) & ChrW(&HB2)
                            map_gnd33.unite = "m" & ChrW(&H207B) & ChrW(&HB2)
                        Else
                            map_gnd12.unite = "µm" & ChrW(&H207B) & ChrW(&HB9) '"µm-1"
                            map_gnd13.unite = "µm" & ChrW(&H207B) & ChrW(&HB9) '"µm-1"
                            map_gnd21.unite = "µm" & ChrW(&H207B) & ChrW(&HB9) '"µm-1"
                            map_gnd23.unite = "µm" & ChrW(&H207B) & ChrW(&HB9) '"µm-1"
                            map_gnd33.unite = "µm" & ChrW(&H207B) & ChrW(&HB9) '"µm-1"
                        End If
                    End If
                    ' The norm map is rebuilt on every pass through this block, whether or not all
                    ' components are requested.
                    map_gndnor = New MAP
                    If CB_Burgers_vector.Checked = True Or CB_Use_Step.Checked = True Then
                        map_gndnor.unite = "m" & ChrW(&H207B) & ChrW(&HB2)
                    Else
                        map_gndnor.unite = "µm" & ChrW(&H207B) & ChrW(&HB9) '"µm-1"
                    End If

                    ' These texts passed IsNumeric at the top of the method before being converted
                    ' to Single here.
                    If CB_GND_custom_scale.Checked = True Then
                        ' With the custom scale, both the aij and the norm limits come from the
                        ' boxes and val_gnd_min_max is not called, so the val_nud_* fields keep
                        ' whatever their last computation left.
                        val_gnd_aij_min = TB_gnd_aij_min.Text
                        val_gnd_aij_max = TB_gnd_aij_max.Text
                        val_gnd_nor_min = TB_gnd_nor_min.Text
                        val_gnd_nor_max = TB_gnd_nor_max.Text
                        ' Components are plotted only when all components is requested; the norm
                        ' further down is plotted either way.
                        If CB_GND_all_Compo.Checked = True Then


                            ' Components carry a sign, so their log scale is "logposneg"; the norm
                            ' below is never negative and uses plain "log".
                            If CB_GND_Log_Scale.Checked = True Then
                                ' I_Step_G is advanced before every plot call and passed with
                                ' N_Step_G, one step per map drawn. Each map is made current and
                                ' redrawn right after it is plotted, so the maps appear one by
                                ' one.
                                I_Step_G += 1 : map_gnd12.plotlagnd_NEW(gnd12, "GND a12   ", "logposneg", colorbar_GNDaij.name, val_gnd_aij_min, val_gnd_aij_max, btn_tallaza_color_GND.BackColor, True, I_Step_G, N_Step_G) : currentmap = map_gnd12 : redraw(currentmap)
                                ' All five component calls share colorbar_GNDaij and the same pair
                                ' of aij limits, so the component maps are drawn on one colour
                                ' scale.
                                I_Step_G += 1 : map_gnd13.plotlagnd_NEW(gnd13, "GND a13   ", "logposneg", colorbar_GNDaij.name, val_gnd_aij_min, val_gnd_aij_max, btn_tallaza_color_GND.BackColor, True, I_Step_G, N_Step_G) : currentmap = map_gnd13 : redraw(currentmap)
                                ' Within each group of calls only the array and its label change.
                                ' The third argument, the colour-bar name, the limits, the
                                ' BackColor of btn_tallaza_color_GND, True and the progress pair
                                ' are the same for all five components.
                                I_Step_G += 1 : map_gnd21.plotlagnd_NEW(gnd21, "GND a21   ", "logposneg", colorbar_GNDaij.name, val_gnd_aij_min, val_gnd_aij_max, btn_tallaza_color_GND.BackColor, True, I_Step_G, N_Step_G) : currentmap = map_gnd21 : redraw(currentmap)
                                ' Nothing in this method catches exceptions. If a plot call
                                ' throws, the call ends with the old maps already removed from
                                ' listmap and the new ones not yet added, so the list view keeps
                                ' its earlier state.
                                I_Step_G += 1 : map_gnd23.plotlagnd_NEW(gnd23, "GND a23   ", "logposneg", colorbar_GNDaij.name, val_gnd_aij_min, val_gnd_aij_max, btn_tallaza_color_GND.BackColor, True, I_Step_G, N_Step_G) : currentmap = map_gnd23 : redraw(currentmap)
                                ' I_Step_G is never reset in this method, so it keeps growing
                                ' across calls; N_Step_G is only read here.
                                I_Step_G += 1 : map_gnd33.plotlagnd_NEW(gnd33, "GND a33   ", "logposneg", colorbar_GNDaij.name, val_gnd_aij_min, val_gnd_aij_max, btn_tallaza_color_GND.BackColor, True, I_Step_G, N_Step_G) : currentmap = map_gnd33 : redraw(currentmap)
                            Else
                                ' The empty third argument is the linear alternative to
                                ' "logposneg". The limits are the same as in the log case, so only
                                ' the scale type differs.
                                I_Step_G += 1 : map_gnd12.plotlagnd_NEW(gnd12, "GND a12   ", "", colorbar_GNDaij.name, val_gnd_aij_min, val_gnd_aij_max, btn_tallaza_color_GND.BackColor, True, I_Step_G, N_Step_G) : currentmap = map_gnd12 : redraw(currentmap)
                                I_Step_G += 1 : map_gnd13.plotlagnd_NEW(gnd13, "GND a13   ", "", colorbar_GNDaij.name, val_gnd_aij_min, val_gnd_aij_max, btn_tallaza_color_GND.BackColor, True, I_Step_G, N_Step_G) : currentmap = map_gnd13 : redraw(currentmap)
                                I_Step_G += 1 : map_gnd21.plotlagnd_NEW(gnd21, "GND a21   ", "", colorbar_GNDaij.name, val_gnd_aij_min, val_gnd_aij_max, btn_tallaza_color_GND.BackColor, True, I_Step_G, N_Step_G) : currentmap = map_gnd21 : redraw(currentmap)
                                I_Step_G += 1 : map_gnd23.plotlagnd_NEW(gnd23, "GND a23   ", "", colorbar_GNDaij.name, val_gnd_aij_min, val_gnd_aij_max, btn_tallaza_color_GND.BackColor, True, I_Step_G, N_Step_G) : currentmap = map_gnd23 : redraw(currentmap)
                                I_Step_G += 1 : map_gnd33.plotlagnd_NEW(gnd33, "GND a33   ", "", colorbar_GNDaij.name, val_gnd_aij_min, val_gnd_aij_max, btn_tallaza_color_GND.BackColor, True, I_Step_G, N_Step_G) : currentmap = map_gnd33 : redraw(currentmap)
                            End If
                        End If
                        ' The norm is plotted after the components, so it is the last map drawn in
                        ' this block.
                        If CB_GND_Log_Scale.Checked = True Then
                            ' The norm gets its own colour bar, colorbar_GNDnorm, and the nor
                            ' limits, kept apart from the aij limits used by the components.
                            I_Step_G += 1 : map_gndnor.plotlagnd_NEW(normgnd, "GND norm  ", "log", colorbar_GNDnorm.name, val_gnd_nor_min, val_gnd_nor_max, btn_tallaza_color_GND.BackColor, True, I_Step_G, N_Step_G) : currentmap = map_gndnor : redraw(currentmap)
                        Else
                            ' In the custom-scale path the norm is redrawn here and again once the
                            ' list view is rebuilt.
                            I_Step_G += 1 : map_gndnor.plotlagnd_NEW(normgnd, "GND norm  ", "", colorbar_GNDnorm.name, val_gnd_nor_min, val_gnd_nor_max, btn_tallaza_color_GND.BackColor, True, I_Step_G, N_Step_G) : currentmap = map_gndnor : redraw(currentmap)
                        End If
                    Else
                        'Adjust to the part "cerise"
                        val_gnd_min_max()
                        ' The automatic limits val_nud_aij_* and val_nud_nor_* are read right
                        ' after val_gnd_min_max has run.
                        If CB_GND_all_Compo.Checked = True Then
                            If CB_GND_Log_Scale.Checked = True Then
                                ' With log scale on, val_gnd_min_max has already replaced the
                                ' lower aij bound with a small positive value. With a step of 1
                                ' and neither Burgers nor step mode, the limits passed here are
                                ' |−0.05236 / 3 × 0.05| ≈ 0.000873 and 0.0524.
                                I_Step_G += 1 : map_gnd12.plotlagnd_NEW(gnd12, "GND a12   ", "logposneg", colorbar_GNDaij.name, val_nud_aij_min, val_nud_aij_max, btn_tallaza_color_GND.BackColor, True, I_Step_G, N_Step_G) : currentmap = map_gnd12 : redraw(currentmap)
                                I_Step_G += 1 : map_gnd13.plotlagnd_NEW(gnd13, "GND a13   ", "logposneg", colorbar_GNDaij.name, val_nud_aij_min, val_nud_aij_max, btn_tallaza_color_GND.BackColor, True, I_Step_G, N_Step_G) : currentmap = map_gnd13 : redraw(currentmap)
                                I_Step_G += 1 : map_gnd21.plotlagnd_NEW(gnd21, "GND a21   ", "logposneg", colorbar_GNDaij.name, val_nud_aij_min, val_nud_aij_max, btn_tallaza_color_GND.BackColor, True, I_Step_G, N_Step_G) : currentmap = map_gnd21 : redraw(currentmap)
                                I_Step_G += 1 : map_gnd23.plotlagnd_NEW(gnd23, "GND a23   ", "logposneg", colorbar_GNDaij.name, val_nud_aij_min, val_nud_aij_max, btn_tallaza_color_GND.BackColor, True, I_Step_G, N_Step_G) : currentmap = map_gnd23 : redraw(currentmap)
                                I_Step_G += 1 : map_gnd33.plotlagnd_NEW(gnd33, "GND a33   ", "logposneg", colorbar_GNDaij.name, val_nud_aij_min, val_nud_aij_max, btn_tallaza_color_GND.BackColor, True, I_Step_G, N_Step_G) : currentmap = map_gnd33 : redraw(currentmap)
                            Else
                                ' Without log scale, the plain-mode limits are ±0.05236 divided by
                                ' the step, for example ±0.0262 with a step of 2.
                                I_Step_G += 1 : map_gnd12.plotlagnd_NEW(gnd12, "GND a12   ", "", colorbar_GNDaij.name, val_nud_aij_min, val_nud_aij_max, btn_tallaza_color_GND.BackColor, True, I_Step_G, N_Step_G) : currentmap = map_gnd12 : redraw(currentmap)
                                I_Step_G += 1 : map_gnd13.plotlagnd_NEW(gnd13, "GND a13   ", "", colorbar_GNDaij.name, val_nud_aij_min, val_nud_aij_max, btn_tallaza_color_GND.BackColor, True, I_Step_G, N_Step_G) : currentmap = map_gnd13 : redraw(currentmap)
                                I_Step_G += 1 : map_gnd21.plotlagnd_NEW(gnd21, "GND a21   ", "", colorbar_GNDaij.name, val_nud_aij_min, val_nud_aij_max, btn_tallaza_color_GND.BackColor, True, I_Step_G, N_Step_G) : currentmap = map_gnd21 : redraw(currentmap)
                                I_Step_G += 1 : map_gnd23.plotlagnd_NEW(gnd23, "GND a23   ", "", colorbar_GNDaij.name, val_nud_aij_min, val_nud_aij_max, btn_tallaza_color_GND.BackColor, True, I_Step_G, N_Step_G) : currentmap = map_gnd23 : redraw(currentmap)
                                I_Step_G += 1 : map_gnd33.plotlagnd_NEW(gnd33, "GND a33   ", "", colorbar_GNDaij.name, val_nud_aij_min, val_nud_aij_max, btn_tallaza_color_GND.BackColor, True, I_Step_G, N_Step_G) : currentmap = map_gnd33 : redraw(currentmap)
                            End If
                        End If

                        ' The norm uses the nor limits, which are positive for a positive step,
                        ' for example 0.000873 to 0.0524 with a step of 1 in plain mode.
                        If CB_GND_Log_Scale.Checked = True Then
                            ' The norm is not redrawn here; it is displayed once listmap and the
                            ' list view have been rebuilt below.
                            I_Step_G += 1 : map_gndnor.plotlagnd_NEW(normgnd, "GND norm  ", "log", colorbar_GNDnorm.name, val_nud_nor_min, val_nud_nor_max, btn_tallaza_color_GND.BackColor, True, I_Step_G, N_Step_G)
                        Else
                            I_Step_G += 1 : map_gndnor.plotlagnd_NEW(normgnd, "GND norm  ", "", colorbar_GNDnorm.name, val_nud_nor_min, val_nud_nor_max, btn_tallaza_color_GND.BackColor, True, I_Step_G, N_Step_G)
                        End If
                    End If
                    'modify map properties
                    If CB_GND_all_Compo.Checked = True Then
                        ' Titles and descriptions are set on the new objects after plotting; each
                        ' description ends with COMMENTAIRE_parametre_GND.
                        map_gnd12.titre = CStr(_alpha) & _12_sub & " component Of Nye Tensor" : map_gnd13.titre = CStr(_alpha) & _13_sub & " component Of Nye Tensor" : map_gnd21.titre = CStr(_alpha) & _21_sub & " component Of Nye Tensor" : map_gnd23.titre = CStr(_alpha) & _23_sub & " component Of Nye Tensor" : map_gnd33.titre = CStr(_alpha) & _33_sub & " component Of Nye Tensor"
                        ' COMMENTAIRE_parametre_GND is read at the moment each description is
                        ' built, so the descriptions record whatever that field holds when this
                        ' line runs.
                        map_gnd12.COMMENTAIRE = CStr(_alpha) & _12_sub & " component Of Nye Tensor, the elastic curvature Is calculated from the crystallographic orientations, the elastic contribution Is neglected. " & COMMENTAIRE_parametre_GND : map_gnd13.COMMENTAIRE = CStr(_alpha) & _13_sub & " component Of Nye Tensor, the elastic curvature Is calculated from the crystallographic orientations, the elastic contribution Is neglected. " & COMMENTAIRE_parametre_GND : map_gnd21.COMMENTAIRE = CStr(_alpha) & _21_sub & " component Of Nye Tensor, the elastic curvature Is calculated from the crystallographic orientations, the elastic contribution Is neglected. " & COMMENTAIRE_parametre_GND : map_gnd23.COMMENTAIRE = CStr(_alpha) & _23_sub & " component Of Nye Tensor, the elastic curvature Is calculated from the crystallographic orientations, the elastic contribution Is neglected. " & COMMENTAIRE_parametre_GND : map_gnd33.COMMENTAIRE = CStr(_alpha) & _33_sub & " component Of Nye Tensor, the elastic curvature Is calculated from the crystallographic orientations, the elastic contribution Is neglected. " & COMMENTAIRE_parametre_GND
                        ' Remove before Add leaves one entry per component map, placed at the end
                        ' of listmap in the order a12, a13, a21, a23, a33.
                        listmap.Remove(map_gnd12) : listmap.Remove(map_gnd13) : listmap.Remove(map_gnd21) : listmap.Remove(map_gnd23) : listmap.Remove(map_gnd33)
                        listmap.Add(map_gnd12) : listmap.Add(map_gnd13) : listmap.Add(map_gnd21) : listmap.Add(map_gnd23) : listmap.Add(map_gnd33)
                    End If
                    ' The norm map is appended after the components. No Remove is needed: the new
                    ' object has not been added yet and the old one was removed at the top of this
                    ' block.
                    map_gndnor.titre = "Entrywise Norm Of the Nye Tensor" : map_gndnor.COMMENTAIRE = "Entrywise Norm Of the Nye Tensor, the elastic curvature Is calculated from the crystallographic orientations, the elastic contribution Is neglected. " & COMMENTAIRE_parametre_GND : listmap.Add(map_gndnor)
                    ' The list view is rebuilt only once listmap is complete, so it shows the new
                    ' objects.
                    CreateMyListView()
                    'display a map to have something on the screen
                    currentmap = map_gndnor : redraw(currentmap)
                End If

                'compute and display 9 Nye Tensor components in crystal ReF
                If CB_CRYSTAL_GND.Checked = True Then
                    ' This block reads the arrays gnd12, gnd13, gnd21, gnd23 and gnd33 directly,
                    ' not the maps, so it uses whatever those arrays hold even when CB_GND_GND is
                    ' unchecked.
                    Dim myrot(2, 2) As Single
                    ' ReDim drops the previous crystal-frame values; every element is rewritten in
                    ' the loop. For an empty map the upper bound is -1, which gives empty arrays
                    ' and no loop passes.
                    ReDim GND11c(lo_EBSD.NbpixX * lo_EBSD.NbpixY - 1)
                    ' The nine found_* scratch values are all rewritten for each pixel before they
                    ' are read, so nothing carries over from one pixel to the next.
                    Dim found_X_Y As Single
                    Dim found_X_Y_2 As Single
                    Dim found_A As Single
                    Dim found_B As Single
                    Dim found_C As Single
                    Dim found_G As Single
                    Dim found_H As Single
                    Dim found_I As Single
                    Dim found_D As Single
                    Dim X_Y_pt_dans_Grain As Integer
                    ' All nine crystal-frame arrays get the same length as GND11c, one value per
                    ' pixel.
                    ReDim GND12c(lo_EBSD.NbpixX * lo_EBSD.NbpixY - 1)
                    ReDim GND13c(lo_EBSD.NbpixX * lo_EBSD.NbpixY - 1)
                    ReDim GND21c(lo_EBSD.NbpixX * lo_EBSD.NbpixY - 1)
                    ReDim GND22c(lo_EBSD.NbpixX * lo_EBSD.NbpixY - 1)
                    ReDim GND23c(lo_EBSD.NbpixX * lo_EBSD.NbpixY - 1)
                    ReDim GND31c(lo_EBSD.NbpixX * lo_EBSD.NbpixY - 1)
                    ReDim GND32c(lo_EBSD.NbpixX * lo_EBSD.NbpixY - 1)
                    ReDim GND33c(lo_EBSD.NbpixX * lo_EBSD.NbpixY - 1)
                    ' One pass per pixel of the flat row-major array. The bound matches the ReDim
                    ' sizes, so gnd12, gnd13, gnd21, gnd23 and gnd33 must hold at least
                    ' NbpixX*NbpixY values or indexing throws.
                    For X_Y_pt_dans_Grain = 0 To lo_EBSD.NbpixX * lo_EBSD.NbpixY - 1
                        ' XX is the row and YY the column of the flat index. With NbpixX = 100,
                        ' index 250 gives XX = 2 and YY = 50, and the angles are then read at (50,
                        ' 2), column first.
                        Dim XX_pt_dans_Grain As Integer = Int((CDbl(X_Y_pt_dans_Grain) / CDbl(lo_EBSD.NbpixX)))
                        ' YY is the remainder, so it runs from 0 to NbpixX − 1 and changes
                        ' fastest. XX runs from 0 to NbpixY − 1, so the angle arrays must accept a
                        ' first index up to NbpixX − 1 and a second up to NbpixY − 1.
                        Dim YY_pt_dans_Grain As Integer = Int((X_Y_pt_dans_Grain Mod lo_EBSD.NbpixX))
                        ' myrot is replaced for every pixel by what EULER returns for that pixel's
                        ' three angles, so each pixel uses its own orientation.
                        myrot = EULER(lo_EBSD.Phi1(YY_pt_dans_Grain, XX_pt_dans_Grain), lo_EBSD.Phi0(YY_pt_dans_Grain, XX_pt_dans_Grain), lo_EBSD.Phi2(YY_pt_dans_Grain, XX_pt_dans_Grain))
                        ' The found_* values are the columns of the Nye tensor times myrot:
                        ' found_X_Y, found_X_Y_2 and found_D for column 0, found_A, found_B and
                        ' found_C for column 1, found_G, found_H and found_I for column 2. Only
                        ' a12, a13, a21, a23 and a33 enter; a11, a22, a31 and a32 are taken as
                        ' zero.
                        found_X_Y = gnd12(X_Y_pt_dans_Grain) * myrot(1, 0) + gnd13(X_Y_pt_dans_Grain) * myrot(2, 0)
                        ' With myrot the identity matrix, found_X_Y and found_D are 0 and
                        ' found_X_Y_2 equals gnd21. Likewise found_A is gnd12, found_G is gnd13,
                        ' found_H is gnd23 and found_I is gnd33, while found_B and found_C are 0.
                        found_X_Y_2 = gnd21(X_Y_pt_dans_Grain) * myrot(0, 0) + gnd23(X_Y_pt_dans_Grain) * myrot(2, 0)
                        found_D = gnd33(X_Y_pt_dans_Grain) * myrot(2, 0)
                        found_A = gnd12(X_Y_pt_dans_Grain) * myrot(1, 1) + gnd13(X_Y_pt_dans_Grain) * myrot(2, 1)
                        found_B = gnd21(X_Y_pt_dans_Grain) * myrot(0, 1) + gnd23(X_Y_pt_dans_Grain) * myrot(2, 1)
                        found_C = gnd33(X_Y_pt_dans_Grain) * myrot(2, 1)
                        found_G = gnd12(X_Y_pt_dans_Grain) * myrot(1, 2) + gnd13(X_Y_pt_dans_Grain) * myrot(2, 2)
                        found_H = gnd21(X_Y_pt_dans_Grain) * myrot(0, 2) + gnd23(X_Y_pt_dans_Grain) * myrot(2, 2)
                        found_I = gnd33(X_Y_pt_dans_Grain) * myrot(2, 2)
                        ' Each crystal-frame value is one of those columns dotted with a column of
                        ' myrot, so the nine results together come from the transpose of myrot
                        ' times the product above. With myrot the identity matrix, GND33c equals
                        ' gnd33 and GND11c and GND22c are zero.
                        GND11c(X_Y_pt_dans_Grain) = found_X_Y * myrot(0, 0) + found_X_Y_2 * myrot(1, 0) + found_D * myrot(2, 0)
                        ' Continuing the identity case, GND12c, GND13c, GND21c and GND23c equal
                        ' gnd12, gnd13, gnd21 and gnd23, and GND31c and GND32c are zero.
                        GND12c(X_Y_pt_dans_Grain) = found_A * myrot(0, 0) + found_B * myrot(1, 0) + found_C * myrot(2, 0)
                        GND13c(X_Y_pt_dans_Grain) = found_G * myrot(0, 0) + found_H * myrot(1, 0) + found_I * myrot(2, 0)
                        ' The first digit of each name picks the myrot column used as weights, and
                        ' the second picks the found_* column. GND21c therefore uses myrot column
                        ' 1 with found_X_Y, found_X_Y_2 and found_D.
                        GND21c(X_Y_pt_dans_Grain) = found_X_Y * myrot(0, 1) + found_X_Y_2 * myrot(1, 1) + found_D * myrot(2, 1)
                        GND22c(X_Y_pt_dans_Grain) = found_A * myrot(0, 1) + found_B * myrot(1, 1) + found_C * myrot(2, 1)
                        ' Take myrot(0,1) = −1, myrot(1,0) = 1, myrot(2,2) = 1, zeros elsewhere,
                        ' with only gnd13 = d nonzero. Then found_G = d, every other found_* is 0,
                        ' and GND23c = d × (−1) = −d, while GND13c and GND33c are 0.
                        GND23c(X_Y_pt_dans_Grain) = found_G * myrot(0, 1) + found_H * myrot(1, 1) + found_I * myrot(2, 1)
                        GND31c(X_Y_pt_dans_Grain) = found_X_Y * myrot(0, 2) + found_X_Y_2 * myrot(1, 2) + found_D * myrot(2, 2)
                        GND32c(X_Y_pt_dans_Grain) = found_A * myrot(0, 2) + found_B * myrot(1, 2) + found_C * myrot(2, 2)
                        ' GND33c takes found_G, found_H and found_I, so once myrot is not the
                        ' identity it picks up a12, a13, a21 and a23 terms as well as a33.
                        GND33c(X_Y_pt_dans_Grain) = found_G * myrot(0, 2) + found_H * myrot(1, 2) + found_I * myrot(2, 2)
                    Next

                    ' The previous crystal-frame maps leave listmap before their variables are
                    ' replaced, for the same reason as the sample-frame maps above.
                    listmap.Remove(map_gnd12c)
                    ' These nine removals pair with the nine Adds below, so repeated calls leave
                    ' one listmap entry per crystal-frame map.
                    listmap.Remove(map_gnd13c)
                    listmap.Remove(map_gnd21c)
                    listmap.Remove(map_gnd23c)
                    listmap.Remove(map_gnd33c)
                    listmap.Remove(map_gnd11c)
                    listmap.Remove(map_gnd22c)
                    listmap.Remove(map_gnd31c)
                    listmap.Remove(map_gnd32c)

                    ' Nine maps, including a11, a22, a31 and a32, which the sample-frame view does
                    ' not show.
                    map_gnd12c = New MAP
                    map_gnd13c = New MAP
                    map_gnd21c = New MAP
                    map_gnd23c = New MAP
                    map_gnd33c = New MAP

                    map_gnd11c = New MAP
                    map_gnd22c = New MAP
                    map_gnd31c = New MAP
                    map_gnd32c = New MAP

                    ' Only titre and unite are set on the crystal-frame maps; unlike the
                    ' sample-frame maps, they get no COMMENTAIRE in this method.
                    map_gnd12c.titre = CStr(_alpha) & _12_sub & " component In Crystal Ref. Sys."
                    map_gnd13c.titre = CStr(_alpha) & _13_sub & " component In Crystal Ref. Sys."
                    map_gnd21c.titre = CStr(_alpha) & _21_sub & " component In Crystal Ref. Sys."
                    map_gnd23c.titre = CStr(_alpha) & _23_sub & " component In Crystal Ref. Sys."
                    map_gnd33c.titre = CStr(_alpha) & _33_sub & " component In Crystal Ref. Sys."

                    map_gnd11c.titre = CStr(_alpha) & _11_sub & " component In Crystal Ref. Sys."
                    map_gnd22c.titre = CStr(_alpha) & _22_sub & " component In Crystal Ref. Sys."
                    map_gnd31c.titre = CStr(_alpha) & _31_sub & " component In Crystal Ref. Sys."
                    map_gnd32c.titre = CStr(_alpha) & _32_sub & " component In Crystal Ref. Sys."

                    'DEFAULT VALUES ""
                    If CB_Burgers_vector.Checked = True Or CB_Use_Step.Checked = True Then
                        map_gnd12c.unite = "m" & ChrW(&H207B) & ChrW(&HB2)
                        map_gnd13c.unite = "m" & ChrW(&H207B) & ChrW(&HB2)
                        map_gnd21c.unite = "m" & ChrW(&H207B) & ChrW(&HB2)
                        map_gnd23c.unite = "m" & ChrW(&H207B) & ChrW(&HB2)
                        map_gnd33c.unite = "m" & ChrW(&H207B) & ChrW(&HB2)

                        map_gnd11c.unite = "m" & ChrW(&H207B) & ChrW(&HB2)
                        map_gnd22c.unite = "m" & ChrW(&H207B) & ChrW(&HB2)
                        map_gnd31c.unite = "m" & ChrW(&H207B) & ChrW(&HB2)
                        map_gnd32c.unite = "m" & ChrW(&H207B) & ChrW(&HB2)
                    Else
                        map_gnd12c.unite = "µm" & ChrW(&H207B) & ChrW(&HB9)
                        map_gnd13c.unite = "µm" & ChrW(&H207B) & ChrW(&HB9)
                        map_gnd21c.unite = "µm" & ChrW(&H207B) & ChrW(&HB9)
                        map_gnd23c.unite = "µm" & ChrW(&H207B) & ChrW(&HB9)
                        map_gnd33c.unite = "µm" & ChrW(&H207B) & ChrW(&HB9)

                        map_gnd11c.unite = "µm" & ChrW(&H207B) & ChrW(&HB9)
                        map_gnd22c.unite = "µm" & ChrW(&H207B) & ChrW(&HB9)
                        map_gnd31c.unite = "µm" & ChrW(&H207B) & ChrW(&HB9)
                        map_gnd32c.unite = "µm" & ChrW(&H207B) & ChrW(&HB9)
                    End If

                    ' The text boxes are read again here, even if the 2D block already read them,
                    ' and give the same values. Only the aij pair is passed to the crystal-frame
                    ' plots.
                    If CB_GND_custom_scale.Checked = True Then
                        val_gnd_aij_min = TB_gnd_aij_min.Text
                        val_gnd_aij_max = TB_gnd_aij_max.Text
                        val_gnd_nor_min = TB_gnd_nor_min.Text
                        val_gnd_nor_max = TB_gnd_nor_max.Text
                        ' Crystal-frame maps always use a linear scale and share colorbar_GNDaij
                        ' and the aij limits; CB_GND_Log_Scale is not read here.
                        I_Step_G += 1 : map_gnd11c.plotlagnd_NEW(GND11c, "gnd a11 Cr", "", colorbar_GNDaij.name, val_gnd_aij_min, val_gnd_aij_max, btn_tallaza_color_GND.BackColor, True, I_Step_G, N_Step_G) : currentmap = map_gnd11c : redraw(currentmap)
                        ' Plotting runs from a11 to a33, so map_gnd33c is the last map redrawn in
                        ' this group before map_gnd12c is made current after the list view is
                        ' rebuilt.
                        I_Step_G += 1 : map_gnd12c.plotlagnd_NEW(GND12c, "gnd a12 Cr", "", colorbar_GNDaij.name, val_gnd_aij_min, val_gnd_aij_max, btn_tallaza_color_GND.BackColor, True, I_Step_G, N_Step_G) : currentmap = map_gnd12c : redraw(currentmap)
                        I_Step_G += 1 : map_gnd13c.plotlagnd_NEW(GND13c, "gnd a13 Cr", "", colorbar_GNDaij.name, val_gnd_aij_min, val_gnd_aij_max, btn_tallaza_color_GND.BackColor, True, I_Step_G, N_Step_G) : currentmap = map_gnd13c : redraw(currentmap)
                        I_Step_G += 1 : map_gnd21c.plotlagnd_NEW(GND21c, "gnd a21 Cr", "", colorbar_GNDaij.name, val_gnd_aij_min, val_gnd_aij_max, btn_tallaza_color_GND.BackColor, True, I_Step_G, N_Step_G) : currentmap = map_gnd21c : redraw(currentmap)
                        I_Step_G += 1 : map_gnd22c.plotlagnd_NEW(GND22c, "gnd a22 Cr", "", colorbar_GNDaij.name, val_gnd_aij_min, val_gnd_aij_max, btn_tallaza_color_GND.BackColor, True, I_Step_G, N_Step_G) : currentmap = map_gnd22c : redraw(currentmap)
                        I_Step_G += 1 : map_gnd23c.plotlagnd_NEW(GND23c, "gnd a23 Cr", "", colorbar_GNDaij.name, val_gnd_aij_min, val_gnd_aij_max, btn_tallaza_color_GND.BackColor, True, I_Step_G, N_Step_G) : currentmap = map_gnd23c : redraw(currentmap)
                        I_Step_G += 1 : map_gnd31c.plotlagnd_NEW(GND31c, "gnd a31 Cr", "", colorbar_GNDaij.name, val_gnd_aij_min, val_gnd_aij_max, btn_tallaza_color_GND.BackColor, True, I_Step_G, N_Step_G) : currentmap = map_gnd31c : redraw(currentmap)
                        I_Step_G += 1 : map_gnd32c.plotlagnd_NEW(GND32c, "gnd a32 Cr", "", colorbar_GNDaij.name, val_gnd_aij_min, val_gnd_aij_max, btn_tallaza_color_GND.BackColor, True, I_Step_G, N_Step_G) : currentmap = map_gnd32c : redraw(currentmap)
                        I_Step_G += 1 : map_gnd33c.plotlagnd_NEW(GND33c, "gnd a33 Cr", "", colorbar_GNDaij.name, val_gnd_aij_min, val_gnd_aij_max, btn_tallaza_color_GND.BackColor, True, I_Step_G, N_Step_G) : currentmap = map_gnd33c : redraw(currentmap)
                    Else
                        'Adjust to the part "cerise"
                        val_gnd_min_max()
                        ' val_gnd_min_max runs again here even when the 2D block already ran it.
                        ' Its inputs have not changed in between, so the limits come out the same.
                        I_Step_G += 1 : map_gnd11c.plotlagnd_NEW(GND11c, "gnd a11 Cr", "", colorbar_GNDaij.name, val_nud_aij_min, val_nud_aij_max, btn_tallaza_color_GND.BackColor, True, I_Step_G, N_Step_G) : currentmap = map_gnd11c : redraw(currentmap)
                        I_Step_G += 1 : map_gnd12c.plotlagnd_NEW(GND12c, "gnd a12 Cr", "", colorbar_GNDaij.name, val_nud_aij_min, val_nud_aij_max, btn_tallaza_color_GND.BackColor, True, I_Step_G, N_Step_G) : currentmap = map_gnd12c : redraw(currentmap)
                        I_Step_G += 1 : map_gnd13c.plotlagnd_NEW(GND13c, "gnd a13 Cr", "", colorbar_GNDaij.name, val_nud_aij_min, val_nud_aij_max, btn_tallaza_color_GND.BackColor, True, I_Step_G, N_Step_G) : currentmap = map_gnd13c : redraw(currentmap)
                        I_Step_G += 1 : map_gnd21c.plotlagnd_NEW(GND21c, "gnd a21 Cr", "", colorbar_GNDaij.name, val_nud_aij_min, val_nud_aij_max, btn_tallaza_color_GND.BackColor, True, I_Step_G, N_Step_G) : currentmap = map_gnd21c : redraw(currentmap)
                        I_Step_G += 1 : map_gnd22c.plotlagnd_NEW(GND22c, "gnd a22 Cr", "", colorbar_GNDaij.name, val_nud_aij_min, val_nud_aij_max, btn_tallaza_color_GND.BackColor, True, I_Step_G, N_Step_G) : currentmap = map_gnd22c : redraw(currentmap)
                        I_Step_G += 1 : map_gnd23c.plotlagnd_NEW(GND23c, "gnd a23 Cr", "", colorbar_GNDaij.name, val_nud_aij_min, val_nud_aij_max, btn_tallaza_color_GND.BackColor, True, I_Step_G, N_Step_G) : currentmap = map_gnd23c : redraw(currentmap)
                        I_Step_G += 1 : map_gnd31c.plotlagnd_NEW(GND31c, "gnd a31 Cr", "", colorbar_GNDaij.name, val_nud_aij_min, val_nud_aij_max, btn_tallaza_color_GND.BackColor, True, I_Step_G, N_Step_G) : currentmap = map_gnd31c : redraw(currentmap)
                        I_Step_G += 1 : map_gnd32c.plotlagnd_NEW(GND32c, "gnd a32 Cr", "", colorbar_GNDaij.name, val_nud_aij_min, val_nud_aij_max, btn_tallaza_color_GND.BackColor, True, I_Step_G, N_Step_G) : currentmap = map_gnd32c : redraw(currentmap)
                        I_Step_G += 1 : map_gnd33c.plotlagnd_NEW(GND33c, "gnd a33 Cr", "", colorbar_GNDaij.name, val_nud_aij_min, val_nud_aij_max, btn_tallaza_color_GND.BackColor, True, I_Step_G, N_Step_G) : currentmap = map_gnd33c : redraw(currentmap)
                    End If

                    ' Added in index order 11 to 33, so the list view shows them in that order.
                    listmap.Add(map_gnd11c)
                    listmap.Add(map_gnd12c)
                    listmap.Add(map_gnd13c)
                    listmap.Add(map_gnd21c)
                    listmap.Add(map_gnd22c)
                    listmap.Add(map_gnd23c)
                    listmap.Add(map_gnd31c)
                    listmap.Add(map_gnd32c)
                    listmap.Add(map_gnd33c)

                    ' map_gnd12c is left as the current map after the list view is rebuilt.
                    CreateMyListView() : currentmap = map_gnd12c : redraw(currentmap)
                End If

            Else
                'first remove the corresponding maps in the list
                If CB_GND_GND.Checked = True Then
                    ' Only the 3D norm map leaves listmap unconditionally; the component maps are
                    ' removed only when all components are requested.
                    listmap.Remove(map_gndnor3D)
                    ' In the 3D branch the nine component maps are rebuilt and plotted only when
                    ' all components is checked; otherwise only the 3D norm is replaced.
                    If CB_GND_all_Compo.Checked = True Then
                        ' The 2D norm map map_gndnor is not touched in this branch, so an earlier
                        ' 2D norm stays in listmap beside the 3D one.
                        listmap.Remove(map_gnd12)
                        listmap.Remove(map_gnd13)
                        listmap.Remove(map_gnd21)
                        listmap.Remove(map_gnd23)
                        listmap.Remove(map_gnd33)
                        listmap.Remove(map_gnd11)
                        listmap.Remove(map_gnd22)
                        listmap.Remove(map_gnd31)
                        listmap.Remove(map_gnd32)

                        ' Nine new objects, one name per index pair of the tensor.
                        map_gnd12 = New MAP : map_gnd13 = New MAP : map_gnd21 = New MAP : map_gnd23 = New MAP : map_gnd33 = New MAP : map_gnd11 = New MAP : map_gnd22 = New MAP : map_gnd31 = New MAP : map_gnd32 = New MAP
                        'DEFAULT VALUES ""
                        If CB_Burgers_vector.Checked = True Or CB_Use_Step.Checked = True Then
                            map_gnd12.unite = "m" & ChrW(&H207B) & ChrW(&HB2) : map_gnd13.unite = "m" & ChrW(&H207B) & ChrW(&HB2) : map_gnd21.unite = "m" & ChrW(&H207B) & ChrW(&HB2) : map_gnd23.unite = "m" & ChrW(&H207B) & ChrW(&HB2) : map_gnd33.unite = "m" & ChrW(&H207B) & ChrW(&HB2)
                            map_gnd11.unite = "m" & ChrW(&H207B) & ChrW(&HB2) : map_gnd22.unite = "m" & ChrW(&H207B) & ChrW(&HB2) : map_gnd31.unite = "m" & ChrW(&H207B) & ChrW(&HB2) : map_gnd32.unite = "m" & ChrW(&H207B) & ChrW(&HB2)
                        Else
                            map_gnd12.unite = "µm" & ChrW(&H207B) & ChrW(&HB9) : map_gnd13.unite = "µm" & ChrW(&H207B) & ChrW(&HB9) : map_gnd21.unite = "µm" & ChrW(&H207B) & ChrW(&HB9) : map_gnd23.unite = "µm" & ChrW(&H207B) & ChrW(&HB9) : map_gnd33.unite = "µm" & ChrW(&H207B) & ChrW(&HB9)
                            map_gnd11.unite = "µm" & ChrW(&H207B) & ChrW(&HB9) : map_gnd22.unite = "µm" & ChrW(&H207B) & ChrW(&HB9) : map_gnd31.unite = "µm" & ChrW(&H207B) & ChrW(&HB9) : map_gnd32.unite = "µm" & ChrW(&H207B) & ChrW(&HB9)
                        End If
                        'modify map properties
                        map_gnd12.titre = CStr(_alpha) & _12_sub & " component Of Nye Tensor" : map_gnd13.titre = CStr(_alpha) & _13_sub & " component Of Nye Tensor" : map_gnd21.titre = CStr(_alpha) & _21_sub & " component Of Nye Tensor" : map_gnd23.titre = CStr(_alpha) & _23_sub & " component Of Nye Tensor" : map_gnd33.titre = CStr(_alpha) & _33_sub & " component Of Nye Tensor"
                        map_gnd11.titre = CStr(_alpha) & _11_sub & " component Of Nye Tensor" : map_gnd22.titre = CStr(_alpha) & _22_sub & " component Of Nye Tensor" : map_gnd31.titre = CStr(_alpha) & _31_sub & " component Of Nye Tensor" : map_gnd32.titre = CStr(_alpha) & _32_sub & " component Of Nye Tensor"
                        map_gnd12.COMMENTAIRE = CStr(_alpha) & _12_sub & " component Of Nye Tensor, the elastic curvature Is calculated from the crystallographic orientations, the elastic contribution Is neglected. " & COMMENTAIRE_parametre_GND : map_gnd13.COMMENTAIRE = CStr(_alpha) & _13_sub & " component Of Nye Tensor, the elastic curvature Is calculated from the crystallographic orientations, the elastic contribution Is neglected. " & COMMENTAIRE_parametre_GND : map_gnd21.COMMENTAIRE = CStr(_alpha) & _21_sub & " component Of Nye Tensor, the elastic curvature Is calculated from the crystallographic orientations, the elastic contribution Is neglected. " & COMMENTAIRE_parametre_GND : map_gnd23.COMMENTAIRE = CStr(_alpha) & _23_sub & " component Of Nye Tensor, the elastic curvature Is calculated from the crystallographic orientations, the elastic contribution Is neglected. " & COMMENTAIRE_parametre_GND : map_gnd33.COMMENTAIRE = CStr(_alpha) & _33_sub & " component Of Nye Tensor, the elastic curvature Is calculated from the crystallographic orientations, the elastic contribution Is neglected. " & COMMENTAIRE_parametre_GND
                        map_gnd11.COMMENTAIRE = CStr(_alpha) & _11_sub & " component Of Nye Tensor, the elastic curvature Is calculated from the crystallographic orientations, the elastic contribution Is neglected. " & COMMENTAIRE_parametre_GND : map_gnd22.COMMENTAIRE = CStr(_alpha) & _22_sub & " component Of Nye Tensor, the elastic curvature Is calculated from the crystallographic orientations, the elastic contribution Is neglected. " & COMMENTAIRE_parametre_GND : map_gnd31.COMMENTAIRE = CStr(_alpha) & _31_sub & " component Of Nye Tensor, the elastic curvature Is calculated from the crystallographic orientations, the elastic contribution Is neglected. " & COMMENTAIRE_parametre_GND : map_gnd32.COMMENTAIRE = CStr(_alpha) & _32_sub & " component Of Nye Tensor, the elastic curvature Is calculated from the crystallographic orientations, the elastic contribution Is neglected. " & COMMENTAIRE_parametre_GND
                    End If

                    ' The legend type of the 3D norm map is set directly from the log checkbox.
                    map_gndnor3D = New MAP
                    ' Besides being passed to plotlagnd_NEW like the other maps' scale types, this
                    ' map's "log" or "" string is also stored in legendetype before plotting.
                    If CB_GND_Log_Scale.Checked = True Then
                        map_gndnor3D.legendetype = ("log")
                    Else
                        map_gndnor3D.legendetype = ("")
                    End If

                    If CB_Burgers_vector.Checked = True Or CB_Use_Step.Checked = True Then
                        map_gndnor3D.unite = "m" & ChrW(&H207B) & ChrW(&HB2)
                    Else
                        map_gndnor3D.unite = "µm" & ChrW(&H207B) & ChrW(&HB9)
                    End If

                    ' This title is assigned once more, with the same text, after the 3D norm is
                    ' plotted.
                    map_gndnor3D.titre = "Entrywise Norm Of the Nye Tensor (3D)" : map_gndnor3D.COMMENTAIRE = "Entrywise Norm Of the Nye Tensor (3D), the elastic curvature Is calculated from the crystallographic orientations, the elastic contribution Is neglected. " & COMMENTAIRE_parametre_GND
                    ' The disclination maps get a fixed "µm-2" unit in plain characters,
                    ' independent of the Burgers vector and step options.
                    map_dcl11 = New MAP : map_dcl21 = New MAP : map_dcl31 = New MAP
                    map_dcl12 = New MAP : map_dcl22 = New MAP : map_dcl32 = New MAP
                    'DEFAULT VALUES ""
                    map_dcl11.unite = "µm-2" : map_dcl21.unite = "µm-2" : map_dcl31.unite = "µm-2"
                    map_dcl12.unite = "µm-2" : map_dcl22.unite = "µm-2" : map_dcl32.unite = "µm-2"

                    map_dcl11.titre = CStr(_theta) & _11_sub & " component Of Disclination Tensor"
                    map_dcl21.titre = CStr(_theta) & _21_sub & " component Of Disclination Tensor"
                    map_dcl31.titre = CStr(_theta) & _31_sub & " component Of Disclination Tensor"
                    map_dcl12.titre = CStr(_theta) & _12_sub & " component Of Disclination Tensor"
                    map_dcl22.titre = CStr(_theta) & _22_sub & " component Of Disclination Tensor"
                    map_dcl32.titre = CStr(_theta) & _32_sub & " component Of Disclination Tensor"

                    ' Component maps in the 3D branch are always drawn linearly; the log checkbox
                    ' changes only the 3D norm.
                    If CB_GND_all_Compo.Checked = True Then
                        If CB_GND_custom_scale.Checked = True Then
                            val_gnd_aij_min = TB_gnd_aij_min.Text
                            val_gnd_aij_max = TB_gnd_aij_max.Text
                            val_gnd_nor_min = TB_gnd_nor_min.Text
                            val_gnd_nor_max = TB_gnd_nor_max.Text
                            ' The nine calls follow index order 11 to 33, and all use
                            ' colorbar_GNDaij with one pair of aij limits.
                            I_Step_G += 1 : map_gnd11.plotlagnd_NEW(gnd11, "GND a11   ", "", colorbar_GNDaij.name, val_gnd_aij_min, val_gnd_aij_max, btn_tallaza_color_GND.BackColor, True, I_Step_G, N_Step_G) : currentmap = map_gnd11 : redraw(currentmap)
                            I_Step_G += 1 : map_gnd12.plotlagnd_NEW(gnd12, "GND a12   ", "", colorbar_GNDaij.name, val_gnd_aij_min, val_gnd_aij_max, btn_tallaza_color_GND.BackColor, True, I_Step_G, N_Step_G) : currentmap = map_gnd12 : redraw(currentmap)
                            I_Step_G += 1 : map_gnd13.plotlagnd_NEW(gnd13, "GND a13   ", "", colorbar_GNDaij.name, val_gnd_aij_min, val_gnd_aij_max, btn_tallaza_color_GND.BackColor, True, I_Step_G, N_Step_G) : currentmap = map_gnd13 : redraw(currentmap)
                            I_Step_G += 1 : map_gnd21.plotlagnd_NEW(gnd21, "GND a21   ", "", colorbar_GNDaij.name, val_gnd_aij_min, val_gnd_aij_max, btn_tallaza_color_GND.BackColor, True, I_Step_G, N_Step_G) : currentmap = map_gnd21 : redraw(currentmap)
                            ' gnd11, gnd22, gnd31 and gnd32 are read here too, so these four
                            ' arrays must be filled before a 3D redraw, while the 2D path reads
                            ' only the other five.
                            I_Step_G += 1 : map_gnd22.plotlagnd_NEW(gnd22, "GND a22   ", "", colorbar_GNDaij.name, val_gnd_aij_min, val_gnd_aij_max, btn_tallaza_color_GND.BackColor, True, I_Step_G, N_Step_G) : currentmap = map_gnd22 : redraw(currentmap)

                            I_Step_G += 1 : map_gnd23.plotlagnd_NEW(gnd23, "GND a23   ", "", colorbar_GNDaij.name, val_gnd_aij_min, val_gnd_aij_max, btn_tallaza_color_GND.BackColor, True, I_Step_G, N_Step_G) : currentmap = map_gnd23 : redraw(currentmap)
                            I_Step_G += 1 : map_gnd31.plotlagnd_NEW(gnd31, "GND a31   ", "", colorbar_GNDaij.name, val_gnd_aij_min, val_gnd_aij_max, btn_tallaza_color_GND.BackColor, True, I_Step_G, N_Step_G) : currentmap = map_gnd31 : redraw(currentmap)
                            I_Step_G += 1 : map_gnd32.plotlagnd_NEW(gnd32, "GND a32   ", "", colorbar_GNDaij.name, val_gnd_aij_min, val_gnd_aij_max, btn_tallaza_color_GND.BackColor, True, I_Step_G, N_Step_G) : currentmap = map_gnd32 : redraw(currentmap)
                            I_Step_G += 1 : map_gnd33.plotlagnd_NEW(gnd33, "GND a33   ", "", colorbar_GNDaij.name, val_gnd_aij_min, val_gnd_aij_max, btn_tallaza_color_GND.BackColor, True, I_Step_G, N_Step_G) : currentmap = map_gnd33 : redraw(currentmap)
                        Else
                            'Adjust to the part "cerise"
                            val_gnd_min_max()
                            ' With log scale on, val_gnd_min_max has raised aij_min to a small
                            ' positive value, for example 0.000873 with a step of 1 in plain mode,
                            ' and that is the lower limit these linear plots receive.
                            I_Step_G += 1 : map_gnd11.plotlagnd_NEW(gnd11, "GND a11   ", "", colorbar_GNDaij.name, val_nud_aij_min, val_nud_aij_max, btn_tallaza_color_GND.BackColor, True, I_Step_G, N_Step_G) : currentmap = map_gnd11 : redraw(currentmap)
                            I_Step_G += 1 : map_gnd12.plotlagnd_NEW(gnd12, "GND a12   ", "", colorbar_GNDaij.name, val_nud_aij_min, val_nud_aij_max, btn_tallaza_color_GND.BackColor, True, I_Step_G, N_Step_G) : currentmap = map_gnd12 : redraw(currentmap)
                            I_Step_G += 1 : map_gnd13.plotlagnd_NEW(gnd13, "GND a13   ", "", colorbar_GNDaij.name, val_nud_aij_min, val_nud_aij_max, btn_tallaza_color_GND.BackColor, True, I_Step_G, N_Step_G) : currentmap = map_gnd13 : redraw(currentmap)
                            I_Step_G += 1 : map_gnd21.plotlagnd_NEW(gnd21, "GND a21   ", "", colorbar_GNDaij.name, val_nud_aij_min, val_nud_aij_max, btn_tallaza_color_GND.BackColor, True, I_Step_G, N_Step_G) : currentmap = map_gnd21 : redraw(currentmap)
                            I_Step_G += 1 : map_gnd22.plotlagnd_NEW(gnd22, "GND a22   ", "", colorbar_GNDaij.name, val_nud_aij_min, val_nud_aij_max, btn_tallaza_color_GND.BackColor, True, I_Step_G, N_Step_G) : currentmap = map_gnd22 : redraw(currentmap)

                            I_Step_G += 1 : map_gnd23.plotlagnd_NEW(gnd23, "GND a23   ", "", colorbar_GNDaij.name, val_nud_aij_min, val_nud_aij_max, btn_tallaza_color_GND.BackColor, True, I_Step_G, N_Step_G) : currentmap = map_gnd23 : redraw(currentmap)
                            I_Step_G += 1 : map_gnd31.plotlagnd_NEW(gnd31, "GND a31   ", "", colorbar_GNDaij.name, val_nud_aij_min, val_nud_aij_max, btn_tallaza_color_GND.BackColor, True, I_Step_G, N_Step_G) : currentmap = map_gnd31 : redraw(currentmap)
                            I_Step_G += 1 : map_gnd32.plotlagnd_NEW(gnd32, "GND a32   ", "", colorbar_GNDaij.name, val_nud_aij_min, val_nud_aij_max, btn_tallaza_color_GND.BackColor, True, I_Step_G, N_Step_G) : currentmap = map_gnd32 : redraw(currentmap)
                            I_Step_G += 1 : map_gnd33.plotlagnd_NEW(gnd33, "GND a33   ", "", colorbar_GNDaij.name, val_nud_aij_min, val_nud_aij_max, btn_tallaza_color_GND.BackColor, True, I_Step_G, N_Step_G) : currentmap = map_gnd33 : redraw(currentmap)
                        End If

                    End If
                    ' Both norm limits are settled here, so the two plot calls below share one
                    ' pair of variables whichever scale mode applies.
                    If CB_GND_custom_scale.Checked = True Then
                        val_gnd_nor_min = TB_gnd_nor_min.Text
                        val_gnd_nor_max = TB_gnd_nor_max.Text
                    Else
                        ' On this path val_gnd_min_max has run only if all components were plotted
                        ' just above. Otherwise val_nud_nor_* hold what its last call left there,
                        ' for example from a step or Burgers checkbox handler.
                        val_gnd_nor_min = val_nud_nor_min
                        val_gnd_nor_max = val_nud_nor_max
                    End If
                    If CB_GND_Log_Scale.Checked = True Then
                        ' The 3D norm is plotted from normgnd, the same array the 2D norm map
                        ' uses, under the label "GND norm3D  ".
                        I_Step_G += 1 : map_gndnor3D.plotlagnd_NEW(normgnd, "GND norm3D  ", "log", colorbar_GNDnorm.name, val_gnd_nor_min, val_gnd_nor_max, btn_tallaza_color_GND.BackColor, True, I_Step_G, N_Step_G) : currentmap = map_gndnor3D : redraw(currentmap)
                    Else
                        I_Step_G += 1 : map_gndnor3D.plotlagnd_NEW(normgnd, "GND norm3D  ", "", colorbar_GNDnorm.name, val_gnd_nor_min, val_gnd_nor_max, btn_tallaza_color_GND.BackColor, True, I_Step_G, N_Step_G) : currentmap = map_gndnor3D : redraw(currentmap)
                    End If

                    map_gndnor3D.titre = "Entrywise Norm Of the Nye Tensor (3D)"
                    If CB_GND_all_Compo.Checked = True Then
                        ' The nine titles and descriptions written before plotting are written
                        ' again here with the same text.
                        map_gnd12.titre = CStr(_alpha) & _12_sub & " component Of Nye Tensor" : map_gnd13.titre = CStr(_alpha) & _13_sub & " component Of Nye Tensor" : map_gnd21.titre = CStr(_alpha) & _21_sub & " component Of Nye Tensor" : map_gnd23.titre = CStr(_alpha) & _23_sub & " component Of Nye Tensor" : map_gnd33.titre = CStr(_alpha) & _33_sub & " component Of Nye Tensor"
                        map_gnd11.titre = CStr(_alpha) & _11_sub & " component Of Nye Tensor" : map_gnd22.titre = CStr(_alpha) & _22_sub & " component Of Nye Tensor" : map_gnd31.titre = CStr(_alpha) & _31_sub & " component Of Nye Tensor" : map_gnd32.titre = CStr(_alpha) & _32_sub & " component Of Nye Tensor"

                        map_gnd12.COMMENTAIRE = CStr(_alpha) & _12_sub & " component Of Nye Tensor, the elastic curvature Is calculated from the crystallographic orientations, the elastic contribution Is neglected. " & COMMENTAIRE_parametre_GND : map_gnd13.COMMENTAIRE = CStr(_alpha) & _13_sub & " component Of Nye Tensor, the elastic curvature Is calculated from the crystallographic orientations, the elastic contribution Is neglected. " & COMMENTAIRE_parametre_GND : map_gnd21.COMMENTAIRE = CStr(_alpha) & _21_sub & " component Of Nye Tensor, the elastic curvature Is calculated from the crystallographic orientations, the elastic contribution Is neglected. " & COMMENTAIRE_parametre_GND : map_gnd23.COMMENTAIRE = CStr(_alpha) & _23_sub & " component Of Nye Tensor, the elastic curvature Is calculated from the crystallographic orientations, the elastic contribution Is neglected. " & COMMENTAIRE_parametre_GND : map_gnd33.COMMENTAIRE = CStr(_alpha) & _33_sub & " component Of Nye Tensor, the elastic curvature Is calculated from the crystallographic orientations, the elastic contribution Is neglected. " & COMMENTAIRE_parametre_GND
                        map_gnd11.COMMENTAIRE = CStr(_alpha) & _11_sub & " component Of Nye Tensor, the elastic curvature Is calculated from the crystallographic orientations, the elastic contribution Is neglected. " & COMMENTAIRE_parametre_GND : map_gnd22.COMMENTAIRE = CStr(_alpha) & _22_sub & " component Of Nye Tensor, the elastic curvature Is calculated from the crystallographic orientations, the elastic contribution Is neglected. " & COMMENTAIRE_parametre_GND : map_gnd31.COMMENTAIRE = CStr(_alpha) & _31_sub & " component Of Nye Tensor, the elastic curvature Is calculated from the crystallographic orientations, the elastic contribution Is neglected. " & COMMENTAIRE_parametre_GND : map_gnd32.COMMENTAIRE = CStr(_alpha) & _32_sub & " component Of Nye Tensor, the elastic curvature Is calculated from the crystallographic orientations, the elastic contribution Is neglected. " & COMMENTAIRE_parametre_GND


                        ' No Remove precedes these Adds, because each variable was given a new MAP
                        ' above that listmap cannot hold yet. The old objects were removed earlier
                        ' in this branch.
                        listmap.Add(map_gnd11) : listmap.Add(map_gnd12) : listmap.Add(map_gnd13) : listmap.Add(map_gnd21) : listmap.Add(map_gnd22) : listmap.Add(map_gnd23) : listmap.Add(map_gnd31) : listmap.Add(map_gnd32) : listmap.Add(map_gnd33)
                    End If
                    ' The 3D norm is appended after the components, whether or not they were
                    ' rebuilt in this call.
                    listmap.Add(map_gndnor3D)
                    ' The 3D norm map is added last and made the current map.
                    CreateMyListView() : currentmap = map_gndnor3D : redraw(currentmap)
                End If

            End If
        End If
    End Sub

End Class
