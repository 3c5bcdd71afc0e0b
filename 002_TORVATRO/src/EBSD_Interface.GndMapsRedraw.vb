' Turns per-pixel Nye tensor component arrays and their norm into colour maps. Form checkboxes
' decide which maps are built, their unit label, a linear or log legend, and whether colour limits
' come from the text boxes or are computed. Each plotted map follows the same cycle: the old MAP
' leaves listmap, a new one is created, labelled and drawn through plotlagnd_NEW, becomes
' currentmap and is redrawn, and is added back before CreateMyListView rebuilds the list. The 2D
' path can also rotate the tensor into the crystal frame pixel by pixel, using the three Euler
' angle arrays held by lo_EBSD. I_Step_G is shared state that is advanced before every plot and
' passed with N_Step_G, and val_gnd_min_max() has to run before the automatic val_nud_* limits are
' read.
Imports System.ComponentModel
Imports Accord.Controls.Imaging
Imports System.Windows.Forms.Integration
Imports System.Windows.Markup
Imports NationalInstruments.Common
Imports Accord.Math
Imports System.Runtime.InteropServices.ComTypes
Imports Accord.Statistics.Distributions.Univariate
Imports Microsoft.Win32.SafeHandles
Imports Accord.Video
Partial Public Class EBSD_Interface
    Inherits System.Windows.Forms.Form



    ''' <summary>
    ''' Rebuilds the dislocation-density maps from the gnd arrays and the current options. The 2D
    ''' path draws the components, the norm and optionally the crystal-frame components; the 3D path
    ''' is used when CB_GND_3D is checked. Every map is replaced by a new MAP object, and the old
    ''' object is taken out of listmap first.
    ''' </summary>
    Public Sub redraw_GND()

        ' All four boxes are checked, including the norm limits, even when the custom scale is
        ' off. One non-numeric entry stops the whole redraw. All drawing sits in the Else branch,
        ' so nothing is replotted whatever the dialog returns.
        If Not IsNumeric(TB_gnd_aij_min.Text) Or Not IsNumeric(TB_gnd_aij_max.Text) Or Not IsNumeric(TB_gnd_nor_min.Text) Or Not IsNumeric(TB_gnd_nor_max.Text) Then
            ' The message is shown with an instance created by New and displayed with ShowDialog,
            ' so this MessageBox is a form type that can be instantiated. It is not the shared
            ' System.Windows.Forms.MessageBox, and its return value is read as a standard
            ' DialogResult.
            Dim DL As String = "At least one of your custom scale values is not correct, please check them."
            Dim result As DialogResult
            Dim Mg = New MessageBox(DL, False, False, "echec")
            result = Mg.ShowDialog()
            ' Yes and No reach End If with no statement, and every other result takes Exit Sub.
            ' Because the drawing code sits in the outer Else, each of these outcomes leaves the
            ' method with every map, listmap and currentmap unchanged.
            If result = Windows.Forms.DialogResult.No Then
            ElseIf result = Windows.Forms.DialogResult.Yes Then
            Else
                Exit Sub
            End If
        Else

            Dim factor As Single = Convert.ToSingle(NUD_GND_colorbar_factor.Value)
            ' custom1 and custom3 hold the component colour limits. They are declared at this
            ' level so the crystal-frame block further down can reuse them. That block fills them
            ' again itself, because the component branch that sets them first may be skipped,
            ' which would leave both at their default value of 0.
            Dim custom1, custom3 As Single
            ' CB_GND_3D chooses between the 2D path and the 3D path below. Each path creates and
            ' lists its own set of maps.
            If Not CB_GND_3D.Checked Then
                ' All work on the eight sample-frame component maps lives inside this check. When
                ' it is unchecked, those maps and any entries an earlier call put in listmap are
                ' left exactly as they were, and only the norm and crystal-frame blocks below can
                ' change anything.
                If CB_GND_all_Compo.Checked = True Then


                    'list all GND component and make a color map on each
                    listmap.Remove(map_gnd11)
                    listmap.Remove(map_gnd22)
                    listmap.Remove(map_gnd12)
                    listmap.Remove(map_gnd13)
                    listmap.Remove(map_gnd21)
                    listmap.Remove(map_gnd23)
                    listmap.Remove(map_gnd33)
                    listmap.Remove(map_gnd11_22)

                    ' The fields are reassigned only after the Remove calls above, because Remove
                    ' finds the old entries through these same fields. If the order were swapped,
                    ' the old instances would stay in listmap with no field left to reach them.
                    map_gnd11 = New MAP
                    map_gnd22 = New MAP
                    map_gnd12 = New MAP
                    map_gnd13 = New MAP
                    map_gnd21 = New MAP
                    map_gnd23 = New MAP
                    map_gnd33 = New MAP
                    map_gnd11_22 = New MAP

                    ' Either option switches every component map to m⁻² units. Otherwise they are
                    ' µm⁻¹, except the a11-a22 map, which is given µm⁻².
                    If CB_Burgers_vector.Checked Or CB_Use_Step.Checked Then
                        map_gnd11.unite = "m⁻²"
                        map_gnd22.unite = "m⁻²"
                        map_gnd12.unite = "m⁻²"
                        map_gnd13.unite = "m⁻²"
                        map_gnd21.unite = "m⁻²"
                        map_gnd23.unite = "m⁻²"
                        map_gnd33.unite = "m⁻²"
                        map_gnd11_22.unite = "m⁻²"
                    Else
                        ' The unit strings only label the maps. Nothing in the gnd arrays is
                        ' rescaled here, so a checkbox change alters the text shown with the map,
                        ' not the plotted numbers.
                        map_gnd11.unite = "µm⁻¹"
                        map_gnd22.unite = "µm⁻¹"
                        map_gnd12.unite = "µm⁻¹"
                        map_gnd13.unite = "µm⁻¹"
                        map_gnd21.unite = "µm⁻¹"
                        map_gnd23.unite = "µm⁻¹"
                        map_gnd33.unite = "µm⁻¹"
                        map_gnd11_22.unite = "µm⁻²"
                    End If


                    ' A custom scale takes its limits from the two aij text boxes, which were
                    ' checked as numeric at the top. The other branch reads val_nud_aij_min and
                    ' val_nud_aij_max after calling val_gnd_min_max().
                    If CB_GND_custom_scale.Checked Then

                        ' IsNumeric and CSng both follow the current culture. A value that passed
                        ' the check at the top therefore converts here, and whether a comma or a
                        ' point is accepted as the decimal separator depends on the system
                        ' settings.
                        custom1 = CSng(TB_gnd_aij_min.Text)
                        custom3 = CSng(TB_gnd_aij_max.Text)

                        If CB_GND_all_Compo.Checked Then

                            ' The log and linear branches make the same eight calls in the same
                            ' order. They differ only in the legend type string. Any change to the
                            ' set of maps, their labels or their data arrays has to be made in
                            ' both lists so that the two branches keep matching.
                            If CB_GND_Log_Scale.Checked = True Then

                                ' I_Step_G goes up by one before every plotlagnd_NEW call and is
                                ' passed along with N_Step_G. Any plot added to or removed from a
                                ' branch changes how many steps that branch uses.
                                I_Step_G = I_Step_G + 1

                                ' The legend type is passed straight to plotlagnd_NEW. The signed
                                ' components use "logposneg" for the log scale, the norm maps use
                                ' "log", and an empty string is what the unchecked log box
                                ' selects.
                                map_gnd11.plotlagnd_NEW(gnd11, "GND a11   ", "logposneg", colorbar_GNDaij.name, custom1, custom3, btn_tallaza_color_GND.BackColor, True, I_Step_G, N_Step_G)
                                ' Each map becomes currentmap and is redrawn as soon as it is
                                ' plotted. The last one plotted is still currentmap when the list
                                ' view is rebuilt further down.
                                currentmap = map_gnd11
                                redraw(currentmap)

                                ' This branch advances I_Step_G eight times in all. Starting from
                                ' a value k, map_gnd11 is plotted with k+1, map_gnd22 with k+2,
                                ' and so on up to k+8 for map_gnd11_22. The linear branch and both
                                ' automatic branches use the same count.
                                I_Step_G = I_Step_G + 1

                                map_gnd22.plotlagnd_NEW(gnd22, "GND a22   ", "logposneg", colorbar_GNDaij.name, custom1, custom3, btn_tallaza_color_GND.BackColor, True, I_Step_G, N_Step_G)
                                currentmap = map_gnd22
                                redraw(currentmap)

                                I_Step_G = I_Step_G + 1

                                map_gnd12.plotlagnd_NEW(gnd12, "GND a12   ", "logposneg", colorbar_GNDaij.name, custom1, custom3, btn_tallaza_color_GND.BackColor, True, I_Step_G, N_Step_G)
                                currentmap = map_gnd12
                                redraw(currentmap)


                                I_Step_G = I_Step_G + 1

                                map_gnd13.plotlagnd_NEW(gnd13, "GND a13   ", "logposneg", colorbar_GNDaij.name, custom1, custom3, btn_tallaza_color_GND.BackColor, True, I_Step_G, N_Step_G)
                                currentmap = map_gnd13
                                redraw(currentmap)

                                I_Step_G = I_Step_G + 1

                                map_gnd21.plotlagnd_NEW(gnd21, "GND a21   ", "logposneg", colorbar_GNDaij.name, custom1, custom3, btn_tallaza_color_GND.BackColor, True, I_Step_G, N_Step_G)
                                currentmap = map_gnd21
                                redraw(currentmap)

                                I_Step_G = I_Step_G + 1

                                map_gnd23.plotlagnd_NEW(gnd23, "GND a23   ", "logposneg", colorbar_GNDaij.name, custom1, custom3, btn_tallaza_color_GND.BackColor, True, I_Step_G, N_Step_G)
                                currentmap = map_gnd23
                                redraw(currentmap)


                                I_Step_G = I_Step_G + 1

                                map_gnd33.plotlagnd_NEW(gnd33, "GND a33   ", "logposneg", colorbar_GNDaij.name, custom1, custom3, btn_tallaza_color_GND.BackColor, True, I_Step_G, N_Step_G)
                                currentmap = map_gnd33
                                redraw(currentmap)

                                I_Step_G = I_Step_G + 1

                                ' map_gnd11_22 plots the gnd11_22 array on the same colour bar and
                                ' the same two limits as the single components. This holds even
                                ' when its unit label is µm⁻² and theirs is µm⁻¹, so its colours
                                ' are read against the shared aij scale.
                                map_gnd11_22.plotlagnd_NEW(gnd11_22, "GND a11a22", "logposneg", colorbar_GNDaij.name, custom1, custom3, btn_tallaza_color_GND.BackColor, True, I_Step_G, N_Step_G)
                                currentmap = map_gnd11_22
                                redraw(currentmap)


                            Else

                                ' This is the linear counterpart of the block above. The empty
                                ' legend type is the only argument that differs. The data arrays,
                                ' labels, colour bar, limits, colour and step arguments are
                                ' identical call for call.
                                I_Step_G = I_Step_G + 1

                                map_gnd11.plotlagnd_NEW(gnd11, "GND a11   ", "", colorbar_GNDaij.name, custom1, custom3, btn_tallaza_color_GND.BackColor, True, I_Step_G, N_Step_G)
                                currentmap = map_gnd11
                                redraw(currentmap)

                                I_Step_G = I_Step_G + 1

                                map_gnd22.plotlagnd_NEW(gnd22, "GND a22   ", "", colorbar_GNDaij.name, custom1, custom3, btn_tallaza_color_GND.BackColor, True, I_Step_G, N_Step_G)
                                currentmap = map_gnd22
                                redraw(currentmap)

                                I_Step_G = I_Step_G + 1

                                map_gnd12.plotlagnd_NEW(gnd12, "GND a12   ", "", colorbar_GNDaij.name, custom1, custom3, btn_tallaza_color_GND.BackColor, True, I_Step_G, N_Step_G)
                                currentmap = map_gnd12
                                redraw(currentmap)


                                I_Step_G = I_Step_G + 1

                                map_gnd13.plotlagnd_NEW(gnd13, "GND a13   ", "", colorbar_GNDaij.name, custom1, custom3, btn_tallaza_color_GND.BackColor, True, I_Step_G, N_Step_G)
                                currentmap = map_gnd13
                                redraw(currentmap)

                                I_Step_G = I_Step_G + 1

                                map_gnd21.plotlagnd_NEW(gnd21, "GND a21   ", "", colorbar_GNDaij.name, custom1, custom3, btn_tallaza_color_GND.BackColor, True, I_Step_G, N_Step_G)
                                currentmap = map_gnd21
                                redraw(currentmap)

                                I_Step_G = I_Step_G + 1

                                map_gnd23.plotlagnd_NEW(gnd23, "GND a23   ", "", colorbar_GNDaij.name, custom1, custom3, btn_tallaza_color_GND.BackColor, True, I_Step_G, N_Step_G)
                                currentmap = map_gnd23
                                redraw(currentmap)


                                I_Step_G = I_Step_G + 1

                                map_gnd33.plotlagnd_NEW(gnd33, "GND a33   ", "", colorbar_GNDaij.name, custom1, custom3, btn_tallaza_color_GND.BackColor, True, I_Step_G, N_Step_G)
                                currentmap = map_gnd33
                                redraw(currentmap)

                                I_Step_G = I_Step_G + 1

                                map_gnd11_22.plotlagnd_NEW(gnd11_22, "GND a11a22", "", colorbar_GNDaij.name, custom1, custom3, btn_tallaza_color_GND.BackColor, True, I_Step_G, N_Step_G)
                                currentmap = map_gnd11_22
                                redraw(currentmap)

                            End If

                        End If

                    Else

                        ' val_gnd_min_max() runs before any automatic-scale plot in this path,
                        ' because the val_nud limits are read straight after it.
                        val_gnd_min_max()
                        ' On this automatic path the limits are read after val_gnd_min_max() has
                        ' run just above. The same pair is used for all eight maps, so every
                        ' sample-frame component shares one colour range and the eight maps can be
                        ' compared directly.
                        If CB_GND_all_Compo.Checked Then
                            If CB_GND_Log_Scale.Checked = True Then

                                ' This branch repeats the custom log branch call for call. Only
                                ' the two limit arguments change, from custom1 and custom3 to
                                ' val_nud_aij_min and val_nud_aij_max.
                                I_Step_G = I_Step_G + 1

                                map_gnd11.plotlagnd_NEW(gnd11, "GND a11   ", "logposneg", colorbar_GNDaij.name, val_nud_aij_min, val_nud_aij_max, btn_tallaza_color_GND.BackColor, True, I_Step_G, N_Step_G)
                                currentmap = map_gnd11
                                redraw(currentmap)

                                I_Step_G = I_Step_G + 1

                                map_gnd22.plotlagnd_NEW(gnd22, "GND a22   ", "logposneg", colorbar_GNDaij.name, val_nud_aij_min, val_nud_aij_max, btn_tallaza_color_GND.BackColor, True, I_Step_G, N_Step_G)
                                currentmap = map_gnd22
                                redraw(currentmap)

                                I_Step_G = I_Step_G + 1

                                map_gnd12.plotlagnd_NEW(gnd12, "GND a12   ", "logposneg", colorbar_GNDaij.name, val_nud_aij_min, val_nud_aij_max, btn_tallaza_color_GND.BackColor, True, I_Step_G, N_Step_G)
                                currentmap = map_gnd12
                                redraw(currentmap)


                                I_Step_G = I_Step_G + 1

                                map_gnd13.plotlagnd_NEW(gnd13, "GND a13   ", "logposneg", colorbar_GNDaij.name, val_nud_aij_min, val_nud_aij_max, btn_tallaza_color_GND.BackColor, True, I_Step_G, N_Step_G)
                                currentmap = map_gnd13
                                redraw(currentmap)

                                I_Step_G = I_Step_G + 1

                                map_gnd21.plotlagnd_NEW(gnd21, "GND a21   ", "logposneg", colorbar_GNDaij.name, val_nud_aij_min, val_nud_aij_max, btn_tallaza_color_GND.BackColor, True, I_Step_G, N_Step_G)
                                currentmap = map_gnd21
                                redraw(currentmap)

                                I_Step_G = I_Step_G + 1

                                map_gnd23.plotlagnd_NEW(gnd23, "GND a23   ", "logposneg", colorbar_GNDaij.name, val_nud_aij_min, val_nud_aij_max, btn_tallaza_color_GND.BackColor, True, I_Step_G, N_Step_G)
                                currentmap = map_gnd23
                                redraw(currentmap)


                                I_Step_G = I_Step_G + 1

                                map_gnd33.plotlagnd_NEW(gnd33, "GND a33   ", "logposneg", colorbar_GNDaij.name, val_nud_aij_min, val_nud_aij_max, btn_tallaza_color_GND.BackColor, True, I_Step_G, N_Step_G)
                                currentmap = map_gnd33
                                redraw(currentmap)

                                I_Step_G = I_Step_G + 1

                                map_gnd11_22.plotlagnd_NEW(gnd11_22, "GND a11a22", "logposneg", colorbar_GNDaij.name, val_nud_aij_min, val_nud_aij_max, btn_tallaza_color_GND.BackColor, True, I_Step_G, N_Step_G)
                                currentmap = map_gnd11_22
                                redraw(currentmap)

                            Else

                                I_Step_G = I_Step_G + 1

                                ' This is the automatic linear branch. It uses the same eight
                                ' plots, the same step count and the same final currentmap
                                ' (map_gnd11_22) as the three other component branches.
                                map_gnd11.plotlagnd_NEW(gnd11, "GND a11   ", "", colorbar_GNDaij.name, val_nud_aij_min, val_nud_aij_max, btn_tallaza_color_GND.BackColor, True, I_Step_G, N_Step_G)
                                currentmap = map_gnd11
                                redraw(currentmap)

                                I_Step_G = I_Step_G + 1

                                map_gnd22.plotlagnd_NEW(gnd22, "GND a22   ", "", colorbar_GNDaij.name, val_nud_aij_min, val_nud_aij_max, btn_tallaza_color_GND.BackColor, True, I_Step_G, N_Step_G)
                                currentmap = map_gnd22
                                redraw(currentmap)

                                I_Step_G = I_Step_G + 1

                                map_gnd12.plotlagnd_NEW(gnd12, "GND a12   ", "", colorbar_GNDaij.name, val_nud_aij_min, val_nud_aij_max, btn_tallaza_color_GND.BackColor, True, I_Step_G, N_Step_G)
                                currentmap = map_gnd12
                                redraw(currentmap)


                                I_Step_G = I_Step_G + 1

                                map_gnd13.plotlagnd_NEW(gnd13, "GND a13   ", "", colorbar_GNDaij.name, val_nud_aij_min, val_nud_aij_max, btn_tallaza_color_GND.BackColor, True, I_Step_G, N_Step_G)
                                currentmap = map_gnd13
                                redraw(currentmap)

                                I_Step_G = I_Step_G + 1

                                map_gnd21.plotlagnd_NEW(gnd21, "GND a21   ", "", colorbar_GNDaij.name, val_nud_aij_min, val_nud_aij_max, btn_tallaza_color_GND.BackColor, True, I_Step_G, N_Step_G)
                                currentmap = map_gnd21
                                redraw(currentmap)

                                I_Step_G = I_Step_G + 1

                                map_gnd23.plotlagnd_NEW(gnd23, "GND a23   ", "", colorbar_GNDaij.name, val_nud_aij_min, val_nud_aij_max, btn_tallaza_color_GND.BackColor, True, I_Step_G, N_Step_G)
                                currentmap = map_gnd23
                                redraw(currentmap)


                                I_Step_G = I_Step_G + 1

                                map_gnd33.plotlagnd_NEW(gnd33, "GND a33   ", "", colorbar_GNDaij.name, val_nud_aij_min, val_nud_aij_max, btn_tallaza_color_GND.BackColor, True, I_Step_G, N_Step_G)
                                currentmap = map_gnd33
                                redraw(currentmap)

                                I_Step_G = I_Step_G + 1

                                map_gnd11_22.plotlagnd_NEW(gnd11_22, "GND a11a22", "", colorbar_GNDaij.name, val_nud_aij_min, val_nud_aij_max, btn_tallaza_color_GND.BackColor, True, I_Step_G, N_Step_G)
                                currentmap = map_gnd11_22
                                redraw(currentmap)

                            End If
                        End If


                    End If

                    ' Titles and comments are set after plotting, on the same new objects that are
                    ' then added to listmap.
                    map_gnd11.titre = _alpha & _11_sub & " component of Nye Tensor (Partial)"
                    ' Only the a11 and a22 titles carry "(Partial)". The a11-a22 title joins two
                    ' symbols with " - ". Each symbol is built by concatenating _alpha with one of
                    ' the _ij_sub fields.
                    map_gnd22.titre = _alpha & _22_sub & " component of Nye Tensor (Partial)"
                    map_gnd12.titre = _alpha & _12_sub & " component of Nye Tensor"
                    map_gnd13.titre = _alpha & _13_sub & " component of Nye Tensor"
                    map_gnd21.titre = _alpha & _21_sub & " component of Nye Tensor"
                    map_gnd23.titre = _alpha & _23_sub & " component of Nye Tensor"
                    map_gnd33.titre = _alpha & _33_sub & " component of Nye Tensor"
                    map_gnd11_22.titre = _alpha & _11_sub & " - " & _alpha & _22_sub & " component of Nye Tensor"

                    ' Each comment is the same sentence with the component symbol changed,
                    ' followed by COMMENTAIRE_parametre_GND. That shared text is read at this
                    ' moment, so if it changes after this call, the stored comments keep the text
                    ' they were built with.
                    map_gnd11.COMMENTAIRE = _alpha & _11_sub & " component of Nye Tensor, the elastic curvature is calculated from the crystallographic orientations, the elastic contribution is neglected. " & COMMENTAIRE_parametre_GND
                    map_gnd22.COMMENTAIRE = _alpha & _22_sub & " component of Nye Tensor, the elastic curvature is calculated from the crystallographic orientations, the elastic contribution is neglected. " & COMMENTAIRE_parametre_GND
                    map_gnd12.COMMENTAIRE = _alpha & _12_sub & " component of Nye Tensor, the elastic curvature is calculated from the crystallographic orientations, the elastic contribution is neglected. " & COMMENTAIRE_parametre_GND
                    map_gnd13.COMMENTAIRE = _alpha & _13_sub & " component of Nye Tensor, the elastic curvature is calculated from the crystallographic orientations, the elastic contribution is neglected. " & COMMENTAIRE_parametre_GND
                    map_gnd21.COMMENTAIRE = _alpha & _21_sub & " component of Nye Tensor, the elastic curvature is calculated from the crystallographic orientations, the elastic contribution is neglected. " & COMMENTAIRE_parametre_GND
                    map_gnd23.COMMENTAIRE = _alpha & _23_sub & " component of Nye Tensor, the elastic curvature is calculated from the crystallographic orientations, the elastic contribution is neglected. " & COMMENTAIRE_parametre_GND
                    map_gnd33.COMMENTAIRE = _alpha & _33_sub & " component of Nye Tensor, the elastic curvature is calculated from the crystallographic orientations, the elastic contribution is neglected. " & COMMENTAIRE_parametre_GND
                    map_gnd11_22.COMMENTAIRE = _alpha & _11_sub & " - " & _alpha & _22_sub & " component of Nye Tensor, the elastic curvature is calculated from the crystallographic orientations, the elastic contribution is neglected. " & COMMENTAIRE_parametre_GND

                    ' Removing before adding means each of these maps ends up in listmap once, at
                    ' the end, whether or not it was already there.
                    listmap.Remove(map_gnd11)
                    ' By this point the new objects have never been added, so these Remove calls
                    ' find nothing of their own. They leave listmap unchanged unless the same
                    ' object was already present, which is what keeps each map to one entry.
                    listmap.Remove(map_gnd22)
                    listmap.Remove(map_gnd12)
                    listmap.Remove(map_gnd13)
                    listmap.Remove(map_gnd21)
                    listmap.Remove(map_gnd23)
                    listmap.Remove(map_gnd33)
                    listmap.Remove(map_gnd11_22)

                    listmap.Add(map_gnd11)
                    listmap.Add(map_gnd22)
                    listmap.Add(map_gnd12)
                    listmap.Add(map_gnd13)
                    listmap.Add(map_gnd21)
                    listmap.Add(map_gnd23)
                    listmap.Add(map_gnd33)
                    listmap.Add(map_gnd11_22)

                End If

                ' The norm map depends only on CB_GND_GND, so it is rebuilt whether or not the
                ' individual components are requested.
                If CB_GND_GND.Checked Then
                    ' The old norm map is removed while map_gndnor still refers to it. Once the
                    ' next line replaces the field, that instance could no longer be taken out by
                    ' reference.
                    listmap.Remove(map_gndnor)
                    map_gndnor = New MAP
                    map_gndnor.titre = "Entrywise Norm of the Nye Tensor"
                    map_gndnor.COMMENTAIRE = "Entrywise Norm Of the Nye Tensor, the elastic curvature Is calculated from the crystallographic orientations, the elastic contribution Is neglected. " & COMMENTAIRE_parametre_GND
                    ' The norm map uses the same unit rule as the components: m⁻² with the Burgers
                    ' vector or step option, µm⁻¹ otherwise.
                    If CB_Burgers_vector.Checked Or CB_Use_Step.Checked Then
                        map_gndnor.unite = "m⁻²"
                    Else
                        map_gndnor.unite = "µm⁻¹"
                    End If

                    ' The norm has its own pair of limit boxes, separate from the component
                    ' limits, because it is drawn on colorbar_GNDnorm.
                    If CB_GND_custom_scale.Checked Then
                        ' custom11 and custom33 are local to this block. The norm limits never
                        ' pass through custom1 and custom3, so the component scale and the norm
                        ' scale can be set independently, each on its own colour bar.
                        Dim custom11, custom33 As Single
                        custom11 = CSng(TB_gnd_nor_min.Text)
                        custom33 = CSng(TB_gnd_nor_max.Text)
                        ' Here the log legend type is "log", not the "logposneg" used for the
                        ' signed components. Either way, exactly one plot is made and I_Step_G
                        ' advances by one.
                        If CB_GND_Log_Scale.Checked = True Then
                            I_Step_G = I_Step_G + 1

                            map_gndnor.plotlagnd_NEW(normgnd, "GND norm  ", "log", colorbar_GNDnorm.name, custom11, custom33, btn_tallaza_color_GND.BackColor, True, I_Step_G, N_Step_G)
                            currentmap = map_gndnor
                            redraw(currentmap)
                        Else
                            I_Step_G = I_Step_G + 1

                            map_gndnor.plotlagnd_NEW(normgnd, "GND norm  ", "", colorbar_GNDnorm.name, custom11, custom33, btn_tallaza_color_GND.BackColor, True, I_Step_G, N_Step_G)
                            currentmap = map_gndnor
                            redraw(currentmap)
                        End If
                    Else
                        ' val_gnd_min_max() is called again here even if the component branch
                        ' already called it, because that branch may have been skipped. The norm
                        ' then reads val_nud_nor_min and val_nud_nor_max rather than the aij pair.
                        val_gnd_min_max()
                        If CB_GND_Log_Scale.Checked = True Then
                            I_Step_G = I_Step_G + 1

                            map_gndnor.plotlagnd_NEW(normgnd, "GND norm  ", "log", colorbar_GNDnorm.name, val_nud_nor_min, val_nud_nor_max, btn_tallaza_color_GND.BackColor, True, I_Step_G, N_Step_G)
                            currentmap = map_gndnor
                            redraw(currentmap)
                        Else
                            I_Step_G = I_Step_G + 1

                            map_gndnor.plotlagnd_NEW(normgnd, "GND norm  ", "", colorbar_GNDnorm.name, val_nud_nor_min, val_nud_nor_max, btn_tallaza_color_GND.BackColor, True, I_Step_G, N_Step_G)
                            currentmap = map_gndnor
                            redraw(currentmap)
                        End If
                    End If
                    ' The norm map is added only after it has been plotted, so the list never
                    ' holds an undrawn norm map.
                    listmap.Add(map_gndnor)
                End If

                ' The list view must be rebuilt after every Add or Remove on listmap, or it keeps
                ' showing the old map objects.
                CreateMyListView()

                ' Redraws whichever map was plotted last, after the list view has been rebuilt.
                redraw(currentmap)



                ' The crystal-frame maps are recomputed on each call from the current gnd arrays
                ' and orientations, independently of CB_GND_all_Compo. They exist only on the 2D
                ' path.
                If CB_CRYSTAL_GND.Checked Then
                    ' p is the column and l the row of the pixel being converted. g receives the
                    ' 3×3 matrix that EULER builds from that pixel's three angles.
                    Dim p, l As Integer
                    ' g is indexed 0 to 2 in both directions, matching the g(0..2, 0..2) reads in
                    ' the products below. It is overwritten for every pixel, so no value carries
                    ' over from one pixel to the next.
                    Dim g(2, 2) As Single

                    ' ReDim discards any earlier crystal-frame values and sizes each array to one
                    ' entry per pixel. With NbpixX = 200 and NbpixY = 150 that is indices 0 to
                    ' 29999. If either dimension is zero the upper bound is -1, so the arrays are
                    ' empty and the loop below never runs.
                    ReDim GND11c(lo_EBSD.NbpixX * lo_EBSD.NbpixY - 1), GND12c(lo_EBSD.NbpixX * lo_EBSD.NbpixY - 1), GND13c(lo_EBSD.NbpixX * lo_EBSD.NbpixY - 1), GND21c(lo_EBSD.NbpixX * lo_EBSD.NbpixY - 1), GND22c(lo_EBSD.NbpixX * lo_EBSD.NbpixY - 1),
                      GND23c(lo_EBSD.NbpixX * lo_EBSD.NbpixY - 1), GND31c(lo_EBSD.NbpixX * lo_EBSD.NbpixY - 1), GND32c(lo_EBSD.NbpixX * lo_EBSD.NbpixY - 1), GND33c(lo_EBSD.NbpixX * lo_EBSD.NbpixY - 1)

                    ' The t values are per-pixel intermediate products, overwritten on every pass
                    ' through the loop.
                    Dim t11, t12, t13, t21, t22, t23, t31, t32, t33 As Single
                    Dim u11, u12, u13, u21, u22, u23, u31, u32, u33 As Single


                    For I = 0 To lo_EBSD.NbpixX * lo_EBSD.NbpixY - 1

                        ' The quotient is a floating division that Int rounds down, so l is the
                        ' row. Worked case: with NbpixX = 200 and I = 450, 450/200 = 2.25 gives l
                        ' = 2, and 450 Mod 200 gives p = 50.
                        l = Int(I / lo_EBSD.NbpixX)
                        ' Mod already gives an integer here, so Int leaves it unchanged and p
                        ' stays within 0 to NbpixX - 1 for every I.
                        p = Int(I Mod lo_EBSD.NbpixX)
                        ' The Euler angle arrays are indexed (column, row), the reverse of the
                        ' flat index order. Swapping p and l here would read the wrong pixel's
                        ' orientation on any map that isn't square.
                        g = EULER(lo_EBSD.Phi1(p, l), lo_EBSD.Phi0(p, l), lo_EBSD.Phi2(p, l))

                        ' With A the sample-frame Nye tensor (A(i,j) = gndij) and G the matrix g,
                        ' t holds A·G: tij is row i, column j of that product. Only gnd12, gnd13,
                        ' gnd21, gnd23 and gnd33 enter the sum, so a11, a22, a31 and a32
                        ' contribute nothing to the crystal-frame values.
                        t11 = gnd12(I) * g(1, 0) + gnd13(I) * g(2, 0)
                        ' Worked case: with gnd21 = 2, gnd23 = 1, g(0,0) = 0.6 and g(2,0) = 0.8,
                        ' t21 = 2·0.6 + 1·0.8 = 2.0. The a22 term would have used g(1,0), which is
                        ' why g(1,0) does not appear in this line.
                        t21 = gnd21(I) * g(0, 0) + gnd23(I) * g(2, 0)
                        ' t31 keeps only the a33 term. With gnd33 = 3 and g(2,0) = 0.5 it is 1.5,
                        ' whatever the other components hold.
                        t31 = gnd33(I) * g(2, 0)

                        ' The second column of t repeats the first column's three formulas with
                        ' column 1 of g in place of column 0. The third column below uses column 2
                        ' in the same way.
                        t12 = gnd12(I) * g(1, 1) + gnd13(I) * g(2, 1)
                        t22 = gnd21(I) * g(0, 1) + gnd23(I) * g(2, 1)
                        t32 = gnd33(I) * g(2, 1)

                        t13 = gnd12(I) * g(1, 2) + gnd13(I) * g(2, 2)
                        t23 = gnd21(I) * g(0, 2) + gnd23(I) * g(2, 2)
                        t33 = gnd33(I) * g(2, 2)


                        ' GNDijc is row i, column j of the transpose of G multiplied by t, which
                        ' is Gᵀ·A·G. So GND12c takes the (1,2) entry of Gᵀ·A·G. Worked case: if
                        ' g were the identity, GND12c = gnd12, GND21c = gnd21, GND33c = gnd33
                        ' and GND11c = 0.
                        GND11c(I) = t11 * g(0, 0) + t21 * g(1, 0) + t31 * g(2, 0)
                        ' Every GNDijc is the sum over k of g(k, i-1) times t(k+1, j). The first
                        ' index of the result picks the column of g, and the second picks the
                        ' column of t. GND12c therefore pairs column 0 of g with the second column
                        ' of t.
                        GND12c(I) = t12 * g(0, 0) + t22 * g(1, 0) + t32 * g(2, 0)
                        GND13c(I) = t13 * g(0, 0) + t23 * g(1, 0) + t33 * g(2, 0)

                        ' Each t value feeds three outputs. For example, t11 enters GND11c, GND21c
                        ' and GND31c. All nine t values must therefore be computed before any
                        ' GNDijc for the pixel is written.
                        GND21c(I) = t11 * g(0, 1) + t21 * g(1, 1) + t31 * g(2, 1)
                        GND22c(I) = t12 * g(0, 1) + t22 * g(1, 1) + t32 * g(2, 1)
                        GND23c(I) = t13 * g(0, 1) + t23 * g(1, 1) + t33 * g(2, 1)

                        GND31c(I) = t11 * g(0, 2) + t21 * g(1, 2) + t31 * g(2, 2)
                        GND32c(I) = t12 * g(0, 2) + t22 * g(1, 2) + t32 * g(2, 2)
                        GND33c(I) = t13 * g(0, 2) + t23 * g(1, 2) + t33 * g(2, 2)

                    Next


                    ' The old crystal-frame maps are removed before their fields are replaced with
                    ' new objects.
                    listmap.Remove(map_gnd12c)
                    listmap.Remove(map_gnd13c)
                    listmap.Remove(map_gnd21c)
                    listmap.Remove(map_gnd23c)
                    listmap.Remove(map_gnd33c)
                    listmap.Remove(map_gnd11c)
                    listmap.Remove(map_gnd22c)
                    listmap.Remove(map_gnd31c)
                    listmap.Remove(map_gnd32c)

                    map_gnd12c = New MAP
                    map_gnd13c = New MAP
                    map_gnd21c = New MAP
                    map_gnd23c = New MAP
                    map_gnd33c = New MAP
                    map_gnd11c = New MAP
                    map_gnd22c = New MAP
                    map_gnd31c = New MAP
                    map_gnd32c = New MAP

                    ' Unlike the sample-frame component maps, all nine crystal-frame maps get
                    ' their titles, units and comments before they are plotted.
                    map_gnd12c.titre = _alpha & _12_sub & " component In Crystal Ref. Sys."
                    map_gnd13c.titre = _alpha & _13_sub & " component In Crystal Ref. Sys."
                    map_gnd21c.titre = _alpha & _21_sub & " component In Crystal Ref. Sys."
                    map_gnd23c.titre = _alpha & _23_sub & " component In Crystal Ref. Sys."
                    map_gnd33c.titre = _alpha & _33_sub & " component In Crystal Ref. Sys."
                    map_gnd11c.titre = _alpha & _11_sub & " component In Crystal Ref. Sys."
                    map_gnd22c.titre = _alpha & _22_sub & " component In Crystal Ref. Sys."
                    map_gnd31c.titre = _alpha & _31_sub & " component In Crystal Ref. Sys."
                    map_gnd32c.titre = _alpha & _32_sub & " component In Crystal Ref. Sys."


                    ' Crystal-frame maps follow the same unit rule as the sample-frame components.
                    If CB_Burgers_vector.Checked Or CB_Use_Step.Checked Then
                        map_gnd12c.unite = "m⁻²"
                        map_gnd13c.unite = "m⁻²"
                        map_gnd21c.unite = "m⁻²"
                        map_gnd23c.unite = "m⁻²"
                        map_gnd33c.unite = "m⁻²"
                        map_gnd11c.unite = "m⁻²"
                        map_gnd22c.unite = "m⁻²"
                        map_gnd31c.unite = "m⁻²"
                        map_gnd32c.unite = "m⁻²"
                    Else
                        map_gnd12c.unite = "µm⁻¹"
                        map_gnd13c.unite = "µm⁻¹"
                        map_gnd21c.unite = "µm⁻¹"
                        map_gnd23c.unite = "µm⁻¹"
                        map_gnd33c.unite = "µm⁻¹"
                        map_gnd11c.unite = "µm⁻¹"
                        map_gnd22c.unite = "µm⁻¹"
                        map_gnd31c.unite = "µm⁻¹"
                        map_gnd32c.unite = "µm⁻¹"
                    End If

                    map_gnd12c.COMMENTAIRE = _alpha & _12_sub & " component Of Nye Tensor In the crystal refence system, the elastic curvature Is calculated from the crystallographic orientations, the elastic contribution Is neglected. " & COMMENTAIRE_parametre_GND
                    map_gnd13c.COMMENTAIRE = _alpha & _13_sub & " component Of Nye Tensor In the crystal refence system, the elastic curvature Is calculated from the crystallographic orientations, the elastic contribution Is neglected. " & COMMENTAIRE_parametre_GND
                    map_gnd21c.COMMENTAIRE = _alpha & _21_sub & " component Of Nye Tensor In the crystal refence system, the elastic curvature Is calculated from the crystallographic orientations, the elastic contribution Is neglected. " & COMMENTAIRE_parametre_GND
                    map_gnd23c.COMMENTAIRE = _alpha & _23_sub & " component Of Nye Tensor In the crystal refence system, the elastic curvature Is calculated from the crystallographic orientations, the elastic contribution Is neglected. " & COMMENTAIRE_parametre_GND
                    map_gnd33c.COMMENTAIRE = _alpha & _33_sub & " component Of Nye Tensor In the crystal refence system, the elastic curvature Is calculated from the crystallographic orientations, the elastic contribution Is neglected. " & COMMENTAIRE_parametre_GND
                    map_gnd11c.COMMENTAIRE = _alpha & _11_sub & " component Of Nye Tensor In the crystal refence system, the elastic curvature Is calculated from the crystallographic orientations, the elastic contribution Is neglected. " & COMMENTAIRE_parametre_GND
                    map_gnd22c.COMMENTAIRE = _alpha & _22_sub & " component Of Nye Tensor In the crystal refence system, the elastic curvature Is calculated from the crystallographic orientations, the elastic contribution Is neglected. " & COMMENTAIRE_parametre_GND
                    map_gnd31c.COMMENTAIRE = _alpha & _31_sub & " component Of Nye Tensor In the crystal refence system, the elastic curvature Is calculated from the crystallographic orientations, the elastic contribution Is neglected. " & COMMENTAIRE_parametre_GND
                    map_gnd32c.COMMENTAIRE = _alpha & _32_sub & " component Of Nye Tensor In the crystal refence system, the elastic curvature Is calculated from the crystallographic orientations, the elastic contribution Is neglected. " & COMMENTAIRE_parametre_GND


                    ' Crystal-frame maps always get a linear legend (""), whatever
                    ' CB_GND_Log_Scale says, and they share the component limits and colour bar.
                    If CB_GND_custom_scale.Checked Then
                        Dim custom11, custom33 As Single
                        ' custom1 and custom3 are read again because they are assigned only inside
                        ' the sample-frame component branch. That branch is skipped when
                        ' CB_GND_all_Compo is unchecked, and without this step both would still be
                        ' 0.
                        custom1 = CSng(TB_gnd_aij_min.Text)
                        custom3 = CSng(TB_gnd_aij_max.Text)
                        custom11 = CSng(TB_gnd_nor_min.Text)
                        custom33 = CSng(TB_gnd_nor_max.Text)
                        ' This block advances I_Step_G nine times, once per crystal-frame map.
                        ' With every 2D option on and a start value k, the components end at k+8,
                        ' the norm takes k+9, and these maps take k+10 to k+18.
                        I_Step_G = I_Step_G + 1

                        ' The plot order is 11, 12, 13, 21, 22, 23, 31, 32, 33, so map_gnd33c is
                        ' currentmap when the plotting ends. All nine maps share colorbar_GNDaij
                        ' with the sample-frame components.
                        map_gnd11c.plotlagnd_NEW(GND11c, "gnd a11 Cr", "", colorbar_GNDaij.name, custom1, custom3, btn_tallaza_color_GND.BackColor, True, I_Step_G, N_Step_G)
                        currentmap = map_gnd11c
                        redraw(currentmap)

                        I_Step_G = I_Step_G + 1

                        map_gnd12c.plotlagnd_NEW(GND12c, "gnd a12 Cr", "", colorbar_GNDaij.name, custom1, custom3, btn_tallaza_color_GND.BackColor, True, I_Step_G, N_Step_G)
                        currentmap = map_gnd12c
                        redraw(currentmap)

                        I_Step_G = I_Step_G + 1

                        map_gnd13c.plotlagnd_NEW(GND13c, "gnd a13 Cr", "", colorbar_GNDaij.name, custom1, custom3, btn_tallaza_color_GND.BackColor, True, I_Step_G, N_Step_G)
                        currentmap = map_gnd13c
                        redraw(currentmap)

                        I_Step_G = I_Step_G + 1

                        map_gnd21c.plotlagnd_NEW(GND21c, "gnd a21 Cr", "", colorbar_GNDaij.name, custom1, custom3, btn_tallaza_color_GND.BackColor, True, I_Step_G, N_Step_G)
                        currentmap = map_gnd21c
                        redraw(currentmap)

                        I_Step_G = I_Step_G + 1

                        map_gnd22c.plotlagnd_NEW(GND22c, "gnd a22 Cr", "", colorbar_GNDaij.name, custom1, custom3, btn_tallaza_color_GND.BackColor, True, I_Step_G, N_Step_G)
                        currentmap = map_gnd22c
                        redraw(currentmap)

                        I_Step_G = I_Step_G + 1

                        map_gnd23c.plotlagnd_NEW(GND23c, "gnd a23 Cr", "", colorbar_GNDaij.name, custom1, custom3, btn_tallaza_color_GND.BackColor, True, I_Step_G, N_Step_G)
                        currentmap = map_gnd23c
                        redraw(currentmap)


                        I_Step_G = I_Step_G + 1

                        ' The a31 and a32 maps exist only in the crystal frame on this path. After
                        ' rotation, these entries can be nonzero even though no sample-frame a31
                        ' or a32 array is read here.
                        map_gnd31c.plotlagnd_NEW(GND31c, "gnd a31 Cr", "", colorbar_GNDaij.name, custom1, custom3, btn_tallaza_color_GND.BackColor, True, I_Step_G, N_Step_G)
                        currentmap = map_gnd31c
                        redraw(currentmap)

                        I_Step_G = I_Step_G + 1

                        map_gnd32c.plotlagnd_NEW(GND32c, "gnd a32 Cr", "", colorbar_GNDaij.name, custom1, custom3, btn_tallaza_color_GND.BackColor, True, I_Step_G, N_Step_G)
                        currentmap = map_gnd32c
                        redraw(currentmap)


                        I_Step_G = I_Step_G + 1

                        map_gnd33c.plotlagnd_NEW(GND33c, "gnd a33 Cr", "", colorbar_GNDaij.name, custom1, custom3, btn_tallaza_color_GND.BackColor, True, I_Step_G, N_Step_G)
                        currentmap = map_gnd33c
                        redraw(currentmap)


                    Else
                        ' The automatic limits come from a fresh val_gnd_min_max() call. The
                        ' crystal-frame arrays are plotted with the val_nud_aij_min and
                        ' val_nud_aij_max pair it leaves, the same pair the sample-frame
                        ' components use.
                        val_gnd_min_max()
                        I_Step_G = I_Step_G + 1

                        map_gnd11c.plotlagnd_NEW(GND11c, "gnd a11 Cr", "", colorbar_GNDaij.name, val_nud_aij_min, val_nud_aij_max, btn_tallaza_color_GND.BackColor, True, I_Step_G, N_Step_G)
                        currentmap = map_gnd11c
                        redraw(currentmap)

                        I_Step_G = I_Step_G + 1

                        map_gnd12c.plotlagnd_NEW(GND12c, "gnd a12 Cr", "", colorbar_GNDaij.name, val_nud_aij_min, val_nud_aij_max, btn_tallaza_color_GND.BackColor, True, I_Step_G, N_Step_G)
                        currentmap = map_gnd12c
                        redraw(currentmap)

                        I_Step_G = I_Step_G + 1

                        map_gnd13c.plotlagnd_NEW(GND13c, "gnd a13 Cr", "", colorbar_GNDaij.name, val_nud_aij_min, val_nud_aij_max, btn_tallaza_color_GND.BackColor, True, I_Step_G, N_Step_G)
                        currentmap = map_gnd13c
                        redraw(currentmap)

                        I_Step_G = I_Step_G + 1

                        map_gnd21c.plotlagnd_NEW(GND21c, "gnd a21 Cr", "", colorbar_GNDaij.name, val_nud_aij_min, val_nud_aij_max, btn_tallaza_color_GND.BackColor, True, I_Step_G, N_Step_G)
                        currentmap = map_gnd21c
                        redraw(currentmap)

                        I_Step_G = I_Step_G + 1

                        map_gnd22c.plotlagnd_NEW(GND22c, "gnd a22 Cr", "", colorbar_GNDaij.name, val_nud_aij_min, val_nud_aij_max, btn_tallaza_color_GND.BackColor, True, I_Step_G, N_Step_G)
                        currentmap = map_gnd22c
                        redraw(currentmap)

                        I_Step_G = I_Step_G + 1

                        map_gnd23c.plotlagnd_NEW(GND23c, "gnd a23 Cr", "", colorbar_GNDaij.name, val_nud_aij_min, val_nud_aij_max, btn_tallaza_color_GND.BackColor, True, I_Step_G, N_Step_G)
                        currentmap = map_gnd23c
                        redraw(currentmap)


                        I_Step_G = I_Step_G + 1

                        map_gnd31c.plotlagnd_NEW(GND31c, "gnd a31 Cr", "", colorbar_GNDaij.name, val_nud_aij_min, val_nud_aij_max, btn_tallaza_color_GND.BackColor, True, I_Step_G, N_Step_G)
                        currentmap = map_gnd31c
                        redraw(currentmap)

                        I_Step_G = I_Step_G + 1

                        map_gnd32c.plotlagnd_NEW(GND32c, "gnd a32 Cr", "", colorbar_GNDaij.name, val_nud_aij_min, val_nud_aij_max, btn_tallaza_color_GND.BackColor, True, I_Step_G, N_Step_G)
                        currentmap = map_gnd32c
                        redraw(currentmap)


                        I_Step_G = I_Step_G + 1

                        map_gnd33c.plotlagnd_NEW(GND33c, "gnd a33 Cr", "", colorbar_GNDaij.name, val_nud_aij_min, val_nud_aij_max, btn_tallaza_color_GND.BackColor, True, I_Step_G, N_Step_G)
                        currentmap = map_gnd33c
                        redraw(currentmap)

                    End If

                    ' These maps are added in index order (11 to 33), which is the order they take
                    ' in listmap.
                    listmap.Add(map_gnd11c)
                    listmap.Add(map_gnd12c)
                    listmap.Add(map_gnd13c)
                    listmap.Add(map_gnd21c)
                    listmap.Add(map_gnd22c)
                    listmap.Add(map_gnd23c)
                    listmap.Add(map_gnd31c)
                    listmap.Add(map_gnd32c)
                    listmap.Add(map_gnd33c)


                    ' The list is rebuilt once after all nine maps are added, and map_gnd12c is
                    ' left as the displayed map.
                    CreateMyListView()
                    ' Plotting ended with map_gnd33c, so resetting currentmap here makes the
                    ' displayed map differ from the last one drawn.
                    currentmap = map_gnd12c
                    redraw(currentmap)

                End If

            Else

                ' On the 3D path CB_GND_GND gates everything. When it is unchecked, no map
                ' changes, CB_GND_all_Compo is never consulted and CreateMyListView is not called.
                If CB_GND_GND.Checked Then


                    ' On the 3D path the previous 3D norm map is removed before map_gndnor3D is
                    ' replaced further down.
                    listmap.Remove(map_gndnor3D)

                    ' When components are not requested, any component maps added by an earlier
                    ' call keep their places in listmap.
                    If CB_GND_all_Compo.Checked = True Then

                        'list all GND component and make a color map on each

                        listmap.Remove(map_gnd12)
                        ' Nine components are handled here, including a31 and a32, which the 2D
                        ' path does not map in the sample frame. map_gnd11_22 is not touched on
                        ' this path, so one added by an earlier 2D redraw stays in listmap.
                        listmap.Remove(map_gnd13)
                        listmap.Remove(map_gnd21)
                        listmap.Remove(map_gnd23)
                        listmap.Remove(map_gnd33)

                        listmap.Remove(map_gnd11)
                        listmap.Remove(map_gnd22)
                        listmap.Remove(map_gnd31)
                        listmap.Remove(map_gnd32)

                        ' The new objects replace the fields only after the Remove calls, for the
                        ' same reason as on the 2D path: Remove locates the old entries through
                        ' these fields.
                        map_gnd12 = New MAP
                        map_gnd13 = New MAP
                        map_gnd21 = New MAP
                        map_gnd23 = New MAP
                        map_gnd33 = New MAP
                        map_gnd11 = New MAP
                        map_gnd22 = New MAP
                        map_gnd31 = New MAP
                        map_gnd32 = New MAP

                        If CB_Burgers_vector.Checked Or CB_Use_Step.Checked Then
                            map_gnd12.unite = "m⁻²"
                            map_gnd13.unite = "m⁻²"
                            map_gnd21.unite = "m⁻²"
                            map_gnd23.unite = "m⁻²"
                            map_gnd33.unite = "m⁻²"
                            map_gnd11.unite = "m⁻²"
                            map_gnd22.unite = "m⁻²"
                            map_gnd31.unite = "m⁻²"
                            map_gnd32.unite = "m⁻²"
                        Else
                            map_gnd12.unite = "µm⁻¹"
                            map_gnd13.unite = "µm⁻¹"
                            map_gnd21.unite = "µm⁻¹"
                            map_gnd23.unite = "µm⁻¹"
                            map_gnd33.unite = "µm⁻¹"
                            map_gnd11.unite = "µm⁻¹"
                            map_gnd22.unite = "µm⁻¹"
                            map_gnd31.unite = "µm⁻¹"
                            map_gnd32.unite = "µm⁻¹"
                        End If

                        ' The 3D component titles carry no "(Partial)" mark, unlike the 2D a11 and
                        ' a22 titles.
                        map_gnd12.titre = _alpha & _12_sub & " component Of Nye Tensor"
                        map_gnd13.titre = _alpha & _13_sub & " component Of Nye Tensor"
                        map_gnd21.titre = _alpha & _21_sub & " component Of Nye Tensor"
                        map_gnd23.titre = _alpha & _23_sub & " component Of Nye Tensor"
                        map_gnd33.titre = _alpha & _33_sub & " component Of Nye Tensor"
                        map_gnd11.titre = _alpha & _11_sub & " component Of Nye Tensor"
                        map_gnd22.titre = _alpha & _22_sub & " component Of Nye Tensor"
                        map_gnd31.titre = _alpha & _31_sub & " component Of Nye Tensor"
                        map_gnd32.titre = _alpha & _32_sub & " component Of Nye Tensor"


                        map_gnd12.COMMENTAIRE = _alpha & _12_sub & " component Of Nye Tensor, the elastic curvature Is calculated from the crystallographic orientations, the elastic contribution Is neglected. " & COMMENTAIRE_parametre_GND
                        map_gnd13.COMMENTAIRE = _alpha & _13_sub & " component Of Nye Tensor, the elastic curvature Is calculated from the crystallographic orientations, the elastic contribution Is neglected. " & COMMENTAIRE_parametre_GND
                        map_gnd21.COMMENTAIRE = _alpha & _21_sub & " component Of Nye Tensor, the elastic curvature Is calculated from the crystallographic orientations, the elastic contribution Is neglected. " & COMMENTAIRE_parametre_GND
                        map_gnd23.COMMENTAIRE = _alpha & _23_sub & " component Of Nye Tensor, the elastic curvature Is calculated from the crystallographic orientations, the elastic contribution Is neglected. " & COMMENTAIRE_parametre_GND
                        map_gnd33.COMMENTAIRE = _alpha & _33_sub & " component Of Nye Tensor, the elastic curvature Is calculated from the crystallographic orientations, the elastic contribution Is neglected. " & COMMENTAIRE_parametre_GND
                        map_gnd11.COMMENTAIRE = _alpha & _11_sub & " component Of Nye Tensor, the elastic curvature Is calculated from the crystallographic orientations, the elastic contribution Is neglected. " & COMMENTAIRE_parametre_GND
                        map_gnd22.COMMENTAIRE = _alpha & _22_sub & " component Of Nye Tensor, the elastic curvature Is calculated from the crystallographic orientations, the elastic contribution Is neglected. " & COMMENTAIRE_parametre_GND
                        map_gnd31.COMMENTAIRE = _alpha & _31_sub & " component Of Nye Tensor, the elastic curvature Is calculated from the crystallographic orientations, the elastic contribution Is neglected. " & COMMENTAIRE_parametre_GND
                        map_gnd32.COMMENTAIRE = _alpha & _32_sub & " component Of Nye Tensor, the elastic curvature Is calculated from the crystallographic orientations, the elastic contribution Is neglected. " & COMMENTAIRE_parametre_GND


                    End If
                    ' map_gndnor3D is created whether or not components are requested. Its
                    ' previous instance was removed from listmap at the start of this path, before
                    ' the field is replaced here.
                    map_gndnor3D = New MAP


                    ' Here the legend type is set directly on map_gndnor3D rather than passed to a
                    ' plot call: "log" or "" follows the log checkbox.
                    If CB_GND_Log_Scale.Checked = True Then
                        map_gndnor3D.legendetype = "log"
                    Else
                        map_gndnor3D.legendetype = ""
                    End If

                    ' Same unit rule as the 2D maps: m⁻² with the Burgers vector or step option,
                    ' µm⁻¹ otherwise.
                    If CB_Burgers_vector.Checked Or CB_Use_Step.Checked Then
                        map_gndnor3D.unite = "m⁻²"
                    Else
                        map_gndnor3D.unite = "µm⁻¹"
                    End If


                    map_gndnor3D.titre = "Entrywise Norm Of the Nye Tensor (3D)"

                    map_dcl11 = New MAP
                    map_dcl21 = New MAP
                    map_dcl31 = New MAP
                    map_dcl12 = New MAP
                    map_dcl22 = New MAP
                    map_dcl32 = New MAP

                    map_dcl11.unite = "µm-2"
                    map_dcl21.unite = "µm-2"
                    map_dcl31.unite = "µm-2"
                    map_dcl12.unite = "µm-2"
                    map_dcl22.unite = "µm-2"
                    map_dcl32.unite = "µm-2"

                    map_dcl11.titre = _theta & _11_sub & " component Of Disclination Tensor"
                    map_dcl21.titre = _theta & _21_sub & " component Of Disclination Tensor"
                    map_dcl31.titre = _theta & _31_sub & " component Of Disclination Tensor"
                    map_dcl12.titre = _theta & _12_sub & " component Of Disclination Tensor"
                    map_dcl22.titre = _theta & _22_sub & " component Of Disclination Tensor"
                    map_dcl32.titre = _theta & _32_sub & " component Of Disclination Tensor"

                    ' The components pass an empty legend type in both scale branches, so on the
                    ' 3D path CB_GND_Log_Scale affects only the norm map.
                    If CB_GND_all_Compo.Checked = True Then
                        If CB_GND_custom_scale.Checked Then
                            Dim custom11, custom33 As Single
                            ' On the 3D path custom1 and custom3 have not been assigned before
                            ' this point, so they are read from the two aij boxes here, which were
                            ' already checked as numeric at the top.
                            custom1 = CSng(TB_gnd_aij_min.Text)
                            custom3 = CSng(TB_gnd_aij_max.Text)
                            custom11 = CSng(TB_gnd_nor_min.Text)
                            custom33 = CSng(TB_gnd_nor_max.Text)

                            ' Each of the two 3D component branches advances I_Step_G nine times,
                            ' once per map from a11 to a33. The norm below adds one more step, for
                            ' ten steps in all when components are drawn.
                            I_Step_G = I_Step_G + 1

                            map_gnd11.plotlagnd_NEW(gnd11, "GND a11   ", "", colorbar_GNDaij.name, custom1, custom3, btn_tallaza_color_GND.BackColor, True, I_Step_G, N_Step_G)
                            currentmap = map_gnd11
                            redraw(currentmap)

                            I_Step_G = I_Step_G + 1

                            map_gnd12.plotlagnd_NEW(gnd12, "GND a12   ", "", colorbar_GNDaij.name, custom1, custom3, btn_tallaza_color_GND.BackColor, True, I_Step_G, N_Step_G)
                            currentmap = map_gnd12
                            redraw(currentmap)


                            I_Step_G = I_Step_G + 1

                            map_gnd13.plotlagnd_NEW(gnd13, "GND a13   ", "", colorbar_GNDaij.name, custom1, custom3, btn_tallaza_color_GND.BackColor, True, I_Step_G, N_Step_G)
                            currentmap = map_gnd13
                            redraw(currentmap)

                            I_Step_G = I_Step_G + 1

                            map_gnd21.plotlagnd_NEW(gnd21, "GND a21   ", "", colorbar_GNDaij.name, custom1, custom3, btn_tallaza_color_GND.BackColor, True, I_Step_G, N_Step_G)
                            currentmap = map_gnd21
                            redraw(currentmap)

                            I_Step_G = I_Step_G + 1

                            map_gnd22.plotlagnd_NEW(gnd22, "GND a22   ", "", colorbar_GNDaij.name, custom1, custom3, btn_tallaza_color_GND.BackColor, True, I_Step_G, N_Step_G)
                            currentmap = map_gnd22
                            redraw(currentmap)


                            I_Step_G = I_Step_G + 1

                            map_gnd23.plotlagnd_NEW(gnd23, "GND a23   ", "", colorbar_GNDaij.name, custom1, custom3, btn_tallaza_color_GND.BackColor, True, I_Step_G, N_Step_G)
                            currentmap = map_gnd23
                            redraw(currentmap)

                            I_Step_G = I_Step_G + 1

                            ' gnd31 and gnd32 are read only on this path. They must therefore hold
                            ' NbpixX*NbpixY values before a 3D redraw with components requested,
                            ' even though the 2D path never uses them.
                            map_gnd31.plotlagnd_NEW(gnd31, "GND a31   ", "", colorbar_GNDaij.name, custom1, custom3, btn_tallaza_color_GND.BackColor, True, I_Step_G, N_Step_G)
                            currentmap = map_gnd31
                            redraw(currentmap)

                            I_Step_G = I_Step_G + 1

                            map_gnd32.plotlagnd_NEW(gnd32, "GND a32   ", "", colorbar_GNDaij.name, custom1, custom3, btn_tallaza_color_GND.BackColor, True, I_Step_G, N_Step_G)
                            currentmap = map_gnd32
                            redraw(currentmap)

                            I_Step_G = I_Step_G + 1

                            map_gnd33.plotlagnd_NEW(gnd33, "GND a33   ", "", colorbar_GNDaij.name, custom1, custom3, btn_tallaza_color_GND.BackColor, True, I_Step_G, N_Step_G)
                            currentmap = map_gnd33
                            redraw(currentmap)


                        End If

                        ' val_gnd_min_max() runs even when the custom scale is on. In that case
                        ' the component plots ignore its results, but the 3D norm below still
                        ' reads val_nud_nor_min and val_nud_nor_max.
                        val_gnd_min_max()

                        ' The custom and automatic component plots sit in two separate If blocks
                        ' with opposite conditions, so exactly one set of nine plots runs for a
                        ' given checkbox state.
                        If Not CB_GND_custom_scale.Checked Then
                        I_Step_G = I_Step_G + 1

                        map_gnd11.plotlagnd_NEW(gnd11, "GND a11   ", "", colorbar_GNDaij.name, val_nud_aij_min, val_nud_aij_max, btn_tallaza_color_GND.BackColor, True, I_Step_G, N_Step_G)
                        currentmap = map_gnd11
                        redraw(currentmap)

                        I_Step_G = I_Step_G + 1

                        map_gnd12.plotlagnd_NEW(gnd12, "GND a12   ", "", colorbar_GNDaij.name, val_nud_aij_min, val_nud_aij_max, btn_tallaza_color_GND.BackColor, True, I_Step_G, N_Step_G)
                        currentmap = map_gnd12
                        redraw(currentmap)


                        I_Step_G = I_Step_G + 1

                        map_gnd13.plotlagnd_NEW(gnd13, "GND a13   ", "", colorbar_GNDaij.name, val_nud_aij_min, val_nud_aij_max, btn_tallaza_color_GND.BackColor, True, I_Step_G, N_Step_G)
                        currentmap = map_gnd13
                        redraw(currentmap)

                        I_Step_G = I_Step_G + 1

                        map_gnd21.plotlagnd_NEW(gnd21, "GND a21   ", "", colorbar_GNDaij.name, val_nud_aij_min, val_nud_aij_max, btn_tallaza_color_GND.BackColor, True, I_Step_G, N_Step_G)
                        currentmap = map_gnd21
                        redraw(currentmap)

                        I_Step_G = I_Step_G + 1

                        map_gnd22.plotlagnd_NEW(gnd22, "GND a22   ", "", colorbar_GNDaij.name, val_nud_aij_min, val_nud_aij_max, btn_tallaza_color_GND.BackColor, True, I_Step_G, N_Step_G)
                        currentmap = map_gnd22
                        redraw(currentmap)


                        I_Step_G = I_Step_G + 1

                        map_gnd23.plotlagnd_NEW(gnd23, "GND a23   ", "", colorbar_GNDaij.name, val_nud_aij_min, val_nud_aij_max, btn_tallaza_color_GND.BackColor, True, I_Step_G, N_Step_G)
                        currentmap = map_gnd23
                        redraw(currentmap)

                        I_Step_G = I_Step_G + 1

                        map_gnd31.plotlagnd_NEW(gnd31, "GND a31   ", "", colorbar_GNDaij.name, val_nud_aij_min, val_nud_aij_max, btn_tallaza_color_GND.BackColor, True, I_Step_G, N_Step_G)
                        currentmap = map_gnd31
                        redraw(currentmap)

                        I_Step_G = I_Step_G + 1

                        map_gnd32.plotlagnd_NEW(gnd32, "GND a32   ", "", colorbar_GNDaij.name, val_nud_aij_min, val_nud_aij_max, btn_tallaza_color_GND.BackColor, True, I_Step_G, N_Step_G)
                        currentmap = map_gnd32
                        redraw(currentmap)

                        I_Step_G = I_Step_G + 1

                        map_gnd33.plotlagnd_NEW(gnd33, "GND a33   ", "", colorbar_GNDaij.name, val_nud_aij_min, val_nud_aij_max, btn_tallaza_color_GND.BackColor, True, I_Step_G, N_Step_G)
                        currentmap = map_gnd33
                        redraw(currentmap)
                        End If

                    End If

                    ' The 3D norm plots normgnd3D rather than normgnd, and it always uses
                    ' val_nud_nor_min and val_nud_nor_max. The norm custom boxes are never used on
                    ' this path, even with the custom scale checked.
                    If CB_GND_Log_Scale.Checked = True Then

                        I_Step_G = I_Step_G + 1

                        ' The 3D norm goes to colorbar_GNDnorm, the colour bar the 2D norm uses,
                        ' and its legend type mirrors the legendetype value set on the map
                        ' earlier.
                        map_gndnor3D.plotlagnd_NEW(normgnd3D, "GND norm3D  ", "log", colorbar_GNDnorm.name, val_nud_nor_min, val_nud_nor_max, btn_tallaza_color_GND.BackColor, True, I_Step_G, N_Step_G)
                        currentmap = map_gndnor3D
                        redraw(currentmap)
                    Else

                        I_Step_G = I_Step_G + 1

                        map_gndnor3D.plotlagnd_NEW(normgnd3D, "GND norm3D  ", "", colorbar_GNDnorm.name, val_nud_nor_min, val_nud_nor_max, btn_tallaza_color_GND.BackColor, True, I_Step_G, N_Step_G)
                        currentmap = map_gndnor3D
                        redraw(currentmap)
                    End If


                    map_gndnor3D.titre = "Entrywise Norm Of the Nye Tensor (3D)"

                    If CB_GND_all_Compo.Checked Then
                        map_gnd12.titre = _alpha & _12_sub & " component Of Nye Tensor"
                        map_gnd13.titre = _alpha & _13_sub & " component Of Nye Tensor"
                        map_gnd21.titre = _alpha & _21_sub & " component Of Nye Tensor"
                        map_gnd23.titre = _alpha & _23_sub & " component Of Nye Tensor"
                        map_gnd33.titre = _alpha & _33_sub & " component Of Nye Tensor"

                        map_gnd11.titre = _alpha & _11_sub & " component Of Nye Tensor"
                        map_gnd22.titre = _alpha & _22_sub & " component Of Nye Tensor"
                        map_gnd31.titre = _alpha & _31_sub & " component Of Nye Tensor"
                        map_gnd32.titre = _alpha & _32_sub & " component Of Nye Tensor"


                        map_gnd12.COMMENTAIRE = _alpha & _12_sub & " component Of Nye Tensor, the elastic curvature Is calculated from the crystallographic orientations, the elastic contribution Is neglected. " & COMMENTAIRE_parametre_GND
                        map_gnd13.COMMENTAIRE = _alpha & _13_sub & " component Of Nye Tensor, the elastic curvature Is calculated from the crystallographic orientations, the elastic contribution Is neglected. " & COMMENTAIRE_parametre_GND
                        map_gnd21.COMMENTAIRE = _alpha & _21_sub & " component Of Nye Tensor, the elastic curvature Is calculated from the crystallographic orientations, the elastic contribution Is neglected. " & COMMENTAIRE_parametre_GND
                        map_gnd23.COMMENTAIRE = _alpha & _23_sub & " component Of Nye Tensor, the elastic curvature Is calculated from the crystallographic orientations, the elastic contribution Is neglected. " & COMMENTAIRE_parametre_GND
                        map_gnd33.COMMENTAIRE = _alpha & _33_sub & " component Of Nye Tensor, the elastic curvature Is calculated from the crystallographic orientations, the elastic contribution Is neglected. " & COMMENTAIRE_parametre_GND
                        map_gnd11.COMMENTAIRE = _alpha & _11_sub & " component Of Nye Tensor, the elastic curvature Is calculated from the crystallographic orientations, the elastic contribution Is neglected. " & COMMENTAIRE_parametre_GND
                        map_gnd22.COMMENTAIRE = _alpha & _22_sub & " component Of Nye Tensor, the elastic curvature Is calculated from the crystallographic orientations, the elastic contribution Is neglected. " & COMMENTAIRE_parametre_GND
                        map_gnd31.COMMENTAIRE = _alpha & _31_sub & " component Of Nye Tensor, the elastic curvature Is calculated from the crystallographic orientations, the elastic contribution Is neglected. " & COMMENTAIRE_parametre_GND
                        map_gnd32.COMMENTAIRE = _alpha & _32_sub & " component Of Nye Tensor, the elastic curvature Is calculated from the crystallographic orientations, the elastic contribution Is neglected. " & COMMENTAIRE_parametre_GND

                        ' On this path listmap receives only the map objects named here, together
                        ' with map_gndnor3D just below.
                        listmap.Add(map_gnd12)
                        ' The 3D component maps are added only here, after they have been plotted
                        ' and labelled, and only when components were requested.
                        listmap.Add(map_gnd13)
                        listmap.Add(map_gnd21)
                        listmap.Add(map_gnd23)
                        listmap.Add(map_gnd33)

                        listmap.Add(map_gnd11)
                        listmap.Add(map_gnd22)
                        listmap.Add(map_gnd31)
                        listmap.Add(map_gnd32)

                    End If

                    ' map_gndnor3D is added whenever CB_GND_GND is checked on the 3D path, whether
                    ' or not components are drawn.
                    listmap.Add(map_gndnor3D)

                    ' The list view is rebuilt after listmap changes, and the 3D norm map is left
                    ' as the displayed map.
                    CreateMyListView()
                    currentmap = map_gndnor3D
                    ' After the list view is rebuilt, redraw shows the 3D norm map whether or not
                    ' the nine component maps were drawn in this call.
                    redraw(currentmap)
                End If

            End If

        End If

    End Sub


End Class
