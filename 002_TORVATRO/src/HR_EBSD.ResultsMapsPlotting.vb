' Turns the result maps selected by the form's TAB_Res_Plot_* flags into plotted, styled images,
' and prunes listmap so it holds only the maps drawn in this pass. It first sums one progress step
' per map that will be plotted, plus one for the support-data step, and drives a progress bar from
' that total. Each map group then runs in the same order of work: convert units, store colour-bar
' type, legend type and limits on the map objects, plot each map, and advance the bar once per
' map. A group whose flag is off has its maps removed from listmap instead. All state is shared
' through form fields: the flags, unit choices, limit pairs, the map objects, listmap and the
' progress bar. The list views are rebuilt only after every group has run.
Partial Public Class HR_EBSD
    Inherits Form

#Region "Maps : plot"

    ''' <summary>
    ''' Converts, styles and plots every selected result map, and drops every unselected one from
    ''' listmap so the list views rebuilt at the end show only what was just plotted. The steps run
    ''' in order: count the progress steps, start the bar, refresh the exclusion mask if asked,
    ''' handle each map group, drop the gravity maps, rebuild the list views, close the bar.
    ''' </summary>
    Private Sub TAB_Res___Plot_Maps()

        ' Définit 2 variables
        Dim cbti As String = "log"
        ' This is the default legend type; every other map gets it unchanged.
        Dim leti As String = ""

        ' Calcule le nombre de maps à plotter
        Dim nbmaps As Single = 0.0
        ' Both counters are Single and are handed straight to active_PGB as the current and total
        ' progress values.
        Dim nbmaps_trt As Single = 0.0
        ' Each increment below must equal the number of TAB_Res___Plot_a_Map calls in the matching
        ' block further down. If one is changed without the other, the bar stops short of or runs
        ' past its total.
        If TAB_Res_Plot_Wij_____CS1 = True Then
            ' Worked count: with only this flag set, nbmaps ends at 3 + 1 = 4. The bar then reads
            ' 0/4 at start, 1/4 after the support step, and 2/4, 3/4 and 4/4 after W32, W13 and
            ' W21.
            nbmaps = nbmaps + 3
        End If
        ' The CSc and CS2 rotation flags each add 3, like CS1, because each plots the same three
        ' components W32, W13 and W21.
        If TAB_Res_Plot_Wij_____CSc = True Then
            nbmaps = nbmaps + 3
        End If
        ' Each flag is tested on its own, so frames add up independently: CS1 with CSc gives 6
        ' rotation steps, and all three frames give 9. A False flag adds nothing, so a run with
        ' every flag off still counts the single support step and the bar reads 1/1 before the
        ' list views are rebuilt.
        If TAB_Res_Plot_Wij_____CS2 = True Then
            nbmaps = nbmaps + 3
        End If
        ' Single-map groups add 1 each: Deso, EeqVM, SeqVM, EnergyDensi, ICGN_NbIter, Deso_IND and
        ' GNDnorm_IND.
        If TAB_Res_Plot_Deso_______ = True Then
            ' This pairs with the single TAB_Res___Plot_a_Map call on Map___Deso_________ in the
            ' Deso block. Changing that block to plot a second misorientation map would need this
            ' increment raised to match.
            nbmaps = nbmaps + 1
        End If
        ' The strain and stress groups add 6 each, one per component E11, E12, E13, E22, E23 and
        ' E33 (or S11 to S33).
        If TAB_Res_Plot_Eij_____CS1 = True Then
            ' Worked count: Eij CS1 alone gives 6 + 1 = 7 steps. Each strain map then moves the
            ' bar by one seventh, ending at 7/7 after E33.
            nbmaps = nbmaps + 6
        End If
        ' The CSc and CS2 strain flags use the same +6 because their blocks plot the same six
        ' components in their own frame. With all three strain flags set they add 18 steps.
        If TAB_Res_Plot_Eij_____CSc = True Then
            nbmaps = nbmaps + 6
        End If
        If TAB_Res_Plot_Eij_____CS2 = True Then
            nbmaps = nbmaps + 6
        End If
        ' Pairs with the one plot of Map___EVM__________. It counts apart from the Eij flags, so
        ' the equivalent strain can be drawn while every strain component is removed from listmap.
        If TAB_Res_Plot_EeqVM______ = True Then
            nbmaps = nbmaps + 1
        End If
        ' The stress counts mirror the strain counts. Each of the three frames adds 6, which is 18
        ' when every stress frame is set.
        If TAB_Res_Plot_Sij_____CS1 = True Then
            nbmaps = nbmaps + 6
        End If
        If TAB_Res_Plot_Sij_____CSc = True Then
            nbmaps = nbmaps + 6
        End If
        If TAB_Res_Plot_Sij_____CS2 = True Then
            nbmaps = nbmaps + 6
        End If
        ' Pairs with the single plot of Map___SVM__________, independent of the three Sij flags.
        If TAB_Res_Plot_SeqVM______ = True Then
            nbmaps = nbmaps + 1
        End If
        ' The energy-density group is one map, Map___EnergyDensity, and adds one step.
        If TAB_Res_Plot_EnergyDensi = True Then
            nbmaps = nbmaps + 1
        End If
        ' The GND total and curvature groups add 5 each, for a12, a21, a13, a23 and a33.
        If TAB_Res_Plot_GND_____CS1 = True Then
            ' The total and curvature flags are separate for each frame. Setting GND CS1 and
            ' GNDcurv CS1 together therefore counts 5 + 5 = 10 steps.
            nbmaps = nbmaps + 5
        End If
        If TAB_Res_Plot_GND_____CSc = True Then
            nbmaps = nbmaps + 5
        End If
        ' The curvature flags count apart from the total flags, even though both plot the same
        ' five components a12, a21, a13, a23 and a33.
        If TAB_Res_Plot_GNDcurv_CS1 = True Then
            nbmaps = nbmaps + 5
        End If
        If TAB_Res_Plot_GNDcurv_CSc = True Then
            nbmaps = nbmaps + 5
        End If
        ' The curl groups add only 3, because they plot just a13, a23 and a33.
        If TAB_Res_Plot_GNDcurl_CS1 = True Then
            nbmaps = nbmaps + 3
        End If
        If TAB_Res_Plot_GNDcurl_CSc = True Then
            nbmaps = nbmaps + 3
        End If
        ' This adds 2 because the norm block plots both the total and the curvature norm.
        If TAB_Res_Plot_GNDnorm____ = True Then
            nbmaps = nbmaps + 2
        End If
        ' The iteration-count group is a single map, Map__ICGN_SR_NbIter, so it adds one step.
        If TAB_Res_Plot_ICGN_NbIter = True Then
            nbmaps = nbmaps + 1
        End If
        ' The residual groups add 2 each, for the average map and the deviation map.
        If TAB_Res_Plot_ICGN_RsdIni = True Then
            nbmaps = nbmaps + 2
        End If
        ' RsdFin is counted apart from RsdIni, so selecting both residual groups adds 2 + 2 = 4
        ' steps.
        If TAB_Res_Plot_ICGN_RsdFin = True Then
            nbmaps = nbmaps + 2
        End If
        ' The indexing groups are counted last and plotted last, after the gravity maps are
        ' dropped. Wij_IND adds 3 for its CS1-only W32, W13 and W21 maps.
        If TAB_Res_Plot_Wij_IND_CS1 = True Then
            nbmaps = nbmaps + 3
        End If
        ' Pairs with the one plot of Map___Deso_Indexing.
        If TAB_Res_Plot_Deso_IND___ = True Then
            nbmaps = nbmaps + 1
        End If
        ' Pairs with the five CS1 indexing GND maps a12, a21, a13, a23 and a33.
        If TAB_Res_Plot_GND_IND_CS1 = True Then
            nbmaps = nbmaps + 5
        End If
        ' Only one indexing norm map exists, so this adds 1, whereas the non-indexing norm flag
        ' adds 2.
        If TAB_Res_Plot_GNDnorm_IND = True Then
            nbmaps = nbmaps + 1
        End If

        ' This extra step is for the support-data region. That region always advances the bar
        ' once, even when the exclusion mask is not refreshed. With every flag set the total is 92
        ' maps + 1 = 93 steps. With only Wij CS1, Eij CSc and GNDnorm set, it is 3 + 6 + 2 + 1 =
        ' 12.
        nbmaps = nbmaps + 1

        ' Lance une PGB
        Call debut_PGB("Plotting maps...", 0, 0)
        ' The bar starts at 0 out of nbmaps, before any map work, so the mask refresh below
        ' already shows as progress.
        Call active_PGB(nbmaps_trt, nbmaps, 0, 0)


#Region "Données support"

        ' Remet à jour le masque d'exclusion
        If TAB_Res_PlotOpt_Exclu_Update = True Then
            ' The mask is refreshed before any map is converted or plotted, so every map drawn in
            ' this pass uses the new exclusion mask.
            Call TAB_Res___set_Exclusion_Mask(Pix_Exclu)
            ' Actualise l'indexation par rapport au nouveau masque d'exclusion
            Call Mappings___precmp_GND_HREBSD()
        End If
        ' This step is counted whether or not the mask was refreshed, which matches the
        ' unconditional +1 in the total.
        nbmaps_trt = nbmaps_trt + 1
        ' After this call the bar reads 1 out of nbmaps. For a run with only Wij CS1 set that is
        ' 1/4, and for a run with every flag set it is 1/93.
        Call active_PGB(nbmaps_trt, nbmaps, 0, 0)

#End Region


#Region "Maps : Plot maps"

        ' ------- WIJ -------
        If TAB_Res_Plot_Wij_____CS1 = True Then
            ' Units are converted before the limits are assigned and before plotting, so each map
            ' is drawn in the unit chosen in TAB_Res_Unit_Wij. The limits are copied as stored,
            ' with no conversion here.
            Call Mappings___convert_angles(Map___W32_______CS1, TAB_Res_Unit_Wij)
            Call Mappings___convert_angles(Map___W13_______CS1, TAB_Res_Unit_Wij)
            Call Mappings___convert_angles(Map___W21_______CS1, TAB_Res_Unit_Wij)
            ' The three rotation components share one colour-bar type and one pair of limits, so
            ' they read on a common scale. "posneg" is used for signed components; the angle,
            ' equivalent, energy, norm and residual maps further down use "pos".
            Dim cbtype As String = "posneg"
            ' cbtype and letype are declared with Dim inside each If branch, so each group gets
            ' fresh locals scoped to that branch. Only the norm blocks reassign letype, and such a
            ' change cannot leak into the next group.
            Dim letype As String = leti
            ' TAB_Res___Plot_a_Map receives only the map, so colour bar, legend type and limits
            ' must be stored on the map object before the plot call. The call has no other
            ' parameter through which they could reach it.
            Map___W32_______CS1.colorbartype = cbtype
            Map___W32_______CS1.legendetype = letype
            ' Nothing here orders or checks the pair, so whatever TAB_Res_Wij_____Min and
            ' TAB_Res_Wij_____Max hold is passed to all three CS1 rotation maps unchanged.
            Map___W32_______CS1.leMin = TAB_Res_Wij_____Min
            Map___W32_______CS1.leMax = TAB_Res_Wij_____Max
            Map___W13_______CS1.colorbartype = cbtype
            Map___W13_______CS1.legendetype = letype
            Map___W13_______CS1.leMin = TAB_Res_Wij_____Min
            Map___W13_______CS1.leMax = TAB_Res_Wij_____Max
            Map___W21_______CS1.colorbartype = cbtype
            Map___W21_______CS1.legendetype = letype
            Map___W21_______CS1.leMin = TAB_Res_Wij_____Min
            Map___W21_______CS1.leMax = TAB_Res_Wij_____Max
            ' Each plotted map is followed by exactly one counter increment and one bar update.
            ' The number of calls in this block is therefore what the +3 in the count must match.
            Call TAB_Res___Plot_a_Map(Map___W32_______CS1) : nbmaps_trt = nbmaps_trt + 1
            ' The bar moves after each single map, not after the whole group, so progress shows
            ' per map. For a 4-step run this is the call that takes it from 1/4 to 2/4.
            Call active_PGB(nbmaps_trt, nbmaps, 0, 0)
            Call TAB_Res___Plot_a_Map(Map___W13_______CS1) : nbmaps_trt = nbmaps_trt + 1
            Call active_PGB(nbmaps_trt, nbmaps, 0, 0)
            Call TAB_Res___Plot_a_Map(Map___W21_______CS1) : nbmaps_trt = nbmaps_trt + 1
            Call active_PGB(nbmaps_trt, nbmaps, 0, 0)
        Else
            ' When the group is not selected, its maps are taken out of listmap so the rebuilt
            ' list views do not offer them. The Contains guard makes this a no-op for maps that
            ' are already absent.
            If listmap.Contains(Map___W32_______CS1) = True Then listmap.Remove(Map___W32_______CS1)
            ' This branch only removes. Nothing in this method adds a map back to listmap, so a
            ' map dropped in an earlier pass is still plotted, but not listed again, when its flag
            ' is later set.
            If listmap.Contains(Map___W13_______CS1) = True Then listmap.Remove(Map___W13_______CS1)
            If listmap.Contains(Map___W21_______CS1) = True Then listmap.Remove(Map___W21_______CS1)
        End If

        ' Worked progress: with CS1 and CSc as the only rotation flags and nothing else, nbmaps is
        ' 3 + 3 + 1 = 7. The CS1 block leaves the bar at 4/7, and this block takes it to 7/7.
        If TAB_Res_Plot_Wij_____CSc = True Then
            ' The CSc rotation maps go through the same unit, colour-bar type and limits as CS1,
            ' so the three frames stay comparable.
            Call Mappings___convert_angles(Map___W32_______CSc, TAB_Res_Unit_Wij)
            Call Mappings___convert_angles(Map___W13_______CSc, TAB_Res_Unit_Wij)
            Call Mappings___convert_angles(Map___W21_______CSc, TAB_Res_Unit_Wij)
            Dim cbtype As String = "posneg"
            Dim letype As String = leti
            Map___W32_______CSc.colorbartype = cbtype
            Map___W32_______CSc.legendetype = letype
            Map___W32_______CSc.leMin = TAB_Res_Wij_____Min
            Map___W32_______CSc.leMax = TAB_Res_Wij_____Max
            Map___W13_______CSc.colorbartype = cbtype
            Map___W13_______CSc.legendetype = letype
            Map___W13_______CSc.leMin = TAB_Res_Wij_____Min
            Map___W13_______CSc.leMax = TAB_Res_Wij_____Max
            Map___W21_______CSc.colorbartype = cbtype
            Map___W21_______CSc.legendetype = letype
            Map___W21_______CSc.leMin = TAB_Res_Wij_____Min
            Map___W21_______CSc.leMax = TAB_Res_Wij_____Max
            Call TAB_Res___Plot_a_Map(Map___W32_______CSc) : nbmaps_trt = nbmaps_trt + 1
            Call active_PGB(nbmaps_trt, nbmaps, 0, 0)
            Call TAB_Res___Plot_a_Map(Map___W13_______CSc) : nbmaps_trt = nbmaps_trt + 1
            Call active_PGB(nbmaps_trt, nbmaps, 0, 0)
            Call TAB_Res___Plot_a_Map(Map___W21_______CSc) : nbmaps_trt = nbmaps_trt + 1
            Call active_PGB(nbmaps_trt, nbmaps, 0, 0)
        Else
            ' Removal is per frame. Clearing CSc while CS1 stays set drops only these three CSc
            ' maps and keeps the CS1 rotation maps listed.
            If listmap.Contains(Map___W32_______CSc) = True Then listmap.Remove(Map___W32_______CSc)
            If listmap.Contains(Map___W13_______CSc) = True Then listmap.Remove(Map___W13_______CSc)
            If listmap.Contains(Map___W21_______CSc) = True Then listmap.Remove(Map___W21_______CSc)
        End If

        ' The CS2 rotation block runs after CSc. With all three frames set, the rotation maps fill
        ' steps 2 to 10 of the bar, counting the support step as step 1.
        If TAB_Res_Plot_Wij_____CS2 = True Then
            ' The CS2 rotation maps also share the Wij unit and the Wij limits.
            Call Mappings___convert_angles(Map___W32_______CS2, TAB_Res_Unit_Wij)
            Call Mappings___convert_angles(Map___W13_______CS2, TAB_Res_Unit_Wij)
            Call Mappings___convert_angles(Map___W21_______CS2, TAB_Res_Unit_Wij)
            Dim cbtype As String = "posneg"
            Dim letype As String = leti
            Map___W32_______CS2.colorbartype = cbtype
            Map___W32_______CS2.legendetype = letype
            Map___W32_______CS2.leMin = TAB_Res_Wij_____Min
            Map___W32_______CS2.leMax = TAB_Res_Wij_____Max
            Map___W13_______CS2.colorbartype = cbtype
            Map___W13_______CS2.legendetype = letype
            Map___W13_______CS2.leMin = TAB_Res_Wij_____Min
            Map___W13_______CS2.leMax = TAB_Res_Wij_____Max
            Map___W21_______CS2.colorbartype = cbtype
            Map___W21_______CS2.legendetype = letype
            Map___W21_______CS2.leMin = TAB_Res_Wij_____Min
            Map___W21_______CS2.leMax = TAB_Res_Wij_____Max
            Call TAB_Res___Plot_a_Map(Map___W32_______CS2) : nbmaps_trt = nbmaps_trt + 1
            Call active_PGB(nbmaps_trt, nbmaps, 0, 0)
            Call TAB_Res___Plot_a_Map(Map___W13_______CS2) : nbmaps_trt = nbmaps_trt + 1
            Call active_PGB(nbmaps_trt, nbmaps, 0, 0)
            Call TAB_Res___Plot_a_Map(Map___W21_______CS2) : nbmaps_trt = nbmaps_trt + 1
            Call active_PGB(nbmaps_trt, nbmaps, 0, 0)
        Else
            ' The CS2 removals use the same Contains guard, so running this pass twice with the
            ' flag off leaves listmap unchanged the second time.
            If listmap.Contains(Map___W32_______CS2) = True Then listmap.Remove(Map___W32_______CS2)
            If listmap.Contains(Map___W13_______CS2) = True Then listmap.Remove(Map___W13_______CS2)
            If listmap.Contains(Map___W21_______CS2) = True Then listmap.Remove(Map___W21_______CS2)
        End If
        ' ------- Deso -------
        If TAB_Res_Plot_Deso_______ = True Then
            ' The misorientation map is converted with the rotation unit TAB_Res_Unit_Wij, so it
            ' is shown in the same angle unit as the Wij maps. Its limits are separate.
            Call Mappings___convert_angles(Map___Deso_________, TAB_Res_Unit_Wij)
            Dim cbtype As String = "pos"
            Dim letype As String = leti
            Map___Deso_________.colorbartype = cbtype
            Map___Deso_________.legendetype = letype
            Map___Deso_________.leMin = TAB_Res_Deso____Min
            Map___Deso_________.leMax = TAB_Res_Deso____Max
            ' This plot is the whole Deso group and matches the +1 counted for
            ' TAB_Res_Plot_Deso_______.
            Call TAB_Res___Plot_a_Map(Map___Deso_________) : nbmaps_trt = nbmaps_trt + 1
            Call active_PGB(nbmaps_trt, nbmaps, 0, 0)
        ElseIf listmap.Contains(Map___Deso_________) = True Then
            Call listmap.Remove(Map___Deso_________)
        End If
        ' ------- Eij -------
        If TAB_Res_Plot_Eij_____CS1 = True Then
            ' All six strain components are converted with TAB_Res_Unit_Eij before any of them is
            ' plotted.
            Call Mappings___convert_strains(Map___E11_______CS1, TAB_Res_Unit_Eij)
            ' The six strain conversions all take the one unit TAB_Res_Unit_Eij, so a unit change
            ' on the tab applies to every component of this frame at once.
            Call Mappings___convert_strains(Map___E12_______CS1, TAB_Res_Unit_Eij)
            Call Mappings___convert_strains(Map___E13_______CS1, TAB_Res_Unit_Eij)
            Call Mappings___convert_strains(Map___E22_______CS1, TAB_Res_Unit_Eij)
            Call Mappings___convert_strains(Map___E23_______CS1, TAB_Res_Unit_Eij)
            Call Mappings___convert_strains(Map___E33_______CS1, TAB_Res_Unit_Eij)
            ' The six strain components share the Eij limits, so diagonal and shear terms read on
            ' one scale.
            Dim cbtype As String = "posneg"
            Dim letype As String = leti
            ' The same four properties are set for each of the six maps. A seventh component added
            ' here would also need a plot call below and a larger increment in the strain count.
            Map___E11_______CS1.colorbartype = cbtype
            Map___E11_______CS1.legendetype = letype
            Map___E11_______CS1.leMin = TAB_Res_Eij_____Min
            Map___E11_______CS1.leMax = TAB_Res_Eij_____Max
            Map___E12_______CS1.colorbartype = cbtype
            Map___E12_______CS1.legendetype = letype
            Map___E12_______CS1.leMin = TAB_Res_Eij_____Min
            Map___E12_______CS1.leMax = TAB_Res_Eij_____Max
            Map___E13_______CS1.colorbartype = cbtype
            Map___E13_______CS1.legendetype = letype
            Map___E13_______CS1.leMin = TAB_Res_Eij_____Min
            Map___E13_______CS1.leMax = TAB_Res_Eij_____Max
            Map___E22_______CS1.colorbartype = cbtype
            Map___E22_______CS1.legendetype = letype
            Map___E22_______CS1.leMin = TAB_Res_Eij_____Min
            Map___E22_______CS1.leMax = TAB_Res_Eij_____Max
            Map___E23_______CS1.colorbartype = cbtype
            Map___E23_______CS1.legendetype = letype
            Map___E23_______CS1.leMin = TAB_Res_Eij_____Min
            Map___E23_______CS1.leMax = TAB_Res_Eij_____Max
            Map___E33_______CS1.colorbartype = cbtype
            Map___E33_______CS1.legendetype = letype
            Map___E33_______CS1.leMin = TAB_Res_Eij_____Min
            Map___E33_______CS1.leMax = TAB_Res_Eij_____Max
            ' Worked progress: with only Eij CS1 set, nbmaps is 7. E11 moves the bar to 2/7, and
            ' E33 brings it to 7/7.
            Call TAB_Res___Plot_a_Map(Map___E11_______CS1) : nbmaps_trt = nbmaps_trt + 1
            Call active_PGB(nbmaps_trt, nbmaps, 0, 0)
            Call TAB_Res___Plot_a_Map(Map___E12_______CS1) : nbmaps_trt = nbmaps_trt + 1
            Call active_PGB(nbmaps_trt, nbmaps, 0, 0)
            Call TAB_Res___Plot_a_Map(Map___E13_______CS1) : nbmaps_trt = nbmaps_trt + 1
            Call active_PGB(nbmaps_trt, nbmaps, 0, 0)
            Call TAB_Res___Plot_a_Map(Map___E22_______CS1) : nbmaps_trt = nbmaps_trt + 1
            Call active_PGB(nbmaps_trt, nbmaps, 0, 0)
            Call TAB_Res___Plot_a_Map(Map___E23_______CS1) : nbmaps_trt = nbmaps_trt + 1
            Call active_PGB(nbmaps_trt, nbmaps, 0, 0)
            Call TAB_Res___Plot_a_Map(Map___E33_______CS1) : nbmaps_trt = nbmaps_trt + 1
            Call active_PGB(nbmaps_trt, nbmaps, 0, 0)
        Else
            ' The six removals match the six maps plotted above, so with the flag off no CS1
            ' strain component stays in listmap.
            If listmap.Contains(Map___E11_______CS1) = True Then listmap.Remove(Map___E11_______CS1)
            If listmap.Contains(Map___E12_______CS1) = True Then listmap.Remove(Map___E12_______CS1)
            If listmap.Contains(Map___E13_______CS1) = True Then listmap.Remove(Map___E13_______CS1)
            If listmap.Contains(Map___E22_______CS1) = True Then listmap.Remove(Map___E22_______CS1)
            If listmap.Contains(Map___E23_______CS1) = True Then listmap.Remove(Map___E23_______CS1)
            If listmap.Contains(Map___E33_______CS1) = True Then listmap.Remove(Map___E33_______CS1)
        End If

        ' The strain frames run in the order CS1, CSc, CS2. With all three set, this block
        ' continues the count right after the six CS1 steps.
        If TAB_Res_Plot_Eij_____CSc = True Then
            ' The CSc strain maps use the same unit and limits as CS1.
            Call Mappings___convert_strains(Map___E11_______CSc, TAB_Res_Unit_Eij)
            Call Mappings___convert_strains(Map___E12_______CSc, TAB_Res_Unit_Eij)
            Call Mappings___convert_strains(Map___E13_______CSc, TAB_Res_Unit_Eij)
            Call Mappings___convert_strains(Map___E22_______CSc, TAB_Res_Unit_Eij)
            Call Mappings___convert_strains(Map___E23_______CSc, TAB_Res_Unit_Eij)
            Call Mappings___convert_strains(Map___E33_______CSc, TAB_Res_Unit_Eij)
            Dim cbtype As String = "posneg"
            Dim letype As String = leti
            Map___E11_______CSc.colorbartype = cbtype
            Map___E11_______CSc.legendetype = letype
            Map___E11_______CSc.leMin = TAB_Res_Eij_____Min
            Map___E11_______CSc.leMax = TAB_Res_Eij_____Max
            Map___E12_______CSc.colorbartype = cbtype
            Map___E12_______CSc.legendetype = letype
            Map___E12_______CSc.leMin = TAB_Res_Eij_____Min
            Map___E12_______CSc.leMax = TAB_Res_Eij_____Max
            Map___E13_______CSc.colorbartype = cbtype
            Map___E13_______CSc.legendetype = letype
            Map___E13_______CSc.leMin = TAB_Res_Eij_____Min
            Map___E13_______CSc.leMax = TAB_Res_Eij_____Max
            Map___E22_______CSc.colorbartype = cbtype
            Map___E22_______CSc.legendetype = letype
            Map___E22_______CSc.leMin = TAB_Res_Eij_____Min
            Map___E22_______CSc.leMax = TAB_Res_Eij_____Max
            Map___E23_______CSc.colorbartype = cbtype
            Map___E23_______CSc.legendetype = letype
            Map___E23_______CSc.leMin = TAB_Res_Eij_____Min
            Map___E23_______CSc.leMax = TAB_Res_Eij_____Max
            Map___E33_______CSc.colorbartype = cbtype
            Map___E33_______CSc.legendetype = letype
            Map___E33_______CSc.leMin = TAB_Res_Eij_____Min
            Map___E33_______CSc.leMax = TAB_Res_Eij_____Max
            Call TAB_Res___Plot_a_Map(Map___E11_______CSc) : nbmaps_trt = nbmaps_trt + 1
            Call active_PGB(nbmaps_trt, nbmaps, 0, 0)
            Call TAB_Res___Plot_a_Map(Map___E12_______CSc) : nbmaps_trt = nbmaps_trt + 1
            Call active_PGB(nbmaps_trt, nbmaps, 0, 0)
            Call TAB_Res___Plot_a_Map(Map___E13_______CSc) : nbmaps_trt = nbmaps_trt + 1
            Call active_PGB(nbmaps_trt, nbmaps, 0, 0)
            Call TAB_Res___Plot_a_Map(Map___E22_______CSc) : nbmaps_trt = nbmaps_trt + 1
            Call active_PGB(nbmaps_trt, nbmaps, 0, 0)
            Call TAB_Res___Plot_a_Map(Map___E23_______CSc) : nbmaps_trt = nbmaps_trt + 1
            Call active_PGB(nbmaps_trt, nbmaps, 0, 0)
            Call TAB_Res___Plot_a_Map(Map___E33_______CSc) : nbmaps_trt = nbmaps_trt + 1
            Call active_PGB(nbmaps_trt, nbmaps, 0, 0)
        Else
            ' Only CSc strain maps are dropped here. The CS1 and CS2 strain maps are kept or
            ' removed by their own flags.
            If listmap.Contains(Map___E11_______CSc) = True Then listmap.Remove(Map___E11_______CSc)
            If listmap.Contains(Map___E12_______CSc) = True Then listmap.Remove(Map___E12_______CSc)
            If listmap.Contains(Map___E13_______CSc) = True Then listmap.Remove(Map___E13_______CSc)
            If listmap.Contains(Map___E22_______CSc) = True Then listmap.Remove(Map___E22_______CSc)
            If listmap.Contains(Map___E23_______CSc) = True Then listmap.Remove(Map___E23_______CSc)
            If listmap.Contains(Map___E33_______CSc) = True Then listmap.Remove(Map___E33_______CSc)
        End If

        ' The CS2 strain block is the last of the three strain frames and is followed by the
        ' equivalent-strain group.
        If TAB_Res_Plot_Eij_____CS2 = True Then
            ' The CS2 strain maps use the same unit and limits as CS1.
            Call Mappings___convert_strains(Map___E11_______CS2, TAB_Res_Unit_Eij)
            Call Mappings___convert_strains(Map___E12_______CS2, TAB_Res_Unit_Eij)
            Call Mappings___convert_strains(Map___E13_______CS2, TAB_Res_Unit_Eij)
            Call Mappings___convert_strains(Map___E22_______CS2, TAB_Res_Unit_Eij)
            Call Mappings___convert_strains(Map___E23_______CS2, TAB_Res_Unit_Eij)
            Call Mappings___convert_strains(Map___E33_______CS2, TAB_Res_Unit_Eij)
            Dim cbtype As String = "posneg"
            Dim letype As String = leti
            Map___E11_______CS2.colorbartype = cbtype
            Map___E11_______CS2.legendetype = letype
            Map___E11_______CS2.leMin = TAB_Res_Eij_____Min
            Map___E11_______CS2.leMax = TAB_Res_Eij_____Max
            Map___E12_______CS2.colorbartype = cbtype
            Map___E12_______CS2.legendetype = letype
            Map___E12_______CS2.leMin = TAB_Res_Eij_____Min
            Map___E12_______CS2.leMax = TAB_Res_Eij_____Max
            Map___E13_______CS2.colorbartype = cbtype
            Map___E13_______CS2.legendetype = letype
            Map___E13_______CS2.leMin = TAB_Res_Eij_____Min
            Map___E13_______CS2.leMax = TAB_Res_Eij_____Max
            Map___E22_______CS2.colorbartype = cbtype
            Map___E22_______CS2.legendetype = letype
            Map___E22_______CS2.leMin = TAB_Res_Eij_____Min
            Map___E22_______CS2.leMax = TAB_Res_Eij_____Max
            Map___E23_______CS2.colorbartype = cbtype
            Map___E23_______CS2.legendetype = letype
            Map___E23_______CS2.leMin = TAB_Res_Eij_____Min
            Map___E23_______CS2.leMax = TAB_Res_Eij_____Max
            Map___E33_______CS2.colorbartype = cbtype
            Map___E33_______CS2.legendetype = letype
            Map___E33_______CS2.leMin = TAB_Res_Eij_____Min
            Map___E33_______CS2.leMax = TAB_Res_Eij_____Max
            Call TAB_Res___Plot_a_Map(Map___E11_______CS2) : nbmaps_trt = nbmaps_trt + 1
            Call active_PGB(nbmaps_trt, nbmaps, 0, 0)
            Call TAB_Res___Plot_a_Map(Map___E12_______CS2) : nbmaps_trt = nbmaps_trt + 1
            Call active_PGB(nbmaps_trt, nbmaps, 0, 0)
            Call TAB_Res___Plot_a_Map(Map___E13_______CS2) : nbmaps_trt = nbmaps_trt + 1
            Call active_PGB(nbmaps_trt, nbmaps, 0, 0)
            Call TAB_Res___Plot_a_Map(Map___E22_______CS2) : nbmaps_trt = nbmaps_trt + 1
            Call active_PGB(nbmaps_trt, nbmaps, 0, 0)
            Call TAB_Res___Plot_a_Map(Map___E23_______CS2) : nbmaps_trt = nbmaps_trt + 1
            Call active_PGB(nbmaps_trt, nbmaps, 0, 0)
            Call TAB_Res___Plot_a_Map(Map___E33_______CS2) : nbmaps_trt = nbmaps_trt + 1
            Call active_PGB(nbmaps_trt, nbmaps, 0, 0)
        Else
            ' As in the other frames, the six CS2 removals match the six CS2 plots.
            If listmap.Contains(Map___E11_______CS2) = True Then listmap.Remove(Map___E11_______CS2)
            If listmap.Contains(Map___E12_______CS2) = True Then listmap.Remove(Map___E12_______CS2)
            If listmap.Contains(Map___E13_______CS2) = True Then listmap.Remove(Map___E13_______CS2)
            If listmap.Contains(Map___E22_______CS2) = True Then listmap.Remove(Map___E22_______CS2)
            If listmap.Contains(Map___E23_______CS2) = True Then listmap.Remove(Map___E23_______CS2)
            If listmap.Contains(Map___E33_______CS2) = True Then listmap.Remove(Map___E33_______CS2)
        End If
        ' ------- EqVM -------
        If TAB_Res_Plot_EeqVM______ = True Then
            ' The von Mises equivalent strain is converted with the strain unit TAB_Res_Unit_Eij,
            ' but it takes its own EeqVM limits rather than the Eij limits.
            Call Mappings___convert_strains(Map___EVM__________, TAB_Res_Unit_Eij)
            ' The equivalent strain uses "pos", unlike the signed strain components.
            Dim cbtype As String = "pos"
            Dim letype As String = leti
            ' The von Mises strain map gets the same four properties as the components, but with
            ' its own values for colour bar and limits.
            Map___EVM__________.colorbartype = cbtype
            Map___EVM__________.legendetype = letype
            Map___EVM__________.leMin = TAB_Res_EeqVM___Min
            Map___EVM__________.leMax = TAB_Res_EeqVM___Max
            ' This single plot pairs with the +1 counted for TAB_Res_Plot_EeqVM______.
            Call TAB_Res___Plot_a_Map(Map___EVM__________) : nbmaps_trt = nbmaps_trt + 1
            Call active_PGB(nbmaps_trt, nbmaps, 0, 0)
        Else
            ' The equivalent-strain map is dropped alone; the strain components are unaffected by
            ' this flag.
            If listmap.Contains(Map___EVM__________) = True Then listmap.Remove(Map___EVM__________)
        End If
        ' ------- Sij -------
        If TAB_Res_Plot_Sij_____CS1 = True Then
            ' The stress components are converted with TAB_Res_Unit_Sij before the limits are
            ' assigned and before plotting.
            Call Mappings___convert_stresses(Map___S11_______CS1, TAB_Res_Unit_Sij)
            ' All six stress conversions take TAB_Res_Unit_Sij, which is separate from the strain
            ' unit, so strains and stresses can be shown in different units in the same pass.
            Call Mappings___convert_stresses(Map___S12_______CS1, TAB_Res_Unit_Sij)
            Call Mappings___convert_stresses(Map___S13_______CS1, TAB_Res_Unit_Sij)
            Call Mappings___convert_stresses(Map___S22_______CS1, TAB_Res_Unit_Sij)
            Call Mappings___convert_stresses(Map___S23_______CS1, TAB_Res_Unit_Sij)
            Call Mappings___convert_stresses(Map___S33_______CS1, TAB_Res_Unit_Sij)
            ' The six stress components share the Sij limits.
            Dim cbtype As String = "posneg"
            Dim letype As String = leti
            Map___S11_______CS1.colorbartype = cbtype
            Map___S11_______CS1.legendetype = letype
            Map___S11_______CS1.leMin = TAB_Res_Sij_____Min
            Map___S11_______CS1.leMax = TAB_Res_Sij_____Max
            Map___S12_______CS1.colorbartype = cbtype
            Map___S12_______CS1.legendetype = letype
            Map___S12_______CS1.leMin = TAB_Res_Sij_____Min
            Map___S12_______CS1.leMax = TAB_Res_Sij_____Max
            Map___S13_______CS1.colorbartype = cbtype
            Map___S13_______CS1.legendetype = letype
            Map___S13_______CS1.leMin = TAB_Res_Sij_____Min
            Map___S13_______CS1.leMax = TAB_Res_Sij_____Max
            Map___S22_______CS1.colorbartype = cbtype
            Map___S22_______CS1.legendetype = letype
            Map___S22_______CS1.leMin = TAB_Res_Sij_____Min
            Map___S22_______CS1.leMax = TAB_Res_Sij_____Max
            Map___S23_______CS1.colorbartype = cbtype
            Map___S23_______CS1.legendetype = letype
            Map___S23_______CS1.leMin = TAB_Res_Sij_____Min
            Map___S23_______CS1.leMax = TAB_Res_Sij_____Max
            Map___S33_______CS1.colorbartype = cbtype
            Map___S33_______CS1.legendetype = letype
            Map___S33_______CS1.leMin = TAB_Res_Sij_____Min
            Map___S33_______CS1.leMax = TAB_Res_Sij_____Max
            ' Worked progress: with Sij CS1 and SeqVM as the only flags, nbmaps is 6 + 1 + 1 = 8.
            ' This block takes the bar from 1/8 to 7/8, and the SeqVM block finishes at 8/8.
            Call TAB_Res___Plot_a_Map(Map___S11_______CS1) : nbmaps_trt = nbmaps_trt + 1
            Call active_PGB(nbmaps_trt, nbmaps, 0, 0)
            Call TAB_Res___Plot_a_Map(Map___S12_______CS1) : nbmaps_trt = nbmaps_trt + 1
            Call active_PGB(nbmaps_trt, nbmaps, 0, 0)
            Call TAB_Res___Plot_a_Map(Map___S13_______CS1) : nbmaps_trt = nbmaps_trt + 1
            Call active_PGB(nbmaps_trt, nbmaps, 0, 0)
            Call TAB_Res___Plot_a_Map(Map___S22_______CS1) : nbmaps_trt = nbmaps_trt + 1
            Call active_PGB(nbmaps_trt, nbmaps, 0, 0)
            Call TAB_Res___Plot_a_Map(Map___S23_______CS1) : nbmaps_trt = nbmaps_trt + 1
            Call active_PGB(nbmaps_trt, nbmaps, 0, 0)
            Call TAB_Res___Plot_a_Map(Map___S33_______CS1) : nbmaps_trt = nbmaps_trt + 1
            Call active_PGB(nbmaps_trt, nbmaps, 0, 0)
        Else
            ' With the flag off, all six CS1 stress maps leave listmap together.
            If listmap.Contains(Map___S11_______CS1) = True Then listmap.Remove(Map___S11_______CS1)
            If listmap.Contains(Map___S12_______CS1) = True Then listmap.Remove(Map___S12_______CS1)
            If listmap.Contains(Map___S13_______CS1) = True Then listmap.Remove(Map___S13_______CS1)
            If listmap.Contains(Map___S22_______CS1) = True Then listmap.Remove(Map___S22_______CS1)
            If listmap.Contains(Map___S23_______CS1) = True Then listmap.Remove(Map___S23_______CS1)
            If listmap.Contains(Map___S33_______CS1) = True Then listmap.Remove(Map___S33_______CS1)
        End If

        ' The CSc stress block follows CS1 and uses its own six map objects, so styling here does
        ' not touch the CS1 maps.
        If TAB_Res_Plot_Sij_____CSc = True Then
            ' The CSc stress maps use the same unit and limits as CS1.
            Call Mappings___convert_stresses(Map___S11_______CSc, TAB_Res_Unit_Sij)
            Call Mappings___convert_stresses(Map___S12_______CSc, TAB_Res_Unit_Sij)
            Call Mappings___convert_stresses(Map___S13_______CSc, TAB_Res_Unit_Sij)
            Call Mappings___convert_stresses(Map___S22_______CSc, TAB_Res_Unit_Sij)
            Call Mappings___convert_stresses(Map___S23_______CSc, TAB_Res_Unit_Sij)
            Call Mappings___convert_stresses(Map___S33_______CSc, TAB_Res_Unit_Sij)
            Dim cbtype As String = "posneg"
            Dim letype As String = leti
            Map___S11_______CSc.colorbartype = cbtype
            Map___S11_______CSc.legendetype = letype
            Map___S11_______CSc.leMin = TAB_Res_Sij_____Min
            Map___S11_______CSc.leMax = TAB_Res_Sij_____Max
            Map___S12_______CSc.colorbartype = cbtype
            Map___S12_______CSc.legendetype = letype
            Map___S12_______CSc.leMin = TAB_Res_Sij_____Min
            Map___S12_______CSc.leMax = TAB_Res_Sij_____Max
            Map___S13_______CSc.colorbartype = cbtype
            Map___S13_______CSc.legendetype = letype
            Map___S13_______CSc.leMin = TAB_Res_Sij_____Min
            Map___S13_______CSc.leMax = TAB_Res_Sij_____Max
            Map___S22_______CSc.colorbartype = cbtype
            Map___S22_______CSc.legendetype = letype
            Map___S22_______CSc.leMin = TAB_Res_Sij_____Min
            Map___S22_______CSc.leMax = TAB_Res_Sij_____Max
            Map___S23_______CSc.colorbartype = cbtype
            Map___S23_______CSc.legendetype = letype
            Map___S23_______CSc.leMin = TAB_Res_Sij_____Min
            Map___S23_______CSc.leMax = TAB_Res_Sij_____Max
            Map___S33_______CSc.colorbartype = cbtype
            Map___S33_______CSc.legendetype = letype
            Map___S33_______CSc.leMin = TAB_Res_Sij_____Min
            Map___S33_______CSc.leMax = TAB_Res_Sij_____Max
            Call TAB_Res___Plot_a_Map(Map___S11_______CSc) : nbmaps_trt = nbmaps_trt + 1
            Call active_PGB(nbmaps_trt, nbmaps, 0, 0)
            Call TAB_Res___Plot_a_Map(Map___S12_______CSc) : nbmaps_trt = nbmaps_trt + 1
            Call active_PGB(nbmaps_trt, nbmaps, 0, 0)
            Call TAB_Res___Plot_a_Map(Map___S13_______CSc) : nbmaps_trt = nbmaps_trt + 1
            Call active_PGB(nbmaps_trt, nbmaps, 0, 0)
            Call TAB_Res___Plot_a_Map(Map___S22_______CSc) : nbmaps_trt = nbmaps_trt + 1
            Call active_PGB(nbmaps_trt, nbmaps, 0, 0)
            Call TAB_Res___Plot_a_Map(Map___S23_______CSc) : nbmaps_trt = nbmaps_trt + 1
            Call active_PGB(nbmaps_trt, nbmaps, 0, 0)
            Call TAB_Res___Plot_a_Map(Map___S33_______CSc) : nbmaps_trt = nbmaps_trt + 1
            Call active_PGB(nbmaps_trt, nbmaps, 0, 0)
        Else
            ' Only CSc stress maps are dropped here; the other stress frames follow their own
            ' flags.
            If listmap.Contains(Map___S11_______CSc) = True Then listmap.Remove(Map___S11_______CSc)
            If listmap.Contains(Map___S12_______CSc) = True Then listmap.Remove(Map___S12_______CSc)
            If listmap.Contains(Map___S13_______CSc) = True Then listmap.Remove(Map___S13_______CSc)
            If listmap.Contains(Map___S22_______CSc) = True Then listmap.Remove(Map___S22_______CSc)
            If listmap.Contains(Map___S23_______CSc) = True Then listmap.Remove(Map___S23_______CSc)
            If listmap.Contains(Map___S33_______CSc) = True Then listmap.Remove(Map___S33_______CSc)
        End If

        ' The CS2 stress block closes the stress components. With all three stress flags set, it
        ' holds the last 6 of the 18 stress steps.
        If TAB_Res_Plot_Sij_____CS2 = True Then
            ' The CS2 stress maps use the same unit and limits as CS1.
            Call Mappings___convert_stresses(Map___S11_______CS2, TAB_Res_Unit_Sij)
            Call Mappings___convert_stresses(Map___S12_______CS2, TAB_Res_Unit_Sij)
            Call Mappings___convert_stresses(Map___S13_______CS2, TAB_Res_Unit_Sij)
            Call Mappings___convert_stresses(Map___S22_______CS2, TAB_Res_Unit_Sij)
            Call Mappings___convert_stresses(Map___S23_______CS2, TAB_Res_Unit_Sij)
            Call Mappings___convert_stresses(Map___S33_______CS2, TAB_Res_Unit_Sij)
            Dim cbtype As String = "posneg"
            Dim letype As String = leti
            Map___S11_______CS2.colorbartype = cbtype
            Map___S11_______CS2.legendetype = letype
            Map___S11_______CS2.leMin = TAB_Res_Sij_____Min
            Map___S11_______CS2.leMax = TAB_Res_Sij_____Max
            Map___S12_______CS2.colorbartype = cbtype
            Map___S12_______CS2.legendetype = letype
            Map___S12_______CS2.leMin = TAB_Res_Sij_____Min
            Map___S12_______CS2.leMax = TAB_Res_Sij_____Max
            Map___S13_______CS2.colorbartype = cbtype
            Map___S13_______CS2.legendetype = letype
            Map___S13_______CS2.leMin = TAB_Res_Sij_____Min
            Map___S13_______CS2.leMax = TAB_Res_Sij_____Max
            Map___S22_______CS2.colorbartype = cbtype
            Map___S22_______CS2.legendetype = letype
            Map___S22_______CS2.leMin = TAB_Res_Sij_____Min
            Map___S22_______CS2.leMax = TAB_Res_Sij_____Max
            Map___S23_______CS2.colorbartype = cbtype
            Map___S23_______CS2.legendetype = letype
            Map___S23_______CS2.leMin = TAB_Res_Sij_____Min
            Map___S23_______CS2.leMax = TAB_Res_Sij_____Max
            Map___S33_______CS2.colorbartype = cbtype
            Map___S33_______CS2.legendetype = letype
            Map___S33_______CS2.leMin = TAB_Res_Sij_____Min
            Map___S33_______CS2.leMax = TAB_Res_Sij_____Max
            Call TAB_Res___Plot_a_Map(Map___S11_______CS2) : nbmaps_trt = nbmaps_trt + 1
            Call active_PGB(nbmaps_trt, nbmaps, 0, 0)
            Call TAB_Res___Plot_a_Map(Map___S12_______CS2) : nbmaps_trt = nbmaps_trt + 1
            Call active_PGB(nbmaps_trt, nbmaps, 0, 0)
            Call TAB_Res___Plot_a_Map(Map___S13_______CS2) : nbmaps_trt = nbmaps_trt + 1
            Call active_PGB(nbmaps_trt, nbmaps, 0, 0)
            Call TAB_Res___Plot_a_Map(Map___S22_______CS2) : nbmaps_trt = nbmaps_trt + 1
            Call active_PGB(nbmaps_trt, nbmaps, 0, 0)
            Call TAB_Res___Plot_a_Map(Map___S23_______CS2) : nbmaps_trt = nbmaps_trt + 1
            Call active_PGB(nbmaps_trt, nbmaps, 0, 0)
            Call TAB_Res___Plot_a_Map(Map___S33_______CS2) : nbmaps_trt = nbmaps_trt + 1
            Call active_PGB(nbmaps_trt, nbmaps, 0, 0)
        Else
            ' The CS2 stress removals match the six CS2 plots above.
            If listmap.Contains(Map___S11_______CS2) = True Then listmap.Remove(Map___S11_______CS2)
            If listmap.Contains(Map___S12_______CS2) = True Then listmap.Remove(Map___S12_______CS2)
            If listmap.Contains(Map___S13_______CS2) = True Then listmap.Remove(Map___S13_______CS2)
            If listmap.Contains(Map___S22_______CS2) = True Then listmap.Remove(Map___S22_______CS2)
            If listmap.Contains(Map___S23_______CS2) = True Then listmap.Remove(Map___S23_______CS2)
            If listmap.Contains(Map___S33_______CS2) = True Then listmap.Remove(Map___S33_______CS2)
        End If
        ' ------- SeqVM -------
        If TAB_Res_Plot_SeqVM______ = True Then
            ' The von Mises equivalent stress is converted with the stress unit but takes its own
            ' SeqVM limits.
            Call Mappings___convert_stresses(Map___SVM__________, TAB_Res_Unit_Sij)
            ' The equivalent stress uses "pos" with the SeqVM limits, while the signed stress
            ' components use "posneg" with the Sij limits.
            Dim cbtype As String = "pos"
            Dim letype As String = leti
            Map___SVM__________.colorbartype = cbtype
            Map___SVM__________.legendetype = letype
            Map___SVM__________.leMin = TAB_Res_SeqVM___Min
            Map___SVM__________.leMax = TAB_Res_SeqVM___Max
            ' This single plot pairs with the +1 counted for TAB_Res_Plot_SeqVM______.
            Call TAB_Res___Plot_a_Map(Map___SVM__________) : nbmaps_trt = nbmaps_trt + 1
            Call active_PGB(nbmaps_trt, nbmaps, 0, 0)
        Else
            ' The von Mises stress map is dropped alone; the stress components are unaffected by
            ' this flag.
            If listmap.Contains(Map___SVM__________) = True Then listmap.Remove(Map___SVM__________)
        End If

        ' The energy density map is not converted here, so it is plotted in whatever unit its data
        ' already hold, with the Energy limits as stored.
        If TAB_Res_Plot_EnergyDensi = True Then
            Dim cbtype As String = "pos"
            Dim letype As String = leti
            Map___EnergyDensity.colorbartype = cbtype
            Map___EnergyDensity.legendetype = letype
            Map___EnergyDensity.leMin = TAB_Res_Energy__Min
            Map___EnergyDensity.leMax = TAB_Res_Energy__Max
            ' This single plot pairs with the +1 counted for TAB_Res_Plot_EnergyDensi.
            Call TAB_Res___Plot_a_Map(Map___EnergyDensity) : nbmaps_trt = nbmaps_trt + 1
            Call active_PGB(nbmaps_trt, nbmaps, 0, 0)
        Else
            ' With the energy flag off, only Map___EnergyDensity leaves listmap.
            If listmap.Contains(Map___EnergyDensity) = True Then listmap.Remove(Map___EnergyDensity)
        End If

        '-----------------------------------------------------------------------------
        '------------------------------- Plot GND mapping ----------------------------
        '-----------------------------------------------------------------------------

        If TAB_Res_Plot_GND_____CS1 = True Then
            ' The GND total maps, the curvature maps, the curl maps and all the norm maps are
            ' converted with the one unit TAB_Res_Unit_GND, but each group takes its own limits.
            Call Mappings___convert_GND(Map__a12_Total__CS1, TAB_Res_Unit_GND)
            Call Mappings___convert_GND(Map__a21_Total__CS1, TAB_Res_Unit_GND)
            Call Mappings___convert_GND(Map__a13_Total__CS1, TAB_Res_Unit_GND)
            Call Mappings___convert_GND(Map__a23_Total__CS1, TAB_Res_Unit_GND)
            Call Mappings___convert_GND(Map__a33_Total__CS1, TAB_Res_Unit_GND)
            ' The five total components share the GND limits and the "posneg" colour bar.
            Dim cbtype As String = "posneg"
            Dim letype As String = leti
            Map__a12_Total__CS1.colorbartype = cbtype
            Map__a12_Total__CS1.legendetype = letype
            Map__a12_Total__CS1.legendetype = letype
            Map__a12_Total__CS1.leMin = TAB_Res_GND_____Min
            Map__a12_Total__CS1.leMax = TAB_Res_GND_____Max
            Map__a21_Total__CS1.colorbartype = cbtype
            Map__a21_Total__CS1.legendetype = letype
            Map__a21_Total__CS1.legendetype = letype
            Map__a21_Total__CS1.leMin = TAB_Res_GND_____Min
            Map__a21_Total__CS1.leMax = TAB_Res_GND_____Max
            Map__a13_Total__CS1.colorbartype = cbtype
            Map__a13_Total__CS1.legendetype = letype
            Map__a13_Total__CS1.legendetype = letype
            Map__a13_Total__CS1.leMin = TAB_Res_GND_____Min
            Map__a13_Total__CS1.leMax = TAB_Res_GND_____Max
            Map__a23_Total__CS1.colorbartype = cbtype
            Map__a23_Total__CS1.legendetype = letype
            Map__a23_Total__CS1.legendetype = letype
            Map__a23_Total__CS1.leMin = TAB_Res_GND_____Min
            Map__a23_Total__CS1.leMax = TAB_Res_GND_____Max
            Map__a33_Total__CS1.colorbartype = cbtype
            Map__a33_Total__CS1.legendetype = letype
            Map__a33_Total__CS1.legendetype = letype
            Map__a33_Total__CS1.leMin = TAB_Res_GND_____Min
            Map__a33_Total__CS1.leMax = TAB_Res_GND_____Max
            ' Worked progress: with GND CS1 as the only flag, nbmaps is 5 + 1 = 6. The five plots
            ' take the bar from 1/6 to 6/6 in the order a12, a21, a13, a23, a33.
            Call TAB_Res___Plot_a_Map(Map__a12_Total__CS1) : nbmaps_trt = nbmaps_trt + 1
            Call active_PGB(nbmaps_trt, nbmaps, 0, 0)
            Call TAB_Res___Plot_a_Map(Map__a21_Total__CS1) : nbmaps_trt = nbmaps_trt + 1
            Call active_PGB(nbmaps_trt, nbmaps, 0, 0)
            Call TAB_Res___Plot_a_Map(Map__a13_Total__CS1) : nbmaps_trt = nbmaps_trt + 1
            Call active_PGB(nbmaps_trt, nbmaps, 0, 0)
            Call TAB_Res___Plot_a_Map(Map__a23_Total__CS1) : nbmaps_trt = nbmaps_trt + 1
            Call active_PGB(nbmaps_trt, nbmaps, 0, 0)
            Call TAB_Res___Plot_a_Map(Map__a33_Total__CS1) : nbmaps_trt = nbmaps_trt + 1
            Call active_PGB(nbmaps_trt, nbmaps, 0, 0)
        Else
            ' The five removals match the five total components plotted in the other branch.
            If listmap.Contains(Map__a12_Total__CS1) = True Then listmap.Remove(Map__a12_Total__CS1)
            If listmap.Contains(Map__a21_Total__CS1) = True Then listmap.Remove(Map__a21_Total__CS1)
            If listmap.Contains(Map__a13_Total__CS1) = True Then listmap.Remove(Map__a13_Total__CS1)
            If listmap.Contains(Map__a23_Total__CS1) = True Then listmap.Remove(Map__a23_Total__CS1)
            If listmap.Contains(Map__a33_Total__CS1) = True Then listmap.Remove(Map__a33_Total__CS1)
        End If

        ' The GND kinds run in pairs: total CS1 then CSc, curvature CS1 then CSc, curl CS1 then
        ' CSc. Each kind is finished for both frames before the next kind starts.
        If TAB_Res_Plot_GND_____CSc = True Then
            ' The CSc total maps use the same unit and limits as CS1.
            Call Mappings___convert_GND(Map__a12_Total__CSc, TAB_Res_Unit_GND)
            Call Mappings___convert_GND(Map__a21_Total__CSc, TAB_Res_Unit_GND)
            Call Mappings___convert_GND(Map__a13_Total__CSc, TAB_Res_Unit_GND)
            Call Mappings___convert_GND(Map__a23_Total__CSc, TAB_Res_Unit_GND)
            Call Mappings___convert_GND(Map__a33_Total__CSc, TAB_Res_Unit_GND)
            Dim cbtype As String = "posneg"
            Dim letype As String = leti
            Map__a12_Total__CSc.colorbartype = cbtype
            Map__a12_Total__CSc.legendetype = letype
            Map__a12_Total__CSc.leMin = TAB_Res_GND_____Min
            Map__a12_Total__CSc.leMax = TAB_Res_GND_____Max
            Map__a21_Total__CSc.colorbartype = cbtype
            Map__a21_Total__CSc.legendetype = letype
            Map__a21_Total__CSc.leMin = TAB_Res_GND_____Min
            Map__a21_Total__CSc.leMax = TAB_Res_GND_____Max
            Map__a13_Total__CSc.colorbartype = cbtype
            Map__a13_Total__CSc.legendetype = letype
            Map__a13_Total__CSc.leMin = TAB_Res_GND_____Min
            Map__a13_Total__CSc.leMax = TAB_Res_GND_____Max
            Map__a23_Total__CSc.colorbartype = cbtype
            Map__a23_Total__CSc.legendetype = letype
            Map__a23_Total__CSc.leMin = TAB_Res_GND_____Min
            Map__a23_Total__CSc.leMax = TAB_Res_GND_____Max
            Map__a33_Total__CSc.colorbartype = cbtype
            Map__a33_Total__CSc.legendetype = letype
            Map__a33_Total__CSc.leMin = TAB_Res_GND_____Min
            Map__a33_Total__CSc.leMax = TAB_Res_GND_____Max
            ' The plot order a12, a21, a13, a23, a33 is the same as in the CS1 total block.
            Call TAB_Res___Plot_a_Map(Map__a12_Total__CSc) : nbmaps_trt = nbmaps_trt + 1
            Call active_PGB(nbmaps_trt, nbmaps, 0, 0)
            Call TAB_Res___Plot_a_Map(Map__a21_Total__CSc) : nbmaps_trt = nbmaps_trt + 1
            Call active_PGB(nbmaps_trt, nbmaps, 0, 0)
            Call TAB_Res___Plot_a_Map(Map__a13_Total__CSc) : nbmaps_trt = nbmaps_trt + 1
            Call active_PGB(nbmaps_trt, nbmaps, 0, 0)
            Call TAB_Res___Plot_a_Map(Map__a23_Total__CSc) : nbmaps_trt = nbmaps_trt + 1
            Call active_PGB(nbmaps_trt, nbmaps, 0, 0)
            Call TAB_Res___Plot_a_Map(Map__a33_Total__CSc) : nbmaps_trt = nbmaps_trt + 1
            Call active_PGB(nbmaps_trt, nbmaps, 0, 0)
        Else
            ' Only the CSc total maps are dropped here; the CS1 total maps follow their own flag.
            If listmap.Contains(Map__a12_Total__CSc) = True Then listmap.Remove(Map__a12_Total__CSc)
            If listmap.Contains(Map__a21_Total__CSc) = True Then listmap.Remove(Map__a21_Total__CSc)
            If listmap.Contains(Map__a13_Total__CSc) = True Then listmap.Remove(Map__a13_Total__CSc)
            If listmap.Contains(Map__a23_Total__CSc) = True Then listmap.Remove(Map__a23_Total__CSc)
            If listmap.Contains(Map__a33_Total__CSc) = True Then listmap.Remove(Map__a33_Total__CSc)
        End If

        ' Curvature and total have separate flags for each frame. A run can plot the curvature
        ' maps while the total maps are removed from listmap, or the reverse.
        If TAB_Res_Plot_GNDcurv_CS1 = True Then
            ' The curvature maps take the GNDcurv limits, not the GND total limits.
            Call Mappings___convert_GND(Map__a12_Kappa__CS1, TAB_Res_Unit_GND)
            Call Mappings___convert_GND(Map__a21_Kappa__CS1, TAB_Res_Unit_GND)
            Call Mappings___convert_GND(Map__a13_Kappa__CS1, TAB_Res_Unit_GND)
            Call Mappings___convert_GND(Map__a23_Kappa__CS1, TAB_Res_Unit_GND)
            Call Mappings___convert_GND(Map__a33_Kappa__CS1, TAB_Res_Unit_GND)
            Dim cbtype As String = "posneg"
            Dim letype As String = leti
            Map__a12_Kappa__CS1.colorbartype = cbtype
            Map__a12_Kappa__CS1.legendetype = letype
            Map__a12_Kappa__CS1.leMin = TAB_Res_GNDcurv_Min
            Map__a12_Kappa__CS1.leMax = TAB_Res_GNDcurv_Max
            Map__a21_Kappa__CS1.colorbartype = cbtype
            Map__a21_Kappa__CS1.legendetype = letype
            Map__a21_Kappa__CS1.leMin = TAB_Res_GNDcurv_Min
            Map__a21_Kappa__CS1.leMax = TAB_Res_GNDcurv_Max
            Map__a13_Kappa__CS1.colorbartype = cbtype
            Map__a13_Kappa__CS1.legendetype = letype
            Map__a13_Kappa__CS1.leMin = TAB_Res_GNDcurv_Min
            Map__a13_Kappa__CS1.leMax = TAB_Res_GNDcurv_Max
            Map__a23_Kappa__CS1.colorbartype = cbtype
            Map__a23_Kappa__CS1.legendetype = letype
            Map__a23_Kappa__CS1.leMin = TAB_Res_GNDcurv_Min
            Map__a23_Kappa__CS1.leMax = TAB_Res_GNDcurv_Max
            Map__a33_Kappa__CS1.colorbartype = cbtype
            Map__a33_Kappa__CS1.legendetype = letype
            Map__a33_Kappa__CS1.leMin = TAB_Res_GNDcurv_Min
            Map__a33_Kappa__CS1.leMax = TAB_Res_GNDcurv_Max
            ' Worked progress: with GNDcurv CS1 as the only flag, nbmaps is 6, and these five
            ' plots move the bar from 1/6 to 6/6.
            Call TAB_Res___Plot_a_Map(Map__a12_Kappa__CS1) : nbmaps_trt = nbmaps_trt + 1
            Call active_PGB(nbmaps_trt, nbmaps, 0, 0)
            Call TAB_Res___Plot_a_Map(Map__a21_Kappa__CS1) : nbmaps_trt = nbmaps_trt + 1
            Call active_PGB(nbmaps_trt, nbmaps, 0, 0)
            Call TAB_Res___Plot_a_Map(Map__a13_Kappa__CS1) : nbmaps_trt = nbmaps_trt + 1
            Call active_PGB(nbmaps_trt, nbmaps, 0, 0)
            Call TAB_Res___Plot_a_Map(Map__a23_Kappa__CS1) : nbmaps_trt = nbmaps_trt + 1
            Call active_PGB(nbmaps_trt, nbmaps, 0, 0)
            Call TAB_Res___Plot_a_Map(Map__a33_Kappa__CS1) : nbmaps_trt = nbmaps_trt + 1
            Call active_PGB(nbmaps_trt, nbmaps, 0, 0)
        Else
            ' The five curvature removals match the five curvature plots.
            If listmap.Contains(Map__a12_Kappa__CS1) = True Then listmap.Remove(Map__a12_Kappa__CS1)
            If listmap.Contains(Map__a21_Kappa__CS1) = True Then listmap.Remove(Map__a21_Kappa__CS1)
            If listmap.Contains(Map__a13_Kappa__CS1) = True Then listmap.Remove(Map__a13_Kappa__CS1)
            If listmap.Contains(Map__a23_Kappa__CS1) = True Then listmap.Remove(Map__a23_Kappa__CS1)
            If listmap.Contains(Map__a33_Kappa__CS1) = True Then listmap.Remove(Map__a33_Kappa__CS1)
        End If

        ' The CSc curvature block runs after the CS1 curvature block and before either curl block.
        If TAB_Res_Plot_GNDcurv_CSc = True Then
            ' The CSc curvature maps use the same unit and limits as the CS1 curvature maps.
            Call Mappings___convert_GND(Map__a12_Kappa__CSc, TAB_Res_Unit_GND)
            Call Mappings___convert_GND(Map__a21_Kappa__CSc, TAB_Res_Unit_GND)
            Call Mappings___convert_GND(Map__a13_Kappa__CSc, TAB_Res_Unit_GND)
            Call Mappings___convert_GND(Map__a23_Kappa__CSc, TAB_Res_Unit_GND)
            Call Mappings___convert_GND(Map__a33_Kappa__CSc, TAB_Res_Unit_GND)
            Dim cbtype As String = "posneg"
            Dim letype As String = leti
            Map__a12_Kappa__CSc.colorbartype = cbtype
            Map__a12_Kappa__CSc.legendetype = letype
            Map__a12_Kappa__CSc.leMin = TAB_Res_GNDcurv_Min
            Map__a12_Kappa__CSc.leMax = TAB_Res_GNDcurv_Max
            Map__a21_Kappa__CSc.colorbartype = cbtype
            Map__a21_Kappa__CSc.legendetype = letype
            Map__a21_Kappa__CSc.leMin = TAB_Res_GNDcurv_Min
            Map__a21_Kappa__CSc.leMax = TAB_Res_GNDcurv_Max
            Map__a13_Kappa__CSc.colorbartype = cbtype
            Map__a13_Kappa__CSc.legendetype = letype
            Map__a13_Kappa__CSc.leMin = TAB_Res_GNDcurv_Min
            Map__a13_Kappa__CSc.leMax = TAB_Res_GNDcurv_Max
            Map__a23_Kappa__CSc.colorbartype = cbtype
            Map__a23_Kappa__CSc.legendetype = letype
            Map__a23_Kappa__CSc.leMin = TAB_Res_GNDcurv_Min
            Map__a23_Kappa__CSc.leMax = TAB_Res_GNDcurv_Max
            Map__a33_Kappa__CSc.colorbartype = cbtype
            Map__a33_Kappa__CSc.legendetype = letype
            Map__a33_Kappa__CSc.leMin = TAB_Res_GNDcurv_Min
            Map__a33_Kappa__CSc.leMax = TAB_Res_GNDcurv_Max
            Call TAB_Res___Plot_a_Map(Map__a12_Kappa__CSc) : nbmaps_trt = nbmaps_trt + 1
            Call active_PGB(nbmaps_trt, nbmaps, 0, 0)
            Call TAB_Res___Plot_a_Map(Map__a21_Kappa__CSc) : nbmaps_trt = nbmaps_trt + 1
            Call active_PGB(nbmaps_trt, nbmaps, 0, 0)
            Call TAB_Res___Plot_a_Map(Map__a13_Kappa__CSc) : nbmaps_trt = nbmaps_trt + 1
            Call active_PGB(nbmaps_trt, nbmaps, 0, 0)
            Call TAB_Res___Plot_a_Map(Map__a23_Kappa__CSc) : nbmaps_trt = nbmaps_trt + 1
            Call active_PGB(nbmaps_trt, nbmaps, 0, 0)
            Call TAB_Res___Plot_a_Map(Map__a33_Kappa__CSc) : nbmaps_trt = nbmaps_trt + 1
            Call active_PGB(nbmaps_trt, nbmaps, 0, 0)
        Else
            ' Only the CSc curvature maps are dropped here.
            If listmap.Contains(Map__a12_Kappa__CSc) = True Then listmap.Remove(Map__a12_Kappa__CSc)
            If listmap.Contains(Map__a21_Kappa__CSc) = True Then listmap.Remove(Map__a21_Kappa__CSc)
            If listmap.Contains(Map__a13_Kappa__CSc) = True Then listmap.Remove(Map__a13_Kappa__CSc)
            If listmap.Contains(Map__a23_Kappa__CSc) = True Then listmap.Remove(Map__a23_Kappa__CSc)
            If listmap.Contains(Map__a33_Kappa__CSc) = True Then listmap.Remove(Map__a33_Kappa__CSc)
        End If

        ' Worked count: with total, curvature and curl all set for CS1 only, the CS1 GND maps take
        ' 5 + 5 + 3 = 13 steps, drawn in that order.
        If TAB_Res_Plot_GNDcurl_CS1 = True Then
            ' Only a13, a23 and a33 exist for the curl maps, which is why this group counts 3 and
            ' not 5.
            Call Mappings___convert_GND(Map__a13_CurlE__CS1, TAB_Res_Unit_GND)
            Call Mappings___convert_GND(Map__a23_CurlE__CS1, TAB_Res_Unit_GND)
            Call Mappings___convert_GND(Map__a33_CurlE__CS1, TAB_Res_Unit_GND)
            Dim cbtype As String = "posneg"
            Dim letype As String = leti
            Map__a13_CurlE__CS1.colorbartype = cbtype
            Map__a13_CurlE__CS1.legendetype = letype
            ' The curl maps read TAB_Res_GNDcurl_Min and TAB_Res_GNDcurl_Max, a third limit pair
            ' separate from both the total pair and the curvature pair.
            Map__a13_CurlE__CS1.leMin = TAB_Res_GNDcurl_Min
            Map__a13_CurlE__CS1.leMax = TAB_Res_GNDcurl_Max
            Map__a23_CurlE__CS1.colorbartype = cbtype
            Map__a23_CurlE__CS1.legendetype = letype
            Map__a23_CurlE__CS1.leMin = TAB_Res_GNDcurl_Min
            Map__a23_CurlE__CS1.leMax = TAB_Res_GNDcurl_Max
            Map__a33_CurlE__CS1.colorbartype = cbtype
            Map__a33_CurlE__CS1.legendetype = letype
            Map__a33_CurlE__CS1.leMin = TAB_Res_GNDcurl_Min
            Map__a33_CurlE__CS1.leMax = TAB_Res_GNDcurl_Max
            Call TAB_Res___Plot_a_Map(Map__a13_CurlE__CS1) : nbmaps_trt = nbmaps_trt + 1
            Call active_PGB(nbmaps_trt, nbmaps, 0, 0)
            Call TAB_Res___Plot_a_Map(Map__a23_CurlE__CS1) : nbmaps_trt = nbmaps_trt + 1
            Call active_PGB(nbmaps_trt, nbmaps, 0, 0)
            Call TAB_Res___Plot_a_Map(Map__a33_CurlE__CS1) : nbmaps_trt = nbmaps_trt + 1
            Call active_PGB(nbmaps_trt, nbmaps, 0, 0)
        Else
            ' The three curl removals match the three curl plots; there are no a12 or a21 curl
            ' maps to remove.
            If listmap.Contains(Map__a13_CurlE__CS1) = True Then listmap.Remove(Map__a13_CurlE__CS1)
            If listmap.Contains(Map__a23_CurlE__CS1) = True Then listmap.Remove(Map__a23_CurlE__CS1)
            If listmap.Contains(Map__a33_CurlE__CS1) = True Then listmap.Remove(Map__a33_CurlE__CS1)
        End If

        ' The CSc curl block is the last frame-specific GND group before the norm maps.
        If TAB_Res_Plot_GNDcurl_CSc = True Then
            ' The CSc curl maps use the same unit and GNDcurl limits as CS1.
            Call Mappings___convert_GND(Map__a13_CurlE__CSc, TAB_Res_Unit_GND)
            Call Mappings___convert_GND(Map__a23_CurlE__CSc, TAB_Res_Unit_GND)
            Call Mappings___convert_GND(Map__a33_CurlE__CSc, TAB_Res_Unit_GND)
            Dim cbtype As String = "posneg"
            Dim letype As String = leti
            Map__a13_CurlE__CSc.colorbartype = cbtype
            Map__a13_CurlE__CSc.legendetype = letype
            Map__a13_CurlE__CSc.leMin = TAB_Res_GNDcurl_Min
            Map__a13_CurlE__CSc.leMax = TAB_Res_GNDcurl_Max
            Map__a23_CurlE__CSc.colorbartype = cbtype
            Map__a23_CurlE__CSc.legendetype = letype
            Map__a23_CurlE__CSc.leMin = TAB_Res_GNDcurl_Min
            Map__a23_CurlE__CSc.leMax = TAB_Res_GNDcurl_Max
            Map__a33_CurlE__CSc.colorbartype = cbtype
            Map__a33_CurlE__CSc.legendetype = letype
            Map__a33_CurlE__CSc.leMin = TAB_Res_GNDcurl_Min
            Map__a33_CurlE__CSc.leMax = TAB_Res_GNDcurl_Max
            Call TAB_Res___Plot_a_Map(Map__a13_CurlE__CSc) : nbmaps_trt = nbmaps_trt + 1
            Call active_PGB(nbmaps_trt, nbmaps, 0, 0)
            Call TAB_Res___Plot_a_Map(Map__a23_CurlE__CSc) : nbmaps_trt = nbmaps_trt + 1
            Call active_PGB(nbmaps_trt, nbmaps, 0, 0)
            Call TAB_Res___Plot_a_Map(Map__a33_CurlE__CSc) : nbmaps_trt = nbmaps_trt + 1
            Call active_PGB(nbmaps_trt, nbmaps, 0, 0)
        Else
            ' Only the CSc curl maps are dropped here.
            If listmap.Contains(Map__a13_CurlE__CSc) = True Then listmap.Remove(Map__a13_CurlE__CSc)
            If listmap.Contains(Map__a23_CurlE__CSc) = True Then listmap.Remove(Map__a23_CurlE__CSc)
            If listmap.Contains(Map__a33_CurlE__CSc) = True Then listmap.Remove(Map__a33_CurlE__CSc)
        End If

        ' Unlike the other GND groups, the norm flag has no frame suffix. This one flag covers
        ' both Map__anorm_Total___ and Map__anorm_Kappa___.
        If TAB_Res_Plot_GNDnorm____ = True Then
            ' Both norm maps are converted with the GND unit and then share one colour-bar type,
            ' one legend type and the GNDnorm limits.
            Call Mappings___convert_GND(Map__anorm_Total___, TAB_Res_Unit_GND)
            Call Mappings___convert_GND(Map__anorm_Kappa___, TAB_Res_Unit_GND)
            Dim cbtype As String = "pos"
            Dim letype As String = leti
            ' Only the norm maps can switch to the log legend; every signed map keeps the default
            ' legend type.
            If TAB_Res_PlotOpt_Logscale = True Then letype = cbti
            ' letype is settled before either norm map is styled, so both norm maps share the same
            ' legend type in a pass. With TAB_Res_PlotOpt_Logscale set both get cbti, and
            ' otherwise both get leti.
            Map__anorm_Total___.colorbartype = cbtype
            Map__anorm_Total___.legendetype = letype
            Map__anorm_Total___.leMin = TAB_Res_GNDnorm_Min
            Map__anorm_Total___.leMax = TAB_Res_GNDnorm_Max
            Map__anorm_Kappa___.colorbartype = cbtype
            Map__anorm_Kappa___.legendetype = letype
            Map__anorm_Kappa___.leMin = TAB_Res_GNDnorm_Min
            Map__anorm_Kappa___.leMax = TAB_Res_GNDnorm_Max
            ' The total norm is drawn before the curvature norm. Together they are the 2 steps
            ' counted for TAB_Res_Plot_GNDnorm____.
            Call TAB_Res___Plot_a_Map(Map__anorm_Total___) : nbmaps_trt = nbmaps_trt + 1
            Call active_PGB(nbmaps_trt, nbmaps, 0, 0)
            Call TAB_Res___Plot_a_Map(Map__anorm_Kappa___) : nbmaps_trt = nbmaps_trt + 1
            Call active_PGB(nbmaps_trt, nbmaps, 0, 0)
        Else
            ' Both norm maps are dropped together, because one flag governs both.
            If listmap.Contains(Map__anorm_Total___) = True Then listmap.Remove(Map__anorm_Total___)
            If listmap.Contains(Map__anorm_Kappa___) = True Then listmap.Remove(Map__anorm_Kappa___)
        End If

        ' The iteration-count map is not unit-converted; it is plotted with the NbIter limits as
        ' stored.
        If TAB_Res_Plot_ICGN_NbIter = True Then
            Dim cbtype As String = "pos"
            Dim letype As String = leti
            Map__ICGN_SR_NbIter.colorbartype = cbtype
            Map__ICGN_SR_NbIter.legendetype = letype
            Map__ICGN_SR_NbIter.leMin = TAB_Res_NbIter__Min
            Map__ICGN_SR_NbIter.leMax = TAB_Res_NbIter__Max
            ' The iteration count is the only single-map ICGN group; each residual group below
            ' takes two steps.
            Call TAB_Res___Plot_a_Map(Map__ICGN_SR_NbIter) : nbmaps_trt = nbmaps_trt + 1
            Call active_PGB(nbmaps_trt, nbmaps, 0, 0)
        Else
            ' With the flag off, only the iteration-count map leaves listmap.
            If listmap.Contains(Map__ICGN_SR_NbIter) = True Then listmap.Remove(Map__ICGN_SR_NbIter)
        End If

        ' The average and deviation maps of the initial residual share the RsdIni limits, so the
        ' two can be compared on one scale.
        If TAB_Res_Plot_ICGN_RsdIni = True Then
            Dim cbtype As String = "pos"
            Dim letype As String = leti
            Map__ICGN_IG_RsdAvg.colorbartype = cbtype
            Map__ICGN_IG_RsdAvg.legendetype = letype
            Map__ICGN_IG_RsdAvg.leMin = TAB_Res_RsdIni__Min
            Map__ICGN_IG_RsdAvg.leMax = TAB_Res_RsdIni__Max
            Map__ICGN_IG_RsdDev.colorbartype = cbtype
            Map__ICGN_IG_RsdDev.legendetype = letype
            Map__ICGN_IG_RsdDev.leMin = TAB_Res_RsdIni__Min
            Map__ICGN_IG_RsdDev.leMax = TAB_Res_RsdIni__Max
            ' The average map is drawn before the deviation map. Both advance the bar, matching
            ' the +2 counted for RsdIni.
            Call TAB_Res___Plot_a_Map(Map__ICGN_IG_RsdAvg) : nbmaps_trt = nbmaps_trt + 1
            Call active_PGB(nbmaps_trt, nbmaps, 0, 0)
            Call TAB_Res___Plot_a_Map(Map__ICGN_IG_RsdDev) : nbmaps_trt = nbmaps_trt + 1
            Call active_PGB(nbmaps_trt, nbmaps, 0, 0)
        Else
            ' The initial-residual average and deviation maps leave listmap together.
            If listmap.Contains(Map__ICGN_IG_RsdAvg) = True Then listmap.Remove(Map__ICGN_IG_RsdAvg)
            If listmap.Contains(Map__ICGN_IG_RsdDev) = True Then listmap.Remove(Map__ICGN_IG_RsdDev)
        End If

        ' The final-residual maps share their own RsdFin limits, which are separate from the
        ' initial-residual ones.
        If TAB_Res_Plot_ICGN_RsdFin = True Then
            Dim cbtype As String = "pos"
            Dim letype As String = leti
            Map__ICGN_SR_RsdAvg.colorbartype = cbtype
            Map__ICGN_SR_RsdAvg.legendetype = letype
            Map__ICGN_SR_RsdAvg.leMin = TAB_Res_RsdFin__Min
            Map__ICGN_SR_RsdAvg.leMax = TAB_Res_RsdFin__Max
            Map__ICGN_SR_RsdDev.colorbartype = cbtype
            Map__ICGN_SR_RsdDev.legendetype = letype
            Map__ICGN_SR_RsdDev.leMin = TAB_Res_RsdFin__Min
            Map__ICGN_SR_RsdDev.leMax = TAB_Res_RsdFin__Max
            ' Worked progress: with RsdIni and RsdFin as the only flags, nbmaps is 2 + 2 + 1 = 5.
            ' RsdIni takes the bar to 3/5, and these two plots finish at 5/5.
            Call TAB_Res___Plot_a_Map(Map__ICGN_SR_RsdAvg) : nbmaps_trt = nbmaps_trt + 1
            Call active_PGB(nbmaps_trt, nbmaps, 0, 0)
            Call TAB_Res___Plot_a_Map(Map__ICGN_SR_RsdDev) : nbmaps_trt = nbmaps_trt + 1
            Call active_PGB(nbmaps_trt, nbmaps, 0, 0)
        Else
            ' The final-residual maps leave listmap together, independently of the
            ' initial-residual maps.
            If listmap.Contains(Map__ICGN_SR_RsdAvg) = True Then listmap.Remove(Map__ICGN_SR_RsdAvg)
            If listmap.Contains(Map__ICGN_SR_RsdDev) = True Then listmap.Remove(Map__ICGN_SR_RsdDev)
        End If
        ' Remove Gravity
        If listmap.Contains(map_GRAV_1) = True Then listmap.Remove(map_GRAV_1)
        ' Like map_GRAV_1 above, map_GRAV_2 and map_GRAV_3 are dropped from listmap on every run,
        ' whatever flags are set. They take no progress step.
        If listmap.Contains(map_GRAV_2) = True Then listmap.Remove(map_GRAV_2)
        If listmap.Contains(map_GRAV_3) = True Then listmap.Remove(map_GRAV_3)

        ' ------- WIJ INDEXING -------
        If TAB_Res_Plot_Wij_IND_CS1 = True Then
            ' The indexing rotation maps exist for CS1 only. They use the Wij unit but their own
            ' Wij_IND limits.
            Call Mappings___convert_angles(Map___W32_Index_CS1, TAB_Res_Unit_Wij)
            Call Mappings___convert_angles(Map___W13_Index_CS1, TAB_Res_Unit_Wij)
            Call Mappings___convert_angles(Map___W21_Index_CS1, TAB_Res_Unit_Wij)
            Dim cbtype As String = "posneg"
            Dim letype As String = leti
            Map___W32_Index_CS1.colorbartype = cbtype
            Map___W32_Index_CS1.legendetype = letype
            Map___W32_Index_CS1.leMin = TAB_Res_Wij_IND_Min
            Map___W32_Index_CS1.leMax = TAB_Res_Wij_IND_Max
            Map___W13_Index_CS1.colorbartype = cbtype
            Map___W13_Index_CS1.legendetype = letype
            Map___W13_Index_CS1.leMin = TAB_Res_Wij_IND_Min
            Map___W13_Index_CS1.leMax = TAB_Res_Wij_IND_Max
            Map___W21_Index_CS1.colorbartype = cbtype
            Map___W21_Index_CS1.legendetype = letype
            Map___W21_Index_CS1.leMin = TAB_Res_Wij_IND_Min
            Map___W21_Index_CS1.leMax = TAB_Res_Wij_IND_Max
            ' These are the first steps after the gravity removals. For example, with Wij CS1 and
            ' Wij_IND as the only flags, nbmaps is 3 + 3 + 1 = 7, and this block moves the bar
            ' from 4/7 to 7/7.
            Call TAB_Res___Plot_a_Map(Map___W32_Index_CS1) : nbmaps_trt = nbmaps_trt + 1
            Call active_PGB(nbmaps_trt, nbmaps, 0, 0)
            Call TAB_Res___Plot_a_Map(Map___W13_Index_CS1) : nbmaps_trt = nbmaps_trt + 1
            Call active_PGB(nbmaps_trt, nbmaps, 0, 0)
            Call TAB_Res___Plot_a_Map(Map___W21_Index_CS1) : nbmaps_trt = nbmaps_trt + 1
            Call active_PGB(nbmaps_trt, nbmaps, 0, 0)
        Else
            ' Only the three indexing rotation maps are dropped here; the CS1, CSc and CS2
            ' rotation maps follow their own flags.
            If listmap.Contains(Map___W32_Index_CS1) = True Then listmap.Remove(Map___W32_Index_CS1)
            If listmap.Contains(Map___W13_Index_CS1) = True Then listmap.Remove(Map___W13_Index_CS1)
            If listmap.Contains(Map___W21_Index_CS1) = True Then listmap.Remove(Map___W21_Index_CS1)
        End If

        ' ------- Deso INDEXING -------
        If TAB_Res_Plot_Deso_IND___ = True Then
            ' The indexing misorientation map uses the rotation unit, like the other
            ' misorientation map, with its own DesoIND limits.
            Call Mappings___convert_angles(Map___Deso_Indexing, TAB_Res_Unit_Wij)
            ' The indexing misorientation map uses the unsigned "pos" colour bar, like the other
            ' misorientation map.
            Dim cbtype As String = "pos"
            Dim letype As String = leti
            Map___Deso_Indexing.colorbartype = cbtype
            Map___Deso_Indexing.legendetype = letype
            Map___Deso_Indexing.leMin = TAB_Res_DesoIND_Min
            Map___Deso_Indexing.leMax = TAB_Res_DesoIND_Max
            ' This single plot pairs with the +1 counted for TAB_Res_Plot_Deso_IND___.
            Call TAB_Res___Plot_a_Map(Map___Deso_Indexing) : nbmaps_trt = nbmaps_trt + 1
            Call active_PGB(nbmaps_trt, nbmaps, 0, 0)
            ' map_GRAV_D is dropped from listmap only in this branch, after the indexing
            ' misorientation map has been plotted. When the flag is off, it is left in listmap.
            If listmap.Contains(map_GRAV_D) = True Then listmap.Remove(map_GRAV_D)
        ElseIf listmap.Contains(Map___Deso_Indexing) = True Then
            ' This has the same ElseIf shape as the Deso block, so the removal test runs only when
            ' the indexing misorientation flag is off.
            Call listmap.Remove(Map___Deso_Indexing)
        End If
        ' ------- GND CS1 INDEXING -------
        If TAB_Res_Plot_GND_IND_CS1 = True Then
            ' The indexing GND maps exist for CS1 only. They use the GND unit with their own
            ' GND_IND limits.
            Call Mappings___convert_GND(Map__a12_Index__CS1, TAB_Res_Unit_GND)
            ' The indexing GND maps take the same GND unit as the total, curvature and curl maps,
            ' so one unit choice applies to every GND map drawn in this pass.
            Call Mappings___convert_GND(Map__a21_Index__CS1, TAB_Res_Unit_GND)
            Call Mappings___convert_GND(Map__a13_Index__CS1, TAB_Res_Unit_GND)
            Call Mappings___convert_GND(Map__a23_Index__CS1, TAB_Res_Unit_GND)
            Call Mappings___convert_GND(Map__a33_Index__CS1, TAB_Res_Unit_GND)
            Dim cbtype As String = "posneg"
            Dim letype As String = leti
            Map__a12_Index__CS1.colorbartype = cbtype
            Map__a12_Index__CS1.legendetype = letype
            Map__a12_Index__CS1.leMin = TAB_Res_GND_IND_Min
            Map__a12_Index__CS1.leMax = TAB_Res_GND_IND_Max
            Map__a21_Index__CS1.colorbartype = cbtype
            Map__a21_Index__CS1.legendetype = letype
            Map__a21_Index__CS1.leMin = TAB_Res_GND_IND_Min
            Map__a21_Index__CS1.leMax = TAB_Res_GND_IND_Max
            Map__a13_Index__CS1.colorbartype = cbtype
            Map__a13_Index__CS1.legendetype = letype
            Map__a13_Index__CS1.leMin = TAB_Res_GND_IND_Min
            Map__a13_Index__CS1.leMax = TAB_Res_GND_IND_Max
            Map__a23_Index__CS1.colorbartype = cbtype
            Map__a23_Index__CS1.legendetype = letype
            Map__a23_Index__CS1.leMin = TAB_Res_GND_IND_Min
            Map__a23_Index__CS1.leMax = TAB_Res_GND_IND_Max
            Map__a33_Index__CS1.colorbartype = cbtype
            Map__a33_Index__CS1.legendetype = letype
            Map__a33_Index__CS1.leMin = TAB_Res_GND_IND_Min
            Map__a33_Index__CS1.leMax = TAB_Res_GND_IND_Max
            ' Worked progress: with every flag set, 87 of the 93 steps are done when this block
            ' starts. Its five plots take the bar to 92/93, and the indexing norm map brings it to
            ' 93/93.
            Call TAB_Res___Plot_a_Map(Map__a12_Index__CS1) : nbmaps_trt = nbmaps_trt + 1
            Call active_PGB(nbmaps_trt, nbmaps, 0, 0)
            Call TAB_Res___Plot_a_Map(Map__a21_Index__CS1) : nbmaps_trt = nbmaps_trt + 1
            Call active_PGB(nbmaps_trt, nbmaps, 0, 0)
            Call TAB_Res___Plot_a_Map(Map__a13_Index__CS1) : nbmaps_trt = nbmaps_trt + 1
            Call active_PGB(nbmaps_trt, nbmaps, 0, 0)
            Call TAB_Res___Plot_a_Map(Map__a23_Index__CS1) : nbmaps_trt = nbmaps_trt + 1
            Call active_PGB(nbmaps_trt, nbmaps, 0, 0)
            Call TAB_Res___Plot_a_Map(Map__a33_Index__CS1) : nbmaps_trt = nbmaps_trt + 1
            Call active_PGB(nbmaps_trt, nbmaps, 0, 0)
        Else
            ' The five indexing GND removals match the five plots in the other branch.
            If listmap.Contains(Map__a12_Index__CS1) = True Then listmap.Remove(Map__a12_Index__CS1)
            If listmap.Contains(Map__a21_Index__CS1) = True Then listmap.Remove(Map__a21_Index__CS1)
            If listmap.Contains(Map__a13_Index__CS1) = True Then listmap.Remove(Map__a13_Index__CS1)
            If listmap.Contains(Map__a23_Index__CS1) = True Then listmap.Remove(Map__a23_Index__CS1)
            If listmap.Contains(Map__a33_Index__CS1) = True Then listmap.Remove(Map__a33_Index__CS1)
        End If
        ' ------- GND NORM INDEXING -------
        If TAB_Res_Plot_GNDnorm_IND = True Then
            ' The indexing norm map follows the same log-legend rule as the other norm maps, with
            ' its own GNDnoIND limits.
            Call Mappings___convert_GND(Map__anorm_Indexing, TAB_Res_Unit_GND)
            Dim cbtype As String = "pos"
            Dim letype As String = leti
            If TAB_Res_PlotOpt_Logscale = True Then letype = cbti
            Map__anorm_Indexing.colorbartype = cbtype
            Map__anorm_Indexing.legendetype = letype
            Map__anorm_Indexing.leMin = TAB_Res_GNDnoINDMin
            Map__anorm_Indexing.leMax = TAB_Res_GNDnoINDMax
            ' With every flag set, this is the last step, and the bar reaches 93/93 before the
            ' list views are rebuilt.
            Call TAB_Res___Plot_a_Map(Map__anorm_Indexing) : nbmaps_trt = nbmaps_trt + 1
            Call active_PGB(nbmaps_trt, nbmaps, 0, 0)
        Else
            ' With the flag off, only the indexing norm map leaves listmap; the other two norm
            ' maps follow TAB_Res_Plot_GNDnorm____.
            If listmap.Contains(Map__anorm_Indexing) = True Then listmap.Remove(Map__anorm_Indexing)
        End If
#End Region

        ' Charge les maps dans la listview
        Call EBSD_Interface.CreateMyListView()
        ' Both list views are rebuilt only after every removal above, so they reflect the final
        ' state of listmap for this pass.
        Call TAB_Map___Create_ListView()

        ' When the counts match, nbmaps_trt equals nbmaps here and the bar has reached its total
        ' before it is closed.
        Call fin_PGB()

    End Sub

#End Region

End Class
