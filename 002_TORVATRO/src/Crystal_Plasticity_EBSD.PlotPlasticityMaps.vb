' Builds the crystal-plasticity result maps on the EBSD form from per-pixel arrays that are
' already computed: Taylor factor, plastic power, plastic spin, seven stress components,
' per-system shear rates and shear stresses, the number of active slip systems per pixel, and maps
' coloured by the slip system with the 1st to 8th largest resolved shear stress. Each map follows
' the same sequence. It is removed from listmap, recreated as a new MAP, filled and drawn, made
' currentmap, redrawn, and then given a title and description. A shared progress counter, I_Step_G
' out of N_Step_G, is advanced once per map and reset to zero at the end.
Imports HDF.PInvoke
Imports System.Math
Partial Public Class Crystal_Plasticity_EBSD
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The checkboxes choose which maps are built. The shear-stress maps, the multislip map and the
    ''' ranked slip-system maps all read CP_EBSD_TAU_S, which is indexed (pixel, slip system) over
    ''' Nb_G_Sys + Nb_T_Sys systems.
    ''' </summary>
    Private Sub Trace_les_carto()

        ' Every block that draws a map sets this colour-bar name again, so this starting value is
        ' never the one passed on.
        Dim le_colorbar_savecp As String = "Jetposneg"

        ' All previous result maps are removed from listmap first, so maps for options that are
        ' now unchecked do not stay in the list.
        Call listmap.Remove(Map_CP_Taylor_Factor)
        Call listmap.Remove(Map_CP_Energy_______)
        Call listmap.Remove(Map_Plastic_Spin____)
        Call listmap.Remove(Map_multislip_______)
        Call listmap.Remove(Map_Slip_System_____)
        Call listmap.Remove(Map_Slip_System____2)
        Call listmap.Remove(Map_Slip_System____3)
        Call listmap.Remove(Map_Slip_System____4)
        Call listmap.Remove(Map_Slip_System____5)
        Call listmap.Remove(Map_Slip_System____6)
        Call listmap.Remove(Map_Slip_System____7)
        Call listmap.Remove(Map_Slip_System____8)
        Call listmap.Remove(Map_CP_STRESS_00)
        Call listmap.Remove(Map_CP_STRESS_11)
        Call listmap.Remove(Map_CP_STRESS_22)
        Call listmap.Remove(Map_CP_STRESS_01)
        Call listmap.Remove(Map_CP_STRESS_12)
        Call listmap.Remove(Map_CP_STRESS_20)
        Call listmap.Remove(Map_CP_STRESS_VM)
        ' An index past the end of either array, or an array that is still Nothing, raises an
        ' exception that ends the loop quietly. Any per-system maps at that index or above are
        ' then left for the removal loops in the shear blocks.
        Try
            For ig As Integer = 0 To 150
                Call listmap.Remove(Map_Gamma_s_________(ig))
                Call listmap.Remove(Map_Tau_s___________(ig))
            Next
        Catch ex As Exception
        End Try

        ' Each block overwrites these before it draws, so no range carries over from one map kind
        ' to the next.
        Dim les_max As Single
        Dim les_min As Single
        ' The total number of maps to draw is counted up front so the progress display knows its
        ' end value. Each increment here must match one I_Step_G += 1 further down.
        Dim le_N_map_G As Integer = 0
        If CB_Map_Taylor_Factor.Checked Then le_N_map_G += 1
        If CB_Map_Energy.Checked Then le_N_map_G += 1
        If CB_Map_Plastic_Spin.Checked Then le_N_map_G += 1
        ' One shear-rate map per slip system, so 12 systems add 12.
        If CB_shear_rate.Checked Then le_N_map_G += les_param_SC.Nb_G_Sys + les_param_SC.Nb_T_Sys
        If CB_stress_rate.Checked Then le_N_map_G += les_param_SC.Nb_G_Sys + les_param_SC.Nb_T_Sys
        If CB_Map_Multislips.Checked Then le_N_map_G += 1
        ' Seven maps: six tensor components plus the von Mises stress.
        If CB_Map_Stresses.Checked Then le_N_map_G += 7
        ' The first-rank map always counts. Rank k+1 counts only when there are more than k+1
        ' systems and NUD_SS_following is at least k. For example, 12 systems with
        ' NUD_SS_following = 3 give 1 + 3 = 4 maps, and the same conditions gate the plotting
        ' below.
        If CB_map_SSmax.Checked Then
            le_N_map_G += 1
            If les_param_SC.Nb_G_Sys + les_param_SC.Nb_T_Sys > 2 And NUD_SS_following.Value >= 1 Then le_N_map_G += 1
            If les_param_SC.Nb_G_Sys + les_param_SC.Nb_T_Sys > 3 And NUD_SS_following.Value >= 2 Then le_N_map_G += 1
            If les_param_SC.Nb_G_Sys + les_param_SC.Nb_T_Sys > 4 And NUD_SS_following.Value >= 3 Then le_N_map_G += 1
            If les_param_SC.Nb_G_Sys + les_param_SC.Nb_T_Sys > 5 And NUD_SS_following.Value >= 4 Then le_N_map_G += 1
            If les_param_SC.Nb_G_Sys + les_param_SC.Nb_T_Sys > 6 And NUD_SS_following.Value >= 5 Then le_N_map_G += 1
            If les_param_SC.Nb_G_Sys + les_param_SC.Nb_T_Sys > 7 And NUD_SS_following.Value >= 6 Then le_N_map_G += 1
            If les_param_SC.Nb_G_Sys + les_param_SC.Nb_T_Sys > 8 And NUD_SS_following.Value >= 7 Then le_N_map_G += 1
        End If
        N_Step_G = le_N_map_G
        I_Step_G = 0
        If CB_Map_Taylor_Factor.Checked Then
            le_colorbar_savecp = colorbar_CrystPlast.name
            les_min = CP_EBSD_TAYLOR_FACTOR_min
            les_max = CP_EBSD_TAYLOR_FACTOR_max
            I_Step_G += 1
            Call listmap.Remove(Map_CP_Taylor_Factor)
            Map_CP_Taylor_Factor = New MAP
            Map_Settings_and_Plot(Map_CP_Taylor_Factor, "Taylor_Fact", "", le_colorbar_savecp, "POS", CP_EBSD_TAYLOR_FACTOR, les_min, les_max)
            currentmap = Map_CP_Taylor_Factor
            ' The title and description are set after the redraw, so they are stored on the map
            ' but are not part of this first drawing.
            EBSD_Interface.redraw(currentmap)
            Map_CP_Taylor_Factor.titre = "Taylor Factor"
            Map_CP_Taylor_Factor.COMMENTAIRE = "Sum the shear rates in each slip system"
        End If

        If CB_Map_Energy.Checked Then
            le_colorbar_savecp = colorbar_CrystPlast.name
            les_min = CP_EBSD_ENERGY_MAP_min
            les_max = CP_EBSD_ENERGY_MAP_max
            I_Step_G += 1
            Call listmap.Remove(Map_CP_Energy_______)
            Map_CP_Energy_______ = New MAP
            Map_Settings_and_Plot(Map_CP_Energy_______, "Power_Plast", "mW/mm3", le_colorbar_savecp, "POS", CP_EBSD_ENERGY_MAP, les_min, les_max)
            currentmap = Map_CP_Energy_______
            EBSD_Interface.redraw(currentmap)
            ' The unit in the title is read back from the map after Map_Settings_and_Plot, so it
            ' shows whatever unit that call stored, normally "mW/mm3".
            Map_CP_Energy_______.titre = "Plastic Power [" + Map_CP_Energy_______.unite + "]"
            Map_CP_Energy_______.COMMENTAIRE = "Sum the shear rates x shear stresses in each slip system"
        End If


        If CB_Map_Plastic_Spin.Checked Then
            le_colorbar_savecp = colorbar_CrystPlast.name
            les_min = CP_EBSD_PLAST_SPIN_min
            les_max = CP_EBSD_PLAST_SPIN_max
            I_Step_G += 1
            Call listmap.Remove(Map_Plastic_Spin____)
            Map_Plastic_Spin____ = New MAP
            Map_Settings_and_Plot(Map_Plastic_Spin____, "Plast__Spin", "s-1", le_colorbar_savecp, "POS", CP_EBSD_PLAST_SPIN, les_min, les_max)
            currentmap = Map_Plastic_Spin____
            EBSD_Interface.redraw(currentmap)
            Map_Plastic_Spin____.titre = "Plastic Spin [" + Map_Plastic_Spin____.unite + "]"
            Map_Plastic_Spin____.COMMENTAIRE = "1/2 x sum of schmid tensor x shear rates of each slip system"
        End If

        ' The field suffixes are zero-based tensor indices while the names and titles are
        ' one-based: 00→11, 11→22, 22→33, 01→12, 12→23, 20→31. Each component keeps its own
        ' precomputed min/max.
        If CB_Map_Stresses.Checked Then
            le_colorbar_savecp = colorbar_CrystPlast.name
            les_min = CP_STRESS_00_min
            les_max = CP_STRESS_00_max
            I_Step_G += 1
            Call listmap.Remove(Map_CP_STRESS_00)
            Map_CP_STRESS_00 = New MAP
            ' Stress maps take the plain crystal-plasticity colour bar but the "POSNEG" mode,
            ' because stress components can be negative.
            Map_Settings_and_Plot(Map_CP_STRESS_00, "Stress___11", "S.I", le_colorbar_savecp, "POSNEG", CP_STRESS_00, les_min, les_max)
            currentmap = Map_CP_STRESS_00
            EBSD_Interface.redraw(currentmap)
            Map_CP_STRESS_00.titre = "Stress 11 [" + Map_CP_STRESS_00.unite + "]"
            Map_CP_STRESS_00.COMMENTAIRE = "Stress tensor component 11"


            le_colorbar_savecp = colorbar_CrystPlast.name
            les_min = CP_STRESS_11_min
            les_max = CP_STRESS_11_max
            I_Step_G += 1
            Call listmap.Remove(Map_CP_STRESS_11)
            Map_CP_STRESS_11 = New MAP
            Map_Settings_and_Plot(Map_CP_STRESS_11, "Stress___22", "S.I", le_colorbar_savecp, "POSNEG", CP_STRESS_11, les_min, les_max)
            currentmap = Map_CP_STRESS_11
            EBSD_Interface.redraw(currentmap)
            Map_CP_STRESS_11.titre = "Stress 22 [" + Map_CP_STRESS_11.unite + "]"
            Map_CP_STRESS_11.COMMENTAIRE = "Stress tensor component 22"

            le_colorbar_savecp = colorbar_CrystPlast.name
            les_min = CP_STRESS_22_min
            les_max = CP_STRESS_22_max
            I_Step_G += 1
            Call listmap.Remove(Map_CP_STRESS_22)
            Map_CP_STRESS_22 = New MAP
            Map_Settings_and_Plot(Map_CP_STRESS_22, "Stress___33", "S.I", le_colorbar_savecp, "POSNEG", CP_STRESS_22, les_min, les_max)
            currentmap = Map_CP_STRESS_22
            EBSD_Interface.redraw(currentmap)
            Map_CP_STRESS_22.titre = "Stress 33 [" + Map_CP_STRESS_22.unite + "]"
            Map_CP_STRESS_22.COMMENTAIRE = "Stress tensor component 33"

            le_colorbar_savecp = colorbar_CrystPlast.name
            les_min = CP_STRESS_01_min
            les_max = CP_STRESS_01_max
            I_Step_G += 1
            Call listmap.Remove(Map_CP_STRESS_01)
            Map_CP_STRESS_01 = New MAP
            Map_Settings_and_Plot(Map_CP_STRESS_01, "Stress___12", "S.I", le_colorbar_savecp, "POSNEG", CP_STRESS_01, les_min, les_max)
            currentmap = Map_CP_STRESS_01
            EBSD_Interface.redraw(currentmap)
            Map_CP_STRESS_01.titre = "Stress 12 [" + Map_CP_STRESS_01.unite + "]"
            Map_CP_STRESS_01.COMMENTAIRE = "Stress tensor component 12"

            le_colorbar_savecp = colorbar_CrystPlast.name
            les_min = CP_STRESS_12_min
            les_max = CP_STRESS_12_max
            I_Step_G += 1
            Call listmap.Remove(Map_CP_STRESS_12)
            Map_CP_STRESS_12 = New MAP
            Map_Settings_and_Plot(Map_CP_STRESS_12, "Stress___23", "S.I", le_colorbar_savecp, "POSNEG", CP_STRESS_12, les_min, les_max)
            currentmap = Map_CP_STRESS_12
            EBSD_Interface.redraw(currentmap)
            Map_CP_STRESS_12.titre = "Stress 23 [" + Map_CP_STRESS_12.unite + "]"
            Map_CP_STRESS_12.COMMENTAIRE = "Stress tensor component 23"

            le_colorbar_savecp = colorbar_CrystPlast.name
            les_min = CP_STRESS_20_min
            les_max = CP_STRESS_20_max
            I_Step_G += 1
            Call listmap.Remove(Map_CP_STRESS_20)
            Map_CP_STRESS_20 = New MAP
            Map_Settings_and_Plot(Map_CP_STRESS_20, "Stress___31", "S.I", le_colorbar_savecp, "POSNEG", CP_STRESS_20, les_min, les_max)
            currentmap = Map_CP_STRESS_20
            EBSD_Interface.redraw(currentmap)
            Map_CP_STRESS_20.titre = "Stress 31 [" + Map_CP_STRESS_20.unite + "]"
            Map_CP_STRESS_20.COMMENTAIRE = "Stress tensor component 31"

            le_colorbar_savecp = colorbar_CrystPlast.name
            les_min = CP_STRESS_VM_min
            les_max = CP_STRESS_VM_max
            I_Step_G += 1
            Call listmap.Remove(Map_CP_STRESS_VM)
            Map_CP_STRESS_VM = New MAP
            Map_Settings_and_Plot(Map_CP_STRESS_VM, "Stress___VM", "S.I", le_colorbar_savecp, "POSNEG", CP_STRESS_VM, les_min, les_max)
            currentmap = Map_CP_STRESS_VM
            EBSD_Interface.redraw(currentmap)
            Map_CP_STRESS_VM.titre = "Stress VM [" + Map_CP_STRESS_VM.unite + "]"
            ' The von Mises map is counted as the seventh map of this group in the tally above.
            Map_CP_STRESS_VM.COMMENTAIRE = "Von mises stress - sqrt(3/2*SijSij)"
        End If

        ' This holds the slip-system label, e.g. "(111)<0-11>". It is rebuilt for each system in
        ' the two shear loops below.
        Dim le_str As String = ""

        Dim le_str_posneg As String = ""
        ' If CB_gam_pos is checked, the maps use the positive-only colour bar and "POS" mode.
        ' Otherwise they use the signed colour bar and "POSNEG".
        If CB_shear_rate.Checked Then
            If CB_gam_pos.Checked Then
                le_colorbar_savecp = colorbar_CrystPlast.name
                le_str_posneg = "POS"
            Else
                le_colorbar_savecp = colorbar_CrystPlastposneg.name
                le_str_posneg = "POSNEG"
            End If

            ' A one-dimensional per-pixel buffer that is refilled with column i of CP_EBSD_GAMMA_S
            ' before each system's map is drawn.
            Dim la_carte(lo_EBSD.nbpix - 1) As Single

            ' Old shear-rate maps are removed up to the current system count. If the array is
            ' Nothing or shorter, the exception is swallowed and the remaining removals are
            ' skipped.
            Try
                For i = 0 To les_param_SC.Nb_G_Sys + les_param_SC.Nb_T_Sys - 1
                    Call listmap.Remove(Map_Gamma_s_________(i))
                Next
            Catch ex As Exception

            End Try
            ' ReDim without Preserve gives a fresh array sized to the current system count, with
            ' every slot Nothing until its map is created below.
            ReDim Map_Gamma_s_________(les_param_SC.Nb_G_Sys + les_param_SC.Nb_T_Sys - 1)

            ' The min and max are taken over every pixel of every system, so all shear-rate maps
            ' share one colour scale and their colours can be compared.
            les_min = Minifromarray(CP_EBSD_GAMMA_S)
            les_max = Maxifromarray(CP_EBSD_GAMMA_S)



            For i = 0 To les_param_SC.Nb_G_Sys + les_param_SC.Nb_T_Sys - 1
                For iM = 0 To lo_EBSD.nbpix - 1
                    la_carte(iM) = CP_EBSD_GAMMA_S(iM, i)
                Next
                With les_param_SC.Slip_Systems(i)
                    ' The Miller indices are joined without separators. hkl (1,1,1) with uvw
                    ' (0,1,-1) gives "(111)<01-1>", so multi-digit or negative indices run
                    ' together.
                    le_str = "(" + .hkl(0).ToString + .hkl(1).ToString + .hkl(2).ToString + ")<" + .uvw(0).ToString + .uvw(1).ToString + .uvw(2).ToString + ">"
                End With
                I_Step_G += 1

                Call listmap.Remove(Map_Gamma_s_________(i))
                Map_Gamma_s_________(i) = New MAP
                ' The map name is "Gamma___" plus the one-based system number plus two spaces, so
                ' i = 0 gives "Gamma___1  ".
                Map_Settings_and_Plot(Map_Gamma_s_________(i), "Gamma___" + (i + 1).ToString + "  ", "s-1", le_colorbar_savecp, le_str_posneg, la_carte, les_min, les_max)
                currentmap = Map_Gamma_s_________(i)
                EBSD_Interface.redraw(currentmap)
                Map_Gamma_s_________(i).titre = "Shear Rate in " + le_str + " [" + Map_Gamma_s_________(i).unite + "]"
                Map_Gamma_s_________(i).COMMENTAIRE = "Shear Rate in " + le_str + " [" + Map_Gamma_s_________(i).unite + "] calculated from the microscopic viscoplastic glide Hutchinson behavior law (1976)"
            Next
        End If
        ' This mirrors the shear-rate block, using CP_EBSD_TAU_S, the CB_tau_pos sign option, the
        ' "Stress__n" names and a single shared min/max over all systems.
        If CB_stress_rate.Checked Then
            If CB_tau_pos.Checked Then
                le_colorbar_savecp = colorbar_CrystPlast.name
                le_str_posneg = "POS"
            Else
                le_colorbar_savecp = colorbar_CrystPlastposneg.name
                le_str_posneg = "POSNEG"
            End If

            Dim la_carte(lo_EBSD.nbpix - 1) As Single
            Try
                For i = 0 To les_param_SC.Nb_G_Sys + les_param_SC.Nb_T_Sys - 1
                    Call listmap.Remove(Map_Tau_s___________(i))
                Next
            Catch ex As Exception

            End Try
            ReDim Map_Tau_s___________(les_param_SC.Nb_G_Sys + les_param_SC.Nb_T_Sys - 1)


            ' One range across all systems, so every shear-stress map is coloured on the same
            ' scale.
            les_min = Minifromarray(CP_EBSD_TAU_S)
            les_max = Maxifromarray(CP_EBSD_TAU_S)
            For i = 0 To les_param_SC.Nb_G_Sys + les_param_SC.Nb_T_Sys - 1
                For iM = 0 To lo_EBSD.nbpix - 1
                    la_carte(iM) = CP_EBSD_TAU_S(iM, i)
                Next
                With les_param_SC.Slip_Systems(i)
                    le_str = "(" + .hkl(0).ToString + .hkl(1).ToString + .hkl(2).ToString + ")<" + .uvw(0).ToString + .uvw(1).ToString + .uvw(2).ToString + ">"
                End With
                I_Step_G += 1

                Call listmap.Remove(Map_Tau_s___________(i))
                Map_Tau_s___________(i) = New MAP
                Map_Settings_and_Plot(Map_Tau_s___________(i), "Stress__" + (i + 1).ToString + "  ", "Mpa", le_colorbar_savecp, le_str_posneg, la_carte, les_min, les_max)
                currentmap = Map_Tau_s___________(i)
                EBSD_Interface.redraw(currentmap)
                Map_Tau_s___________(i).titre = "Shear Stress in " + le_str + " [" + Map_Tau_s___________(i).unite + "]"
                Map_Tau_s___________(i).COMMENTAIRE = "Shear Stress in " + le_str + " [" + Map_Tau_s___________(i).unite + "] calculated from the microscopic viscoplastic glide Hutchinson behavior law (1976)"
            Next
        End If
        ' Counts, for each pixel, how many slip systems carry a shear stress close to that pixel's
        ' largest absolute shear stress, and stores the count on a 2-D grid.
        If CB_Map_Multislips.Checked Then
            Dim la_carte(lo_EBSD.NbpixX - 1, lo_EBSD.NbpixY - 1) As Single
            For iM = 0 To lo_EBSD.nbpix - 1
                ' Row-major pixel order: with NbpixX = 100, pixel iM = 250 maps to iY = 2 and iX =
                ' 50.
                Dim iY As Integer = Int(iM / (lo_EBSD.NbpixX))
                Dim iX As Integer = Int(iM Mod lo_EBSD.NbpixX)
                ' Any absolute value is at least 0, so it beats -100 and the first system always
                ' sets the starting maximum.
                Dim le_max_val As Single = -100
                For i = 0 To les_param_SC.Nb_G_Sys + les_param_SC.Nb_T_Sys - 1
                    If Abs(CP_EBSD_TAU_S(iM, i)) > le_max_val Then
                        le_max_val = Abs(CP_EBSD_TAU_S(iM, i))
                    End If
                Next
                For i = 0 To les_param_SC.Nb_G_Sys + les_param_SC.Nb_T_Sys - 1
                    ' A system counts as active when its |tau| is strictly above (100 -
                    ' threshold)% of the pixel maximum. With threshold 20 and a maximum of 50, the
                    ' cutoff is 40, so values 50, 45 and 30 give a count of 2. A threshold of 0
                    ' makes the cutoff equal to the maximum, and a pixel whose stresses are all
                    ' zero scores 0.
                    If Abs(CP_EBSD_TAU_S(iM, i)) > CSng(100 - NUD_threshold_multi.Value) * le_max_val / 100 Then
                        la_carte(iX, iY) += 1
                    End If
                Next
            Next

            ' Despite its name, le_mini holds the largest count found in the map. It is passed
            ' with les_max = 1 as the two scale bounds to faitunemap_old.
            Dim le_mini As Single = Maxifromarray(la_carte)
            les_max = 1
            Call listmap.Remove(Map_multislip_______)


            ' The PNG name takes at most the first 8 characters of FileSansExt.
            Dim le_file As String = DirName_TORVATRO & "\" & "Multislip " & FileSansExt.Substring(0, Math.Min(8, FileSansExt.Length)) & ".png"

            Map_multislip_______ = New MAP
            I_Step_G += 1
            ' This path draws directly with faitunemap_old, passing the grid, an inverted grey
            ' colour bar on white, the output PNG path and the progress counters.
            Map_multislip_______.faitunemap_old(la_carte, "Invgray", Color.White, les_max, le_mini, lo_EBSD.ifois, le_file, True, I_Step_G, N_Step_G)
            Map_multislip_______.titre = "Number Of activated slip systems"
            Map_multislip_______.COMMENTAIRE = "The map is colored according the number of activated slip systems"
            ' This path adds the map to listmap and redraws it explicitly.
            listmap.Add(Map_multislip_______)
            currentmap = Map_multislip_______
            EBSD_Interface.redraw(currentmap)
        End If


        ' Ranks the slip systems at each pixel by absolute shear stress. It draws one map coloured
        ' by the top-ranked system and, if requested, further maps for the 2nd to 8th ranked
        ' systems.
        If CB_map_SSmax.Checked Then
            ' For each rank k there are two per-pixel arrays: le_index_k holds the system index
            ' and le_index_k_c holds its |tau|. The first rank uses le_index and le_index_c.
            Dim le_index(lo_EBSD.nbpix - 1) As Integer
            Dim le_index_c(lo_EBSD.nbpix - 1) As Single
            Dim le_seuil(les_param_SC.Nb_G_Sys + les_param_SC.Nb_T_Sys - 1) As Single
            Dim le_seuil_c(les_param_SC.Nb_G_Sys + les_param_SC.Nb_T_Sys - 1) As Single

            Dim Noms(les_param_SC.Nb_G_Sys - 1) As String
            Dim le_index_2(lo_EBSD.nbpix - 1) As Integer
            Dim le_index_2_c(lo_EBSD.nbpix - 1) As Single
            Dim le_index_3(lo_EBSD.nbpix - 1) As Integer
            Dim le_index_3_c(lo_EBSD.nbpix - 1) As Single
            Dim le_index_4(lo_EBSD.nbpix - 1) As Integer
            Dim le_index_4_c(lo_EBSD.nbpix - 1) As Single
            Dim le_index_5(lo_EBSD.nbpix - 1) As Integer
            Dim le_index_5_c(lo_EBSD.nbpix - 1) As Single
            Dim le_index_6(lo_EBSD.nbpix - 1) As Integer
            Dim le_index_6_c(lo_EBSD.nbpix - 1) As Single
            Dim le_index_7(lo_EBSD.nbpix - 1) As Integer
            Dim le_index_7_c(lo_EBSD.nbpix - 1) As Single
            Dim le_index_8(lo_EBSD.nbpix - 1) As Integer
            Dim le_index_8_c(lo_EBSD.nbpix - 1) As Single

            For iM = 0 To lo_EBSD.nbpix - 1
                ' The strict ">" keeps the lowest-index system when several share the maximum.
                Dim le_max_val As Single = -100
                For i = 0 To les_param_SC.Nb_G_Sys + les_param_SC.Nb_T_Sys - 1
                    If Abs(CP_EBSD_TAU_S(iM, i)) > le_max_val Then
                        le_max_val = Abs(CP_EBSD_TAU_S(iM, i))
                        le_index(iM) = i
                        le_index_c(iM) = le_max_val
                    End If
                    ' le_seuil_c is reused for each pixel as the list of |tau| values of every
                    ' system at that pixel, ready for sorting below.
                    le_seuil_c(i) = Abs(CP_EBSD_TAU_S(iM, i))
                Next
                ' Each |tau| is paired with its system index, stored as Single, and the pairs are
                ' sorted ascending by |tau|. Element n-1 is then the largest and element n-k the
                ' k-th largest.
                Dim mathProgs = le_seuil_c.Select(Function(value, key) New Tuple(Of Single, Single)(CSng(key), value)).OrderBy(Function(t) t.Item2)

                If les_param_SC.Nb_G_Sys + les_param_SC.Nb_T_Sys > 2 Then
                    ' With n = 12 systems, element 10 is the second largest and element 4 would be
                    ' the eighth. OrderBy keeps the original order among equal values, so a tie
                    ' for the maximum can make this index equal to le_index.
                    le_index_2(iM) = CInt(mathProgs(les_param_SC.Nb_G_Sys + les_param_SC.Nb_T_Sys - 2).Item1)
                    le_index_2_c(iM) = CSng(mathProgs(les_param_SC.Nb_G_Sys + les_param_SC.Nb_T_Sys - 2).Item2)
                End If
                If les_param_SC.Nb_G_Sys + les_param_SC.Nb_T_Sys > 3 Then
                    le_index_3(iM) = CInt(mathProgs(les_param_SC.Nb_G_Sys + les_param_SC.Nb_T_Sys - 3).Item1)
                    le_index_3_c(iM) = CSng(mathProgs(les_param_SC.Nb_G_Sys + les_param_SC.Nb_T_Sys - 3).Item2)
                End If

                ' Each rank k is computed only when there are more than k systems. Otherwise its
                ' arrays stay at 0, and the map for that rank is not drawn either.
                If les_param_SC.Nb_G_Sys + les_param_SC.Nb_T_Sys > 4 Then
                    le_index_4(iM) = CInt(mathProgs(les_param_SC.Nb_G_Sys + les_param_SC.Nb_T_Sys - 4).Item1)
                    le_index_4_c(iM) = CSng(mathProgs(les_param_SC.Nb_G_Sys + les_param_SC.Nb_T_Sys - 4).Item2)
                End If
                If les_param_SC.Nb_G_Sys + les_param_SC.Nb_T_Sys > 5 Then
                    le_index_5(iM) = CInt(mathProgs(les_param_SC.Nb_G_Sys + les_param_SC.Nb_T_Sys - 5).Item1)
                    le_index_5_c(iM) = CSng(mathProgs(les_param_SC.Nb_G_Sys + les_param_SC.Nb_T_Sys - 5).Item2)
                End If
                If les_param_SC.Nb_G_Sys + les_param_SC.Nb_T_Sys > 6 Then
                    le_index_6(iM) = CInt(mathProgs(les_param_SC.Nb_G_Sys + les_param_SC.Nb_T_Sys - 6).Item1)
                    le_index_6_c(iM) = CSng(mathProgs(les_param_SC.Nb_G_Sys + les_param_SC.Nb_T_Sys - 6).Item2)
                End If
                If les_param_SC.Nb_G_Sys + les_param_SC.Nb_T_Sys > 7 Then
                    le_index_7(iM) = CInt(mathProgs(les_param_SC.Nb_G_Sys + les_param_SC.Nb_T_Sys - 7).Item1)
                    le_index_7_c(iM) = CSng(mathProgs(les_param_SC.Nb_G_Sys + les_param_SC.Nb_T_Sys - 7).Item2)
                End If
                If les_param_SC.Nb_G_Sys + les_param_SC.Nb_T_Sys > 8 Then
                    le_index_8(iM) = CInt(mathProgs(les_param_SC.Nb_G_Sys + les_param_SC.Nb_T_Sys - 8).Item1)
                    le_index_8_c(iM) = CSng(mathProgs(les_param_SC.Nb_G_Sys + les_param_SC.Nb_T_Sys - 8).Item2)
                End If

            Next
            ' The colour range comes from the per-pixel maximum |tau| and is reused unchanged for
            ' every ranked map, so the lower ranks are shaded on the top rank's scale.
            Dim les_max_1 As Single = Maxifromarray1D(le_index_c)
            Dim les_min_1 As Single = Minifromarray1D(le_index_c)
            ' Every entry of the threshold array passed to faitunemapSlipSystem is set to that
            ' same overall maximum.
            For i = 0 To les_param_SC.Nb_G_Sys + les_param_SC.Nb_T_Sys - 1
                le_seuil(i) = les_max_1
            Next

            Dim le_file As String
            Dim le_transp As String
            Call listmap.Remove(Map_Slip_System_____)
            le_file = DirName_TORVATRO & "\" + "SS_ACT_1  " + FileSansExt.Substring(0, Math.Min(8, FileSansExt.Length)) + ".png"
            ' RB_degrade picks "Transparent", presumably so the shading varies with the value;
            ' otherwise "No Variation" is passed.
            If RB_degrade.Checked Then
                le_transp = "Transparent"
            Else
                le_transp = "No Variation"
            End If
            Map_Slip_System_____ = New MAP
            I_Step_G += 1
            ' Each pixel is coloured from tabcouleur by its ranked system index, with band
            ' contrast shown, and the image is written to an "SS_ACT_k" PNG using the first 8
            ' characters of the file name.
            Map_Slip_System_____.faitunemapSlipSystem(le_index, le_seuil, le_index_c, tabcouleur, True, "Band Contrast", le_transp, les_min_1, les_max_1, lo_EBSD.ifois, le_file, True)
            Map_Slip_System_____.titre = "Slip Systems of maximum shear stress"
            Map_Slip_System_____.COMMENTAIRE = "The map is colored with the color of the slip system displaying the maximum shear stress"
            listmap.Add(Map_Slip_System_____)
            currentmap = Map_Slip_System_____
            EBSD_Interface.redraw(currentmap)
            ' These conditions must stay identical to those in the tally at the start, or I_Step_G
            ' will not end at N_Step_G.
            If les_param_SC.Nb_G_Sys + les_param_SC.Nb_T_Sys > 2 And NUD_SS_following.Value >= 1 Then
                le_file = DirName_TORVATRO & "\" + "SS_ACT_2  " + FileSansExt.Substring(0, Math.Min(8, FileSansExt.Length)) + ".png"
                Call listmap.Remove(Map_Slip_System____2)
                Map_Slip_System____2 = New MAP
                I_Step_G += 1
                Map_Slip_System____2.faitunemapSlipSystem(le_index_2, le_seuil, le_index_2_c, tabcouleur, True, "Band Contrast", le_transp, les_min_1, les_max_1, lo_EBSD.ifois, le_file, True)
                Map_Slip_System____2.titre = "Second slip systems of maximum shear stress"
                Map_Slip_System____2.COMMENTAIRE = "The map is colored with the color of the slip system displaying the second maximum shear stress"
                listmap.Add(Map_Slip_System____2)
                currentmap = Map_Slip_System____2
                EBSD_Interface.redraw(currentmap)
            End If
            If les_param_SC.Nb_G_Sys + les_param_SC.Nb_T_Sys > 3 And NUD_SS_following.Value >= 2 Then
                le_file = DirName_TORVATRO & "\" + "SS_ACT_3  " + FileSansExt.Substring(0, Math.Min(8, FileSansExt.Length)) + ".png"
                Call listmap.Remove(Map_Slip_System____3)
                Map_Slip_System____3 = New MAP
                I_Step_G += 1
                Map_Slip_System____3.faitunemapSlipSystem(le_index_3, le_seuil, le_index_3_c, tabcouleur, True, "Band Contrast", le_transp, les_min_1, les_max_1, lo_EBSD.ifois, le_file, True)
                Map_Slip_System____3.titre = "Third slip systems of maximum shear stress"
                Map_Slip_System____3.COMMENTAIRE = "The map is colored with the color of the slip system displaying the third maximum shear stress"
                listmap.Add(Map_Slip_System____3)
                currentmap = Map_Slip_System____3
                EBSD_Interface.redraw(currentmap)
            End If
            If les_param_SC.Nb_G_Sys + les_param_SC.Nb_T_Sys > 4 And NUD_SS_following.Value >= 3 Then
                le_file = DirName_TORVATRO & "\" + "SS_ACT_4  " + FileSansExt.Substring(0, Math.Min(8, FileSansExt.Length)) + ".png"
                Call listmap.Remove(Map_Slip_System____4)
                Map_Slip_System____4 = New MAP
                I_Step_G += 1
                Map_Slip_System____4.faitunemapSlipSystem(le_index_4, le_seuil, le_index_4_c, tabcouleur, True, "Band Contrast", le_transp, les_min_1, les_max_1, lo_EBSD.ifois, le_file, True)
                Map_Slip_System____4.titre = "Fourth slip systems of maximum shear stress"
                Map_Slip_System____4.COMMENTAIRE = "The map is colored with the color of the slip system displaying the fourth maximum shear stress"
                listmap.Add(Map_Slip_System____4)
                currentmap = Map_Slip_System____4
                EBSD_Interface.redraw(currentmap)
            End If
            If les_param_SC.Nb_G_Sys + les_param_SC.Nb_T_Sys > 5 And NUD_SS_following.Value >= 4 Then
                le_file = DirName_TORVATRO & "\" + "SS_ACT_5  " + FileSansExt.Substring(0, Math.Min(8, FileSansExt.Length)) + ".png"
                Call listmap.Remove(Map_Slip_System____5)
                Map_Slip_System____5 = New MAP
                I_Step_G += 1
                Map_Slip_System____5.faitunemapSlipSystem(le_index_5, le_seuil, le_index_5_c, tabcouleur, True, "Band Contrast", le_transp, les_min_1, les_max_1, lo_EBSD.ifois, le_file, True)
                Map_Slip_System____5.titre = "Fifth slip systems of maximum shear stress"
                Map_Slip_System____5.COMMENTAIRE = "The map is colored with the color of the slip system displaying the fifth maximum shear stress"
                listmap.Add(Map_Slip_System____5)
                currentmap = Map_Slip_System____5
                EBSD_Interface.redraw(currentmap)
            End If
            If les_param_SC.Nb_G_Sys + les_param_SC.Nb_T_Sys > 6 And NUD_SS_following.Value >= 5 Then
                le_file = DirName_TORVATRO & "\" + "SS_ACT_6  " + FileSansExt.Substring(0, Math.Min(8, FileSansExt.Length)) + ".png"
                Call listmap.Remove(Map_Slip_System____6)
                Map_Slip_System____6 = New MAP
                I_Step_G += 1
                Map_Slip_System____6.faitunemapSlipSystem(le_index_6, le_seuil, le_index_6_c, tabcouleur, True, "Band Contrast", le_transp, les_min_1, les_max_1, lo_EBSD.ifois, le_file, True)
                Map_Slip_System____6.titre = "Sixth slip systems of maximum shear stress"
                Map_Slip_System____6.COMMENTAIRE = "The map is colored with the color of the slip system displaying the sixth maximum shear stress"
                listmap.Add(Map_Slip_System____6)
                currentmap = Map_Slip_System____6
                EBSD_Interface.redraw(currentmap)
            End If
            If les_param_SC.Nb_G_Sys + les_param_SC.Nb_T_Sys > 7 And NUD_SS_following.Value >= 6 Then
                le_file = DirName_TORVATRO & "\" + "SS_ACT_7  " + FileSansExt.Substring(0, Math.Min(8, FileSansExt.Length)) + ".png"
                Call listmap.Remove(Map_Slip_System____7)
                Map_Slip_System____7 = New MAP
                I_Step_G += 1
                Map_Slip_System____7.faitunemapSlipSystem(le_index_7, le_seuil, le_index_7_c, tabcouleur, True, "Band Contrast", le_transp, les_min_1, les_max_1, lo_EBSD.ifois, le_file, True)
                Map_Slip_System____7.titre = "Seventh slip systems of maximum shear stress"
                Map_Slip_System____7.COMMENTAIRE = "The map is colored with the color of the slip system displaying the seventh maximum shear stress"
                listmap.Add(Map_Slip_System____7)
                currentmap = Map_Slip_System____7
                EBSD_Interface.redraw(currentmap)
            End If
            If les_param_SC.Nb_G_Sys + les_param_SC.Nb_T_Sys > 8 And NUD_SS_following.Value >= 7 Then
                le_file = DirName_TORVATRO & "\" + "SS_ACT_8  " + FileSansExt.Substring(0, Math.Min(8, FileSansExt.Length)) + ".png"
                Call listmap.Remove(Map_Slip_System____8)
                Map_Slip_System____8 = New MAP
                I_Step_G += 1
                Map_Slip_System____8.faitunemapSlipSystem(le_index_8, le_seuil, le_index_8_c, tabcouleur, True, "Band Contrast", le_transp, les_min_1, les_max_1, lo_EBSD.ifois, le_file, True)
                Map_Slip_System____8.titre = "Eighth slip systems of maximum shear stress"
                Map_Slip_System____8.COMMENTAIRE = "The map is colored with the color of the slip system displaying the eighth maximum shear stress"
                listmap.Add(Map_Slip_System____8)
                currentmap = Map_Slip_System____8
                EBSD_Interface.redraw(currentmap)
            End If
        End If

        ' The map list view is rebuilt once all maps exist, then the progress counters are reset
        ' to zero and the progress display is closed.
        EBSD_Interface.CreateMyListView()
        I_Step_G = 0
        N_Step_G = 0
        fin_PGB()
    End Sub
End Class
