' Computes nine per-voxel GND components and their norm from a 3D orientation map, then offers
' them for display and for export to an ASCII VTK file. For each voxel with a nonzero phase,
' plotGND3D compares its orientation with its +X, +Y and +Z neighbours of the same phase. It uses
' that phase's symmetry operators to get a misorientation angle and axis from DesoFromMatandAXes2.
' Angles inside the user's window are turned into three components per direction, scaled by the
' step size in that direction, and stored in shared arrays on lo_E_3D. The VTK export button
' writes a structured grid and then those arrays through write_lookup_table_vtk, so it relies on
' plotGND3D having allocated and filled them first.
Imports System.IO
Imports System.Drawing.Imaging
Imports System.Threading.Thread
Imports System.Data.OleDb

Partial Public Class EBSD3D
    Inherits Form

    Public Sub plotGND3D(ByVal anglemingnd As Single, ByVal anglemaxgnd As Single)

        ' The bounds arrive in degrees from the form and are converted to radians, the unit
        ' Math.Sin expects, so they can be compared with the misorientation angle. For example, 2
        ' degrees becomes about 0.0349.
        anglemingnd *= Math.PI / 180
        anglemaxgnd *= Math.PI / 180


        ' These local arrays hold only each direction's misorientation angle for the threshold
        ' test. They are discarded when the method returns; only the nine components and the norm
        ' are kept on lo_E_3D.
        Dim gnd1_3D, gnd2_3D, gnd3_3D As Single(,,)
        ReDim gnd1_3D(lo_E_3D.NbpixX - 1, lo_E_3D.NbpixY - 1, lo_E_3D.NbpixZ - 1)
        ReDim gnd2_3D(lo_E_3D.NbpixX - 1, lo_E_3D.NbpixY - 1, lo_E_3D.NbpixZ - 1)
        ReDim gnd3_3D(lo_E_3D.NbpixX - 1, lo_E_3D.NbpixY - 1, lo_E_3D.NbpixZ - 1)

        ' ReDim discards the previous run's results and zero-fills the arrays. Any voxel skipped
        ' below therefore keeps 0 in every component and in the norm.
        ReDim lo_E_3D.gnd12_3D(lo_E_3D.NbpixX - 1, lo_E_3D.NbpixY - 1, lo_E_3D.NbpixZ - 1)
        ReDim lo_E_3D.gnd13_3D(lo_E_3D.NbpixX - 1, lo_E_3D.NbpixY - 1, lo_E_3D.NbpixZ - 1)

        ReDim lo_E_3D.gnd21_3D(lo_E_3D.NbpixX - 1, lo_E_3D.NbpixY - 1, lo_E_3D.NbpixZ - 1)
        ReDim lo_E_3D.gnd23_3D(lo_E_3D.NbpixX - 1, lo_E_3D.NbpixY - 1, lo_E_3D.NbpixZ - 1)

        ReDim lo_E_3D.gnd33_3D(lo_E_3D.NbpixX - 1, lo_E_3D.NbpixY - 1, lo_E_3D.NbpixZ - 1)

        ReDim lo_E_3D.gnd11_3D(lo_E_3D.NbpixX - 1, lo_E_3D.NbpixY - 1, lo_E_3D.NbpixZ - 1)
        ReDim lo_E_3D.gnd22_3D(lo_E_3D.NbpixX - 1, lo_E_3D.NbpixY - 1, lo_E_3D.NbpixZ - 1)
        ReDim lo_E_3D.gnd31_3D(lo_E_3D.NbpixX - 1, lo_E_3D.NbpixY - 1, lo_E_3D.NbpixZ - 1)
        ReDim lo_E_3D.gnd32_3D(lo_E_3D.NbpixX - 1, lo_E_3D.NbpixY - 1, lo_E_3D.NbpixZ - 1)

        ReDim lo_E_3D.normgnd3D(lo_E_3D.NbpixX - 1, lo_E_3D.NbpixY - 1, lo_E_3D.NbpixZ - 1)

        ' The progress bar is advanced once per Z slice inside the loop and closed after the loop
        ' ends.
        debut_PGB("Calculating 3D GND", 0, 0)

        Dim lequad As quadruplet
        Dim alphax, alphay, alphaz As Single
        Dim textel, textel1 As Single()
        ReDim textel(8)
        ReDim textel1(8)


        ' These per-voxel tables have slots 0 to 48, so a phase with more than 49 symmetry rows
        ' would index out of range. Only the first Rows.Count slots are refreshed for each voxel,
        ' and that row count is passed along with the tables.
        Dim H1symtab(48), H2symtab(48), H3symtab(48), K1symtab(48), K2symtab(48), K3symtab(48), L1symtab(48), L2symtab(48), L3symtab(48) As Double

        ''factorisation :
        Dim H1symtabTAB(48, lo_E_3D.Nbphase - 1), H2symtabTAB(48, lo_E_3D.Nbphase - 1), H3symtabTAB(48, lo_E_3D.Nbphase - 1) As Double
        Dim K1symtabTAB(48, lo_E_3D.Nbphase - 1), K2symtabTAB(48, lo_E_3D.Nbphase - 1), K3symtabTAB(48, lo_E_3D.Nbphase - 1) As Double
        Dim L1symtabTAB(48, lo_E_3D.Nbphase - 1), L2symtabTAB(48, lo_E_3D.Nbphase - 1), L3symtabTAB(48, lo_E_3D.Nbphase - 1) As Double

        ' Every phase's symmetry table is converted to doubles once, before the voxel loop, rather
        ' than once per voxel. Columns 0-2, 3-5 and 6-8 of each row go into the H, K and L tables.
        For z = 0 To lo_E_3D.Nbphase - 1
            For indsym = 0 To lo_E_3D.LesMatSyms(z).Rows.Count - 1
                H1symtabTAB(indsym, z) = CDbl(lo_E_3D.LesMatSyms(z).Rows(indsym).Item(0))
                H2symtabTAB(indsym, z) = CDbl(lo_E_3D.LesMatSyms(z).Rows(indsym).Item(1))
                H3symtabTAB(indsym, z) = CDbl(lo_E_3D.LesMatSyms(z).Rows(indsym).Item(2))

                K1symtabTAB(indsym, z) = CDbl(lo_E_3D.LesMatSyms(z).Rows(indsym).Item(3))
                K2symtabTAB(indsym, z) = CDbl(lo_E_3D.LesMatSyms(z).Rows(indsym).Item(4))
                K3symtabTAB(indsym, z) = CDbl(lo_E_3D.LesMatSyms(z).Rows(indsym).Item(5))

                L1symtabTAB(indsym, z) = CDbl(lo_E_3D.LesMatSyms(z).Rows(indsym).Item(6))
                L2symtabTAB(indsym, z) = CDbl(lo_E_3D.LesMatSyms(z).Rows(indsym).Item(7))
                L3symtabTAB(indsym, z) = CDbl(lo_E_3D.LesMatSyms(z).Rows(indsym).Item(8))
            Next
        Next


        For k = 0 To lo_E_3D.NbpixZ - 1

            active_PGB(k, lo_E_3D.NbpixZ, 0, 0)
            For j = 0 To lo_E_3D.NbpixY - 1
                For i = 0 To lo_E_3D.NbpixX - 1
                    ' Phase 0 voxels are skipped. Phases are numbered from 1, so PH - 1 is the
                    ' index into LesMatSyms and into the factored tables.
                    If lo_E_3D.lepixEuler(i, j, k).PH <> 0 Then
                        ' EULER1D receives the angles in the order F1, F0, F2, and the neighbour
                        ' conversions below use the same order. The result is reused for all three
                        ' neighbour comparisons of this voxel.
                        textel = EULER1D(lo_E_3D.lepixEuler(i, j, k).F1, lo_E_3D.lepixEuler(i, j, k).F0,
                                                        lo_E_3D.lepixEuler(i, j, k).F2)

                        ' Copies the current phase's operators into the flat tables that
                        ' DesoFromMatandAXes2 takes.
                        For c = 0 To lo_E_3D.LesMatSyms(CInt(lo_E_3D.lepixEuler(i, j, k).PH - 1)).Rows.Count - 1
                            H1symtab(c) = H1symtabTAB(c, CInt(lo_E_3D.lepixEuler(i, j, k).PH - 1))
                            H2symtab(c) = H2symtabTAB(c, CInt(lo_E_3D.lepixEuler(i, j, k).PH - 1))
                            H3symtab(c) = H3symtabTAB(c, CInt(lo_E_3D.lepixEuler(i, j, k).PH - 1))

                            K1symtab(c) = K1symtabTAB(c, CInt(lo_E_3D.lepixEuler(i, j, k).PH - 1))
                            K2symtab(c) = K2symtabTAB(c, CInt(lo_E_3D.lepixEuler(i, j, k).PH - 1))
                            K3symtab(c) = K3symtabTAB(c, CInt(lo_E_3D.lepixEuler(i, j, k).PH - 1))

                            L1symtab(c) = L1symtabTAB(c, CInt(lo_E_3D.lepixEuler(i, j, k).PH - 1))
                            L2symtab(c) = L2symtabTAB(c, CInt(lo_E_3D.lepixEuler(i, j, k).PH - 1))
                            L3symtab(c) = L3symtabTAB(c, CInt(lo_E_3D.lepixEuler(i, j, k).PH - 1))
                        Next

                        ' Forward difference along X. The last column has no +X neighbour, and a
                        ' neighbour of a different phase is not compared, so in both cases the
                        ' row-1 components are zero.
                        If i + 1 <= lo_E_3D.NbpixX - 1 Then
                            If lo_E_3D.lepixEuler(i, j, k).PH = lo_E_3D.lepixEuler(i + 1, j, k).PH _
                                And lo_E_3D.lepixEuler(i, j, k).PH > 0 Then
                                textel1 = EULER1D(lo_E_3D.lepixEuler(i + 1, j, k).F1, lo_E_3D.lepixEuler(i + 1, j, k).F0,
                                                lo_E_3D.lepixEuler(i + 1, j, k).F2)

                                'Little problem... We need the number of symetric operator "Nball.."
                                lequad = DesoFromMatandAXes2(textel, textel1, H1symtab, H2symtab, H3symtab, K1symtab,
                                                    K2symtab, K3symtab, L1symtab, L2symtab, L3symtab, lo_E_3D.LesMatSyms(CInt(lo_E_3D.lepixEuler(i, j, k).PH - 1)).Rows.Count, False)

                                ''better random results for GND
                                gnd1_3D(i, j, k) = lequad.deso
                                ' The angle must be strictly nonzero, which also keeps Math.Sin
                                ' out of a division by zero, and its magnitude must lie within the
                                ' window. For example, with a window of 0.5 to 5 degrees, 0.03 rad
                                ' is kept but 0.1 rad is set to zero.
                                If Math.Abs(gnd1_3D(i, j, k)) > 0 And Math.Abs(gnd1_3D(i, j, k)) >= anglemingnd And Math.Abs(gnd1_3D(i, j, k)) <= anglemaxgnd Then

                                    ' The prefactor is -theta / (2 sin theta). It is the same for
                                    ' theta and -theta, and close to -0.5 for small angles. For
                                    ' theta = 0.03, sin theta is about 0.029996, which gives a
                                    ' prefactor of about -0.50008. With axis (0, 0, 1) and stepX =
                                    ' 0.5, alphaz is about -1.0002.
                                    Dim prefact As Single = -gnd1_3D(i, j, k) / 2 / Math.Sin(gnd1_3D(i, j, k))
                                    alphax =
                                        (prefact * lequad.x) /
                                        lo_E_3D.stepX

                                    alphay =
                                        (prefact * lequad.y) /
                                        lo_E_3D.stepX
                                    alphaz =
                                        (prefact * lequad.z) /
                                        lo_E_3D.stepX

                                    ' Row 1 of the tensor holds the X-direction result, and its
                                    ' columns 1 to 3 are the axis components x, y and z.
                                    lo_E_3D.gnd11_3D(i, j, k) = alphax
                                    lo_E_3D.gnd12_3D(i, j, k) = alphay
                                    lo_E_3D.gnd13_3D(i, j, k) = alphaz
                                Else
                                    gnd1_3D(i, j, k) = 0
                                    lo_E_3D.gnd11_3D(i, j, k) = 0
                                    lo_E_3D.gnd12_3D(i, j, k) = 0
                                    lo_E_3D.gnd13_3D(i, j, k) = 0
                                End If
                            Else
                                gnd1_3D(i, j, k) = 0
                                lo_E_3D.gnd11_3D(i, j, k) = 0
                                lo_E_3D.gnd12_3D(i, j, k) = 0
                                lo_E_3D.gnd13_3D(i, j, k) = 0
                            End If
                        Else
                            gnd1_3D(i, j, k) = 0
                            lo_E_3D.gnd11_3D(i, j, k) = 0
                            lo_E_3D.gnd12_3D(i, j, k) = 0
                            lo_E_3D.gnd13_3D(i, j, k) = 0
                        End If


                        ' Same procedure along Y. It compares with the j + 1 neighbour, divides by
                        ' stepY and fills row 2.
                        If j + 1 <= lo_E_3D.NbpixY - 1 Then

                            If lo_E_3D.lepixEuler(i, j, k).PH = lo_E_3D.lepixEuler(i, j + 1, k).PH _
                                And lo_E_3D.lepixEuler(i, j, k).PH > 0 Then

                                textel1 = EULER1D(lo_E_3D.lepixEuler(i, j + 1, k).F1, lo_E_3D.lepixEuler(i, j + 1, k).F0,
                                                lo_E_3D.lepixEuler(i, j + 1, k).F2)

                                'Little problem... We need the number of symetric operator "Nball.."
                                lequad = DesoFromMatandAXes2(textel, textel1, H1symtab, H2symtab, H3symtab, K1symtab,
                                                    K2symtab, K3symtab, L1symtab, L2symtab, L3symtab, lo_E_3D.LesMatSyms(CInt(lo_E_3D.lepixEuler(i, j, k).PH - 1)).Rows.Count, False)

                                ''better random results for GND
                                gnd2_3D(i, j, k) = lequad.deso
                                If Math.Abs(gnd2_3D(i, j, k)) > 0 And Math.Abs(gnd2_3D(i, j, k)) >= anglemingnd And Math.Abs(gnd2_3D(i, j, k)) <= anglemaxgnd Then

                                    ' stepY replaces stepX here, so anisotropic voxels scale each
                                    ' row by its own spacing.
                                    Dim prefact As Single = -gnd2_3D(i, j, k) / 2 / Math.Sin(gnd2_3D(i, j, k))
                                    alphax =
                                        (prefact * lequad.x) /
                                        lo_E_3D.stepY

                                    alphay =
                                        (prefact * lequad.y) /
                                        lo_E_3D.stepY

                                    alphaz =
                                        (prefact * lequad.z) /
                                        lo_E_3D.stepY

                                    lo_E_3D.gnd21_3D(i, j, k) = alphax
                                    lo_E_3D.gnd22_3D(i, j, k) = alphay
                                    lo_E_3D.gnd23_3D(i, j, k) = alphaz
                                Else
                                    gnd2_3D(i, j, k) = 0
                                    lo_E_3D.gnd21_3D(i, j, k) = 0
                                    lo_E_3D.gnd22_3D(i, j, k) = 0
                                    lo_E_3D.gnd23_3D(i, j, k) = 0
                                End If
                            Else
                                gnd2_3D(i, j, k) = 0
                                lo_E_3D.gnd21_3D(i, j, k) = 0
                                lo_E_3D.gnd22_3D(i, j, k) = 0
                                lo_E_3D.gnd23_3D(i, j, k) = 0
                            End If
                        Else
                            gnd2_3D(i, j, k) = 0
                            lo_E_3D.gnd21_3D(i, j, k) = 0
                            lo_E_3D.gnd22_3D(i, j, k) = 0
                            lo_E_3D.gnd23_3D(i, j, k) = 0
                        End If

                        ' Same procedure along Z. It compares with the next slice, divides by
                        ' stepZ and fills row 3. The last slice gets zeros.
                        If k + 1 <= lo_E_3D.NbpixZ - 1 Then

                            If lo_E_3D.lepixEuler(i, j, k).PH = lo_E_3D.lepixEuler(i, j, k + 1).PH _
                                And lo_E_3D.lepixEuler(i, j, k).PH > 0 Then

                                textel1 = EULER1D(lo_E_3D.lepixEuler(i, j, k + 1).F1, lo_E_3D.lepixEuler(i, j, k + 1).F0,
                                                lo_E_3D.lepixEuler(i, j, k + 1).F2)

                                'Little problem... We need the number of symetric operator "Nball.."
                                lequad = DesoFromMatandAXes2(textel, textel1, H1symtab, H2symtab, H3symtab, K1symtab,
                                                    K2symtab, K3symtab, L1symtab, L2symtab, L3symtab, lo_E_3D.LesMatSyms(CInt(lo_E_3D.lepixEuler(i, j, k).PH - 1)).Rows.Count, False)

                                ''better random results for GND
                                gnd3_3D(i, j, k) = lequad.deso
                                If Math.Abs(gnd3_3D(i, j, k)) > 0 And Math.Abs(gnd3_3D(i, j, k)) >= anglemingnd And Math.Abs(gnd3_3D(i, j, k)) <= anglemaxgnd Then

                                    Dim prefact As Single = -gnd3_3D(i, j, k) / 2 / Math.Sin(gnd3_3D(i, j, k))
                                    alphax =
                                        (prefact * lequad.x) /
                                        lo_E_3D.stepZ

                                    alphay =
                                        (prefact * lequad.y) /
                                        lo_E_3D.stepZ

                                    alphaz =
                                        (prefact * lequad.z) /
                                        lo_E_3D.stepZ

                                    lo_E_3D.gnd31_3D(i, j, k) = alphax
                                    lo_E_3D.gnd32_3D(i, j, k) = alphay
                                    lo_E_3D.gnd33_3D(i, j, k) = alphaz
                                Else
                                    gnd3_3D(i, j, k) = 0
                                    lo_E_3D.gnd31_3D(i, j, k) = 0
                                    lo_E_3D.gnd32_3D(i, j, k) = 0
                                    lo_E_3D.gnd33_3D(i, j, k) = 0
                                End If
                            Else
                                gnd3_3D(i, j, k) = 0
                                lo_E_3D.gnd31_3D(i, j, k) = 0
                                lo_E_3D.gnd32_3D(i, j, k) = 0
                                lo_E_3D.gnd33_3D(i, j, k) = 0
                            End If
                        Else
                            gnd3_3D(i, j, k) = 0
                            lo_E_3D.gnd31_3D(i, j, k) = 0
                            lo_E_3D.gnd32_3D(i, j, k) = 0
                            lo_E_3D.gnd33_3D(i, j, k) = 0
                        End If

                        ' The norm is the square root of the sum of all nine squared components.
                        ' Each row is either the computed value or zero, so a voxel whose three
                        ' neighbours all fail the checks gets a norm of 0.
                        lo_E_3D.normgnd3D(i, j, k) =
                            Math.Sqrt(
                                (lo_E_3D.gnd11_3D(i, j, k) ^ 2.0 +
                             lo_E_3D.gnd12_3D(i, j, k) ^ 2.0 +
                             lo_E_3D.gnd13_3D(i, j, k) ^ 2.0 +
                             lo_E_3D.gnd21_3D(i, j, k) ^ 2.0 +
                             lo_E_3D.gnd22_3D(i, j, k) ^ 2.0 +
                             lo_E_3D.gnd23_3D(i, j, k) ^ 2.0 +
                             lo_E_3D.gnd31_3D(i, j, k) ^ 2.0 +
                             lo_E_3D.gnd32_3D(i, j, k) ^ 2.0 +
                             lo_E_3D.gnd33_3D(i, j, k) ^ 2.0))
                    End If
                Next
            Next

        Next

        fin_PGB()


        ''Generate the values 
        currentmap_EB3D = " ||a||"
        ' The label is stored in currentmap_EB3D and then passed to plot3D.
        Call lo_E_3D.plot3D(currentmap_EB3D)

    End Sub

#Region "btn_click"
    Private Sub btn_GND_Click(sender As Object, e As EventArgs) Handles btn_GND.Click

        ' The spin-box values are passed in degrees; plotGND3D converts them to radians itself.
        plotGND3D(CSng(NUD_GND_AngMin.Value), CSng(NUD_GND_AngMax.Value))

    End Sub


    Private Sub btn_gnd_to_vtk_Click(sender As Object, e As EventArgs) Handles btn_gnd_to_vtk.Click

        Dim levtkname As String = DirName_TORVATRO & "\GND.vtk"
        ' StreamWriter with a path overwrites any existing GND.vtk in DirName_TORVATRO.
        Using levtk As StreamWriter = New StreamWriter(levtkname)

        ' Header of a legacy ASCII VTK file. The DIMENSIONS line lists the X, Y and Z counts, and
        ' the point and data counts that follow must match their product.
        levtk.WriteLine("# vtk DataFile Version 3.8")
        levtk.WriteLine("# Output File")
        levtk.WriteLine("ASCII")
        levtk.WriteLine("DATASET STRUCTURED_GRID")
        levtk.WriteLine("DIMENSIONS  " + lo_E_3D.NbpixX.ToString + "  " + lo_E_3D.NbpixY.ToString + "  " + lo_E_3D.NbpixZ.ToString)
        ' The number of points is NbpixX * NbpixY * NbpixZ. For a 100 x 100 x 50 volume, that is
        ' 500000 lines of coordinates.
        levtk.WriteLine("POINTS  " + (lo_E_3D.NbpixX * lo_E_3D.NbpixY * lo_E_3D.NbpixZ).ToString + "  FLOAT")


        For k = 0 To lo_E_3D.NbpixZ - 1
            For j = 0 To lo_E_3D.NbpixY - 1
                For i = 0 To lo_E_3D.NbpixX - 1
                    ' The coordinates are 1-based voxel indices, not multiplied by the step sizes.
                    ' Because i varies fastest, then j, then k, the order matches the loop order
                    ' in write_lookup_table_vtk, which keeps each value on its own point.
                    levtk.WriteLine("   " + CSng(i + 1).ToString + "       " + CSng(j + 1).ToString + "       " + CSng(k + 1).ToString + "    ")
                Next
            Next
        Next

        ' A single POINT_DATA section with the same count as POINTS. Every SCALARS block written
        ' after it must supply exactly that many values.
        levtk.WriteLine(" POINT_DATA      " + (lo_E_3D.NbpixX * lo_E_3D.NbpixY * lo_E_3D.NbpixZ).ToString)


        ''Affichage de la table des noms et valeurs de la carto 3D : 
        write_lookup_table_vtk("GNDnorm", levtk, lo_E_3D.normgnd3D)

        ' The names are alpha_ij. Here i is the neighbour direction (1 = X, 2 = Y, 3 = Z) and j is
        ' the axis component, matching the rows and columns filled in plotGND3D.
        write_lookup_table_vtk("alpha_11", levtk, lo_E_3D.gnd11_3D)
        write_lookup_table_vtk("alpha_12", levtk, lo_E_3D.gnd12_3D)
        write_lookup_table_vtk("alpha_13", levtk, lo_E_3D.gnd13_3D)
        write_lookup_table_vtk("alpha_21", levtk, lo_E_3D.gnd21_3D)
        write_lookup_table_vtk("alpha_22", levtk, lo_E_3D.gnd22_3D)
        write_lookup_table_vtk("alpha_23", levtk, lo_E_3D.gnd23_3D)
        write_lookup_table_vtk("alpha_31", levtk, lo_E_3D.gnd31_3D)
        write_lookup_table_vtk("alpha_32", levtk, lo_E_3D.gnd32_3D)
        write_lookup_table_vtk("alpha_33", levtk, lo_E_3D.gnd33_3D)

        levtk.Close()
        End Using

    End Sub

    ''' <summary>
    ''' Writes one named scalar block with the default lookup table, one value per line. Its loop
    ''' bounds come from lo_E_3D's dimensions, not from letable, so the array must have been
    ''' allocated at least that size by plotGND3D. The i-fastest order must stay the same as the
    ''' POINTS loop.
    ''' </summary>
    Private Sub write_lookup_table_vtk(name As String, levtk As StreamWriter, letable As Single(,,))

        levtk.WriteLine(" SCALARS " + name + " float")
        levtk.WriteLine(" LOOKUP_TABLE default")

        For k = 0 To lo_E_3D.NbpixZ - 1
            For j = 0 To lo_E_3D.NbpixY - 1
                For i = 0 To lo_E_3D.NbpixX - 1
                    ' Values are written with Single.ToString as formatted by the current culture.
                    levtk.WriteLine("   " + letable(i, j, k).ToString)
                Next
            Next
        Next


    End Sub


#End Region

End Class
