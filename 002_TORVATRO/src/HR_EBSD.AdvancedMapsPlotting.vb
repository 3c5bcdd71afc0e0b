' Draws the result maps the user has ticked and drops the unticked ones from listmap, all in one
' method of the HR_EBSD form, with System.Math imported so Abs can be called unqualified. A
' progress bar is sized first from the same flags that later choose which blocks run, then
' advanced once per plotted map. Each enabled group converts its maps to the chosen unit, sets the
' colour-bar type, legend type and range, and passes each map to TAB_Res___Plot_a_Map. The
' difference maps are first rewritten in place, pixel by pixel, as absolute or signed values.
' After every group is handled, the two list views are rebuilt and the progress bar is closed, so
' the lists are built only once listmap holds its final contents.
Imports System.Math

Partial Public Class HR_EBSD
    Inherits Form

    ''' <summary>
    ''' Runs a fixed sequence: count the maps, start the progress bar, optionally rebuild the
    ''' exclusion mask, then take each map group in a fixed order. For every group the flag either
    ''' plots its maps or removes them from listmap, never both. The progress steps per group added
    ''' to nbMaps must equal the number of TAB_Res___Plot_a_Map calls in that group's block, or the
    ''' bar will stop short of or run past its total.
    ''' </summary>
    Private Sub TAB_Adv___Plot_Maps()
        ' Given to every map below as its legendetype. Nothing in this method changes it, so all
        ' maps plotted here share one legend type.
        Dim scalarbarformat As String = ""

        ' nbMaps is the total number of progress steps and cntMaps is the number done so far; both
        ' are Single because active_PGB is passed them directly. For example, with only
        ' TAB_Adv_Plot_Wij_IG__CSd and TAB_Adv_Plot_Eij_SR__CSd set, nbMaps is 3 + 6, plus 1
        ' below, which gives 10.
        Dim nbMaps = 0.0F
        Dim cntMaps = 0.0F
        If TAB_Adv_Plot_Wij_IG__CSd = True Then nbMaps += 3.0F
        If TAB_Adv_Plot_Wij_IG__CS1 = True Then nbMaps += 3.0F
        If TAB_Adv_Plot_Dis_IG_____ = True Then nbMaps += 1.0F
        If TAB_Adv_Plot_hij_IG__CSd = True Then nbMaps += 8.0F
        If TAB_Adv_Plot_Wij_SR__CSd = True Then nbMaps += 3.0F
        If TAB_Adv_Plot_Eij_SR__CSd = True Then nbMaps += 6.0F
        If TAB_Adv_Plot_hij_SR__CSd = True Then nbMaps += 8.0F
        If TAB_Adv_Plot_IGvsSR__Wij_CSd = True Then nbMaps += 3.0F
        If TAB_Adv_Plot_IGvsSR__Dis____ = True Then nbMaps += 1.0F
        If TAB_Adv_Plot_INDvsSR_Wij_CS1 = True Then nbMaps += 3.0F
        If TAB_Adv_Plot_INDvsSR_Dis____ = True Then nbMaps += 1.0F
        If TAB_Adv_Plot_FMT_PH_____ = True Then nbMaps += 1.0F
        If TAB_Adv_Plot_FMT_Scale__ = True Then nbMaps += 1.0F
        If TAB_Adv_Plot_FMT_RotZ___ = True Then nbMaps += 1.0F
        If TAB_Adv_Plot_FT__PH_____ = True Then nbMaps += 1.0F
        If TAB_Adv_Plot_FT__ShiftXY = True Then nbMaps += 2.0F

        ' Adds one step for the exclusion-mask stage, which is counted whether or not the mask is
        ' actually rebuilt. So even when no map flag is set, nbMaps is 1 and the bar still
        ' completes.
        nbMaps += 1.0

        ' Opens the progress display with its message and reports 0 of nbMaps before any work
        ' starts.
        debut_PGB("Plotting maps...", 0, 0) : active_PGB(cntMaps, nbMaps, 0, 0)


        ' The mask is rebuilt from Pix_Exclu only when this option is set, and always before any
        ' map is drawn. Otherwise the existing mask is left as it is.
        If TAB_Res_PlotOpt_Exclu_Update = True Then
            TAB_Res___set_Exclusion_Mask(Pix_Exclu)
        End If

        ' This step pairs with the extra 1 added to nbMaps and is taken even when the mask was not
        ' rebuilt.
        cntMaps += 1.0 : active_PGB(cntMaps, nbMaps, 0, 0)

        'Plot Maps W32_IG, W13_IG, W21_IG_____________________________________________________________________
        If TAB_Adv_Plot_Wij_IG__CSd = True Then

            ' Each component is converted to the unit held in TAB_Adv_Unit_Wij before its
            ' colour-bar range is set and before it is drawn.
            Mappings___convert_angles(Map___W32_IG____CSd, TAB_Adv_Unit_Wij)
            Mappings___convert_angles(Map___W13_IG____CSd, TAB_Adv_Unit_Wij)
            Mappings___convert_angles(Map___W21_IG____CSd, TAB_Adv_Unit_Wij)

            ' All three components share the TAB_Adv_Wij_IG__Min/Max range and the "posneg" colour
            ' bar, so one colour stands for the same value on each of the three maps.
            With Map___W32_IG____CSd : .colorbartype = "posneg" : .legendetype = scalarbarformat : .leMin = TAB_Adv_Wij_IG__Min : .leMax = TAB_Adv_Wij_IG__Max : End With
            With Map___W13_IG____CSd : .colorbartype = "posneg" : .legendetype = scalarbarformat : .leMin = TAB_Adv_Wij_IG__Min : .leMax = TAB_Adv_Wij_IG__Max : End With
            With Map___W21_IG____CSd : .colorbartype = "posneg" : .legendetype = scalarbarformat : .leMin = TAB_Adv_Wij_IG__Min : .leMax = TAB_Adv_Wij_IG__Max : End With

            ' Each plot is followed at once by one progress step, three in all, which matches the
            ' 3 added to nbMaps for this flag.
            TAB_Res___Plot_a_Map(Map___W32_IG____CSd) : cntMaps += 1.0 : active_PGB(cntMaps, nbMaps, 0, 0)
            TAB_Res___Plot_a_Map(Map___W13_IG____CSd) : cntMaps += 1.0 : active_PGB(cntMaps, nbMaps, 0, 0)
            TAB_Res___Plot_a_Map(Map___W21_IG____CSd) : cntMaps += 1.0 : active_PGB(cntMaps, nbMaps, 0, 0)

        Else

            ' When the group is off, its maps are taken out of listmap if they are there. A map
            ' plotted on an earlier run therefore does not stay listed once its flag is cleared.
            If listmap.Contains(Map___W32_IG____CSd) = True Then listmap.Remove(Map___W32_IG____CSd)
            If listmap.Contains(Map___W13_IG____CSd) = True Then listmap.Remove(Map___W13_IG____CSd)
            If listmap.Contains(Map___W21_IG____CSd) = True Then listmap.Remove(Map___W21_IG____CSd)

        End If

        'Plot Maps W32_IG, W13_IG, W21_IG_____________________________________________________________________
        If TAB_Adv_Plot_Wij_IG__CS1 = True Then

            ' This group uses the _CS1 versions of the three maps but the same unit conversion and
            ' the same TAB_Adv_Wij_IG__Min/Max range as the _CSd group above.
            Mappings___convert_angles(Map___W32_IG____CS1, TAB_Adv_Unit_Wij)
            Mappings___convert_angles(Map___W13_IG____CS1, TAB_Adv_Unit_Wij)
            Mappings___convert_angles(Map___W21_IG____CS1, TAB_Adv_Unit_Wij)

            With Map___W32_IG____CS1 : .colorbartype = "posneg" : .legendetype = scalarbarformat : .leMin = TAB_Adv_Wij_IG__Min : .leMax = TAB_Adv_Wij_IG__Max : End With
            With Map___W13_IG____CS1 : .colorbartype = "posneg" : .legendetype = scalarbarformat : .leMin = TAB_Adv_Wij_IG__Min : .leMax = TAB_Adv_Wij_IG__Max : End With
            With Map___W21_IG____CS1 : .colorbartype = "posneg" : .legendetype = scalarbarformat : .leMin = TAB_Adv_Wij_IG__Min : .leMax = TAB_Adv_Wij_IG__Max : End With

            TAB_Res___Plot_a_Map(Map___W32_IG____CS1) : cntMaps += 1.0 : active_PGB(cntMaps, nbMaps, 0, 0)
            TAB_Res___Plot_a_Map(Map___W13_IG____CS1) : cntMaps += 1.0 : active_PGB(cntMaps, nbMaps, 0, 0)
            TAB_Res___Plot_a_Map(Map___W21_IG____CS1) : cntMaps += 1.0 : active_PGB(cntMaps, nbMaps, 0, 0)

        Else

            If listmap.Contains(Map___W32_IG____CS1) = True Then listmap.Remove(Map___W32_IG____CS1)
            If listmap.Contains(Map___W13_IG____CS1) = True Then listmap.Remove(Map___W13_IG____CS1)
            If listmap.Contains(Map___W21_IG____CS1) = True Then listmap.Remove(Map___W21_IG____CS1)

        End If

        ' This is a single map plotted with the "pos" colour bar and its own
        ' TAB_Adv_Dis_IG__Min/Max range. It is still converted with the Wij unit setting, so it
        ' follows the same unit choice as the Wij maps.
        If TAB_Adv_Plot_Dis_IG_____ = True Then

            Mappings___convert_angles(Map___Deso_IG______, TAB_Adv_Unit_Wij)

            With Map___Deso_IG______ : .colorbartype = "pos" : .legendetype = scalarbarformat : .leMin = TAB_Adv_Dis_IG__Min : .leMax = TAB_Adv_Dis_IG__Max : End With
            TAB_Res___Plot_a_Map(Map___Deso_IG______) : cntMaps += 1.0 : active_PGB(cntMaps, nbMaps, 0, 0)

        Else

            If listmap.Contains(Map___Deso_IG______) = True Then listmap.Remove(Map___Deso_IG______)

        End If

        'Plot maps H11, H12, H13, H21, H22, H23, H31, H32_____________________________________________________
        If TAB_Adv_Plot_hij_IG__CSd = True Then

            ' No unit conversion is done here. Instead one user range is rescaled per component:
            ' H11, H12, H21 and H22 divide it by 1000, H13 and H23 use it as is, and H31 and H32
            ' divide it by 100000. For example, Min -5 and Max 5 give -0.005 to 0.005 for H11, -5
            ' to 5 for H13, and -0.00005 to 0.00005 for H31.
            With Map__ICGN_IG____H11 : .colorbartype = "posneg" : .legendetype = scalarbarformat : .leMin = TAB_Adv_hij_IG__Min / 1000.0F : .leMax = TAB_Adv_hij_IG__Max / 1000.0F : End With
            With Map__ICGN_IG____H12 : .colorbartype = "posneg" : .legendetype = scalarbarformat : .leMin = TAB_Adv_hij_IG__Min / 1000.0F : .leMax = TAB_Adv_hij_IG__Max / 1000.0F : End With
            With Map__ICGN_IG____H13 : .colorbartype = "posneg" : .legendetype = scalarbarformat : .leMin = TAB_Adv_hij_IG__Min : .leMax = TAB_Adv_hij_IG__Max : End With
            With Map__ICGN_IG____H21 : .colorbartype = "posneg" : .legendetype = scalarbarformat : .leMin = TAB_Adv_hij_IG__Min / 1000.0F : .leMax = TAB_Adv_hij_IG__Max / 1000.0F : End With
            With Map__ICGN_IG____H22 : .colorbartype = "posneg" : .legendetype = scalarbarformat : .leMin = TAB_Adv_hij_IG__Min / 1000.0F : .leMax = TAB_Adv_hij_IG__Max / 1000.0F : End With
            With Map__ICGN_IG____H23 : .colorbartype = "posneg" : .legendetype = scalarbarformat : .leMin = TAB_Adv_hij_IG__Min : .leMax = TAB_Adv_hij_IG__Max : End With
            With Map__ICGN_IG____H31 : .colorbartype = "posneg" : .legendetype = scalarbarformat : .leMin = TAB_Adv_hij_IG__Min / 100000.0F : .leMax = TAB_Adv_hij_IG__Max / 100000.0F : End With
            With Map__ICGN_IG____H32 : .colorbartype = "posneg" : .legendetype = scalarbarformat : .leMin = TAB_Adv_hij_IG__Min / 100000.0F : .leMax = TAB_Adv_hij_IG__Max / 100000.0F : End With

            ' Eight plots give eight progress steps, which matches the 8 added to nbMaps for
            ' TAB_Adv_Plot_hij_IG__CSd.
            TAB_Res___Plot_a_Map(Map__ICGN_IG____H11) : cntMaps += 1.0 : active_PGB(cntMaps, nbMaps, 0, 0)
            TAB_Res___Plot_a_Map(Map__ICGN_IG____H12) : cntMaps += 1.0 : active_PGB(cntMaps, nbMaps, 0, 0)
            TAB_Res___Plot_a_Map(Map__ICGN_IG____H13) : cntMaps += 1.0 : active_PGB(cntMaps, nbMaps, 0, 0)
            TAB_Res___Plot_a_Map(Map__ICGN_IG____H21) : cntMaps += 1.0 : active_PGB(cntMaps, nbMaps, 0, 0)
            TAB_Res___Plot_a_Map(Map__ICGN_IG____H22) : cntMaps += 1.0 : active_PGB(cntMaps, nbMaps, 0, 0)
            TAB_Res___Plot_a_Map(Map__ICGN_IG____H23) : cntMaps += 1.0 : active_PGB(cntMaps, nbMaps, 0, 0)
            TAB_Res___Plot_a_Map(Map__ICGN_IG____H31) : cntMaps += 1.0 : active_PGB(cntMaps, nbMaps, 0, 0)
            TAB_Res___Plot_a_Map(Map__ICGN_IG____H32) : cntMaps += 1.0 : active_PGB(cntMaps, nbMaps, 0, 0)

        Else

            ' All eight maps are removed separately, so any that are missing from listmap are
            ' simply skipped.
            If listmap.Contains(Map__ICGN_IG____H11) = True Then listmap.Remove(Map__ICGN_IG____H11)
            If listmap.Contains(Map__ICGN_IG____H12) = True Then listmap.Remove(Map__ICGN_IG____H12)
            If listmap.Contains(Map__ICGN_IG____H13) = True Then listmap.Remove(Map__ICGN_IG____H13)
            If listmap.Contains(Map__ICGN_IG____H21) = True Then listmap.Remove(Map__ICGN_IG____H21)
            If listmap.Contains(Map__ICGN_IG____H22) = True Then listmap.Remove(Map__ICGN_IG____H22)
            If listmap.Contains(Map__ICGN_IG____H23) = True Then listmap.Remove(Map__ICGN_IG____H23)
            If listmap.Contains(Map__ICGN_IG____H31) = True Then listmap.Remove(Map__ICGN_IG____H31)
            If listmap.Contains(Map__ICGN_IG____H32) = True Then listmap.Remove(Map__ICGN_IG____H32)

        End If

        'Plot Maps W32_SR, W13_SR, W21_SR_____________________________________________________________________
        If TAB_Adv_Plot_Wij_SR__CSd = True Then

            ' This group is built like the _IG Wij group, but it uses the maps without the _IG
            ' part in their names and its own TAB_Adv_Wij_SR__Min/Max range.
            Mappings___convert_angles(Map___W32_______CSd, TAB_Adv_Unit_Wij)
            Mappings___convert_angles(Map___W13_______CSd, TAB_Adv_Unit_Wij)
            Mappings___convert_angles(Map___W21_______CSd, TAB_Adv_Unit_Wij)

            With Map___W32_______CSd : .colorbartype = "posneg" : .legendetype = scalarbarformat : .leMin = TAB_Adv_Wij_SR__Min : .leMax = TAB_Adv_Wij_SR__Max : End With
            With Map___W13_______CSd : .colorbartype = "posneg" : .legendetype = scalarbarformat : .leMin = TAB_Adv_Wij_SR__Min : .leMax = TAB_Adv_Wij_SR__Max : End With
            With Map___W21_______CSd : .colorbartype = "posneg" : .legendetype = scalarbarformat : .leMin = TAB_Adv_Wij_SR__Min : .leMax = TAB_Adv_Wij_SR__Max : End With

            TAB_Res___Plot_a_Map(Map___W32_______CSd) : cntMaps += 1.0 : active_PGB(cntMaps, nbMaps, 0, 0)
            TAB_Res___Plot_a_Map(Map___W13_______CSd) : cntMaps += 1.0 : active_PGB(cntMaps, nbMaps, 0, 0)
            TAB_Res___Plot_a_Map(Map___W21_______CSd) : cntMaps += 1.0 : active_PGB(cntMaps, nbMaps, 0, 0)

        Else

            If listmap.Contains(Map___W32_______CSd) = True Then listmap.Remove(Map___W32_______CSd)
            If listmap.Contains(Map___W13_______CSd) = True Then listmap.Remove(Map___W13_______CSd)
            If listmap.Contains(Map___W21_______CSd) = True Then listmap.Remove(Map___W21_______CSd)

        End If

        'Plot maps E11, E12, E13, E22, E23, E33_______________________________________________________________
        If TAB_Adv_Plot_Eij_SR__CSd = True Then

            ' Strain components go through Mappings___convert_strains with TAB_Adv_Unit_Eij rather
            ' than the angle conversion. The six maps match the 6 added to nbMaps.
            Mappings___convert_strains(Map___E11_______CSd, TAB_Adv_Unit_Eij)
            Mappings___convert_strains(Map___E12_______CSd, TAB_Adv_Unit_Eij)
            Mappings___convert_strains(Map___E13_______CSd, TAB_Adv_Unit_Eij)
            Mappings___convert_strains(Map___E22_______CSd, TAB_Adv_Unit_Eij)
            Mappings___convert_strains(Map___E23_______CSd, TAB_Adv_Unit_Eij)
            Mappings___convert_strains(Map___E33_______CSd, TAB_Adv_Unit_Eij)

            ' All six strain components share one "posneg" range, TAB_Adv_Eij_SR__Min/Max.
            With Map___E11_______CSd : .colorbartype = "posneg" : .legendetype = scalarbarformat : .leMin = TAB_Adv_Eij_SR__Min : .leMax = TAB_Adv_Eij_SR__Max : End With
            With Map___E12_______CSd : .colorbartype = "posneg" : .legendetype = scalarbarformat : .leMin = TAB_Adv_Eij_SR__Min : .leMax = TAB_Adv_Eij_SR__Max : End With
            With Map___E13_______CSd : .colorbartype = "posneg" : .legendetype = scalarbarformat : .leMin = TAB_Adv_Eij_SR__Min : .leMax = TAB_Adv_Eij_SR__Max : End With
            With Map___E22_______CSd : .colorbartype = "posneg" : .legendetype = scalarbarformat : .leMin = TAB_Adv_Eij_SR__Min : .leMax = TAB_Adv_Eij_SR__Max : End With
            With Map___E23_______CSd : .colorbartype = "posneg" : .legendetype = scalarbarformat : .leMin = TAB_Adv_Eij_SR__Min : .leMax = TAB_Adv_Eij_SR__Max : End With
            With Map___E33_______CSd : .colorbartype = "posneg" : .legendetype = scalarbarformat : .leMin = TAB_Adv_Eij_SR__Min : .leMax = TAB_Adv_Eij_SR__Max : End With

            TAB_Res___Plot_a_Map(Map___E11_______CSd) : cntMaps += 1.0 : active_PGB(cntMaps, nbMaps, 0, 0)
            TAB_Res___Plot_a_Map(Map___E12_______CSd) : cntMaps += 1.0 : active_PGB(cntMaps, nbMaps, 0, 0)
            TAB_Res___Plot_a_Map(Map___E13_______CSd) : cntMaps += 1.0 : active_PGB(cntMaps, nbMaps, 0, 0)
            TAB_Res___Plot_a_Map(Map___E22_______CSd) : cntMaps += 1.0 : active_PGB(cntMaps, nbMaps, 0, 0)
            TAB_Res___Plot_a_Map(Map___E23_______CSd) : cntMaps += 1.0 : active_PGB(cntMaps, nbMaps, 0, 0)
            TAB_Res___Plot_a_Map(Map___E33_______CSd) : cntMaps += 1.0 : active_PGB(cntMaps, nbMaps, 0, 0)

        Else

            If listmap.Contains(Map___E11_______CSd) = True Then listmap.Remove(Map___E11_______CSd)
            If listmap.Contains(Map___E12_______CSd) = True Then listmap.Remove(Map___E12_______CSd)
            If listmap.Contains(Map___E13_______CSd) = True Then listmap.Remove(Map___E13_______CSd)
            If listmap.Contains(Map___E22_______CSd) = True Then listmap.Remove(Map___E22_______CSd)
            If listmap.Contains(Map___E23_______CSd) = True Then listmap.Remove(Map___E23_______CSd)
            If listmap.Contains(Map___E33_______CSd) = True Then listmap.Remove(Map___E33_______CSd)

        End If

        'Plot maps H11_SR, H12_SR, H13_SR, H21_SR, H22_SR, H23_SR, H31_SR, H32_SR _____________________________
        If TAB_Adv_Plot_hij_SR__CSd = True Then

            ' The range is rescaled per component exactly as for the _IG H maps: divided by 1000
            ' for H11, H12, H21 and H22, used unchanged for H13 and H23, and divided by 100000 for
            ' H31 and H32. Only the source range, TAB_Adv_hij_SR__Min/Max, differs.
            With Map__ICGN_SR____H11 : .colorbartype = "posneg" : .legendetype = scalarbarformat : .leMin = TAB_Adv_hij_SR__Min / 1000.0F : .leMax = TAB_Adv_hij_SR__Max / 1000.0F : End With
            With Map__ICGN_SR____H12 : .colorbartype = "posneg" : .legendetype = scalarbarformat : .leMin = TAB_Adv_hij_SR__Min / 1000.0F : .leMax = TAB_Adv_hij_SR__Max / 1000.0F : End With
            With Map__ICGN_SR____H13 : .colorbartype = "posneg" : .legendetype = scalarbarformat : .leMin = TAB_Adv_hij_SR__Min : .leMax = TAB_Adv_hij_SR__Max : End With
            With Map__ICGN_SR____H21 : .colorbartype = "posneg" : .legendetype = scalarbarformat : .leMin = TAB_Adv_hij_SR__Min / 1000.0F : .leMax = TAB_Adv_hij_SR__Max / 1000.0F : End With
            With Map__ICGN_SR____H22 : .colorbartype = "posneg" : .legendetype = scalarbarformat : .leMin = TAB_Adv_hij_SR__Min / 1000.0F : .leMax = TAB_Adv_hij_SR__Max / 1000.0F : End With
            With Map__ICGN_SR____H23 : .colorbartype = "posneg" : .legendetype = scalarbarformat : .leMin = TAB_Adv_hij_SR__Min : .leMax = TAB_Adv_hij_SR__Max : End With
            With Map__ICGN_SR____H31 : .colorbartype = "posneg" : .legendetype = scalarbarformat : .leMin = TAB_Adv_hij_SR__Min / 100000.0F : .leMax = TAB_Adv_hij_SR__Max / 100000.0F : End With
            With Map__ICGN_SR____H32 : .colorbartype = "posneg" : .legendetype = scalarbarformat : .leMin = TAB_Adv_hij_SR__Min / 100000.0F : .leMax = TAB_Adv_hij_SR__Max / 100000.0F : End With

            ' Eight plots give eight progress steps, which matches the 8 added to nbMaps for
            ' TAB_Adv_Plot_hij_SR__CSd.
            TAB_Res___Plot_a_Map(Map__ICGN_SR____H11) : cntMaps += 1.0 : active_PGB(cntMaps, nbMaps, 0, 0)
            TAB_Res___Plot_a_Map(Map__ICGN_SR____H12) : cntMaps += 1.0 : active_PGB(cntMaps, nbMaps, 0, 0)
            TAB_Res___Plot_a_Map(Map__ICGN_SR____H13) : cntMaps += 1.0 : active_PGB(cntMaps, nbMaps, 0, 0)
            TAB_Res___Plot_a_Map(Map__ICGN_SR____H21) : cntMaps += 1.0 : active_PGB(cntMaps, nbMaps, 0, 0)
            TAB_Res___Plot_a_Map(Map__ICGN_SR____H22) : cntMaps += 1.0 : active_PGB(cntMaps, nbMaps, 0, 0)
            TAB_Res___Plot_a_Map(Map__ICGN_SR____H23) : cntMaps += 1.0 : active_PGB(cntMaps, nbMaps, 0, 0)
            TAB_Res___Plot_a_Map(Map__ICGN_SR____H31) : cntMaps += 1.0 : active_PGB(cntMaps, nbMaps, 0, 0)
            TAB_Res___Plot_a_Map(Map__ICGN_SR____H32) : cntMaps += 1.0 : active_PGB(cntMaps, nbMaps, 0, 0)

        Else

            If listmap.Contains(Map__ICGN_SR____H11) = True Then listmap.Remove(Map__ICGN_SR____H11)
            If listmap.Contains(Map__ICGN_SR____H12) = True Then listmap.Remove(Map__ICGN_SR____H12)
            If listmap.Contains(Map__ICGN_SR____H13) = True Then listmap.Remove(Map__ICGN_SR____H13)
            If listmap.Contains(Map__ICGN_SR____H21) = True Then listmap.Remove(Map__ICGN_SR____H21)
            If listmap.Contains(Map__ICGN_SR____H22) = True Then listmap.Remove(Map__ICGN_SR____H22)
            If listmap.Contains(Map__ICGN_SR____H23) = True Then listmap.Remove(Map__ICGN_SR____H23)
            If listmap.Contains(Map__ICGN_SR____H31) = True Then listmap.Remove(Map__ICGN_SR____H31)
            If listmap.Contains(Map__ICGN_SR____H32) = True Then listmap.Remove(Map__ICGN_SR____H32)

        End If

        'Plot Maps W32_SR - W32_IG, W13_SR - W13_IG, W21_SR - W21_IG__________________________________________
        If TAB_Adv_Plot_IGvsSR__Wij_CSd = True Then

            ' The unit conversion runs first, so the Abs or sign rewrite below works on values
            ' already in the chosen unit.
            Mappings___convert_angles(Map_IGvsSR__W32_CSd, TAB_Adv_Unit_Wij)
            Mappings___convert_angles(Map_IGvsSR__W13_CSd, TAB_Adv_Unit_Wij)
            Mappings___convert_angles(Map_IGvsSR__W21_CSd, TAB_Adv_Unit_Wij)

            ' The Abs option decides how lesdonneesdelamap is rewritten in place and which colour
            ' bar is used. With it, each pixel becomes its absolute value on a "pos" bar running
            ' from 0 to TAB_Adv_IGvsSR__Wij_Max, and TAB_Adv_IGvsSR__Wij_Min is ignored.
            If TAB_Adv_IGvsSR__Wij_CSd_Abs = True Then

                Dim lelegendecolorbartype = "pos"

                ' The loops cover pixels (0, 0) to (Map_NbpixX - 1, Map_NbpixY - 1), so every data
                ' array must be at least that large. If either count is zero the body never runs,
                ' and the maps keep the colour-bar settings they had before.
                For i = 0 To Map_NbpixX - 1
                    For j = 0 To Map_NbpixY - 1

                        Map_IGvsSR__W32_CSd.lesdonneesdelamap(i, j) = Abs(Map_IGvsSR__W32_CSd.lesdonneesdelamap(i, j))
                        Map_IGvsSR__W13_CSd.lesdonneesdelamap(i, j) = Abs(Map_IGvsSR__W13_CSd.lesdonneesdelamap(i, j))
                        Map_IGvsSR__W21_CSd.lesdonneesdelamap(i, j) = Abs(Map_IGvsSR__W21_CSd.lesdonneesdelamap(i, j))

                        With Map_IGvsSR__W32_CSd : .colorbartype = lelegendecolorbartype : .legendetype = scalarbarformat : .leMin = 0.0 : .leMax = TAB_Adv_IGvsSR__Wij_Max : End With
                        With Map_IGvsSR__W13_CSd : .colorbartype = lelegendecolorbartype : .legendetype = scalarbarformat : .leMin = 0.0 : .leMax = TAB_Adv_IGvsSR__Wij_Max : End With
                        With Map_IGvsSR__W21_CSd : .colorbartype = lelegendecolorbartype : .legendetype = scalarbarformat : .leMin = 0.0 : .leMax = TAB_Adv_IGvsSR__Wij_Max : End With

                    Next
                Next

            Else

                ' Without Abs, each pixel keeps its magnitude, which is then multiplied by the
                ' matching entry of lesdonneesdelamap2, and the full Min/Max range is used on a
                ' "posneg" bar. For example, a pixel of 0.3 or -0.3 becomes -0.3 where
                ' lesdonneesdelamap2 holds -1, and 0.3 where it holds 1.
                Dim lelegendecolorbartype = "posneg"

                For i = 0 To Map_NbpixX - 1
                    For j = 0 To Map_NbpixY - 1

                        ' This method only reads lesdonneesdelamap2, so the sign it gives is still
                        ' there after an earlier Abs run has overwritten lesdonneesdelamap.
                        Map_IGvsSR__W32_CSd.lesdonneesdelamap(i, j) = Abs(Map_IGvsSR__W32_CSd.lesdonneesdelamap(i, j)) * CSng(Map_IGvsSR__W32_CSd.lesdonneesdelamap2(i, j))
                        Map_IGvsSR__W13_CSd.lesdonneesdelamap(i, j) = Abs(Map_IGvsSR__W13_CSd.lesdonneesdelamap(i, j)) * CSng(Map_IGvsSR__W13_CSd.lesdonneesdelamap2(i, j))
                        Map_IGvsSR__W21_CSd.lesdonneesdelamap(i, j) = Abs(Map_IGvsSR__W21_CSd.lesdonneesdelamap(i, j)) * CSng(Map_IGvsSR__W21_CSd.lesdonneesdelamap2(i, j))

                        With Map_IGvsSR__W32_CSd : .colorbartype = lelegendecolorbartype : .legendetype = scalarbarformat : .leMin = TAB_Adv_IGvsSR__Wij_Min : .leMax = TAB_Adv_IGvsSR__Wij_Max : End With
                        With Map_IGvsSR__W13_CSd : .colorbartype = lelegendecolorbartype : .legendetype = scalarbarformat : .leMin = TAB_Adv_IGvsSR__Wij_Min : .leMax = TAB_Adv_IGvsSR__Wij_Max : End With
                        With Map_IGvsSR__W21_CSd : .colorbartype = lelegendecolorbartype : .legendetype = scalarbarformat : .leMin = TAB_Adv_IGvsSR__Wij_Min : .leMax = TAB_Adv_IGvsSR__Wij_Max : End With
                    Next
                Next

            End If

            ' The three plots give three progress steps, whichever branch rewrote the data.
            TAB_Res___Plot_a_Map(Map_IGvsSR__W32_CSd) : cntMaps += 1.0 : active_PGB(cntMaps, nbMaps, 0, 0)
            TAB_Res___Plot_a_Map(Map_IGvsSR__W13_CSd) : cntMaps += 1.0 : active_PGB(cntMaps, nbMaps, 0, 0)
            TAB_Res___Plot_a_Map(Map_IGvsSR__W21_CSd) : cntMaps += 1.0 : active_PGB(cntMaps, nbMaps, 0, 0)

        Else

            If listmap.Contains(Map_IGvsSR__W32_CSd) = True Then listmap.Remove(Map_IGvsSR__W32_CSd)
            If listmap.Contains(Map_IGvsSR__W13_CSd) = True Then listmap.Remove(Map_IGvsSR__W13_CSd)
            If listmap.Contains(Map_IGvsSR__W21_CSd) = True Then listmap.Remove(Map_IGvsSR__W21_CSd)

        End If

        'Plot Maps Tot_IG - Tot_SR______________________________________________________________________
        If TAB_Adv_Plot_IGvsSR__Dis____ = True Then

            ' The single-map version of the rewrite above: the map is converted with the Wij unit,
            ' then made absolute on a "pos" bar from 0 to TAB_Adv_IGvsSR__Dis_Max, or signed from
            ' lesdonneesdelamap2 on a "posneg" bar.
            Mappings___convert_angles(Map_IGvsSR__Dis____, TAB_Adv_Unit_Wij)

            If TAB_Adv_IGvsSR__Dis_____Abs = True Then

                Dim lelegendecolorbartype = "pos"

                For i = 0 To Map_NbpixX - 1
                    For j = 0 To Map_NbpixY - 1

                        ' Taking Abs in place overwrites the stored sign. A later run without Abs
                        ' gets its sign back only from lesdonneesdelamap2.
                        Map_IGvsSR__Dis____.lesdonneesdelamap(i, j) = Abs(Map_IGvsSR__Dis____.lesdonneesdelamap(i, j))

                        With Map_IGvsSR__Dis____ : .colorbartype = lelegendecolorbartype : .legendetype = scalarbarformat : .leMin = 0.0 : .leMax = TAB_Adv_IGvsSR__Dis_Max : End With

                    Next
                Next

            Else

                Dim lelegendecolorbartype = "posneg"

                For i = 0 To Map_NbpixX - 1
                    For j = 0 To Map_NbpixY - 1

                        ' The magnitude is multiplied by lesdonneesdelamap2 converted to Single.
                        ' For example, a pixel of 2 with a second-array entry of -1 becomes -2.
                        Map_IGvsSR__Dis____.lesdonneesdelamap(i, j) = Abs(Map_IGvsSR__Dis____.lesdonneesdelamap(i, j)) * CSng(Map_IGvsSR__Dis____.lesdonneesdelamap2(i, j))

                        With Map_IGvsSR__Dis____ : .colorbartype = lelegendecolorbartype : .legendetype = scalarbarformat : .leMin = TAB_Adv_IGvsSR__Dis_Min : .leMax = TAB_Adv_IGvsSR__Dis_Max : End With
                    Next
                Next

            End If

            ' One plot and one progress step, which matches the 1 added to nbMaps for
            ' TAB_Adv_Plot_IGvsSR__Dis____.
            TAB_Res___Plot_a_Map(Map_IGvsSR__Dis____) : cntMaps += 1.0 : active_PGB(cntMaps, nbMaps, 0, 0)

        Else

            If listmap.Contains(Map_IGvsSR__Dis____) = True Then listmap.Remove(Map_IGvsSR__Dis____)

        End If

        'Plot Maps W32_IND - W32_SR, W13_IND - W13_SR, W21_IND - W21_SR_______________________________________
        If TAB_Adv_Plot_INDvsSR_Wij_CS1 = True Then

            ' This is the same rewrite as the IGvsSR Wij group, applied to the three INDvsSR _CS1
            ' maps with the TAB_Adv_INDvsSR_Wij_Min/Max range.
            Mappings___convert_angles(Map_INDvsSR_W32_CS1, TAB_Adv_Unit_Wij)
            Mappings___convert_angles(Map_INDvsSR_W13_CS1, TAB_Adv_Unit_Wij)
            Mappings___convert_angles(Map_INDvsSR_W21_CS1, TAB_Adv_Unit_Wij)

            ' With Abs the bar runs from 0 to TAB_Adv_INDvsSR_Wij_Max and the Min setting has no
            ' effect.
            If TAB_Adv_INDvsSR_Wij_CS1_Abs = True Then

                Dim lelegendecolorbartype = "pos"

                For i = 0 To Map_NbpixX - 1
                    For j = 0 To Map_NbpixY - 1

                        Map_INDvsSR_W32_CS1.lesdonneesdelamap(i, j) = Abs(Map_INDvsSR_W32_CS1.lesdonneesdelamap(i, j))
                        Map_INDvsSR_W13_CS1.lesdonneesdelamap(i, j) = Abs(Map_INDvsSR_W13_CS1.lesdonneesdelamap(i, j))
                        Map_INDvsSR_W21_CS1.lesdonneesdelamap(i, j) = Abs(Map_INDvsSR_W21_CS1.lesdonneesdelamap(i, j))

                        With Map_INDvsSR_W32_CS1 : .colorbartype = lelegendecolorbartype : .legendetype = scalarbarformat : .leMin = 0.0 : .leMax = TAB_Adv_INDvsSR_Wij_Max : End With
                        With Map_INDvsSR_W13_CS1 : .colorbartype = lelegendecolorbartype : .legendetype = scalarbarformat : .leMin = 0.0 : .leMax = TAB_Adv_INDvsSR_Wij_Max : End With
                        With Map_INDvsSR_W21_CS1 : .colorbartype = lelegendecolorbartype : .legendetype = scalarbarformat : .leMin = 0.0 : .leMax = TAB_Adv_INDvsSR_Wij_Max : End With

                    Next
                Next

            Else

                Dim lelegendecolorbartype = "posneg"

                For i = 0 To Map_NbpixX - 1
                    For j = 0 To Map_NbpixY - 1

                        ' The sign for each pixel comes from lesdonneesdelamap2, just as in the
                        ' IGvsSR blocks, so the stored data is replaced by magnitude times that
                        ' factor.
                        Map_INDvsSR_W32_CS1.lesdonneesdelamap(i, j) = Abs(Map_INDvsSR_W32_CS1.lesdonneesdelamap(i, j)) * CSng(Map_INDvsSR_W32_CS1.lesdonneesdelamap2(i, j))
                        Map_INDvsSR_W13_CS1.lesdonneesdelamap(i, j) = Abs(Map_INDvsSR_W13_CS1.lesdonneesdelamap(i, j)) * CSng(Map_INDvsSR_W13_CS1.lesdonneesdelamap2(i, j))
                        Map_INDvsSR_W21_CS1.lesdonneesdelamap(i, j) = Abs(Map_INDvsSR_W21_CS1.lesdonneesdelamap(i, j)) * CSng(Map_INDvsSR_W21_CS1.lesdonneesdelamap2(i, j))

                        With Map_INDvsSR_W32_CS1 : .colorbartype = lelegendecolorbartype : .legendetype = scalarbarformat : .leMin = TAB_Adv_INDvsSR_Wij_Min : .leMax = TAB_Adv_INDvsSR_Wij_Max : End With
                        With Map_INDvsSR_W13_CS1 : .colorbartype = lelegendecolorbartype : .legendetype = scalarbarformat : .leMin = TAB_Adv_INDvsSR_Wij_Min : .leMax = TAB_Adv_INDvsSR_Wij_Max : End With
                        With Map_INDvsSR_W21_CS1 : .colorbartype = lelegendecolorbartype : .legendetype = scalarbarformat : .leMin = TAB_Adv_INDvsSR_Wij_Min : .leMax = TAB_Adv_INDvsSR_Wij_Max : End With
                    Next
                Next

            End If

            TAB_Res___Plot_a_Map(Map_INDvsSR_W32_CS1) : cntMaps += 1.0 : active_PGB(cntMaps, nbMaps, 0, 0)
            TAB_Res___Plot_a_Map(Map_INDvsSR_W13_CS1) : cntMaps += 1.0 : active_PGB(cntMaps, nbMaps, 0, 0)
            TAB_Res___Plot_a_Map(Map_INDvsSR_W21_CS1) : cntMaps += 1.0 : active_PGB(cntMaps, nbMaps, 0, 0)

        Else

            If listmap.Contains(Map_INDvsSR_W32_CS1) = True Then listmap.Remove(Map_INDvsSR_W32_CS1)
            If listmap.Contains(Map_INDvsSR_W13_CS1) = True Then listmap.Remove(Map_INDvsSR_W13_CS1)
            If listmap.Contains(Map_INDvsSR_W21_CS1) = True Then listmap.Remove(Map_INDvsSR_W21_CS1)

        End If

        'Plot Maps Tot_IND - Tot_SR______________________________________________________________________
        If TAB_Adv_Plot_INDvsSR_Dis____ = True Then

            ' The INDvsSR single map follows the same pattern, with the
            ' TAB_Adv_INDvsSR_Dis_Min/Max range and its own Abs flag.
            Mappings___convert_angles(Map_INDvsSR_Dis____, TAB_Adv_Unit_Wij)

            If TAB_Adv_INDvsSR_Dis_____Abs = True Then

                Dim lelegendecolorbartype = "pos"

                For i = 0 To Map_NbpixX - 1
                    For j = 0 To Map_NbpixY - 1

                        Map_INDvsSR_Dis____.lesdonneesdelamap(i, j) = Abs(Map_INDvsSR_Dis____.lesdonneesdelamap(i, j))

                        With Map_INDvsSR_Dis____ : .colorbartype = lelegendecolorbartype : .legendetype = scalarbarformat : .leMin = 0.0 : .leMax = TAB_Adv_INDvsSR_Dis_Max : End With

                    Next
                Next

            Else

                Dim lelegendecolorbartype = "posneg"

                For i = 0 To Map_NbpixX - 1
                    For j = 0 To Map_NbpixY - 1

                        ' Each pixel becomes its magnitude times the matching lesdonneesdelamap2
                        ' entry. For example, -0.5 with an entry of 1 becomes 0.5.
                        Map_INDvsSR_Dis____.lesdonneesdelamap(i, j) = Abs(Map_INDvsSR_Dis____.lesdonneesdelamap(i, j)) * CSng(Map_INDvsSR_Dis____.lesdonneesdelamap2(i, j))

                        With Map_INDvsSR_Dis____ : .colorbartype = lelegendecolorbartype : .legendetype = scalarbarformat : .leMin = TAB_Adv_INDvsSR_Dis_Min : .leMax = TAB_Adv_INDvsSR_Dis_Max : End With
                    Next
                Next
            End If

            ' One plot and one progress step, which matches the 1 added to nbMaps for
            ' TAB_Adv_Plot_INDvsSR_Dis____.
            TAB_Res___Plot_a_Map(Map_INDvsSR_Dis____) : cntMaps += 1.0 : active_PGB(cntMaps, nbMaps, 0, 0)

        Else
            If listmap.Contains(Map_INDvsSR_Dis____) = True Then listmap.Remove(Map_INDvsSR_Dis____)
        End If

        'Plot Maps FMT_FM Peak Height____________________________________________________________________________
        If TAB_Adv_Plot_FMT_PH_____ = True Then

            ' Peak-height maps get no unit conversion, only a "pos" bar and the
            ' TAB_Adv_FMT_PH__Min/Max range.
            With Map__IGCC_FM__PeakH : .colorbartype = "pos" : .legendetype = scalarbarformat : .leMin = TAB_Adv_FMT_PH__Min : .leMax = TAB_Adv_FMT_PH__Max : End With
            TAB_Res___Plot_a_Map(Map__IGCC_FM__PeakH) : cntMaps += 1.0 : active_PGB(cntMaps, nbMaps, 0, 0)

        Else

            If listmap.Contains(Map__IGCC_FM__PeakH) = True Then listmap.Remove(Map__IGCC_FM__PeakH)

        End If

        'Plot Maps FMT_FM Scale__________________________________________________________________________________
        If TAB_Adv_Plot_FMT_Scale__ = True Then

            ' Like the peak height map, the scale map is drawn without conversion on a "pos" bar,
            ' using the TAB_Adv_FMT_SF__Min/Max range.
            With Map__IGCC_FM__Scale : .colorbartype = "pos" : .legendetype = scalarbarformat : .leMin = TAB_Adv_FMT_SF__Min : .leMax = TAB_Adv_FMT_SF__Max : End With
            TAB_Res___Plot_a_Map(Map__IGCC_FM__Scale) : cntMaps += 1.0 : active_PGB(cntMaps, nbMaps, 0, 0)

        Else

            If listmap.Contains(Map__IGCC_FM__Scale) = True Then listmap.Remove(Map__IGCC_FM__Scale)

        End If

        'Plot Maps FMT_FM RotZ___________________________________________________________________________________
        If TAB_Adv_Plot_FMT_RotZ___ = True Then

            ' The Z rotation map is the only map in these later groups that is converted, using
            ' the Wij unit. Its range is then read as TAB_Adv_FMT_rZ__Min/Max on a "posneg" bar.
            Mappings___convert_angles(Map__IGCC_FM__RotZd, TAB_Adv_Unit_Wij)

            With Map__IGCC_FM__RotZd : .colorbartype = "posneg" : .legendetype = scalarbarformat : .leMin = TAB_Adv_FMT_rZ__Min : .leMax = TAB_Adv_FMT_rZ__Max : End With
            TAB_Res___Plot_a_Map(Map__IGCC_FM__RotZd) : cntMaps += 1.0 : active_PGB(cntMaps, nbMaps, 0, 0)

        Else

            If listmap.Contains(Map__IGCC_FM__RotZd) = True Then listmap.Remove(Map__IGCC_FM__RotZd)

        End If

        'Plot Maps FT Peak Height________________________________________________________________________________
        If TAB_Adv_Plot_FT__PH_____ = True Then

            ' The FT peak-height map is drawn without conversion on a "pos" bar with its own
            ' range.
            With Map__IGCC_FT__PeakH : .colorbartype = "pos" : .legendetype = scalarbarformat : .leMin = TAB_Adv_FT__PH__Min : .leMax = TAB_Adv_FT__PH__Max : End With
            TAB_Res___Plot_a_Map(Map__IGCC_FT__PeakH) : cntMaps += 1.0 : active_PGB(cntMaps, nbMaps, 0, 0)

        Else

            If listmap.Contains(Map__IGCC_FT__PeakH) = True Then listmap.Remove(Map__IGCC_FT__PeakH)

        End If

        'Plot Maps FT Shift X, Shift Y___________________________________________________________________________
        If TAB_Adv_Plot_FT__ShiftXY = True Then

            ' Both shift maps take their range from TAB_Adv_FT__tX__Min/Max, so they share one
            ' colour scale. Plotting the two of them gives the 2 steps added to nbMaps for this
            ' flag.
            With Map__IGCC_FT__ShftX : .colorbartype = "posneg" : .legendetype = scalarbarformat : .leMin = TAB_Adv_FT__tX__Min : .leMax = TAB_Adv_FT__tX__Max : End With
            With Map__IGCC_FT__ShftY : .colorbartype = "posneg" : .legendetype = scalarbarformat : .leMin = TAB_Adv_FT__tX__Min : .leMax = TAB_Adv_FT__tX__Max : End With
            TAB_Res___Plot_a_Map(Map__IGCC_FT__ShftX) : cntMaps += 1.0 : active_PGB(cntMaps, nbMaps, 0, 0)
            TAB_Res___Plot_a_Map(Map__IGCC_FT__ShftY) : cntMaps += 1.0 : active_PGB(cntMaps, nbMaps, 0, 0)

        Else

            ' When the flag is cleared, both shift maps are removed from listmap together.
            If listmap.Contains(Map__IGCC_FT__ShftX) = True Then listmap.Remove(Map__IGCC_FT__ShftX)
            If listmap.Contains(Map__IGCC_FT__ShftY) = True Then listmap.Remove(Map__IGCC_FT__ShftY)

        End If

        ' The list views are rebuilt only after every group has either plotted its maps or removed
        ' them from listmap, so they are built from the final state of this run.
        EBSD_Interface.CreateMyListView()

        TAB_Map___Create_ListView()
        ' The progress bar is closed last, after the list views are rebuilt. By then cntMaps
        ' equals nbMaps as long as the per-group counts above still match the number of plot
        ' calls.
        fin_PGB()

    End Sub

End Class
