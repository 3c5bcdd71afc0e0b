' Computes per-pixel HR-EBSD maps on the Map_NbpixX by Map_NbpixY grid, writing into
' caller-supplied arrays that must already cover that grid. It derives geometrically necessary
' dislocation (GND) components from forward differences of the strain fields inside a grain. It
' adds curvature-based (kappa) maps to curl-of-strain maps like those the first routine produces,
' giving totals and their norm. It also turns three small rotation components into a
' disorientation angle and builds each pixel's grain ID and its misorientation against the grain's
' reference pixel, using the phase's symmetry operators. The von Mises strain, von Mises stress
' and elastic strain energy density are computed pixel by pixel.
Imports TORVATRO.Public_Functions
Imports TORVATRO.Projection_Figure
Imports System.Drawing.Drawing2D
Imports System.Runtime.InteropServices.WindowsRuntime
Imports System.Windows.Forms.LinkLabel
Imports System.Reflection.Emit
Imports System.Windows.Forms.VisualStyles.VisualStyleElement

Partial Public Class HR_EBSD
    Inherits System.Windows.Forms.Form

    'tab1/maps

    '*********************************
    '* MAPPINGS USING THE DISLOCATION*
    '*    DENSITY TENSOR FORMALISM   *
    '*********************************

    '1 price GND /GND and total dislocation densities

    Private Sub Mappings___cmp_GND_curlE(ByVal W32(,) As Single, ByVal W13(,) As Single, ByVal W21(,) As Single, ByVal E11(,) As Single, ByVal E12(,) As Single, ByVal E13(,) As Single, ByVal E22(,) As Single, ByVal E23(,) As Single, ByVal E33(,) As Single, ByRef GND13_curlE(,) As Single, ByRef GND23_curlE(,) As Single, ByRef GND33_curlE(,) As Single, ByVal grainID(,) As Integer, ByVal exclu(,) As Boolean)
        ' These six values hold the forward-difference strain gradients for one pixel. They are
        ' reset for every pixel, so a pixel without valid neighbours contributes zero.
        Dim kapdaD0d1_voisD1 As Single
        Dim kapdaD0d1_voisD2 As Single
        Dim kapdaD0d2_voisD1 As Single

        Dim kapdaD0d2_voisD2 As Single
        Dim kapdaD0d3_voisD1 As Single
        Dim kapdaD0d3_voisD2 As Single

        For i As Integer = 0 To Map_NbpixX - 1
            For j As Integer = 0 To Map_NbpixY - 1

                kapdaD0d1_voisD1 = 0
                kapdaD0d1_voisD2 = 0

                kapdaD0d2_voisD1 = 0
                kapdaD0d2_voisD2 = 0

                kapdaD0d3_voisD1 = 0
                kapdaD0d3_voisD2 = 0

                ' Outputs are zeroed before the exclusion test, so excluded pixels end up at 0
                ' instead of keeping values from an earlier call.
                GND13_curlE(i, j) = 0
                GND23_curlE(i, j) = 0
                GND33_curlE(i, j) = 0

                If exclu(i, j) = False Then
                    If grainID(i, j) > 0 Then
                        ' Forward differences need i+1 and j+1 inside the map, so the last column
                        ' and the last row always get zero gradients.
                        If j + 1 <= Map_NbpixY - 1 And i + 1 <= Map_NbpixX - 1 Then
                            ' Both the x and the y neighbour are checked against the grain ID.
                            If grainID(i, j) = grainID(i + 1, j) And grainID(i, j) = grainID(i, j + 1) Then
                                ' Example: E12 is 0.002 at (i+1,j) and 0.001 at (i,j), with
                                ' Map_StepX = 0.5, so the gradient is 0.002 per unit step length.
                                ' If either neighbour lies in another grain, all six gradients
                                ' stay 0, so grain boundaries give no signal.
                                kapdaD0d1_voisD1 = (E12(i + 1, j) - E12(i, j)) / Map_StepX
                                kapdaD0d1_voisD2 = (E11(i, j + 1) - E11(i, j)) / Map_StepY
                                kapdaD0d2_voisD1 = (E22(i + 1, j) - E22(i, j)) / Map_StepX
                                kapdaD0d2_voisD2 = (E12(i, j + 1) - E12(i, j)) / Map_StepY
                                kapdaD0d3_voisD1 = (E23(i + 1, j) - E23(i, j)) / Map_StepX
                                kapdaD0d3_voisD2 = (E13(i, j + 1) - E13(i, j)) / Map_StepY
                            End If
                        End If
                    End If
                    ' Each component is an x-derivative minus a y-derivative. For example, GND13 =
                    ' dE12/dx - dE11/dy.
                    GND13_curlE(i, j) = kapdaD0d1_voisD1 - kapdaD0d1_voisD2
                    GND23_curlE(i, j) = kapdaD0d2_voisD1 - kapdaD0d2_voisD2
                    GND33_curlE(i, j) = kapdaD0d3_voisD1 - kapdaD0d3_voisD2

                End If
            Next j
        Next i
    End Sub

    'on prend en compte les chemins ouverts (cf 2011 HR-EBSD MATERIALIA p5656 figure 4
    Private Sub Mappings___cmp_GND_from_Kappa_and_CurlE(ByRef GND12_total(,) As Single, ByRef GND21_total(,) As Single, ByRef GND13_total(,) As Single, ByRef GND23_total(,) As Single, ByRef GND33_total(,) As Single, ByVal GND12_kappa(,) As Single, ByVal GND21_kappa(,) As Single, ByVal GND13_kappa(,) As Single, ByVal GND23_kappa(,) As Single, ByVal GND33_kappa(,) As Single, ByVal GND13_curlE(,) As Single, ByVal GND23_curlE(,) As Single, ByVal GND33_curlE(,) As Single, ByRef GNDno(,) As Single)
        ' GND12 and GND21 have no curl-of-strain term and come from kappa alone. The other three
        ' components add both contributions.
        For i As Integer = 0 To Map_NbpixX - 1
            For j As Integer = 0 To Map_NbpixY - 1

                'hyp dislo droites c1C11=0 and c2C12=-c1C12 pour noop

                GND12_total(i, j) = GND12_kappa(i, j)

                GND21_total(i, j) = GND21_kappa(i, j)

                GND13_total(i, j) = GND13_kappa(i, j) + GND13_curlE(i, j)
                GND23_total(i, j) = GND23_kappa(i, j) + GND23_curlE(i, j)
                GND33_total(i, j) = GND33_kappa(i, j) + GND33_curlE(i, j)


                ' Euclidean norm of the five total components, computed in Double and narrowed to
                ' Single. For example, components 3, 4, 0, 0, 0 give 5.
                GNDno(i, j) = CSng(Math.Sqrt((GND12_total(i, j) ^ 2 + GND21_total(i, j) ^ 2 + GND13_total(i, j) ^ 2 + GND23_total(i, j) ^ 2 + GND33_total(i, j) ^ 2)))

            Next j
        Next i
    End Sub


    ''' <summary>
    ''' Builds one rotation about z by W21, one about y by W13 and one about x by W32. The first
    ''' three entries of axeandangle are the axis and the fourth is the angle. They are combined as
    ''' z-rotation times (x-rotation times y-rotation). Rotations do not commute, so reordering the
    ''' products changes the result.
    ''' </summary>
    Public Sub Mappings___cmp_Disor_and_Axes_from_Wij_RAD(ByRef disor(,) As Single, ByVal W32(,) As Single, ByVal W13(,) As Single, ByVal W21(,) As Single)
        Dim axeandangle(3) As Single
        Dim GM32(,) As Double
        Dim GMINIDO(,) As Double
        Dim GMSAVEX(,) As Double
        Dim GMAXEEX(,) As Double
        Dim GMAXE(,) As Double

        ReDim GMAXE(2, 2)
        ReDim GM32(2, 2)
        ReDim GMINIDO(2, 2)
        ReDim GMSAVEX(2, 2)
        ReDim GMAXEEX(2, 2)

        Dim lqua As quadruplet

        Dim normeaxee As Double

        For x As Integer = 0 To Map_NbpixX - 1
            For y As Integer = 0 To Map_NbpixY - 1

                axeandangle(0) = 0
                axeandangle(1) = 0
                axeandangle(2) = 1
                axeandangle(3) = W21(x, y)

                GMSAVEX = axeangle_to_mat(axeandangle)

                axeandangle(0) = 0
                axeandangle(1) = 1
                axeandangle(2) = 0
                axeandangle(3) = W13(x, y)

                GMINIDO = axeangle_to_mat(axeandangle)

                axeandangle(0) = 1
                axeandangle(1) = 0
                axeandangle(2) = 0
                axeandangle(3) = W32(x, y)

                GM32 = axeangle_to_mat(axeandangle)

                GMAXEEX = MULTMAT_DOUBLE(GM32, GMINIDO)

                GMAXE = MULTMAT_DOUBLE(GMSAVEX, GMAXEEX)

                ' For a rotation matrix, the antisymmetric part has length 2·sin(theta). A zero
                ' length (identity, or exactly half a turn) is treated as zero disorientation.
                normeaxee = (GMAXE(1, 2) - GMAXE(2, 1)) ^ 2 + (GMAXE(2, 0) - GMAXE(0, 2)) ^ 2 + (GMAXE(0, 1) - GMAXE(1, 0)) ^ 2
                normeaxee = Math.Sqrt(normeaxee)

                If normeaxee = 0 Then

                    lqua.x = 0
                    lqua.y = 0
                    lqua.z = 0
                    lqua.deso = 0
                Else
                    lqua.x = (GMAXE(1, 2) - GMAXE(2, 1)) / normeaxee
                    lqua.y = (GMAXE(2, 0) - GMAXE(0, 2)) / normeaxee
                    lqua.z = (GMAXE(0, 1) - GMAXE(1, 0)) / normeaxee

                    ' The angle comes from the trace, since trace = 1 + 2·cos(theta). A trace of 3
                    ' gives 0, and a trace of 1 gives pi/2.
                    lqua.deso = Math.Acos((GMAXE(0, 0) + GMAXE(1, 1) + GMAXE(2, 2) - 1) / 2)
                End If

                disor(x, y) = CSng(lqua.deso)

            Next y
        Next x
    End Sub


    ''' <summary>
    ''' "UNIQ" puts every pixel in grain 1, while "AUTO" and "CUST" copy Pix_GrainID. Any other
    ''' value leaves the freshly ReDim'd array at 0, so no pixel matches a grain in the loop below.
    ''' </summary>
    Private Sub Mappings___Initialize_GV___GrainID_and_IndexingDerived()

        ReDim Pix_GrainID_for_Mappings(Me.Map_NbpixX - 1, Me.Map_NbpixY - 1)


        Select Case TAB_Map_Refs_Method

            Case Is = "UNIQ"
                For i As Integer = 0 To Me.Map_NbpixX - 1
                    For j As Integer = 0 To Me.Map_NbpixY - 1
                        Pix_GrainID_for_Mappings(i, j) = 1
                    Next j
                Next i
            Case Is = "AUTO", "CUST"
                For i As Integer = 0 To Me.Map_NbpixX - 1
                    For j As Integer = 0 To Me.Map_NbpixY - 1
                        Pix_GrainID_for_Mappings(i, j) = Pix_GrainID(i, j)
                    Next j
                Next i

        End Select

        ' The four maps are re-created zero-filled, so pixels that never match a processed grain
        ' read as 0.
        ReDim Map___Deso_Indexing.lesdonneesdelamap(Me.Map_NbpixX - 1, Me.Map_NbpixY - 1)
        Map___Deso_Indexing.unite = ""

        ReDim Map___W32_Index_CS1.lesdonneesdelamap(Me.Map_NbpixX - 1, Me.Map_NbpixY - 1)
        Map___W32_Index_CS1.unite = ""

        ReDim Map___W13_Index_CS1.lesdonneesdelamap(Me.Map_NbpixX - 1, Me.Map_NbpixY - 1)
        Map___W13_Index_CS1.unite = ""

        ReDim Map___W21_Index_CS1.lesdonneesdelamap(Me.Map_NbpixX - 1, Me.Map_NbpixY - 1)
        Map___W21_Index_CS1.unite = ""

        '~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~

        Dim x, y As Integer

        Dim fold1() As Double
        Dim fold2() As Double
        Dim fold3() As Double
        Dim fold4() As Double
        Dim fold5() As Double
        Dim fold6() As Double
        Dim fold0() As Double
        Dim fold7() As Double
        Dim fold8() As Double

        Dim ns As Integer

        Dim eu1() As Double
        Dim eu2() As Double

        ' Buffers hold up to 49 symmetry operators. Only the first ns entries are filled and used.
        ReDim fold1(48)
        ReDim fold2(48)
        ReDim fold3(48)
        ReDim fold4(48)
        ReDim fold5(48)
        ReDim fold6(48)
        ReDim fold0(48)
        ReDim fold7(48)
        ReDim fold8(48)
        ReDim eu1(8)
        ReDim eu2(8)

        ' Grain numbering starts at 1, with Grain_Ref_HREBSD(i) being grain i's reference pixel.
        ' The whole map is rescanned for each grain, so the cost is the number of grains times the
        ' number of pixels.
        For i As Integer = 1 To Grain_Ref_HREBSD.Length - 1
            x = Grain_Ref_HREBSD(i).X
            y = Grain_Ref_HREBSD(i).Y

            ' Phase 0 or below is skipped. Phase - 1 then indexes the symmetry table list, so that
            ' grain's pixels keep zeros.
            If (lo_EBSD.Phase(x, y) > 0) Then

                ns = lo_EBSD.LesMatSyms(lo_EBSD.Phase(x, y) - 1).Rows.Count()
                For j As Integer = 0 To ns - 1
                    ' Each table row has nine columns, spread across the nine parallel arrays
                    ' fold0 to fold8 at index j.
                    fold0(j) = CType(lo_EBSD.LesMatSyms(lo_EBSD.Phase(x, y) - 1).Rows(j)(0), Double)
                    fold1(j) = CType(lo_EBSD.LesMatSyms(lo_EBSD.Phase(x, y) - 1).Rows(j)(1), Double)
                    fold2(j) = CType(lo_EBSD.LesMatSyms(lo_EBSD.Phase(x, y) - 1).Rows(j)(2), Double)
                    fold3(j) = CType(lo_EBSD.LesMatSyms(lo_EBSD.Phase(x, y) - 1).Rows(j)(3), Double)
                    fold4(j) = CType(lo_EBSD.LesMatSyms(lo_EBSD.Phase(x, y) - 1).Rows(j)(4), Double)
                    fold5(j) = CType(lo_EBSD.LesMatSyms(lo_EBSD.Phase(x, y) - 1).Rows(j)(5), Double)
                    fold6(j) = CType(lo_EBSD.LesMatSyms(lo_EBSD.Phase(x, y) - 1).Rows(j)(6), Double)
                    fold7(j) = CType(lo_EBSD.LesMatSyms(lo_EBSD.Phase(x, y) - 1).Rows(j)(7), Double)
                    fold8(j) = CType(lo_EBSD.LesMatSyms(lo_EBSD.Phase(x, y) - 1).Rows(j)(8), Double)
                Next j

                ' Reference orientation, built from the reference pixel's angles in the order
                ' Phi1, Phi0, Phi2.
                eu1 = EULER1D_DP(lo_EBSD.Phi1(x, y), lo_EBSD.Phi0(x, y), lo_EBSD.Phi2(x, y))

                For i0 As Integer = 0 To Me.Map_NbpixX - 1
                    For j0 As Integer = 0 To Me.Map_NbpixY - 1

                        If Pix_GrainID_for_Mappings(i0, j0) = i Then
                            eu2 = EULER1D_DP(lo_EBSD.Phi1(i0, j0), lo_EBSD.Phi0(i0, j0), lo_EBSD.Phi2(i0, j0))
                            ' Misorientation of this pixel relative to its grain's reference,
                            ' reduced with the ns symmetry operators. The angle goes to the Deso
                            ' map, and the axis x, y, z go to the W32, W13 and W21 maps
                            ' respectively.
                            Dim lqua = DesoFromMatandAXes2_DP(eu2, eu1, fold0, fold1, fold2, fold3, fold4, fold5, fold6, fold7, fold8, ns, True)

                            Map___Deso_Indexing.lesdonneesdelamap(i0, j0) = CSng(lqua.deso)
                            Map___W32_Index_CS1.lesdonneesdelamap(i0, j0) = CSng(lqua.x)
                            Map___W13_Index_CS1.lesdonneesdelamap(i0, j0) = CSng(lqua.y)
                            Map___W21_Index_CS1.lesdonneesdelamap(i0, j0) = CSng(lqua.z)

                        End If

                    Next j0
                Next i0
            End If

        Next i

        ' Set only after every grain has been processed.
        Me.IndexingDerived_IsInitialized = True

    End Sub

    ''' <summary>
    ''' Returns inverse(gA) multiplied by gB, the matrix carrying orientation A to orientation B.
    ''' </summary>
    Private Function mat_deso_AversB(ByVal gA(,) As Double, ByVal gB(,) As Double) As Double(,)

        Return MatrixMUL_Dbl(inversemat2(gA, 2), gB)

    End Function

    ''' <summary>
    ''' Equivalent strain sqrt(2/3 · E:E) over the full tensor. Shear terms are doubled because E12
    ''' stands for both E12 and E21. Example: E11 = 0.003 with all others 0 gives sqrt(2/3 · 9e-6) ≈
    ''' 0.00245.
    ''' </summary>
    Public Sub Mappings___cmp_Von_Mises_Strain(ByRef Evm(,) As Single, ByVal E11(,) As Single, ByVal E12(,) As Single, ByVal E13(,) As Single, ByVal E22(,) As Single, ByVal E23(,) As Single, ByVal E33(,) As Single)
        For i As Integer = 0 To Map_NbpixX - 1
            For j As Integer = 0 To Map_NbpixY - 1
                Evm(i, j) = ((E11(i, j) * E11(i, j) + E22(i, j) * E22(i, j) + E33(i, j) * E33(i, j)) + 2 * (E12(i, j) * E12(i, j) + E13(i, j) * E13(i, j) + E23(i, j) * E23(i, j)))
                Evm(i, j) = Math.Sqrt(((2 / 3) * Evm(i, j)))
            Next j
        Next i
    End Sub

    Public Sub Mappings___cmp_Von_Mises_Stress(ByRef Svm(,) As Single, ByVal S11(,) As Single, ByVal S12(,) As Single, ByVal S13(,) As Single, ByVal S22(,) As Single, ByVal S23(,) As Single, ByVal S33(,) As Single)
        Dim terme1 As Single
        Dim terme2 As Single
        Dim terme3 As Single
        Dim terme4 As Single

        For i As Integer = 0 To Map_NbpixX - 1
            For j As Integer = 0 To Map_NbpixY - 1
                ' terme1 is the hydrostatic mean. Subtracting it from the diagonal gives the
                ' deviatoric stress used in sqrt(3/2 · s:s).
                terme1 = (S11(i, j) + S22(i, j) + S33(i, j)) / 3
                terme2 = (S11(i, j) - terme1) ^ 2
                terme3 = (S22(i, j) - terme1) ^ 2
                terme4 = (S33(i, j) - terme1) ^ 2
                ' Example: uniaxial S11 = 300 gives a mean of 100, and 200² + 100² + 100² = 60000.
                ' Then 1.5 · 60000 = 90000, whose square root is 300, matching the applied stress.
                Svm(i, j) = terme2 + terme3 + terme4 + 2 * (S12(i, j) * S12(i, j) + S13(i, j) * S13(i, j) + S23(i, j) * S23(i, j))
                Svm(i, j) = Math.Sqrt((3 / 2) * Svm(i, j))
            Next j
        Next i
    End Sub
    Public Sub Mappings___cmp_Strain_Energy_Density_Fct(ByVal E11(,) As Single, ByVal E12(,) As Single, ByVal E13(,) As Single, ByVal E22(,) As Single, ByVal E23(,) As Single, ByVal E33(,) As Single, ByVal S11(,) As Single, ByVal S12(,) As Single, ByVal S13(,) As Single, ByVal S22(,) As Single, ByVal S23(,) As Single, ByVal S33(,) As Single, ByRef Energy(,) As Single)

        'Energie totale =  ( sig:epsilon ) / 2

        For i As Integer = 0 To Map_NbpixX - 1
            For j As Integer = 0 To Map_NbpixY - 1
                ' Precedence matters here: the factor 1/2 applies only to the diagonal sum, while
                ' the shear products are added at full weight. This equals half of sigma:epsilon,
                ' because each off-diagonal pair appears twice in the full contraction. Example:
                ' S11 = 200 and E11 = 0.001 with no shear gives 0.1.
                Energy(i, j) = 1 / 2 * (S11(i, j) * E11(i, j) + S22(i, j) * E22(i, j) + S33(i, j) * E33(i, j)) + S12(i, j) * E12(i, j) + S13(i, j) * E13(i, j) + S23(i, j) * E23(i, j)
            Next j
        Next i
    End Sub

End Class
