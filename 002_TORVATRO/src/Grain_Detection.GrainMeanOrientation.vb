' Averages crystal orientations grain by grain from an EBSD map and picks a reference point for
' each grain. For each grain, faitlamoyenne3 reads the grain's pixel list from a binary file. It
' walks those pixels to record where BC and BS peak and where MAD is lowest. It sums the GND
' arrays over pixels whose ttheta falls in a user-chosen range, and averages symmetry-aligned
' quaternions into one Euler orientation. It then sets XG/YG from the reference option chosen in
' EBSD_Interface, using grain arrays and EBSD data held as shared class state.
Imports NationalInstruments
Imports NationalInstruments.DAQmx
Imports System
Imports System.Math
Imports System.IO.Ports

Imports System.Runtime.InteropServices
Imports Accord.Math
Imports Accord.Math.Matrix
Imports Accord

Imports System.Windows.Forms.DataVisualization
Imports System.Windows.Forms.DataVisualization.Charting

Imports System.Drawing.Imaging


Partial Public Class Grain_Detection

    ''' <summary>
    ''' PGB turns the progress bar on or off; i_step and N_step place this pass inside a longer
    ''' multi-step progress run. The grains are processed in file order from 1 to nbgrain, so the
    ''' file must hold exactly that many records in grain order.
    ''' </summary>
    Public Sub faitlamoyenne3(Optional PGB As Boolean = True, Optional i_step As Integer = 0, Optional N_step As Integer = 0)
        FileClose(44)
        ' Each grain record holds an integer, then the pixel count, then that many linear pixel
        ' indices; the file is read sequentially, so the records must match grain numbering.
        FileOpen(44, mypath & "\PixInGrain2.Bin", OpenMode.Binary)
        Dim aa As Integer
        Dim nbpixingr As Integer
        Dim quatdesauve As WeldeTec

        ' comptpt is cleared here, but the AvA sums below are added to whatever those arrays
        ' already hold.
        ReDim comptpt(nbgrain)

        If PGB Then
            Call debut_PGB("Calculating Average Grain Orientations", i_step, N_step)
        End If

        ' ReDim zeroes these positions, so a grain whose BC or BS never exceeds zero keeps
        ' position 0 for that quantity.
        ReDim XBC(nbgrain)
        ReDim YBC(nbgrain)
        ReDim XBS(nbgrain)
        ReDim YBS(nbgrain)
        ReDim XMAD(nbgrain)
        ReDim YMAD(nbgrain)
        For co = 1 To nbgrain
            comptpt(co) = 0

            If PGB Then
                Call active_PGB(co, nbgrain, i_step, N_step)
            End If


            ' The first integer of the record is read only to advance the file position; its value
            ' is not used.
            FileGet(44, aa)
            FileGet(44, nbpixingr)
            ' FileGet fills an array of exactly the declared length, which is how the pixel count
            ' controls how many indices are read.
            Dim ptingr(nbpixingr - 1) As Integer
            FileGet(44, ptingr)
            ' Pixel index decodes as x = index Mod NbpixX, y = index / NbpixX truncated; with
            ' NbpixX = 100, index 250 gives x = 50, y = 2. The middle entry of the list is used,
            ' for example ptingr(2) when there are 5 pixels.
            Dim gr1 As Integer = Int(ptingr(Int(nbpixingr / 2)) Mod lo_EBSD.NbpixX)
            Dim gr2 As Integer = Int(ptingr(Int(nbpixingr / 2)) / CDbl(lo_EBSD.NbpixX))

            ' The orientation of that middle pixel is the reference that every other pixel is
            ' aligned to before averaging.
            Dim tic As WeldeTec = EulToQuat(lo_EBSD.Phi1(gr1, gr2), lo_EBSD.Phi0(gr1, gr2), lo_EBSD.Phi2(gr1, gr2))
            Dim infor As New WeldeTec
            infor.q1 = 0.0!
            infor.q2 = 0.0!
            infor.q3 = 0.0!
            infor.q4 = 0.0!


            Dim bc0 As Single = 0!
            Dim bs0 As Single = 0!
            ' MAD starts at a very large value, so the first pixel always sets the minimum, while
            ' BC and BS start at 0 and need a positive value to register.
            Dim mad0 As Single = 10000000.0!
            For p = 0 To nbpixingr - 1

                gr1 = Int(ptingr(p) Mod lo_EBSD.NbpixX)
                gr2 = Int(ptingr(p) / CDbl(lo_EBSD.NbpixX))
                Dim tic1 As WeldeTec = EulToQuat(lo_EBSD.Phi1(gr1, gr2), lo_EBSD.Phi0(gr1, gr2), lo_EBSD.Phi2(gr1, gr2))
                ' Strict comparisons keep the first pixel reached on ties; positions are stored in
                ' physical units (pixel times step).
                If lo_EBSD.BC(gr1, gr2) > bc0 Then
                    bc0 = lo_EBSD.BC(gr1, gr2)
                    XBC(co) = gr1 * lo_EBSD.stepX
                    YBC(co) = gr2 * lo_EBSD.stepY
                End If
                If lo_EBSD.BS(gr1, gr2) > bs0 Then
                    bs0 = lo_EBSD.BS(gr1, gr2)
                    XBS(co) = gr1 * lo_EBSD.stepX
                    YBS(co) = gr2 * lo_EBSD.stepY
                End If
                If lo_EBSD.MAD(gr1, gr2) < mad0 Then
                    mad0 = lo_EBSD.MAD(gr1, gr2)
                    XMAD(co) = gr1 * lo_EBSD.stepX
                    YMAD(co) = gr2 * lo_EBSD.stepY
                End If


                ' TG1 recomputes the linear index from x and y, which equals ptingr(p) and is used
                ' as the row into ttheta.
                Dim TG1 As Integer = gr1 + gr2 * lo_EBSD.NbpixX


                ' GND sums are only gathered when GND maps exist; the angle bounds are re-read
                ' from the interface for every pixel.
                If gnd12 IsNot Nothing Then
                    Dim ANPM As Single = System.Convert.ToSingle(EBSD_Interface.NUD_MinAngleGND.Value)
                    Dim ANPMa As Single = System.Convert.ToSingle(EBSD_Interface.NUD_MaxAngleGND.Value)
                    ' Bounds are in degrees and are converted to radians; the pixel counts if
                    ' either ttheta column lies in [min, max), with max excluded.
                    If (lo_EBSD.ttheta(TG1, 0) >= ANPM * Math.PI / 180 And lo_EBSD.ttheta(TG1, 0) < ANPMa * Math.PI / 180) Or (lo_EBSD.ttheta(TG1, 1) >= ANPM * Math.PI / 180 And lo_EBSD.ttheta(TG1, 1) < ANPMa * Math.PI / 180) Then
                        ' comptpt counts the contributing pixels, so the matching sums can later
                        ' be turned into means.
                        comptpt(co) = comptpt(co) + 1
                        AvA12(co) = AvA12(co) + gnd12(ptingr(p))
                        AvA13(co) = AvA13(co) + gnd13(ptingr(p))
                        AvA21(co) = AvA21(co) + gnd21(ptingr(p))
                        AvA23(co) = AvA23(co) + gnd23(ptingr(p))
                        AvA33(co) = AvA33(co) + gnd33(ptingr(p))
                        AvANorm(co) = AvANorm(co) + normgnd(ptingr(p))
                        AvATot(co) = AvATot(co) + totalgnd(ptingr(p))
                        AvDCL13(co) = AvDCL13(co) + dcl13(ptingr(p))
                        AvDCL23(co) = AvDCL23(co) + dcl23(ptingr(p))
                        AvDCL33(co) = AvDCL33(co) + dcl33(ptingr(p))
                        ' The nine-component GND set is only summed when GND11c has been computed.
                        If GND11c IsNot Nothing Then
                            AvA11c(co) = AvA11c(co) + GND11c(ptingr(p))
                            AvA12c(co) = AvA12c(co) + GND12c(ptingr(p))
                            AvA13c(co) = AvA13c(co) + GND13c(ptingr(p))
                            AvA21c(co) = AvA21c(co) + GND21c(ptingr(p))
                            AvA22c(co) = AvA22c(co) + GND22c(ptingr(p))
                            AvA23c(co) = AvA23c(co) + GND23c(ptingr(p))
                            AvA31c(co) = AvA31c(co) + GND31c(ptingr(p))
                            AvA32c(co) = AvA32c(co) + GND32c(ptingr(p))
                            AvA33c(co) = AvA33c(co) + GND33c(ptingr(p))
                        End If
                    End If
                End If

                ' Phase 0 pixels add nothing to the orientation sum; phase n uses symmetry table
                ' n-1.
                If lo_EBSD.Phase(gr1, gr2) <> 0 Then
                    Dim LesSym As DataTable = lo_EBSD.LesQuatSyms(CInt(lo_EBSD.Phase(gr1, gr2) - 1))
                    Dim taille As Integer = LesSym.Rows.Count
                    Dim save(taille - 1) As Single
                    Dim quatdesauveinv As WeldeTec
                    Dim DeltaDeso As Single
                    Dim tio As WeldeTec

                    ' The starting value is below any absolute dot product, so the first symmetry
                    ' operator is always accepted.
                    Dim DeltaDesoTrav As Single = -1000000.0!

                    ' This picks the symmetry operator that brings the reference closest to this
                    ' pixel: |dot| of two unit quaternions nears 1 as their orientations match.
                    For s = 0 To taille - 1
                        tio.q1 = LesSym.Rows(s)(0)
                        tio.q2 = LesSym.Rows(s)(1)
                        tio.q3 = LesSym.Rows(s)(2)
                        tio.q4 = LesSym.Rows(s)(3)
                        quatdesauveinv = Prod_Quat(tic, tio)
                        ' The four-component dot product of the symmetry-rotated reference and the
                        ' pixel quaternion.
                        DeltaDeso = quatdesauveinv.q1 * tic1.q1 + quatdesauveinv.q2 * tic1.q2 + quatdesauveinv.q3 * tic1.q3 + quatdesauveinv.q4 * tic1.q4
                        save(s) = Abs(DeltaDeso)
                        ' With >=, a later operator with an equal |dot| replaces an earlier one.
                        If Abs(DeltaDeso) >= DeltaDesoTrav Then
                            DeltaDesoTrav = Abs(DeltaDeso)
                            tio = Inv_Quat(tio)
                            ' q and -q describe the same rotation; flipping the sign when the dot
                            ' is negative keeps all summed quaternions on the same side, so they
                            ' do not cancel out.
                            If DeltaDeso < 0 Then
                                tio.q1 = -tio.q1
                                tio.q2 = -tio.q2
                                tio.q3 = -tio.q3
                                tio.q4 = -tio.q4
                                quatdesauve = Prod_Quat(tic1, tio)
                            Else
                                quatdesauve = Prod_Quat(tic1, tio)
                            End If
                        End If
                    Next
                    ' The raw components are summed here and only normalised after all pixels are
                    ' done.
                    infor.q1 = infor.q1 + quatdesauve.q1
                    infor.q2 = infor.q2 + quatdesauve.q2
                    infor.q3 = infor.q3 + quatdesauve.q3
                    infor.q4 = infor.q4 + quatdesauve.q4
                End If
            Next
            ' With one or two pixels the first pixel's Euler angles are copied directly instead of
            ' being averaged.
            If nbpixingr <= 2 Then
                gr1 = Int(ptingr(0) Mod lo_EBSD.NbpixX)
                gr2 = Int(ptingr(0) / CDbl(lo_EBSD.NbpixX))

                GrEul(co).fi1 = lo_EBSD.Phi1(gr1, gr2)
                GrEul(co).fi = lo_EBSD.Phi0(gr1, gr2)
                GrEul(co).fi2 = lo_EBSD.Phi2(gr1, gr2)
            Else
                ' Normalising the summed quaternion gives the mean orientation; a grain whose
                ' pixels are all phase 0 leaves the sum at zero here.
                Dim nor As Single = Sqrt(infor.q1 * infor.q1 + infor.q2 * infor.q2 + infor.q3 * infor.q3 + infor.q4 * infor.q4)
                infor.q1 = infor.q1 / nor
                infor.q2 = infor.q2 / nor
                infor.q3 = infor.q3 / nor
                infor.q4 = infor.q4 / nor
                GrEul(co) = QuatToEul(infor)
            End If
            ' gr1, gr2 still point at the last pixel visited (or the first pixel for tiny grains),
            ' so the phase comes from that pixel.
            GrPha(co) = lo_EBSD.Phase(gr1, gr2)
            ' The combo-box text selects how XG/YG, initially the gravity centre, are moved to a
            ' reference pixel.
            Select Case (EBSD_Interface.CB_Reference_Grain_Int.SelectedItem)
                ' The gravity centre is kept unchanged.
                Case "Gravity Center (1)"
                Case "Best Quality Pattern (2)"
                    Try
                        Dim bcbs0 As Single = -100000.0!
                        Dim det As Integer = 0
                        Dim cmp0 As Integer = 0
                        ' If the gravity centre falls outside its own grain and
                        ' minimum-disorientation locations exist, that location is used as the
                        ' centre instead; det stays 0, so the search below still runs around it.
                        If igrain(Int(XG(co) / lo_EBSD.stepX), Int(YG(co) / lo_EBSD.stepY)) <> co AndAlso Loc_min_deso_from_average IsNot Nothing Then
                            XG(co) = Loc_min_deso_from_average(co).X * lo_EBSD.stepX
                            YG(co) = Loc_min_deso_from_average(co).Y * lo_EBSD.stepY
                        Else
Label0:
                            ' The square window grows by about a tenth of the grain's side in
                            ' pixels plus one; surface 400 with step 1 gives sqrt 20, so 20/10 + 1
                            ' = 3 pixels per round.
                            cmp0 += Int(Sqrt(surface(co) / lo_EBSD.stepX / lo_EBSD.stepX)) / 10 + 1
                            Dim minA As Integer = Math.Max(0, Int(XG(co) / lo_EBSD.stepX) - cmp0)
                            Dim maxA As Integer = Math.Min(Int(XG(co) / lo_EBSD.stepX + cmp0), lo_EBSD.NbpixX - 1)
                            Dim minB As Integer = Math.Max(0, Int(YG(co) / lo_EBSD.stepY) - cmp0)
                            Dim maxB As Integer = Math.Min(Int(YG(co) / lo_EBSD.stepY + cmp0), lo_EBSD.NbpixY - 1)
                            For x = minA To maxA
                                For y = minB To maxB
                                    If lo_EBSD.Phase(x, y) > 0 And igrain(x, y) = co Then
                                        If lo_EBSD.BC(x, y) * lo_EBSD.BS(x, y) > bcbs0 Then
                                            bcbs0 = lo_EBSD.BC(x, y) * lo_EBSD.BS(x, y)
                                            XG(co) = x * lo_EBSD.stepX
                                            YG(co) = y * lo_EBSD.stepY
                                            det = 1
                                        End If
                                    End If
                                Next
                            Next
                        End If
                        ' The search widens until a pixel of this grain with phase > 0 is found or
                        ' the window exceeds the map size; errors are swallowed and leave XG/YG as
                        ' last set.
                        If det = 0 AndAlso cmp0 < Math.Max(lo_EBSD.NbpixX, lo_EBSD.NbpixY) Then
                            GoTo Label0
                        End If
                    Catch ex As Exception

                    End Try
                ' The reference becomes the pixel with the lowest disorientation from the grain
                ' average, when those locations were computed.
                Case "Minimum Disorientation (3)"
                    Try
                        If Loc_min_deso_from_average IsNot Nothing Then
                            XG(co) = Loc_min_deso_from_average(co).X * lo_EBSD.stepX
                            YG(co) = Loc_min_deso_from_average(co).Y * lo_EBSD.stepY
                        End If
                    Catch ex As Exception

                    End Try
                ' Combines both: it starts from the minimum-disorientation pixel, then takes the
                ' best BC*BS pixel near it.
                Case "(2) and (3)"
                    Try
                        If Loc_min_deso_from_average IsNot Nothing Then
                            XG(co) = Loc_min_deso_from_average(co).X * lo_EBSD.stepX
                            YG(co) = Loc_min_deso_from_average(co).Y * lo_EBSD.stepY
                        End If
                        Dim bcbs0 As Single = -100000.0!
                        Dim det As Integer = 0
                        Dim cmp0 As Integer = 0
                        While det = 0 AndAlso cmp0 < Math.Max(lo_EBSD.NbpixX, lo_EBSD.NbpixY)
                            cmp0 += Int(Sqrt(surface(co) / lo_EBSD.stepX / lo_EBSD.stepX)) / 10 + 1
                            Dim minA As Integer = Math.Max(0, Int(XG(co) / lo_EBSD.stepX) - cmp0)
                            Dim maxA As Integer = Math.Min(Int(XG(co) / lo_EBSD.stepX + cmp0), lo_EBSD.NbpixX - 1)
                            Dim minB As Integer = Math.Max(0, Int(YG(co) / lo_EBSD.stepY) - cmp0)
                            Dim maxB As Integer = Math.Min(Int(YG(co) / lo_EBSD.stepY + cmp0), lo_EBSD.NbpixY - 1)
                            For x = minA To maxA
                                For y = minB To maxB
                                    If lo_EBSD.Phase(x, y) > 0 And igrain(x, y) = co Then
                                        If lo_EBSD.BC(x, y) * lo_EBSD.BS(x, y) > bcbs0 Then
                                            bcbs0 = lo_EBSD.BC(x, y) * lo_EBSD.BS(x, y)
                                            XG(co) = x * lo_EBSD.stepX
                                            YG(co) = y * lo_EBSD.stepY
                                            det = 1
                                        End If
                                    End If
                                Next
                            Next
                        End While
                    Catch ex As Exception

                    End Try
                ' Same search with a fixed 15-pixel growth per round, independent of grain size.
                Case "Best Quality Pattern Old"
                    Try
                        Dim bcbs0 As Single = -100000.0!
                        Dim det As Integer = 0
                        Dim cmp0 As Integer = 0
                        While det = 0 AndAlso cmp0 < Math.Max(lo_EBSD.NbpixX, lo_EBSD.NbpixY)
                            cmp0 += 15
                            For x = Math.Max(0, Int(XG(co) / lo_EBSD.stepX) - cmp0) To Math.Min(Int(XG(co) / lo_EBSD.stepX + cmp0), lo_EBSD.NbpixX - 1)
                                For y = Math.Max(0, Int(YG(co) / lo_EBSD.stepY) - cmp0) To Math.Min(Int(YG(co) / lo_EBSD.stepY + cmp0), lo_EBSD.NbpixY - 1)
                                    If lo_EBSD.Phase(x, y) > 0 And igrain(x, y) = co Then
                                        If lo_EBSD.BC(x, y) * lo_EBSD.BS(x, y) > bcbs0 Then
                                            bcbs0 = lo_EBSD.BC(x, y) * lo_EBSD.BS(x, y)
                                            XG(co) = x * lo_EBSD.stepX
                                            YG(co) = y * lo_EBSD.stepY
                                            det = 1
                                        End If
                                    End If
                                Next
                            Next
                        End While
                    Catch ex As Exception

                    End Try
                ' An unrecognised option only warns, once for each grain, and leaves XG/YG
                ' unchanged.
                Case Else
                    MsgBox("problem in the choice of the reference")
            End Select
        Next
        ' The progress bar closes when this is the last step of a multi-step run or when no step
        ' count was given.
        If (PGB And N_step = i_step) Or N_step = 0 Then
            Call fin_PGB()
        End If
        ' The file is closed again after the loop; it is also closed before opening so that a
        ' handle left open on 44 does not block the open.
        FileClose(44)

    End Sub

End Class
