' Runs grain detection on the loaded EBSD map and then turns the per-grain sums it leaves behind
' into averages. Each routine follows the same order: prepare the map and optionally exclude
' boundaries, detect grains, find first neighbours, then read the pixel lists from PixInGrain2.Bin
' to get each grain's phase and size. It fills the per-grain, per-phase and map-wide size figures
' in shared module state. The two public routines differ only in the detection call, ordinary or
' periodic.
Imports TORVATRO.ModulepublicDeclarations
Imports System.Threading.Thread


Partial Public Class Grain_Detection

    Public Sub vazydetection(flag_completion As Boolean, Optional PGB As Boolean = True, Optional i_step As Integer = 0, Optional N_step As Integer = 0)
        '----Parametres de detection des grains-----------

        Dim minAngle As Double, Xi, Yi As Integer, nophases As Boolean
        ' The control gives the angle in degrees; detection expects radians, e.g. 5° becomes about
        ' 0.0873.
        minAngle = Convert.ToDouble(EBSD_Interface.NUD_minAngleGrain.Value) * Math.PI / 180
        With lo_EBSD
            nophases = EBSD_Interface.CB_nophases.Checked

            ' The step counter advances on both branches so the progress total stays the same
            ' whether or not desoaxecarte has to run first.
            If .ttheta Is Nothing Then
                I_Step_G += 1
                .desoaxecarte(PGB)
            Else
                I_Step_G += 1
            End If

            ' Boundary exclusion runs before detection whenever any one of the three exclusion
            ' boxes is ticked.
            If EBSD_Interface.CB_Ex_1.Checked Or EBSD_Interface.CB_Ex_2.Checked Or EBSD_Interface.CB_Ex_3.Checked Then
                excludebound()
            End If
            I_Step_G += 1

            ' Detection is given the shared I_Step_G/N_Step_G counters for progress, not the
            ' i_step/N_step arguments. It sets nbgrain, surface() and the per-grain sums used
            ' below, and writes PixInGrain2.Bin.
            graindetection2_NEW(minAngle, PGB, I_Step_G, N_Step_G)
            firstneigh()

            ' GrSize is indexed from 1 to nbgrain, so slot 0 is left unused.
            ReDim GrSize(nbgrain)
            FileOpen(44, mypath & "\PixInGrain2.Bin", OpenMode.Binary)
            Dim MoySizeS As Single, AvgrainsizePhase(lo_EBSD.Nbphase) As Single, pos As Integer, GrainSizeMoy, PhasePix As Integer, Phase As Single, PixInGrain As Integer, sndGrSize, sndAvgrainsizePhase(lo_EBSD.Nbphase) As Single, Surf As Single
            Dim NumPixinGrain() As Integer

            ' The per-phase outputs are re-created at every run, so values from an earlier
            ' detection never carry over.
            ReDim AverageGrainSizeSurf_phase(lo_EBSD.Nbphase)
            ReDim AverageGrainSize_phase(lo_EBSD.Nbphase)
            ReDim nbgrainhase(lo_EBSD.Nbphase)

            ' Each record in the file must be read in full and in order: an Integer, the pixel
            ' count, then that many pixel indices. Skipping a field would misalign every later
            ' grain.
            For l As Integer = 1 To nbgrain

                FileGet(44, pos)
                FileGet(44, PixInGrain)
                ' The array is sized to the pixel count so that FileGet reads exactly that many
                ' Integers.
                ReDim NumPixinGrain(PixInGrain - 1)
                FileGet(44, NumPixinGrain)
                ' A grain's phase is taken from its first pixel. The linear index is split
                ' row-major; for example, with NbpixX = 100, index 257 gives Xi = 57 and Yi = 2.
                PhasePix = NumPixinGrain(0)
                Xi = Int(PhasePix Mod .NbpixX)
                Yi = Int(PhasePix / .NbpixX)
                Phase = .Phase(Xi, Yi)
                ' This is the equivalent-circle diameter in pixel units; a 50-pixel grain gives
                ' 2*sqrt(50/π) ≈ 7.98.
                GrSize(l) = 2 * Math.Sqrt(surface(l) / Math.PI)
                MoySizeS = MoySizeS + GrSize(l)
                ' The per-phase area total uses the pixel count from the file times surfpix,
                ' whereas GrSize uses surface(l).
                sndAvgrainsizePhase(Phase) = sndAvgrainsizePhase(Phase) + PixInGrain * lo_EBSD.surfpix
                nbgrainhase(Phase) = nbgrainhase(Phase) + 1
                AvgrainsizePhase(Phase) = AvgrainsizePhase(Phase) + GrSize(l)

                ' Band slope, band contrast and MAD were summed during detection. Dividing by the
                ' grain area in physical units turns them into area-normalised averages.
                Surf = surface(l) * lo_EBSD.surfpix
                AvBS(l) = AvBS(l) / Surf
                AvBC(l) = AvBC(l) / Surf
                AvMAD(l) = AvMAD(l) / Surf


                ' Each GND average is built only when its source array exists. A grain with no
                ' counted points gets 0, so the division by comptpt is never reached with a zero
                ' count.
                If gnd12 IsNot Nothing Then
                    If comptpt(l) = 0 Then
                        AvA12(l) = 0
                        AvA13(l) = 0
                        AvA21(l) = 0
                        AvA23(l) = 0
                        AvA33(l) = 0
                        AvANorm(l) = 0
                        AvATot(l) = 0

                        AvDCL13(l) = 0
                        AvDCL23(l) = 0
                        AvDCL33(l) = 0
                    Else

                        AvA12(l) = AvA12(l) / comptpt(l)
                        AvA13(l) = AvA13(l) / comptpt(l)
                        AvA21(l) = AvA21(l) / comptpt(l)
                        AvA23(l) = AvA23(l) / comptpt(l)
                        AvA33(l) = AvA33(l) / comptpt(l)
                        AvANorm(l) = AvANorm(l) / comptpt(l)
                        AvATot(l) = AvATot(l) / comptpt(l)

                        AvDCL13(l) = AvDCL13(l) / comptpt(l)
                        AvDCL23(l) = AvDCL23(l) / comptpt(l)
                        AvDCL33(l) = AvDCL33(l) / comptpt(l)
                    End If
                End If

                ' This is the second GND tensor set, handled the same way: the sums are divided by
                ' the same comptpt count, or set to 0 when the count is zero.
                If GND12c IsNot Nothing Then
                    If comptpt(l) = 0 Then
                        AvA11c(l) = 0
                        AvA12c(l) = 0
                        AvA13c(l) = 0
                        AvA21c(l) = 0
                        AvA22c(l) = 0
                        AvA23c(l) = 0
                        AvA31c(l) = 0
                        AvA32c(l) = 0
                        AvA33c(l) = 0
                    Else
                        AvA11c(l) = AvA11c(l) / comptpt(l)
                        AvA12c(l) = AvA12c(l) / comptpt(l)
                        AvA13c(l) = AvA13c(l) / comptpt(l)
                        AvA21c(l) = AvA21c(l) / comptpt(l)
                        AvA22c(l) = AvA22c(l) / comptpt(l)
                        AvA23c(l) = AvA23c(l) / comptpt(l)
                        AvA31c(l) = AvA31c(l) / comptpt(l)
                        AvA32c(l) = AvA32c(l) / comptpt(l)
                        AvA33c(l) = AvA33c(l) / comptpt(l)
                    End If
                End If
            Next

            Dim p As Integer
            ' Only phases 1 to Nbphase are averaged, and only when they hold at least one grain.
            ' Anything counted under index 0 is never averaged.
            For p = 1 To lo_EBSD.Nbphase
                If nbgrainhase(p) > 0 Then
                    ' The surface-based phase size is the diameter of the mean grain area, not the
                    ' mean of the diameters. For example, areas 4 and 16 give 2*sqrt(10/π) ≈ 3.57,
                    ' while the mean of the two diameters is ≈ 3.38.
                    AverageGrainSizeSurf_phase(p) = 2 * Math.Sqrt(sndAvgrainsizePhase(p) / nbgrainhase(p) / Math.PI)
                    AverageGrainSize_phase(p) = AvgrainsizePhase(p) / nbgrainhase(p)
                End If
            Next
            ' The map-wide surface size spreads the indexed area over all grains. For example,
            ' 10000 pixels at 90% indexing with surfpix 0.25 and 100 grains gives 22.5 per grain
            ' and a diameter of ≈ 5.35.
            AverageGrainSizeSurf = 2 * Math.Sqrt(lo_EBSD.nbpix * indexrate / 100 * lo_EBSD.surfpix / nbgrain / Math.PI)
            ' The plain average is the arithmetic mean of the per-grain diameters accumulated in
            ' the loop.
            AverageGrainSize = MoySizeS / nbgrain

            EBSD_Interface.ToolStripBtnEllipse.ToolTipText = "Show grain Ellipticities"

            EBSD_Interface.ToolStripBtnInfoGrain.ToolTipText = "Show Grain information"
            EBSD_Interface.ToolStripBtnNeigh.ToolTipText = "Show Neighbors"

            FileClose(44)

            ' Boundary completion runs only after every average has been finalised.
            If flag_completion Then
                FileClose(44)
                Call lo_EBSD.Grain_boundaries_completion(True)
            End If
        End With
    End Sub

    ''' <summary>
    ''' This routine does the same as vazydetection but calls the periodic grain detection, so
    ''' grains that cross the map edges are handled by graindetection2_periodic.
    ''' </summary>
    Public Sub vazydetection_periodique(flag_completion As Boolean, Optional PGB As Boolean = True, Optional i_step As Integer = 0, Optional N_step As Integer = 0)
        '----Parametres de detection des grains-----------

        Dim minAngle As Double, Xi, Yi As Integer, nophases As Boolean
        minAngle = Convert.ToDouble(EBSD_Interface.NUD_minAngleGrain.Value) * Math.PI / 180
        With lo_EBSD
            nophases = EBSD_Interface.CB_nophases.Checked

            ' The map is prepared only when ttheta is missing. The step counter still moves
            ' forward on both branches.
            If .ttheta Is Nothing Then
                I_Step_G += 1
                .desoaxecarte(PGB)
            Else
                I_Step_G += 1
            End If

            If EBSD_Interface.CB_Ex_1.Checked Or EBSD_Interface.CB_Ex_2.Checked Or EBSD_Interface.CB_Ex_3.Checked Then
                excludebound()
            End If
            I_Step_G += 1

            ' This is the periodic detection call and the only step that differs from the
            ' non-periodic routine. Everything after it reads the same file layout.
            graindetection2_periodic(minAngle, PGB, I_Step_G, N_Step_G)
            firstneigh()

            ReDim GrSize(nbgrain)
            FileOpen(44, mypath & "\PixInGrain2.Bin", OpenMode.Binary)
            Dim MoySizeS As Single, AvgrainsizePhase(lo_EBSD.Nbphase) As Single, pos As Integer, GrainSizeMoy, PhasePix As Integer, Phase As Single, PixInGrain As Integer, sndGrSize, sndAvgrainsizePhase(lo_EBSD.Nbphase) As Single, Surf As Single
            Dim NumPixinGrain() As Integer

            ReDim AverageGrainSizeSurf_phase(lo_EBSD.Nbphase)
            ReDim AverageGrainSize_phase(lo_EBSD.Nbphase)
            ReDim nbgrainhase(lo_EBSD.Nbphase)

            ' The records in the pixel file are read in grain order, and each record holds the
            ' leading Integer, the count and the pixel indices.
            For l As Integer = 1 To nbgrain

                FileGet(44, pos)
                FileGet(44, PixInGrain)
                ReDim NumPixinGrain(PixInGrain - 1)
                FileGet(44, NumPixinGrain)
                ' The grain's phase is looked up from the first pixel in its list, which is
                ' converted to column and row with Mod and floored division.
                PhasePix = NumPixinGrain(0)
                Xi = Int(PhasePix Mod .NbpixX)
                Yi = Int(PhasePix / .NbpixX)
                Phase = .Phase(Xi, Yi)
                ' Sizes are computed from the surface() values left by periodic detection, so a
                ' grain that wraps across an edge counts as a single area.
                GrSize(l) = 2 * Math.Sqrt(surface(l) / Math.PI)
                MoySizeS = MoySizeS + GrSize(l)
                sndAvgrainsizePhase(Phase) = sndAvgrainsizePhase(Phase) + PixInGrain * lo_EBSD.surfpix
                nbgrainhase(Phase) = nbgrainhase(Phase) + 1
                AvgrainsizePhase(Phase) = AvgrainsizePhase(Phase) + GrSize(l)

                ' Dividing by the area in physical units turns the accumulated band slope, band
                ' contrast and MAD sums into averages.
                Surf = surface(l) * lo_EBSD.surfpix
                AvBS(l) = AvBS(l) / Surf
                AvBC(l) = AvBC(l) / Surf
                AvMAD(l) = AvMAD(l) / Surf


                ' A zero point count gives 0 averages instead of a division by zero.
                If gnd12 IsNot Nothing Then
                    If comptpt(l) = 0 Then
                        AvA12(l) = 0
                        AvA13(l) = 0
                        AvA21(l) = 0
                        AvA23(l) = 0
                        AvA33(l) = 0
                        AvANorm(l) = 0
                        AvATot(l) = 0

                        AvDCL13(l) = 0
                        AvDCL23(l) = 0
                        AvDCL33(l) = 0
                    Else

                        AvA12(l) = AvA12(l) / comptpt(l)
                        AvA13(l) = AvA13(l) / comptpt(l)
                        AvA21(l) = AvA21(l) / comptpt(l)
                        AvA23(l) = AvA23(l) / comptpt(l)
                        AvA33(l) = AvA33(l) / comptpt(l)
                        AvANorm(l) = AvANorm(l) / comptpt(l)
                        AvATot(l) = AvATot(l) / comptpt(l)

                        AvDCL13(l) = AvDCL13(l) / comptpt(l)
                        AvDCL23(l) = AvDCL23(l) / comptpt(l)
                        AvDCL33(l) = AvDCL33(l) / comptpt(l)
                    End If
                End If

                ' The second tensor set also uses comptpt as its divisor.
                If GND12c IsNot Nothing Then
                    If comptpt(l) = 0 Then
                        AvA11c(l) = 0
                        AvA12c(l) = 0
                        AvA13c(l) = 0
                        AvA21c(l) = 0
                        AvA22c(l) = 0
                        AvA23c(l) = 0
                        AvA31c(l) = 0
                        AvA32c(l) = 0
                        AvA33c(l) = 0
                    Else
                        AvA11c(l) = AvA11c(l) / comptpt(l)
                        AvA12c(l) = AvA12c(l) / comptpt(l)
                        AvA13c(l) = AvA13c(l) / comptpt(l)
                        AvA21c(l) = AvA21c(l) / comptpt(l)
                        AvA22c(l) = AvA22c(l) / comptpt(l)
                        AvA23c(l) = AvA23c(l) / comptpt(l)
                        AvA31c(l) = AvA31c(l) / comptpt(l)
                        AvA32c(l) = AvA32c(l) / comptpt(l)
                        AvA33c(l) = AvA33c(l) / comptpt(l)
                    End If
                End If
            Next

            Dim p As Integer
            ' Phases that have no grains keep the zero values left by ReDim.
            For p = 1 To lo_EBSD.Nbphase
                If nbgrainhase(p) > 0 Then
                    AverageGrainSizeSurf_phase(p) = 2 * Math.Sqrt(sndAvgrainsizePhase(p) / nbgrainhase(p) / Math.PI)
                    AverageGrainSize_phase(p) = AvgrainsizePhase(p) / nbgrainhase(p)
                End If
            Next
            ' The indexed fraction comes from indexrate as a percentage, so 100 means the whole
            ' map area is shared among nbgrain grains.
            AverageGrainSizeSurf = 2 * Math.Sqrt(lo_EBSD.nbpix * indexrate / 100 * lo_EBSD.surfpix / nbgrain / Math.PI)
            AverageGrainSize = MoySizeS / nbgrain

            EBSD_Interface.ToolStripBtnEllipse.ToolTipText = "Show grain Ellipticities"

            EBSD_Interface.ToolStripBtnInfoGrain.ToolTipText = "Show Grain information"
            EBSD_Interface.ToolStripBtnNeigh.ToolTipText = "Show Neighbors"

            FileClose(44)

            ' Completion is optional and runs only when the caller asks for it, after all the
            ' averages are final.
            If flag_completion Then
                FileClose(44)
                Call lo_EBSD.Grain_boundaries_completion(True)
            End If
        End With
    End Sub

End Class
