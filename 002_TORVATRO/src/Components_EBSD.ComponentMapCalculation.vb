' Classifies each pixel of the loaded EBSD map by the texture component it is closest to, then
' builds a colour map, per-component area percentages and, on request, one binary subset file per
' component. The single routine first gathers every phase's symmetry operators. It then walks the
' pixels row by row and scores each component whose phase matches the pixel. Three component kinds
' are scored: a fixed ideal orientation, a 5° grid of Euler angles, or a crystal direction or
' plane against a sample axis. Each pixel keeps the smallest angle and the component that gave it,
' or the 999 marker, and the resulting per-pixel arrays feed the map and the partition files.
' Progress counters I_Step_G and N_Step_G are shared with the progress-bar helpers and are reset
' to 0 at the end.
Imports System.Drawing.Drawing2D
Imports System.Windows.Forms.VisualStyles.VisualStyleElement

Partial Public Class Components_EBSD
    Inherits System.Windows.Forms.Form

    'à partir de ces valeurs fixes on déifnit les composanets que l'on veut obtenir avec leurs proportions
    Public Sub text_comp_ebsd(ByVal pourreport As Boolean)
        ' Smallest angle over all symmetry operators for a direction or plane component; starts at
        ' 1000 for each such component at each pixel.
        Dim misor_min As Single
        ' Number of symmetry operators loaded in the working arrays, taken from the row count of
        ' the pixel's phase table; it bounds every operator loop.
        Dim size_t As Integer
        ' Reused temporaries: ideal Euler angles in radians for orientation and Euler-range
        ' components, then the normalised sample axis for direction or plane components.
        Dim melm0, melm1, melm2 As Single
        ' Crystal direction or plane normal of a direction or plane component, normalised before
        ' use.
        Dim melp0, melp1, melp2 As Single
        ' melip holds the crystal vector after one symmetry operator, and melist holds the same
        ' vector carried into the sample frame by the pixel's orientation matrix.
        Dim melip0, melip1, melip2 As Single
        Dim melist0, melist1, melist2 As Single
        Dim normtemp As Single

        ' Without any selected component there is nothing to score, so the routine stops before
        ' allocating anything or touching the progress bar.
        If nbcomp = 0 Then
            MsgBox("You have to select at least one orientation", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "A T E X - Info")
            Return
        End If

        'Cree la liste des composants et de leur proprieters
        ReDim COMPO_name(nbcomp - 1)
        ReDim COMPO_color(nbcomp - 1)
        ReDim COMPO_pourcent(nbcomp - 1)
        '--> alloue les 2 steps de base(1 init, 1 bilan)
        N_Step_G = 2
        ' Progress steps: the disorientation pass and the map are always counted, and each
        ' partition file adds one; with 3 components and partition files checked, N_Step_G is 5.
        If CB_partition_files.Checked = True Then
            N_Step_G = N_Step_G + nbcomp
        End If
        ' Counter of finished steps, raised just before each step starts so that it equals
        ' N_Step_G once the last step begins.
        I_Step_G = 0

        'calcul des composant vraiment utilisés
        Dim ODF_k(8) As Single
        ' Both hold a 3x3 matrix in 9 slots, row by row: slots 0 to 2 give the first component of
        ' the rotated vector in the direction-component loop.
        Dim ODF_IMP_k(8) As Single
        ' One slot per pixel in row-major order (index = iy * NbpixX + ix), holding the best angle
        ' in radians and the winning component index, or 999 for none.
        Dim liste0_comp(lo_EBSD.nbpix - 1) As Single, listeiphases_comp(lo_EBSD.nbpix - 1) As Integer
        ' Only component 0's tolerance goes into this value, which is handed to the map builder;
        ' pixel assignment uses each component's own tolerance.
        Dim tolmisor As Single = PRM_comp_misor(0) * math.PI / 180
        ' Lower bound of the counted angle range; at 0 every assigned pixel with a non-negative
        ' angle is counted.
        Dim GB_furtif As Single = 0
        ' Holds pixel counts per component during the scan and percentages after it.
        ReDim volfracideal(nbcomp - 1)
        ' Starts at -1 so that the first increment in the pixel loop gives index 0.
        Dim nb_comp0 As Integer = -1
        ' Counts indexed pixels (phase above 0) only, so the percentages are relative to indexed
        ' area, not the whole map.
        Dim compt_tot As Integer = 0
        ' Working copy of the current phase's symmetry operators, one operator per index i; each
        ' row of a symmetry table supplies its nine matrix entries across these nine arrays.
        Dim norm_mat_X(24), norm_mat_Y(24), norm_mat_Z(24) As Double
        Dim norm_sam_X(24), norm_sam_Y(24), norm_sam_Z(24) As Double
        Dim temp_Sam_0(24), temp_Sam_1(24), temp_Sam_2(24) As Double
        Dim Trans As Boolean
        Dim deso_temp0 As Single

        '--> alloue l'espace necessaire et remplit les symetrie
        If lo_EBSD.Nbphase = 1 Then
            ' With one phase the working arrays and size_t are filled once here and never reloaded
            ' in the pixel loop.
            size_t = (lo_EBSD.LesMatSyms(0).Rows.Count)
            For i As Integer = 0 To size_t - 1
                norm_mat_X(i) = lo_EBSD.LesMatSyms(0).Rows(i)(0)
                norm_mat_Y(i) = lo_EBSD.LesMatSyms(0).Rows(i)(1)
                norm_mat_Z(i) = lo_EBSD.LesMatSyms(0).Rows(i)(2)
                norm_sam_X(i) = lo_EBSD.LesMatSyms(0).Rows(i)(3)
                norm_sam_Y(i) = lo_EBSD.LesMatSyms(0).Rows(i)(4)
                norm_sam_Z(i) = lo_EBSD.LesMatSyms(0).Rows(i)(5)
                temp_Sam_0(i) = lo_EBSD.LesMatSyms(0).Rows(i)(6)
                temp_Sam_1(i) = lo_EBSD.LesMatSyms(0).Rows(i)(7)
                temp_Sam_2(i) = lo_EBSD.LesMatSyms(0).Rows(i)(8)
            Next
        End If
        ' Per-phase tables indexed (operator, phase) with room for 49 operators, filled once so
        ' the pixel loop only copies from memory instead of reading the data tables.
        Dim norm_mat_X_t(48, lo_EBSD.Nbphase - 1), norm_mat_Y_t(48, lo_EBSD.Nbphase - 1), norm_mat_Z_t(48, lo_EBSD.Nbphase - 1) As Double
        Dim norm_sam_X_t(48, lo_EBSD.Nbphase - 1), norm_sam_Y_t(48, lo_EBSD.Nbphase - 1), norm_sam_Z_t(48, lo_EBSD.Nbphase - 1) As Double
        Dim temp_Sam_0_t(48, lo_EBSD.Nbphase - 1), temp_Sam_1_t(48, lo_EBSD.Nbphase - 1), temp_Sam_2_t(48, lo_EBSD.Nbphase - 1) As Double
        ' Columns 0 to 8 of each symmetry row are the operator's three matrix rows in order, as
        ' used by the dot products in the direction-component loop.
        For k As Integer = 0 To lo_EBSD.Nbphase - 1
            For i As Integer = 0 To lo_EBSD.LesMatSyms(k).Rows.Count - 1
                norm_mat_X_t(i, k) = lo_EBSD.LesMatSyms(k).Rows(i)(0)
                norm_mat_Y_t(i, k) = lo_EBSD.LesMatSyms(k).Rows(i)(1)
                norm_mat_Z_t(i, k) = lo_EBSD.LesMatSyms(k).Rows(i)(2)
                norm_sam_X_t(i, k) = lo_EBSD.LesMatSyms(k).Rows(i)(3)
                norm_sam_Y_t(i, k) = lo_EBSD.LesMatSyms(k).Rows(i)(4)
                norm_sam_Z_t(i, k) = lo_EBSD.LesMatSyms(k).Rows(i)(5)
                temp_Sam_0_t(i, k) = lo_EBSD.LesMatSyms(k).Rows(i)(6)
                temp_Sam_1_t(i, k) = lo_EBSD.LesMatSyms(k).Rows(i)(7)
                temp_Sam_2_t(i, k) = lo_EBSD.LesMatSyms(k).Rows(i)(8)
            Next
        Next
        '--> Compute the BGideal 
        I_Step_G = I_Step_G + 1
        ' Step 1 covers the whole disorientation scan; the bar advances once per image row.
        debut_PGB("Calculating Disorientations", I_Step_G, N_Step_G)
        For iy As Integer = 0 To lo_EBSD.NbpixY - 1
            active_PGB(iy, lo_EBSD.NbpixY, I_Step_G, N_Step_G)
            For ix As Integer = 0 To lo_EBSD.NbpixX - 1
                ' Incremented for every pixel, indexed or not, so the linear index stays in step
                ' with ix and iy.
                nb_comp0 = nb_comp0 + 1
                ' Phase numbers are 1-based and 0 marks an unindexed pixel, hence the "- 1"
                ' whenever a phase picks a table.
                If lo_EBSD.Phase(ix, iy) > 0 Then
                    compt_tot = compt_tot + 1
                    If lo_EBSD.Nbphase > 1 Then
                        ' With several phases, the operators of this pixel's phase replace the
                        ' working set, and size_t is updated to match, before any component is
                        ' scored.
                        size_t = (lo_EBSD.LesMatSyms(lo_EBSD.Phase(ix, iy) - 1).Rows.Count)
                        For i As Integer = 0 To size_t - 1
                            norm_mat_X(i) = norm_mat_X_t(i, lo_EBSD.Phase(ix, iy) - 1)
                            norm_mat_Y(i) = norm_mat_Y_t(i, lo_EBSD.Phase(ix, iy) - 1)
                            norm_mat_Z(i) = norm_mat_Z_t(i, lo_EBSD.Phase(ix, iy) - 1)
                            norm_sam_X(i) = norm_sam_X_t(i, lo_EBSD.Phase(ix, iy) - 1)
                            norm_sam_Y(i) = norm_sam_Y_t(i, lo_EBSD.Phase(ix, iy) - 1)
                            norm_sam_Z(i) = norm_sam_Z_t(i, lo_EBSD.Phase(ix, iy) - 1)
                            temp_Sam_0(i) = temp_Sam_0_t(i, lo_EBSD.Phase(ix, iy) - 1)
                            temp_Sam_1(i) = temp_Sam_1_t(i, lo_EBSD.Phase(ix, iy) - 1)
                            temp_Sam_2(i) = temp_Sam_2_t(i, lo_EBSD.Phase(ix, iy) - 1)
                        Next
                    End If
                    ' 1000 is above the 999 marker, so the first real angle (at most pi radians)
                    ' or a phase-mismatch marker always replaces it.
                    liste0_comp(nb_comp0) = 1000
                    For k As Integer = 0 To nbcomp - 1
                        ' Plain ideal orientation: one fixed Euler triple in degrees, compared
                        ' through all sample-symmetry variants.
                        If Not (PRM_comp_fibre(k)) And Not (PRM_comp_milfibre(k)) Then
                            ' The measured Euler angles are passed in the order Phi1, Phi0, Phi2;
                            ' for hexagonal phases with the x-in-a option the third angle gains
                            ' pi/6 (30°) before the matrix is built.
                            ODF_k = EULER1D(lo_EBSD.Phi1(ix, iy), lo_EBSD.Phi0(ix, iy), lo_EBSD.Phi2(ix, iy))
                            If EBSD_Interface.RB_x_in_a.Checked = True And lo_EBSD.LesSyms(lo_EBSD.Phase(ix, iy) - 1) = "HEXAGONAL" Then
                                ODF_k = EULER1D(lo_EBSD.Phi1(ix, iy), lo_EBSD.Phi0(ix, iy), lo_EBSD.Phi2(ix, iy) + math.PI / 6)
                            End If

                            ' Only components defined for this pixel's phase are scored.
                            If lo_EBSD.Phase(ix, iy) = PRM_comp_phase(k) Then
                                ' Each sample-symmetry option tests a set of Euler triples
                                ' equivalent to the ideal one, and the pixel keeps the smallest
                                ' angle over all of them; a label matching no case tests nothing.
                                Select Case PRM_comp_sample_sim(k)
                                    Case "Monoclinic / X"
                                        ' Two variants: the ideal (e0, e1, e2) and (360 - e0, 90 -
                                        ' e1, e2); with an ideal of (30, 40, 10) the second is
                                        ' (330, 50, 10).
                                        For j As Integer = 0 To 1
                                            If j = 0 Then
                                                melm0 = PRM_comp_eul(0, k) * math.PI / 180
                                                melm1 = PRM_comp_eul(1, k) * math.PI / 180
                                                melm2 = PRM_comp_eul(2, k) * math.PI / 180
                                                ODF_IMP_k = EULER1D(melm0, melm1, melm2)
                                            End If
                                            If j = 1 Then
                                                melm2 = (360 - PRM_comp_eul(0, k)) * math.PI / 180
                                                melm1 = (90 - PRM_comp_eul(1, k)) * math.PI / 180
                                                melm0 = PRM_comp_eul(2, k) * math.PI / 180
                                                ' The temporaries are reused out of name order, but
                                                ' the call still receives first, second and third
                                                ' angle as listed.
                                                ODF_IMP_k = EULER1D(melm2, melm1, melm0)
                                            End If
                                            ' Trans is reset before every call so each variant
                                            ' starts from the same flag value.
                                            Trans = False
                                            deso_temp0 = DesoFromMatandAXes2(ODF_k, ODF_IMP_k, norm_mat_X, norm_mat_Y, norm_mat_Z, norm_sam_X, norm_sam_Y, norm_sam_Z, temp_Sam_0, temp_Sam_1, temp_Sam_2, size_t, Trans).deso
                                            ' Strict comparison: on a tie the earlier variant or
                                            ' lower component index keeps the pixel.
                                            If liste0_comp(nb_comp0) > deso_temp0 Then
                                                liste0_comp(nb_comp0) = deso_temp0
                                                listeiphases_comp(nb_comp0) = k
                                            End If
                                        Next
                                    ' Two variants: the ideal and (180 - e0, 90 - e1, e2); (30,
                                    ' 40, 10) gives (150, 50, 10).
                                    Case "Monoclinic / Y"
                                        For j As Integer = 0 To 1
                                            If j = 0 Then
                                                melm0 = PRM_comp_eul(0, k) * math.PI / 180
                                                melm1 = PRM_comp_eul(1, k) * math.PI / 180
                                                melm2 = PRM_comp_eul(2, k) * math.PI / 180
                                                ODF_IMP_k = EULER1D(melm0, melm1, melm2)
                                            End If
                                            If j = 1 Then
                                                melm2 = (180 - PRM_comp_eul(0, k)) * math.PI / 180
                                                melm1 = (90 - PRM_comp_eul(1, k)) * math.PI / 180
                                                melm0 = PRM_comp_eul(2, k) * math.PI / 180
                                                ODF_IMP_k = EULER1D(melm2, melm1, melm0)
                                            End If
                                            Trans = False
                                            deso_temp0 = DesoFromMatandAXes2(ODF_k, ODF_IMP_k, norm_mat_X, norm_mat_Y, norm_mat_Z, norm_sam_X, norm_sam_Y, norm_sam_Z, temp_Sam_0, temp_Sam_1, temp_Sam_2, size_t, Trans).deso
                                            If liste0_comp(nb_comp0) > deso_temp0 Then
                                                liste0_comp(nb_comp0) = deso_temp0
                                                listeiphases_comp(nb_comp0) = k
                                            End If
                                        Next
                                    ' Two variants: the ideal and (180 + e0, e1, e2); (30, 40, 10)
                                    ' gives (210, 40, 10).
                                    Case "Monoclinic / Z"
                                        For j As Integer = 0 To 1
                                            If j = 0 Then
                                                melm0 = PRM_comp_eul(0, k) * math.PI / 180
                                                melm1 = PRM_comp_eul(1, k) * math.PI / 180
                                                melm2 = PRM_comp_eul(2, k) * math.PI / 180
                                                ODF_IMP_k = EULER1D(melm0, melm1, melm2)
                                            End If
                                            If j = 1 Then
                                                melm2 = (180 + PRM_comp_eul(0, k)) * math.PI / 180
                                                melm1 = PRM_comp_eul(1, k) * math.PI / 180
                                                melm0 = PRM_comp_eul(2, k) * math.PI / 180
                                                ODF_IMP_k = EULER1D(melm2, melm1, melm0)
                                            End If
                                            Trans = False
                                            deso_temp0 = DesoFromMatandAXes2(ODF_k, ODF_IMP_k, norm_mat_X, norm_mat_Y, norm_mat_Z, norm_sam_X, norm_sam_Y, norm_sam_Z, temp_Sam_0, temp_Sam_1, temp_Sam_2, size_t, Trans).deso
                                            If liste0_comp(nb_comp0) > deso_temp0 Then
                                                liste0_comp(nb_comp0) = deso_temp0
                                                listeiphases_comp(nb_comp0) = k
                                            End If
                                        Next
                                    ' Four variants; an ideal of (30, 40, 10) gives (30, 40, 10),
                                    ' (330, 140, 10), (150, 140, 10) and (210, 40, 10).
                                    Case "Orthorhombic"
                                        For j As Integer = 0 To 3
                                            If j = 0 Then
                                                melm0 = PRM_comp_eul(0, k) * math.PI / 180
                                                melm1 = PRM_comp_eul(1, k) * math.PI / 180
                                                melm2 = PRM_comp_eul(2, k) * math.PI / 180
                                                ODF_IMP_k = EULER1D(melm0, melm1, melm2)
                                            End If
                                            If j = 1 Then
                                                melm2 = (360 - PRM_comp_eul(0, k)) * math.PI / 180
                                                melm1 = (180 - PRM_comp_eul(1, k)) * math.PI / 180
                                                melm0 = PRM_comp_eul(2, k) * math.PI / 180
                                                ODF_IMP_k = EULER1D(melm2, melm1, melm0)
                                            End If
                                            If j = 2 Then
                                                melm0 = (180 - PRM_comp_eul(0, k)) * math.PI / 180
                                                melm1 = (180 - PRM_comp_eul(1, k)) * math.PI / 180
                                                melm2 = PRM_comp_eul(2, k) * math.PI / 180
                                                ODF_IMP_k = EULER1D(melm0, melm1, melm2)
                                            End If
                                            If j = 3 Then
                                                melm2 = (180 + PRM_comp_eul(0, k)) * math.PI / 180
                                                melm1 = PRM_comp_eul(1, k) * math.PI / 180
                                                melm0 = PRM_comp_eul(2, k) * math.PI / 180
                                                ODF_IMP_k = EULER1D(melm2, melm1, melm0)
                                            End If
                                            Trans = False
                                            deso_temp0 = DesoFromMatandAXes2(ODF_k, ODF_IMP_k, norm_mat_X, norm_mat_Y, norm_mat_Z, norm_sam_X, norm_sam_Y, norm_sam_Z, temp_Sam_0, temp_Sam_1, temp_Sam_2, size_t, Trans).deso
                                            If liste0_comp(nb_comp0) > deso_temp0 Then
                                                liste0_comp(nb_comp0) = deso_temp0
                                                listeiphases_comp(nb_comp0) = k
                                            End If
                                        Next
                                    ' No sample symmetry: only the ideal triple itself is
                                    ' compared.
                                    Case "Triclinic"
                                        melm0 = PRM_comp_eul(0, k) * math.PI / 180
                                        melm1 = PRM_comp_eul(1, k) * math.PI / 180
                                        melm2 = PRM_comp_eul(2, k) * math.PI / 180
                                        ODF_IMP_k = EULER1D(melm0, melm1, melm2)
                                        Trans = False
                                        deso_temp0 = DesoFromMatandAXes2(ODF_k, ODF_IMP_k, norm_mat_X, norm_mat_Y, norm_mat_Z, norm_sam_X, norm_sam_Y, norm_sam_Z, temp_Sam_0, temp_Sam_1, temp_Sam_2, size_t, Trans).deso
                                        If liste0_comp(nb_comp0) > deso_temp0 Then
                                            liste0_comp(nb_comp0) = deso_temp0
                                            listeiphases_comp(nb_comp0) = k
                                        End If
                                End Select
                            Else
                                ' Phase mismatch marks the pixel 999 only if nothing better has
                                ' been found yet, so a real match from an earlier component is
                                ' never overwritten.
                                If liste0_comp(nb_comp0) >= 999 Then
                                    liste0_comp(nb_comp0) = 999
                                    listeiphases_comp(nb_comp0) = 999
                                End If
                            End If
                        End If
                        ' Euler-range component: the same variant tests are run for every point of
                        ' a grid between the minimum and maximum angles in PRM_comp_eul and
                        ' PRM_comp_eulmax.
                        If PRM_comp_fibre(k) Then
                            ODF_k = EULER1D(lo_EBSD.Phi1(ix, iy), lo_EBSD.Phi0(ix, iy), lo_EBSD.Phi2(ix, iy))
                            If EBSD_Interface.RB_x_in_a.Checked = True And lo_EBSD.LesSyms(lo_EBSD.Phase(ix, iy) - 1) = "HEXAGONAL" Then
                                ODF_k = EULER1D(lo_EBSD.Phi1(ix, iy), lo_EBSD.Phi0(ix, iy), lo_EBSD.Phi2(ix, iy) + math.PI / 6)
                            End If
                            If lo_EBSD.Phase(ix, iy) = PRM_comp_phase(k) Then
                                ' The grid uses 5° steps on each angle and includes the maximum
                                ' when the range is a multiple of 5; a range of 0 to 90 on the
                                ' first angle alone gives 19 points. A maximum below the minimum
                                ' gives no point.
                                For eul0 As Single = PRM_comp_eul(0, k) To PRM_comp_eulmax(0, k) Step 5
                                    For eul1 As Single = PRM_comp_eul(1, k) To PRM_comp_eulmax(1, k) Step 5
                                        For eul2 As Single = PRM_comp_eul(2, k) To PRM_comp_eulmax(2, k) Step 5
                                            ' The cost grows with grid size: 19 points with the
                                            ' four orthorhombic variants mean 76 disorientation
                                            ' calls for this component at every pixel.
                                            Select Case PRM_comp_sample_sim(k)
                                                Case "Monoclinic / X"
                                                    For j As Integer = 0 To 1
                                                        If j = 0 Then
                                                            melm0 = eul0 * math.PI / 180
                                                            melm1 = eul1 * math.PI / 180
                                                            melm2 = eul2 * math.PI / 180
                                                            ODF_IMP_k = EULER1D(melm0, melm1, melm2)
                                                        End If
                                                        If j = 1 Then
                                                            melm2 = (360 - eul0) * math.PI / 180
                                                            melm1 = (90 - eul1) * math.PI / 180
                                                            melm0 = eul2 * math.PI / 180
                                                            ODF_IMP_k = EULER1D(melm2, melm1, melm0)
                                                        End If
                                                        Trans = False
                                                        deso_temp0 = DesoFromMatandAXes2(ODF_k, ODF_IMP_k, norm_mat_X, norm_mat_Y, norm_mat_Z, norm_sam_X, norm_sam_Y, norm_sam_Z, temp_Sam_0, temp_Sam_1, temp_Sam_2, size_t, Trans).deso
                                                        If liste0_comp(nb_comp0) > deso_temp0 Then
                                                            liste0_comp(nb_comp0) = deso_temp0
                                                            listeiphases_comp(nb_comp0) = k
                                                        End If
                                                    Next
                                                Case "Monoclinic / Y"
                                                    For j As Integer = 0 To 1
                                                        If j = 0 Then
                                                            melm0 = eul0 * math.PI / 180
                                                            melm1 = eul1 * math.PI / 180
                                                            melm2 = eul2 * math.PI / 180
                                                            ODF_IMP_k = EULER1D(melm0, melm1, melm2)
                                                        End If
                                                        If j = 1 Then
                                                            melm2 = (180 - eul0) * math.PI / 180
                                                            melm1 = (90 - eul1) * math.PI / 180
                                                            melm0 = eul2 * math.PI / 180
                                                            ODF_IMP_k = EULER1D(melm2, melm1, melm0)
                                                        End If
                                                        Trans = False
                                                        deso_temp0 = DesoFromMatandAXes2(ODF_k, ODF_IMP_k, norm_mat_X, norm_mat_Y, norm_mat_Z, norm_sam_X, norm_sam_Y, norm_sam_Z, temp_Sam_0, temp_Sam_1, temp_Sam_2, size_t, Trans).deso
                                                        If liste0_comp(nb_comp0) > deso_temp0 Then
                                                            liste0_comp(nb_comp0) = deso_temp0
                                                            listeiphases_comp(nb_comp0) = k
                                                        End If
                                                    Next
                                                Case "Monoclinic / Z"
                                                    For j As Integer = 0 To 1
                                                        If j = 0 Then
                                                            melm0 = eul0 * math.PI / 180
                                                            melm1 = eul1 * math.PI / 180
                                                            melm2 = eul2 * math.PI / 180
                                                            ODF_IMP_k = EULER1D(melm0, melm1, melm2)
                                                        End If
                                                        If j = 1 Then
                                                            ' Same Monoclinic / Z variant as for a fixed
                                                            ' orientation, built from the current grid point.
                                                            melm2 = (180 + eul0) * math.PI / 180
                                                            melm1 = (eul1) * math.PI / 180
                                                            melm0 = eul2 * math.PI / 180
                                                            ODF_IMP_k = EULER1D(melm2, melm1, melm0)
                                                        End If
                                                        Trans = False
                                                        deso_temp0 = DesoFromMatandAXes2(ODF_k, ODF_IMP_k, norm_mat_X, norm_mat_Y, norm_mat_Z, norm_sam_X, norm_sam_Y, norm_sam_Z, temp_Sam_0, temp_Sam_1, temp_Sam_2, size_t, Trans).deso
                                                        If liste0_comp(nb_comp0) > deso_temp0 Then
                                                            liste0_comp(nb_comp0) = deso_temp0
                                                            listeiphases_comp(nb_comp0) = k
                                                        End If
                                                    Next
                                                ' Four variants per grid point, built from the
                                                ' current grid point with the same formulas as the
                                                ' fixed-orientation case.
                                                Case "Orthorhombic"
                                                    For j As Integer = 0 To 3
                                                        If j = 0 Then
                                                            melm0 = eul0 * math.PI / 180
                                                            melm1 = eul1 * math.PI / 180
                                                            melm2 = eul2 * math.PI / 180
                                                            ODF_IMP_k = EULER1D(melm0, melm1, melm2)
                                                        End If
                                                        If j = 1 Then
                                                            melm2 = (360 - eul0) * math.PI / 180
                                                            melm1 = (180 - eul1) * math.PI / 180
                                                            melm0 = eul2 * math.PI / 180
                                                            ODF_IMP_k = EULER1D(melm2, melm1, melm0)
                                                        End If
                                                        If j = 2 Then
                                                            melm0 = (180 - eul0) * math.PI / 180
                                                            melm1 = (180 - eul1) * math.PI / 180
                                                            melm2 = eul2 * math.PI / 180
                                                            ODF_IMP_k = EULER1D(melm0, melm1, melm2)
                                                        End If
                                                        If j = 3 Then
                                                            melm2 = (180 + eul0) * math.PI / 180
                                                            melm1 = (eul1) * math.PI / 180
                                                            melm0 = eul2 * math.PI / 180
                                                            ODF_IMP_k = EULER1D(melm2, melm1, melm0)
                                                        End If
                                                        Trans = False
                                                        deso_temp0 = DesoFromMatandAXes2(ODF_k, ODF_IMP_k, norm_mat_X, norm_mat_Y, norm_mat_Z, norm_sam_X, norm_sam_Y, norm_sam_Z, temp_Sam_0, temp_Sam_1, temp_Sam_2, size_t, Trans).deso
                                                        If liste0_comp(nb_comp0) > deso_temp0 Then
                                                            liste0_comp(nb_comp0) = deso_temp0
                                                            listeiphases_comp(nb_comp0) = k
                                                        End If
                                                    Next
                                                ' One comparison per grid point.
                                                Case "Triclinic"
                                                    melm0 = eul0 * math.PI / 180
                                                    melm1 = eul1 * math.PI / 180
                                                    melm2 = eul2 * math.PI / 180
                                                    ODF_IMP_k = EULER1D(melm0, melm1, melm2)
                                                    Trans = False
                                                    deso_temp0 = DesoFromMatandAXes2(ODF_k, ODF_IMP_k, norm_mat_X, norm_mat_Y, norm_mat_Z, norm_sam_X, norm_sam_Y, norm_sam_Z, temp_Sam_0, temp_Sam_1, temp_Sam_2, size_t, Trans).deso
                                                    If liste0_comp(nb_comp0) > deso_temp0 Then
                                                        liste0_comp(nb_comp0) = deso_temp0
                                                        listeiphases_comp(nb_comp0) = k
                                                    End If
                                            End Select
                                        Next
                                    Next
                                Next
                            Else
                                ' Same rule as for fixed orientations: the 999 marker never
                                ' replaces a real match.
                                If liste0_comp(nb_comp0) >= 999 Then
                                    liste0_comp(nb_comp0) = 999
                                    listeiphases_comp(nb_comp0) = 999
                                End If
                            End If
                        End If

                        ' Direction or plane component: scores the angle between a
                        ' symmetry-equivalent crystal vector, brought into the sample frame, and a
                        ' chosen sample axis.
                        If PRM_comp_milfibre(k) Then
                            ' The matrix comes from EULER1Dtrans instead of EULER1D, with the same
                            ' hexagonal 30° offset on the third angle.
                            ODF_k = EULER1Dtrans(lo_EBSD.Phi1(ix, iy), lo_EBSD.Phi0(ix, iy), lo_EBSD.Phi2(ix, iy))
                            If EBSD_Interface.RB_x_in_a.Checked = True And lo_EBSD.LesSyms(lo_EBSD.Phase(ix, iy) - 1) = "HEXAGONAL" Then
                                ODF_k = EULER1Dtrans(lo_EBSD.Phi1(ix, iy), lo_EBSD.Phi0(ix, iy), lo_EBSD.Phi2(ix, iy) + math.PI / 6)
                            End If
                            ' A direction is only normalised. A plane (hkl) is normalised and then
                            ' turned into a Cartesian normal for this pixel's phase, with sym 1 or
                            ' 2 following the x-in-a convention. A hexagonal orientation, turned
                            ' above when x is along a, is in the y-along-a frame of sym 1 either
                            ' way. An all-zero vector divides 0 by 0 and gives NaN.
                            If RB_mil_fibre_direction.Checked Then
                                melp0 = PRM_comp_uvw_or_hkl(0, k)
                                melp1 = PRM_comp_uvw_or_hkl(1, k)
                                melp2 = PRM_comp_uvw_or_hkl(2, k)
                                normtemp = Math.Sqrt(melp0 * melp0 + melp1 * melp1 + melp2 * melp2)
                                melp0 = melp0 / normtemp
                                melp1 = melp1 / normtemp
                                melp2 = melp2 / normtemp
                            Else
                                melp0 = PRM_comp_uvw_or_hkl(0, k)
                                melp1 = PRM_comp_uvw_or_hkl(1, k)
                                melp2 = PRM_comp_uvw_or_hkl(2, k)
                                normtemp = Math.Sqrt(melp0 * melp0 + melp1 * melp1 + melp2 * melp2)
                                melp0 = melp0 / normtemp
                                melp1 = melp1 / normtemp
                                melp2 = melp2 / normtemp
                                Dim sym As Integer = 2
                                If EBSD_Interface.RB_x_in_a.Checked = True Or lo_EBSD.LesSyms(lo_EBSD.Phase(ix, iy) - 1) = "HEXAGONAL" Then
                                    sym = 1
                                End If
                                Dim direct_cart_synth As vecteur = calculnormal(melp0, melp1, melp2, lo_EBSD.les_phases(lo_EBSD.Phase(ix, iy) - 1), sym)
                                melp0 = direct_cart_synth.X
                                melp1 = direct_cart_synth.Y
                                melp2 = direct_cart_synth.Z
                            End If
                            ' The sample axis is normalised so that the dot product below is the
                            ' cosine of the angle between two unit vectors.
                            melm0 = PRM_comp_axe_XYZ(0, k)
                            melm1 = PRM_comp_axe_XYZ(1, k)
                            melm2 = PRM_comp_axe_XYZ(2, k)
                            normtemp = Math.Sqrt(melm0 * melm0 + melm1 * melm1 + melm2 * melm2)
                            melm0 = melm0 / normtemp
                            melm1 = melm1 / normtemp
                            melm2 = melm2 / normtemp
                            ' The vectors are built before the phase test, but only a matching
                            ' phase is scored.
                            If lo_EBSD.Phase(ix, iy) = PRM_comp_phase(k) Then
                                ' Reset for each component, so the minimum is taken over this
                                ' component's operators only.
                                misor_min = 1000
                                ' Take the minimum over the symmetry equivalents of the crystal
                                ' vector. The dot product is clamped to [-1, 1], since rounding
                                ' can push it just past 1 and Math.Acos would then return NaN.
                                For i As Integer = 0 To size_t - 1
                                    ' Applies symmetry operator i: each result is the dot product
                                    ' of the crystal vector with one row of the operator.
                                    melip0 = melp0 * norm_mat_X(i) + melp1 * norm_mat_Y(i) + melp2 * norm_mat_Z(i)
                                    melip1 = melp0 * norm_sam_X(i) + melp1 * norm_sam_Y(i) + melp2 * norm_sam_Z(i)
                                    melip2 = melp0 * temp_Sam_0(i) + melp1 * temp_Sam_1(i) + melp2 * temp_Sam_2(i)
                                    ' Carries the equivalent vector into the sample frame using
                                    ' the 9-slot matrix row by row.
                                    melist0 = melip0 * ODF_k(0) + melip1 * ODF_k(1) + melip2 * ODF_k(2)
                                    melist1 = melip0 * ODF_k(3) + melip1 * ODF_k(4) + melip2 * ODF_k(5)
                                    melist2 = melip0 * ODF_k(6) + melip1 * ODF_k(7) + melip2 * ODF_k(8)
                                    ' Perpendicular mode scores the distance from 90°: a dot
                                    ' product of 0.5 gives acos 60°, and |60° - 90°| = 30° (0.524
                                    ' rad).
                                    If RB_perpendicular.Checked Then
                                        deso_temp0 = Math.Abs(Math.Acos(Math.Max(-1.0F, Math.Min(1.0F, melist0 * melm0 + melist1 * melm1 + melist2 * melm2))) - Math.PI / 2)
                                    End If
                                    ' Parallel mode scores the angle itself, in the range 0 to pi:
                                    ' the same dot product of 0.5 scores 60° (1.047 rad).
                                    If RB_parallele.Checked Then
                                        deso_temp0 = Math.Abs(Math.Acos(Math.Max(-1.0F, Math.Min(1.0F, melist0 * melm0 + melist1 * melm1 + melist2 * melm2))))
                                    End If
                                    ' A NaN angle never wins, because any comparison with NaN is
                                    ' false; a component with an all-zero vector therefore leaves
                                    ' misor_min at 1000 and cannot claim the pixel.
                                    If misor_min > deso_temp0 Then
                                        misor_min = deso_temp0
                                    End If
                                Next
                                ' The best angle over the operators then competes with the other
                                ' components under the same strict rule as the other kinds.
                                deso_temp0 = misor_min
                                If liste0_comp(nb_comp0) > deso_temp0 Then
                                    liste0_comp(nb_comp0) = deso_temp0
                                    listeiphases_comp(nb_comp0) = k
                                End If
                            Else
                                ' Same non-overwriting 999 marker as the other component kinds.
                                If liste0_comp(nb_comp0) >= 999 Then
                                    liste0_comp(nb_comp0) = 999
                                    listeiphases_comp(nb_comp0) = 999
                                End If
                            End If
                        End If
                    Next
                    ' Keeps the winner only within its own tolerance; with 15° (0.2618 rad) an
                    ' angle of 0.30 rad (17.2°) leaves the pixel unassigned. A pixel left at 1000
                    ' with the default index 0 is also reset here.
                    If listeiphases_comp(nb_comp0) < 999 Then
                        If liste0_comp(nb_comp0) > PRM_comp_misor(listeiphases_comp(nb_comp0)) * math.PI / 180 Then
                            liste0_comp(nb_comp0) = 999
                            listeiphases_comp(nb_comp0) = 999
                        End If
                    End If

                Else
                    ' Unindexed pixels are never scored and are marked 999 directly.
                    liste0_comp(nb_comp0) = 999
                    listeiphases_comp(nb_comp0) = 999
                End If
                ' Counts the pixel toward its component when its angle lies between GB_furtif and
                ' the component's tolerance in radians.
                If listeiphases_comp(nb_comp0) < 999 Then
                    If liste0_comp(nb_comp0) >= GB_furtif And liste0_comp(nb_comp0) <= PRM_comp_misor(listeiphases_comp(nb_comp0)) * math.PI / 180 Then
                        volfracideal(listeiphases_comp(nb_comp0)) = volfracideal(listeiphases_comp(nb_comp0)) + 1
                    End If
                End If
            Next
        Next
        ' Turns counts into percentages of indexed pixels: 250 of 1000 indexed pixels gives 25.
        For k As Integer = 0 To nbcomp - 1
            volfracideal(k) = volfracideal(k) / compt_tot * 100
        Next


        ' Set before the graph is drawn, and only after every percentage has been computed.
        COMPO_nb = nbcomp
        plotlegraphcomponents()

        ' Drops the previous component map from the list so repeated runs do not add duplicates.
        listmap.Remove(map_COMPO)
        ' The map image path uses at most the first 8 characters of the data file name, after two
        ' spaces; Strings.Left returns the whole name when it is shorter.
        Dim NomMapCOMPOROI As String = DirName_TORVATRO & "\ORIENT_D  " & Strings.Left(FileSansExt, 8) & ".png"

        map_COMPO = New MAP
        ' Step 2, the map itself, is counted here so that the builder reports against the right
        ' step.
        I_Step_G = I_Step_G + 1
        ' The builder receives the per-pixel winners, angles, tolerances and colours together with
        ' the display options chosen in the form.
        map_COMPO.faitunemapcomponents(listeiphases_comp, PRM_comp_misor, liste0_comp, PRM_comp_color, CB_GB_IDEAL.Checked, ComboBoxColoringBGideal.SelectedItem, CB_colorbartype.SelectedItem, GB_furtif, tolmisor, lo_EBSD.ifois, NomMapCOMPOROI, True, I_Step_G, N_Step_G)
        map_COMPO.titre = "Components Map"
        map_COMPO.legendetype = "COMPO"
        ' Component colours are copied for the legend only after the map has been built.
        For k As Integer = 0 To nbcomp - 1
            COMPO_color(k) = PRM_comp_color(k)
        Next

        ' The new map is listed, the list view rebuilt and the map made current before it is
        ' redrawn.
        listmap.Add(map_COMPO)
        EBSD_Interface.CreateMyListView()
        currentmap = map_COMPO
        EBSD_Interface.redraw(currentmap)
        ' Without partition files I_Step_G has reached N_Step_G = 2 here, so the progress bar
        ' closes; otherwise it stays open for the file steps.
        If I_Step_G = N_Step_G Or N_Step_G = 0 Then fin_PGB()

        ' Partition mode writes one file per component in which its assigned pixels are 1 and all
        ' other pixels 0.
        If CB_partition_files.Checked = True Then

            Dim MAPHEXAOPTI(,) As Single
            For k As Integer = 0 To nbcomp - 1
                I_Step_G = I_Step_G + 1
                debut_PGB("Writing partionning files", I_Step_G, N_Step_G)
                active_PGB(k, nbcomp, I_Step_G, N_Step_G)
                ' ReDim clears the grid to 0 for each component, so marks from the previous
                ' component do not carry over.
                ReDim MAPHEXAOPTI(lo_EBSD.NbpixX - 1, lo_EBSD.NbpixY - 1)
                ' Rebuilds the same row-major index as the scan, so each grid cell reads its own
                ' pixel's winner.
                nb_comp0 = -1
                For iy As Integer = 0 To lo_EBSD.NbpixY - 1
                    For ix As Integer = 0 To lo_EBSD.NbpixX - 1
                        nb_comp0 = nb_comp0 + 1
                        ' Pixels marked 999 never equal a component index and stay 0 in every
                        ' file.
                        If listeiphases_comp(nb_comp0) = k Then
                            MAPHEXAOPTI(ix, iy) = 1
                        End If
                    Next
                Next
                ' Each file name joins the data file name, "_COMP_" and the component's name, so
                ' two components with the same name write to the same path.
                Dim NomExport As String = DirName_TORVATRO + "\" + FileSansExt + "_COMP_" + PRM_comp_name(k) + ".ebsd.torvatro"
                ' The whole map extent is written, from column 0 to NbpixX - 1 and row 0 to NbpixY
                ' - 1.
                Distrib.write_torvatro_subset(MAPHEXAOPTI, 0, lo_EBSD.NbpixX - 1, 0, lo_EBSD.NbpixY - 1, NomExport, False, False, False, "")
            Next
            ' In report mode the confirmation box is skipped; otherwise the user's answer is read
            ' but has no effect.
            If pourreport = False Then
                Select Case (New MessageBox("Files have been created in your working directory", False, False, "succes").ShowDialog())
                    Case Windows.Forms.DialogResult.Yes
                    Case Windows.Forms.DialogResult.No
                End Select
            End If
        End If
        ' After the last partition file I_Step_G equals N_Step_G, so the bar closes here.
        If I_Step_G = N_Step_G Or N_Step_G = 0 Then fin_PGB()
        ' Both counters go back to 0 so the next run, or another routine sharing them, starts from
        ' a clean progress state.
        N_Step_G = 0
        I_Step_G = 0
    End Sub

End Class
