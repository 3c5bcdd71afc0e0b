' Finds isolated orientation outliers ("spikes") in a raster EBSD map and replaces each one with
' the mean orientation of the neighbours that agree with each other. The map lives in form-level
' arrays: quat_gbl, Phase_NR and the three Phi arrays. Pixels are stored row by row,
' lo_EBSD.NbpixX to a row. Every pixel whose phase lies in 1..Nbphase is compared with its up to
' eight same-phase neighbours. When more than minneighspike of them differ by more than
' grtolangnoisespike, the pixel's quaternion, Euler angles and phase are overwritten in place, so
' pixels later in the scan already see earlier corrections. Symmetry operators come from
' lo_EBSD.LesQuatSyms, progress is reported through debut_PGB, active_PGB and fin_PGB in that
' order, and nspike_corrected ends with the number of pixels replaced.
Imports System.Windows.Threading
Imports System.Threading.Thread
Imports System.Drawing.Imaging
Imports System.Math
Imports System.Runtime.InteropServices
Imports System.Runtime.InteropServices.Marshal
Imports System.Security.Permissions
Imports System.ComponentModel.Design
Imports System.Windows.Media.Media3D
Imports System.Buffer
Imports System.Array

Imports TensileTest

Imports Accord
Imports Accord.Math
Imports Accord.Video.DirectShow
Imports Accord.Video.FFMPEG
Imports Accord.Imaging
Imports Accord.Math.Norm
Imports Accord.Statistics
Imports Accord.Math.Win32
Imports NationalInstruments.DAQmx
Imports PureHDF
Imports System.Windows
Imports System.Windows.Media.GradientStop

Imports System.Windows.Media.Media3D.Model3DGroup
Imports LiveCharts
Imports LiveCharts.Wpf

Partial Public Class EBSD_Corrections_noise
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs in two stages per pixel. The detection stage counts neighbours whose smallest
    ''' symmetry-reduced misorientation to the pixel exceeds the tolerance. For a flagged pixel, the
    ''' repair stage tries the eight neighbours in turn as a reference, gathers every neighbour
    ''' within tolerance of that reference, and accepts the first reference that gathers at least
    ''' four. A flagged pixel for which no reference succeeds is left unchanged.
    ''' </summary>
    Private Sub Spikes()
        Dim maxX, maxY, nbpixTot, L, A, B, C, E, F, G, H, D As Integer
        Dim SUM1, SUM2, SUM3, SUM4 As Single
        Dim Dis As Single
        Dim ll As Single
        Dim rqx As Single
        Dim RQX1 As Double
        Dim RQX2 As Double
        Dim RQX3 As Double
        Dim RQX4 As Double
        Dim euler(2) As Single
        ' Per-phase operator table; columns 0 to 3 of each row are read as q1 to q4 of one
        ' operator, with q1 as the scalar part in the products below.
        Dim lesquats As DataTable
        Dim RM(2, 2) As Single
        Dim lesQuatsKar As Weldetec()
        Dim nbQuatsSym As Integer
        Dim u As Integer
        Dim Angmin As Single
        Dim neigh As Integer
        Dim conv As Single
        ' maxX is the row length used to step between rows; pixel index l lies in column l Mod
        ' maxX and row l \ maxX.
        maxX = lo_EBSD.NbpixX
        maxY = lo_EBSD.NbpixY
        nbpixTot = lo_EBSD.nbpix

        ' All of these are scalar-first quaternions. q is the orientation under test: the pixel
        ' during detection and the reference neighbour during repair. qc1 is the neighbour being
        ' compared, qc12 its product with one symmetry operator, and qmin the product closest to q
        ' so far.
        Dim qc1(3), qc2(3), qc3(3), qc4(3), q(3), qc12(3), qmin(3), qb(3) As Single
        ' Weldetec(48) gives 49 slots, indices 0 to 48, so each phase's operator table must have
        ' at most 49 rows.
        lesQuatsKar = New Weldetec(48) {}
        ' Opens the progress display; active_PGB advances it once per pixel and fin_PGB closes it
        ' after the scan.
        debut_PGB("Spikes Correction In Progress")
        nb_point_corr = 0

        ' With a single phase the operators never change, so they are loaded once before the scan;
        ' with several phases they are reloaded per pixel inside the phase loop instead.
        If lo_EBSD.Nbphase = 1 Then
            lesquats = lo_EBSD.LesQuatSyms(0)
            nbQuatsSym = lesquats.Rows.Count
            For u = 0 To nbQuatsSym - 1
                lesQuatsKar(u).q1 = CSng(lesquats.Rows(u).Item(0))
                lesQuatsKar(u).q2 = CSng(lesquats.Rows(u).Item(1))
                lesQuatsKar(u).q3 = CSng(lesquats.Rows(u).Item(2))
                lesQuatsKar(u).q4 = CSng(lesquats.Rows(u).Item(3))
            Next
        End If
        ' Counts pixels replaced in this call; it is reset here so the total covers only this
        ' scan.
        nspike_corrected = 0
        ' Raster order matters because corrections go straight back into quat_gbl. When pixel l is
        ' tested, its left neighbour and the whole previous row already hold corrected values,
        ' while the right neighbour and the next row still hold the raw data.
        For l = 0 To lo_EBSD.nbpix - 1
            q(0) = quat_gbl(l).q1
            q(1) = quat_gbl(l).q2
            q(2) = quat_gbl(l).q3
            q(3) = quat_gbl(l).q4
            ' Neighbour indices for row length maxX. A and B are the same column in the next and
            ' previous rows, and C and D are the right and left pixels. E and F are the next row's
            ' left and right diagonals, and G and H the previous row's left and right diagonals.
            ' Example with maxX = 100 and l = 250: A = 350, B = 150, C = 251, D = 249, E = 349, F
            ' = 351, G = 149, H = 151.
            A = l + maxX
            B = l - maxX
            C = l + 1
            D = l - 1
            E = l + maxX - 1
            F = l + maxX + 1
            G = l - maxX - 1
            H = l - maxX + 1
            ' In the first or last column, the neighbours that would wrap onto the other edge are
            ' set to -1 so that the range guard leaves them out.
            If l Mod maxX = 0 Then D = -1 : E = -1 : G = -1
            ' Rows need no such step. In the first row B, G and H are negative, and in the last
            ' row A, E and F exceed nbpix - 1; the range test before every block rejects both. An
            ' interior pixel therefore has eight candidates, a border pixel five and a corner
            ' pixel three.
            If l Mod maxX = maxX - 1 Then C = -1 : F = -1 : H = -1
            ' Progress is driven by the pixel index against the total pixel count.
            active_PGB(l, lo_EBSD.nbpix)
            ' Only the pass whose phas equals this pixel's phase does any work, so pixels with
            ' Phase_NR of 0 or outside 1..Nbphase are never tested or changed. phas is also the
            ' 1-based index into LesQuatSyms.
            For phas = 1 To lo_EBSD.Nbphase
            If Phase_NR(l) = phas Then
                RQX1 = 0.0
                RQX2 = 0.0
                RQX3 = 0.0
                RQX4 = 0.0
                Dis = 0.0
                neigh = 0
                ' The reload must precede both stages, because the buffer may still hold the
                ' operators of the previous pixel's phase.
                If lo_EBSD.Nbphase > 1 Then
                    lesquats = lo_EBSD.LesQuatSyms(phas - 1)
                    nbQuatsSym = lesquats.Rows.Count
                    For u = 0 To nbQuatsSym - 1
                        lesQuatsKar(u).q1 = CSng(lesquats.Rows(u).Item(0))
                        lesQuatsKar(u).q2 = CSng(lesquats.Rows(u).Item(1))
                        lesQuatsKar(u).q3 = CSng(lesquats.Rows(u).Item(2))
                        lesQuatsKar(u).q4 = CSng(lesquats.Rows(u).Item(3))
                    Next
                End If
                ' 4000 is a sentinel above any angle the loop can produce (at most about 2π), so
                ' the first operator always sets Angmin and qmin. If the operator table has no
                ' rows, the sentinel survives and every valid neighbour counts as disagreeing.
                Angmin = 4000
                ' Right neighbour C. A neighbour takes part only if it is inside the map and
                ' shares the pixel's nonzero phase; any other neighbour leaves neigh unchanged
                ' rather than counting either way.
                If Not (C < 0) And Not (C > lo_EBSD.nbpix - 1) Then
                    If Phase_NR(C) = Phase_NR(l) And Phase_NR(C) > 0 Then
                        qc1(0) = quat_gbl(C).q1
                        qc1(1) = quat_gbl(C).q2
                        qc1(2) = quat_gbl(C).q3
                        qc1(3) = quat_gbl(C).q4
                        For u = 0 To nbQuatsSym - 1
                            ' Hamilton product of the neighbour and operator u, first component
                            ' scalar, giving one symmetry-equivalent form of the neighbour's
                            ' orientation.
                            qc12(0) = qc1(0) * lesQuatsKar(u).q1 - lesQuatsKar(u).q2 * qc1(1) - qc1(2) * lesQuatsKar(u).q3 - qc1(3) * lesQuatsKar(u).q4
                            qc12(1) = qc1(0) * lesQuatsKar(u).q2 + lesQuatsKar(u).q1 * qc1(1) + qc1(2) * lesQuatsKar(u).q4 - qc1(3) * lesQuatsKar(u).q3
                            qc12(2) = qc1(0) * lesQuatsKar(u).q3 + lesQuatsKar(u).q1 * qc1(2) + qc1(3) * lesQuatsKar(u).q2 - qc1(1) * lesQuatsKar(u).q4
                            qc12(3) = qc1(0) * lesQuatsKar(u).q4 + lesQuatsKar(u).q1 * qc1(3) + qc1(1) * lesQuatsKar(u).q3 - qc1(2) * lesQuatsKar(u).q2
                            ' For unit quaternions the dot product is the cosine of half the
                            ' rotation between them, so twice its Acos is the misorientation in
                            ' radians. The factor 0.9999999 pulls a rounded value just above 1
                            ' back into the domain of Acos, which would otherwise return NaN.
                            ' Identical orientations therefore give about 2 × Acos(0.9999999) ≈
                            ' 0.00089 rad rather than 0. The sign of the dot product is kept, so
                            ' angles span roughly 0 to 2π.
                            conv = Acos((q(0) * qc12(0) + q(1) * qc12(1) + q(2) * qc12(2) + q(3) * qc12(3)) * 0.9999999) * 2
                            ' Keeping the smallest angle over all operators gives the
                            ' symmetry-reduced misorientation. qmin is tracked here as well, but
                            ' only the repair stage uses it.
                            If conv < Angmin Then
                                Angmin = conv
                                qmin(0) = qc12(0)
                                qmin(1) = qc12(1)
                                qmin(2) = qc12(2)
                                qmin(3) = qc12(3)
                            End If
                        Next
                        ' Only an angle strictly above the tolerance counts as disagreement. A
                        ' neighbour at exactly grtolangnoisespike counts neither here nor in the
                        ' repair stage, which uses a strict less-than.
                        If Angmin > grtolangnoisespike Then
                            neigh = neigh + 1
                        End If
                    End If
                End If
                ' Next-row neighbour A, still raw data in this scan; Angmin is reset so one
                ' neighbour's minimum cannot carry into the next.
                Angmin = 4000
                If Not (A < 0) And Not (A > lo_EBSD.nbpix - 1) Then
                    If Phase_NR(A) = Phase_NR(l) And Phase_NR(A) > 0 Then
                        qc1(0) = quat_gbl(A).q1
                        qc1(1) = quat_gbl(A).q2
                        qc1(2) = quat_gbl(A).q3
                        qc1(3) = quat_gbl(A).q4
                        For u = 0 To nbQuatsSym - 1
                            qc12(0) = qc1(0) * lesQuatsKar(u).q1 - lesQuatsKar(u).q2 * qc1(1) - qc1(2) * lesQuatsKar(u).q3 - qc1(3) * lesQuatsKar(u).q4
                            qc12(1) = qc1(0) * lesQuatsKar(u).q2 + lesQuatsKar(u).q1 * qc1(1) + qc1(2) * lesQuatsKar(u).q4 - qc1(3) * lesQuatsKar(u).q3
                            qc12(2) = qc1(0) * lesQuatsKar(u).q3 + lesQuatsKar(u).q1 * qc1(2) + qc1(3) * lesQuatsKar(u).q2 - qc1(1) * lesQuatsKar(u).q4
                            qc12(3) = qc1(0) * lesQuatsKar(u).q4 + lesQuatsKar(u).q1 * qc1(3) + qc1(1) * lesQuatsKar(u).q3 - qc1(2) * lesQuatsKar(u).q2
                            conv = Acos((q(0) * qc12(0) + q(1) * qc12(1) + q(2) * qc12(2) + q(3) * qc12(3)) * 0.9999999) * 2
                            If conv < Angmin Then
                                Angmin = conv
                                qmin(0) = qc12(0)
                                qmin(1) = qc12(1)
                                qmin(2) = qc12(2)
                                qmin(3) = qc12(3)
                            End If
                        Next
                        If Angmin > grtolangnoisespike Then
                            neigh = neigh + 1
                        End If
                    End If
                End If
                ' Left neighbour D, already visited in this scan, so it may hold a corrected
                ' orientation.
                Angmin = 4000
                If Not (D < 0) And Not (D > lo_EBSD.nbpix - 1) Then
                    If Phase_NR(D) = Phase_NR(l) And Phase_NR(D) > 0 Then
                        qc1(0) = quat_gbl(D).q1
                        qc1(1) = quat_gbl(D).q2
                        qc1(2) = quat_gbl(D).q3
                        qc1(3) = quat_gbl(D).q4
                        For u = 0 To nbQuatsSym - 1
                            qc12(0) = qc1(0) * lesQuatsKar(u).q1 - lesQuatsKar(u).q2 * qc1(1) - qc1(2) * lesQuatsKar(u).q3 - qc1(3) * lesQuatsKar(u).q4
                            qc12(1) = qc1(0) * lesQuatsKar(u).q2 + lesQuatsKar(u).q1 * qc1(1) + qc1(2) * lesQuatsKar(u).q4 - qc1(3) * lesQuatsKar(u).q3
                            qc12(2) = qc1(0) * lesQuatsKar(u).q3 + lesQuatsKar(u).q1 * qc1(2) + qc1(3) * lesQuatsKar(u).q2 - qc1(1) * lesQuatsKar(u).q4
                            qc12(3) = qc1(0) * lesQuatsKar(u).q4 + lesQuatsKar(u).q1 * qc1(3) + qc1(1) * lesQuatsKar(u).q3 - qc1(2) * lesQuatsKar(u).q2
                            conv = Acos((q(0) * qc12(0) + q(1) * qc12(1) + q(2) * qc12(2) + q(3) * qc12(3)) * 0.9999999) * 2
                            If conv < Angmin Then
                                Angmin = conv
                                qmin(0) = qc12(0)
                                qmin(1) = qc12(1)
                                qmin(2) = qc12(2)
                                qmin(3) = qc12(3)
                            End If
                        Next
                        If Angmin > grtolangnoisespike Then
                            neigh = neigh + 1
                        End If
                    End If
                End If
                ' Previous-row neighbour B, also already visited and possibly corrected.
                Angmin = 4000
                If Not (B < 0) And Not (B > lo_EBSD.nbpix - 1) Then
                    If Phase_NR(B) = Phase_NR(l) And Phase_NR(B) > 0 Then
                        qc1(0) = quat_gbl(B).q1
                        qc1(1) = quat_gbl(B).q2
                        qc1(2) = quat_gbl(B).q3
                        qc1(3) = quat_gbl(B).q4
                        For u = 0 To nbQuatsSym - 1
                            qc12(0) = qc1(0) * lesQuatsKar(u).q1 - lesQuatsKar(u).q2 * qc1(1) - qc1(2) * lesQuatsKar(u).q3 - qc1(3) * lesQuatsKar(u).q4
                            qc12(1) = qc1(0) * lesQuatsKar(u).q2 + lesQuatsKar(u).q1 * qc1(1) + qc1(2) * lesQuatsKar(u).q4 - qc1(3) * lesQuatsKar(u).q3
                            qc12(2) = qc1(0) * lesQuatsKar(u).q3 + lesQuatsKar(u).q1 * qc1(2) + qc1(3) * lesQuatsKar(u).q2 - qc1(1) * lesQuatsKar(u).q4
                            qc12(3) = qc1(0) * lesQuatsKar(u).q4 + lesQuatsKar(u).q1 * qc1(3) + qc1(1) * lesQuatsKar(u).q3 - qc1(2) * lesQuatsKar(u).q2
                            conv = Acos((q(0) * qc12(0) + q(1) * qc12(1) + q(2) * qc12(2) + q(3) * qc12(3)) * 0.9999999) * 2
                            If conv < Angmin Then
                                Angmin = conv
                                qmin(0) = qc12(0)
                                qmin(1) = qc12(1)
                                qmin(2) = qc12(2)
                                qmin(3) = qc12(3)
                            End If
                        Next
                        If Angmin > grtolangnoisespike Then
                            neigh = neigh + 1
                        End If
                    End If
                End If
                ' Next-row right diagonal F, not yet visited.
                Angmin = 4000
                If Not (F < 0) And Not (F > lo_EBSD.nbpix - 1) Then
                    If Phase_NR(F) = Phase_NR(l) And Phase_NR(F) > 0 Then
                        qc1(0) = quat_gbl(F).q1
                        qc1(1) = quat_gbl(F).q2
                        qc1(2) = quat_gbl(F).q3
                        qc1(3) = quat_gbl(F).q4
                        For u = 0 To nbQuatsSym - 1
                            qc12(0) = qc1(0) * lesQuatsKar(u).q1 - lesQuatsKar(u).q2 * qc1(1) - qc1(2) * lesQuatsKar(u).q3 - qc1(3) * lesQuatsKar(u).q4
                            qc12(1) = qc1(0) * lesQuatsKar(u).q2 + lesQuatsKar(u).q1 * qc1(1) + qc1(2) * lesQuatsKar(u).q4 - qc1(3) * lesQuatsKar(u).q3
                            qc12(2) = qc1(0) * lesQuatsKar(u).q3 + lesQuatsKar(u).q1 * qc1(2) + qc1(3) * lesQuatsKar(u).q2 - qc1(1) * lesQuatsKar(u).q4
                            qc12(3) = qc1(0) * lesQuatsKar(u).q4 + lesQuatsKar(u).q1 * qc1(3) + qc1(1) * lesQuatsKar(u).q3 - qc1(2) * lesQuatsKar(u).q2
                            conv = Acos((q(0) * qc12(0) + q(1) * qc12(1) + q(2) * qc12(2) + q(3) * qc12(3)) * 0.9999999) * 2
                            If conv < Angmin Then
                                Angmin = conv
                                qmin(0) = qc12(0)
                                qmin(1) = qc12(1)
                                qmin(2) = qc12(2)
                                qmin(3) = qc12(3)
                            End If
                        Next
                        If Angmin > grtolangnoisespike Then
                            neigh = neigh + 1
                        End If
                    End If
                End If
                ' Next-row left diagonal E, not yet visited.
                Angmin = 4000
                If Not (E < 0) And Not (E > lo_EBSD.nbpix - 1) Then
                    If Phase_NR(E) = Phase_NR(l) And Phase_NR(E) > 0 Then
                        qc1(0) = quat_gbl(E).q1
                        qc1(1) = quat_gbl(E).q2
                        qc1(2) = quat_gbl(E).q3
                        qc1(3) = quat_gbl(E).q4
                        For u = 0 To nbQuatsSym - 1
                            qc12(0) = qc1(0) * lesQuatsKar(u).q1 - lesQuatsKar(u).q2 * qc1(1) - qc1(2) * lesQuatsKar(u).q3 - qc1(3) * lesQuatsKar(u).q4
                            qc12(1) = qc1(0) * lesQuatsKar(u).q2 + lesQuatsKar(u).q1 * qc1(1) + qc1(2) * lesQuatsKar(u).q4 - qc1(3) * lesQuatsKar(u).q3
                            qc12(2) = qc1(0) * lesQuatsKar(u).q3 + lesQuatsKar(u).q1 * qc1(2) + qc1(3) * lesQuatsKar(u).q2 - qc1(1) * lesQuatsKar(u).q4
                            qc12(3) = qc1(0) * lesQuatsKar(u).q4 + lesQuatsKar(u).q1 * qc1(3) + qc1(1) * lesQuatsKar(u).q3 - qc1(2) * lesQuatsKar(u).q2
                            conv = Acos((q(0) * qc12(0) + q(1) * qc12(1) + q(2) * qc12(2) + q(3) * qc12(3)) * 0.9999999) * 2
                            If conv < Angmin Then
                                Angmin = conv
                                qmin(0) = qc12(0)
                                qmin(1) = qc12(1)
                                qmin(2) = qc12(2)
                                qmin(3) = qc12(3)
                            End If
                        Next
                        If Angmin > grtolangnoisespike Then
                            neigh = neigh + 1
                        End If
                    End If
                End If
                ' Previous-row left diagonal G, already visited.
                Angmin = 4000
                If Not (G < 0) And Not (G > lo_EBSD.nbpix - 1) Then
                    If Phase_NR(G) = Phase_NR(l) And Phase_NR(G) > 0 Then
                        qc1(0) = quat_gbl(G).q1
                        qc1(1) = quat_gbl(G).q2
                        qc1(2) = quat_gbl(G).q3
                        qc1(3) = quat_gbl(G).q4
                        For u = 0 To nbQuatsSym - 1
                            qc12(0) = qc1(0) * lesQuatsKar(u).q1 - lesQuatsKar(u).q2 * qc1(1) - qc1(2) * lesQuatsKar(u).q3 - qc1(3) * lesQuatsKar(u).q4
                            qc12(1) = qc1(0) * lesQuatsKar(u).q2 + lesQuatsKar(u).q1 * qc1(1) + qc1(2) * lesQuatsKar(u).q4 - qc1(3) * lesQuatsKar(u).q3
                            qc12(2) = qc1(0) * lesQuatsKar(u).q3 + lesQuatsKar(u).q1 * qc1(2) + qc1(3) * lesQuatsKar(u).q2 - qc1(1) * lesQuatsKar(u).q4
                            qc12(3) = qc1(0) * lesQuatsKar(u).q4 + lesQuatsKar(u).q1 * qc1(3) + qc1(1) * lesQuatsKar(u).q3 - qc1(2) * lesQuatsKar(u).q2
                            conv = Acos((q(0) * qc12(0) + q(1) * qc12(1) + q(2) * qc12(2) + q(3) * qc12(3)) * 0.9999999) * 2
                            If conv < Angmin Then
                                Angmin = conv
                                qmin(0) = qc12(0)
                                qmin(1) = qc12(1)
                                qmin(2) = qc12(2)
                                qmin(3) = qc12(3)
                            End If
                        Next
                        If Angmin > grtolangnoisespike Then
                            neigh = neigh + 1
                        End If
                    End If
                End If
                ' Previous-row right diagonal H, already visited; this is the last of the eight
                ' counts contributing to neigh.
                Angmin = 4000
                If Not (H < 0) And Not (H > lo_EBSD.nbpix - 1) Then
                    If Phase_NR(H) = Phase_NR(l) And Phase_NR(H) > 0 Then
                        qc1(0) = quat_gbl(H).q1
                        qc1(1) = quat_gbl(H).q2
                        qc1(2) = quat_gbl(H).q3
                        qc1(3) = quat_gbl(H).q4
                        For u = 0 To nbQuatsSym - 1
                            qc12(0) = qc1(0) * lesQuatsKar(u).q1 - lesQuatsKar(u).q2 * qc1(1) - qc1(2) * lesQuatsKar(u).q3 - qc1(3) * lesQuatsKar(u).q4
                            qc12(1) = qc1(0) * lesQuatsKar(u).q2 + lesQuatsKar(u).q1 * qc1(1) + qc1(2) * lesQuatsKar(u).q4 - qc1(3) * lesQuatsKar(u).q3
                            qc12(2) = qc1(0) * lesQuatsKar(u).q3 + lesQuatsKar(u).q1 * qc1(2) + qc1(3) * lesQuatsKar(u).q2 - qc1(1) * lesQuatsKar(u).q4
                            qc12(3) = qc1(0) * lesQuatsKar(u).q4 + lesQuatsKar(u).q1 * qc1(3) + qc1(1) * lesQuatsKar(u).q3 - qc1(2) * lesQuatsKar(u).q2
                            conv = Acos((q(0) * qc12(0) + q(1) * qc12(1) + q(2) * qc12(2) + q(3) * qc12(3)) * 0.9999999) * 2
                            If conv < Angmin Then
                                Angmin = conv
                                qmin(0) = qc12(0)
                                qmin(1) = qc12(1)
                                qmin(2) = qc12(2)
                                qmin(3) = qc12(3)
                            End If
                        Next
                        If Angmin > grtolangnoisespike Then
                            neigh = neigh + 1
                        End If
                    End If
                End If
                ' The test is strictly greater: with minneighspike = 5, at least six of the eight
                ' neighbours must disagree. Pixels in the first and last rows and columns have fewer
                ' in-range neighbours, so they can reach fewer counts.
                If neigh > minneighspike Then
                    ' Each v selects one neighbour as the reference orientation, in the same order
                    ' as detection: C, A, D, B, F, E, G, H. The first reference that gathers
                    ' enough agreeing neighbours ends the search for this pixel.
                    For v = 1 To 8
                        ' Sums and q are cleared for every candidate, so a reference that fails
                        ' leaves nothing behind for the next one.
                        RQX1 = 0.0
                        RQX2 = 0.0
                        RQX3 = 0.0
                        RQX4 = 0.0
                        Dis = 0.0
                        q(0) = 0.0
                        q(1) = 0.0
                        q(2) = 0.0
                        q(3) = 0.0
                        ' The reference must be inside the map and share the pixel's phase;
                        ' jumping to label 20 starts the gathering pass around it.
                        If v = 1 And Not (C < 0) And Not (C > lo_EBSD.nbpix - 1) Then
                            If Phase_NR(C) = Phase_NR(l) Then
                                q(0) = quat_gbl(C).q1
                                q(1) = quat_gbl(C).q2
                                q(2) = quat_gbl(C).q3
                                q(3) = quat_gbl(C).q4
                                If Phase_NR(C) <> 0 Then
                                    GoTo 20
                                Else
                                    GoTo 21
                                End If
                            End If
                        End If
                        ' Second candidate reference: the next-row neighbour A.
                        If v = 2 And Not (A < 0) And Not (A > lo_EBSD.nbpix - 1) Then
                            If Phase_NR(A) = Phase_NR(l) Then
                                q(0) = quat_gbl(A).q1
                                q(1) = quat_gbl(A).q2
                                q(2) = quat_gbl(A).q3
                                q(3) = quat_gbl(A).q4
                                If Phase_NR(A) <> 0 Then
                                    GoTo 20
                                Else
                                    GoTo 21
                                End If
                            End If
                        End If
                        ' Third candidate: the left neighbour D.
                        If v = 3 And Not (D < 0) And Not (D > lo_EBSD.nbpix - 1) Then
                            If Phase_NR(D) = Phase_NR(l) Then
                                q(0) = quat_gbl(D).q1
                                q(1) = quat_gbl(D).q2
                                q(2) = quat_gbl(D).q3
                                q(3) = quat_gbl(D).q4
                                If Phase_NR(D) <> 0 Then
                                    GoTo 20
                                Else
                                    GoTo 21
                                End If
                            End If
                        End If
                        ' Fourth candidate: the previous-row neighbour B.
                        If v = 4 And Not (B < 0) And Not (B > lo_EBSD.nbpix - 1) Then
                            If Phase_NR(B) = Phase_NR(l) Then
                                q(0) = quat_gbl(B).q1
                                q(1) = quat_gbl(B).q2
                                q(2) = quat_gbl(B).q3
                                q(3) = quat_gbl(B).q4
                                If Phase_NR(B) <> 0 Then
                                    GoTo 20
                                Else
                                    GoTo 21
                                End If
                            End If
                        End If
                        ' Fifth candidate: the next-row right diagonal F.
                        If v = 5 And Not (F < 0) And Not (F > lo_EBSD.nbpix - 1) Then
                            If Phase_NR(F) = Phase_NR(l) Then
                                q(0) = quat_gbl(F).q1
                                q(1) = quat_gbl(F).q2
                                q(2) = quat_gbl(F).q3
                                q(3) = quat_gbl(F).q4
                                If Phase_NR(F) <> 0 Then
                                    GoTo 20
                                Else
                                    GoTo 21
                                End If
                            End If
                        End If
                        ' Sixth candidate: the next-row left diagonal E.
                        If v = 6 And Not (E < 0) And Not (E > lo_EBSD.nbpix - 1) Then
                            If Phase_NR(E) = Phase_NR(l) Then
                                q(0) = quat_gbl(E).q1
                                q(1) = quat_gbl(E).q2
                                q(2) = quat_gbl(E).q3
                                q(3) = quat_gbl(E).q4
                                If Phase_NR(E) <> 0 Then
                                    GoTo 20
                                Else
                                    GoTo 21
                                End If
                            End If
                        End If
                        ' Seventh candidate: the previous-row left diagonal G.
                        If v = 7 And Not (G < 0) And Not (G > lo_EBSD.nbpix - 1) Then
                            If Phase_NR(G) = Phase_NR(l) Then
                                q(0) = quat_gbl(G).q1
                                q(1) = quat_gbl(G).q2
                                q(2) = quat_gbl(G).q3
                                q(3) = quat_gbl(G).q4
                                If Phase_NR(G) <> 0 Then
                                    GoTo 20
                                Else
                                    GoTo 21
                                End If
                            End If
                        End If
                        ' Last candidate: the previous-row right diagonal H; if this one fails as
                        ' well, the loop ends and the pixel stays as it was.
                        If v = 8 And Not (H < 0) And Not (H > lo_EBSD.nbpix - 1) Then
                            If Phase_NR(H) = Phase_NR(l) Then
                                q(0) = quat_gbl(H).q1
                                q(1) = quat_gbl(H).q2
                                q(2) = quat_gbl(H).q3
                                q(3) = quat_gbl(H).q4
                                If Phase_NR(H) <> 0 Then
                                    GoTo 20
                                Else
                                    GoTo 21
                                End If
                            End If
                        End If
20:                     ll = 0
                        ' ll counts the neighbours accepted around the reference; 400, like 4000
                        ' above, is a sentinel larger than any reachable angle.
                        Angmin = 400
                        ' Gathering pass. Each valid neighbour, the reference itself included, is
                        ' replaced by its symmetry equivalent closest to the reference. Because of
                        ' that, the summed quaternions point the same way and do not cancel out.
                        If Not (C < 0) And Not (C > lo_EBSD.nbpix - 1) Then
                            If Phase_NR(C) = Phase_NR(l) And Phase_NR(C) > 0 Then
                                qc1(0) = quat_gbl(C).q1
                                qc1(1) = quat_gbl(C).q2
                                qc1(2) = quat_gbl(C).q3
                                qc1(3) = quat_gbl(C).q4
                                For u = 0 To nbQuatsSym - 1
                                    qc12(0) = qc1(0) * lesQuatsKar(u).q1 - lesQuatsKar(u).q2 * qc1(1) - qc1(2) * lesQuatsKar(u).q3 - qc1(3) * lesQuatsKar(u).q4
                                    qc12(1) = qc1(0) * lesQuatsKar(u).q2 + lesQuatsKar(u).q1 * qc1(1) + qc1(2) * lesQuatsKar(u).q4 - qc1(3) * lesQuatsKar(u).q3
                                    qc12(2) = qc1(0) * lesQuatsKar(u).q3 + lesQuatsKar(u).q1 * qc1(2) + qc1(3) * lesQuatsKar(u).q2 - qc1(1) * lesQuatsKar(u).q4
                                    qc12(3) = qc1(0) * lesQuatsKar(u).q4 + lesQuatsKar(u).q1 * qc1(3) + qc1(1) * lesQuatsKar(u).q3 - qc1(2) * lesQuatsKar(u).q2
                                    conv = Acos((q(0) * qc12(0) + q(1) * qc12(1) + q(2) * qc12(2) + q(3) * qc12(3)) * 0.9999999) * 2
                                    If conv < Angmin Then
                                        Angmin = conv
                                        qmin(0) = qc12(0)
                                        qmin(1) = qc12(1)
                                        qmin(2) = qc12(2)
                                        qmin(3) = qc12(3)
                                    End If
                                Next
                                ' Only neighbours strictly within tolerance of the reference add
                                ' to the sums. The reference itself always qualifies when the
                                ' tolerance exceeds about 0.00089 rad, so it counts toward ll.
                                If Angmin < grtolangnoisespike Then
                                    RQX1 = RQX1 + qmin(0)
                                    RQX2 = RQX2 + qmin(1)
                                    RQX3 = RQX3 + qmin(2)
                                    RQX4 = RQX4 + qmin(3)
                                    ll = ll + 1
                                End If
                            End If
                        End If
                        ' Next-row neighbour A, judged against the reference rather than against
                        ' the spike pixel.
                        Angmin = 400
                        If Not (A < 0) And Not (A > lo_EBSD.nbpix - 1) Then
                            If Phase_NR(A) = Phase_NR(l) And Phase_NR(A) > 0 Then
                                qc1(0) = quat_gbl(A).q1
                                qc1(1) = quat_gbl(A).q2
                                qc1(2) = quat_gbl(A).q3
                                qc1(3) = quat_gbl(A).q4
                                For u = 0 To nbQuatsSym - 1
                                    qc12(0) = qc1(0) * lesQuatsKar(u).q1 - lesQuatsKar(u).q2 * qc1(1) - qc1(2) * lesQuatsKar(u).q3 - qc1(3) * lesQuatsKar(u).q4
                                    qc12(1) = qc1(0) * lesQuatsKar(u).q2 + lesQuatsKar(u).q1 * qc1(1) + qc1(2) * lesQuatsKar(u).q4 - qc1(3) * lesQuatsKar(u).q3
                                    qc12(2) = qc1(0) * lesQuatsKar(u).q3 + lesQuatsKar(u).q1 * qc1(2) + qc1(3) * lesQuatsKar(u).q2 - qc1(1) * lesQuatsKar(u).q4
                                    qc12(3) = qc1(0) * lesQuatsKar(u).q4 + lesQuatsKar(u).q1 * qc1(3) + qc1(1) * lesQuatsKar(u).q3 - qc1(2) * lesQuatsKar(u).q2
                                    conv = Acos((q(0) * qc12(0) + q(1) * qc12(1) + q(2) * qc12(2) + q(3) * qc12(3)) * 0.9999999) * 2
                                    If conv < Angmin Then
                                        Angmin = conv
                                        qmin(0) = qc12(0)
                                        qmin(1) = qc12(1)
                                        qmin(2) = qc12(2)
                                        qmin(3) = qc12(3)
                                    End If
                                Next
                                If Angmin < grtolangnoisespike Then
                                    RQX1 = RQX1 + qmin(0)
                                    RQX2 = RQX2 + qmin(1)
                                    RQX3 = RQX3 + qmin(2)
                                    RQX4 = RQX4 + qmin(3)
                                    ll = ll + 1
                                End If
                            End If
                        End If
                        ' Left neighbour D; a value corrected earlier in the scan counts like any
                        ' other.
                        Angmin = 400
                        If Not (D < 0) And Not (D > lo_EBSD.nbpix - 1) Then
                            If Phase_NR(D) = Phase_NR(l) And Phase_NR(D) > 0 Then
                                qc1(0) = quat_gbl(D).q1
                                qc1(1) = quat_gbl(D).q2
                                qc1(2) = quat_gbl(D).q3
                                qc1(3) = quat_gbl(D).q4
                                For u = 0 To nbQuatsSym - 1
                                    qc12(0) = qc1(0) * lesQuatsKar(u).q1 - lesQuatsKar(u).q2 * qc1(1) - qc1(2) * lesQuatsKar(u).q3 - qc1(3) * lesQuatsKar(u).q4
                                    qc12(1) = qc1(0) * lesQuatsKar(u).q2 + lesQuatsKar(u).q1 * qc1(1) + qc1(2) * lesQuatsKar(u).q4 - qc1(3) * lesQuatsKar(u).q3
                                    qc12(2) = qc1(0) * lesQuatsKar(u).q3 + lesQuatsKar(u).q1 * qc1(2) + qc1(3) * lesQuatsKar(u).q2 - qc1(1) * lesQuatsKar(u).q4
                                    qc12(3) = qc1(0) * lesQuatsKar(u).q4 + lesQuatsKar(u).q1 * qc1(3) + qc1(1) * lesQuatsKar(u).q3 - qc1(2) * lesQuatsKar(u).q2
                                    conv = Acos((q(0) * qc12(0) + q(1) * qc12(1) + q(2) * qc12(2) + q(3) * qc12(3)) * 0.9999999) * 2
                                    If conv < Angmin Then
                                        Angmin = conv
                                        qmin(0) = qc12(0)
                                        qmin(1) = qc12(1)
                                        qmin(2) = qc12(2)
                                        qmin(3) = qc12(3)
                                    End If
                                Next
                                If Angmin < grtolangnoisespike Then
                                    RQX1 = RQX1 + qmin(0)
                                    RQX2 = RQX2 + qmin(1)
                                    RQX3 = RQX3 + qmin(2)
                                    RQX4 = RQX4 + qmin(3)
                                    ll = ll + 1
                                End If
                            End If
                        End If
                        ' Previous-row neighbour B.
                        Angmin = 400
                        If Not (B < 0) And Not (B > lo_EBSD.nbpix - 1) Then
                            If Phase_NR(B) = Phase_NR(l) And Phase_NR(B) > 0 Then
                                qc1(0) = quat_gbl(B).q1
                                qc1(1) = quat_gbl(B).q2
                                qc1(2) = quat_gbl(B).q3
                                qc1(3) = quat_gbl(B).q4
                                For u = 0 To nbQuatsSym - 1
                                    qc12(0) = qc1(0) * lesQuatsKar(u).q1 - lesQuatsKar(u).q2 * qc1(1) - qc1(2) * lesQuatsKar(u).q3 - qc1(3) * lesQuatsKar(u).q4
                                    qc12(1) = qc1(0) * lesQuatsKar(u).q2 + lesQuatsKar(u).q1 * qc1(1) + qc1(2) * lesQuatsKar(u).q4 - qc1(3) * lesQuatsKar(u).q3
                                    qc12(2) = qc1(0) * lesQuatsKar(u).q3 + lesQuatsKar(u).q1 * qc1(2) + qc1(3) * lesQuatsKar(u).q2 - qc1(1) * lesQuatsKar(u).q4
                                    qc12(3) = qc1(0) * lesQuatsKar(u).q4 + lesQuatsKar(u).q1 * qc1(3) + qc1(1) * lesQuatsKar(u).q3 - qc1(2) * lesQuatsKar(u).q2
                                    conv = Acos((q(0) * qc12(0) + q(1) * qc12(1) + q(2) * qc12(2) + q(3) * qc12(3)) * 0.9999999) * 2
                                    If conv < Angmin Then
                                        Angmin = conv
                                        qmin(0) = qc12(0)
                                        qmin(1) = qc12(1)
                                        qmin(2) = qc12(2)
                                        qmin(3) = qc12(3)
                                    End If
                                Next
                                If Angmin < grtolangnoisespike Then
                                    RQX1 = RQX1 + qmin(0)
                                    RQX2 = RQX2 + qmin(1)
                                    RQX3 = RQX3 + qmin(2)
                                    RQX4 = RQX4 + qmin(3)
                                    ll = ll + 1
                                End If
                            End If
                        End If
                        ' Next-row right diagonal F.
                        Angmin = 400
                        If Not (F < 0) And Not (F > lo_EBSD.nbpix - 1) Then
                            If Phase_NR(F) = Phase_NR(l) And Phase_NR(F) > 0 Then
                                qc1(0) = quat_gbl(F).q1
                                qc1(1) = quat_gbl(F).q2
                                qc1(2) = quat_gbl(F).q3
                                qc1(3) = quat_gbl(F).q4
                                For u = 0 To nbQuatsSym - 1
                                    qc12(0) = qc1(0) * lesQuatsKar(u).q1 - lesQuatsKar(u).q2 * qc1(1) - qc1(2) * lesQuatsKar(u).q3 - qc1(3) * lesQuatsKar(u).q4
                                    qc12(1) = qc1(0) * lesQuatsKar(u).q2 + lesQuatsKar(u).q1 * qc1(1) + qc1(2) * lesQuatsKar(u).q4 - qc1(3) * lesQuatsKar(u).q3
                                    qc12(2) = qc1(0) * lesQuatsKar(u).q3 + lesQuatsKar(u).q1 * qc1(2) + qc1(3) * lesQuatsKar(u).q2 - qc1(1) * lesQuatsKar(u).q4
                                    qc12(3) = qc1(0) * lesQuatsKar(u).q4 + lesQuatsKar(u).q1 * qc1(3) + qc1(1) * lesQuatsKar(u).q3 - qc1(2) * lesQuatsKar(u).q2
                                    conv = Acos((q(0) * qc12(0) + q(1) * qc12(1) + q(2) * qc12(2) + q(3) * qc12(3)) * 0.9999999) * 2
                                    If conv < Angmin Then
                                        Angmin = conv
                                        qmin(0) = qc12(0)
                                        qmin(1) = qc12(1)
                                        qmin(2) = qc12(2)
                                        qmin(3) = qc12(3)
                                    End If
                                Next
                                If Angmin < grtolangnoisespike Then
                                    RQX1 = RQX1 + qmin(0)
                                    RQX2 = RQX2 + qmin(1)
                                    RQX3 = RQX3 + qmin(2)
                                    RQX4 = RQX4 + qmin(3)
                                    ll = ll + 1
                                End If
                            End If
                        End If
                        ' Next-row left diagonal E.
                        Angmin = 400
                        If Not (E < 0) And Not (E > lo_EBSD.nbpix - 1) Then
                            If Phase_NR(E) = Phase_NR(l) And Phase_NR(E) > 0 Then
                                qc1(0) = quat_gbl(E).q1
                                qc1(1) = quat_gbl(E).q2
                                qc1(2) = quat_gbl(E).q3
                                qc1(3) = quat_gbl(E).q4
                                For u = 0 To nbQuatsSym - 1
                                    qc12(0) = qc1(0) * lesQuatsKar(u).q1 - lesQuatsKar(u).q2 * qc1(1) - qc1(2) * lesQuatsKar(u).q3 - qc1(3) * lesQuatsKar(u).q4
                                    qc12(1) = qc1(0) * lesQuatsKar(u).q2 + lesQuatsKar(u).q1 * qc1(1) + qc1(2) * lesQuatsKar(u).q4 - qc1(3) * lesQuatsKar(u).q3
                                    qc12(2) = qc1(0) * lesQuatsKar(u).q3 + lesQuatsKar(u).q1 * qc1(2) + qc1(3) * lesQuatsKar(u).q2 - qc1(1) * lesQuatsKar(u).q4
                                    qc12(3) = qc1(0) * lesQuatsKar(u).q4 + lesQuatsKar(u).q1 * qc1(3) + qc1(1) * lesQuatsKar(u).q3 - qc1(2) * lesQuatsKar(u).q2
                                    conv = Acos((q(0) * qc12(0) + q(1) * qc12(1) + q(2) * qc12(2) + q(3) * qc12(3)) * 0.9999999) * 2
                                    If conv < Angmin Then
                                        Angmin = conv
                                        qmin(0) = qc12(0)
                                        qmin(1) = qc12(1)
                                        qmin(2) = qc12(2)
                                        qmin(3) = qc12(3)
                                    End If
                                Next
                                If Angmin < grtolangnoisespike Then
                                    RQX1 = RQX1 + qmin(0)
                                    RQX2 = RQX2 + qmin(1)
                                    RQX3 = RQX3 + qmin(2)
                                    RQX4 = RQX4 + qmin(3)
                                    ll = ll + 1
                                End If
                            End If
                        End If
                        ' Previous-row left diagonal G.
                        Angmin = 400
                        If Not (G < 0) And Not (G > lo_EBSD.nbpix - 1) Then
                            If Phase_NR(G) = Phase_NR(l) And Phase_NR(G) > 0 Then
                                qc1(0) = quat_gbl(G).q1
                                qc1(1) = quat_gbl(G).q2
                                qc1(2) = quat_gbl(G).q3
                                qc1(3) = quat_gbl(G).q4
                                For u = 0 To nbQuatsSym - 1
                                    qc12(0) = qc1(0) * lesQuatsKar(u).q1 - lesQuatsKar(u).q2 * qc1(1) - qc1(2) * lesQuatsKar(u).q3 - qc1(3) * lesQuatsKar(u).q4
                                    qc12(1) = qc1(0) * lesQuatsKar(u).q2 + lesQuatsKar(u).q1 * qc1(1) + qc1(2) * lesQuatsKar(u).q4 - qc1(3) * lesQuatsKar(u).q3
                                    qc12(2) = qc1(0) * lesQuatsKar(u).q3 + lesQuatsKar(u).q1 * qc1(2) + qc1(3) * lesQuatsKar(u).q2 - qc1(1) * lesQuatsKar(u).q4
                                    qc12(3) = qc1(0) * lesQuatsKar(u).q4 + lesQuatsKar(u).q1 * qc1(3) + qc1(1) * lesQuatsKar(u).q3 - qc1(2) * lesQuatsKar(u).q2
                                    conv = Acos((q(0) * qc12(0) + q(1) * qc12(1) + q(2) * qc12(2) + q(3) * qc12(3)) * 0.9999999) * 2
                                    If conv < Angmin Then
                                        Angmin = conv
                                        qmin(0) = qc12(0)
                                        qmin(1) = qc12(1)
                                        qmin(2) = qc12(2)
                                        qmin(3) = qc12(3)
                                    End If
                                Next
                                If Angmin < grtolangnoisespike Then
                                    RQX1 = RQX1 + qmin(0)
                                    RQX2 = RQX2 + qmin(1)
                                    RQX3 = RQX3 + qmin(2)
                                    RQX4 = RQX4 + qmin(3)
                                    ll = ll + 1
                                End If
                            End If
                        End If
                        ' Previous-row right diagonal H, the last contribution to the sums before
                        ' the count is checked.
                        Angmin = 400
                        If Not (H < 0) And Not (H > lo_EBSD.nbpix - 1) Then
                            If Phase_NR(H) = Phase_NR(l) And Phase_NR(H) > 0 Then
                                qc1(0) = quat_gbl(H).q1
                                qc1(1) = quat_gbl(H).q2
                                qc1(2) = quat_gbl(H).q3
                                qc1(3) = quat_gbl(H).q4
                                For u = 0 To nbQuatsSym - 1
                                    qc12(0) = qc1(0) * lesQuatsKar(u).q1 - lesQuatsKar(u).q2 * qc1(1) - qc1(2) * lesQuatsKar(u).q3 - qc1(3) * lesQuatsKar(u).q4
                                    qc12(1) = qc1(0) * lesQuatsKar(u).q2 + lesQuatsKar(u).q1 * qc1(1) + qc1(2) * lesQuatsKar(u).q4 - qc1(3) * lesQuatsKar(u).q3
                                    qc12(2) = qc1(0) * lesQuatsKar(u).q3 + lesQuatsKar(u).q1 * qc1(2) + qc1(3) * lesQuatsKar(u).q2 - qc1(1) * lesQuatsKar(u).q4
                                    qc12(3) = qc1(0) * lesQuatsKar(u).q4 + lesQuatsKar(u).q1 * qc1(3) + qc1(1) * lesQuatsKar(u).q3 - qc1(2) * lesQuatsKar(u).q2
                                    conv = Acos((q(0) * qc12(0) + q(1) * qc12(1) + q(2) * qc12(2) + q(3) * qc12(3)) * 0.9999999) * 2
                                    If conv < Angmin Then
                                        Angmin = conv
                                        qmin(0) = qc12(0)
                                        qmin(1) = qc12(1)
                                        qmin(2) = qc12(2)
                                        qmin(3) = qc12(3)
                                    End If
                                Next
                                If Angmin < grtolangnoisespike Then
                                    RQX1 = RQX1 + qmin(0)
                                    RQX2 = RQX2 + qmin(1)
                                    RQX3 = RQX3 + qmin(2)
                                    RQX4 = RQX4 + qmin(3)
                                    ll = ll + 1
                                End If
                            End If
                        End If
                        ' At least four neighbours, the reference included, must agree; otherwise
                        ' control jumps to label 21 and the next reference is tried. Example:
                        ' reference C agrees only with A and F, so ll = 3 and D becomes the
                        ' reference next.
                        If ll < 4 Then
                            GoTo 21
                        Else
                            ' Dividing the summed quaternion by its length gives the mean
                            ' orientation. Example: two copies of (1, 0, 0, 0) and two of (0.8,
                            ' 0.6, 0, 0) sum to (3.6, 1.2, 0, 0), whose length is about 3.795,
                            ' giving (0.949, 0.316, 0, 0).
                            rqx = Sqrt(RQX1 * RQX1 + RQX2 * RQX2 + RQX3 * RQX3 + RQX4 * RQX4)
                            qc1(0) = CSng(RQX1 / rqx)
                            qc1(1) = CSng(RQX2 / rqx)
                            qc1(2) = CSng(RQX3 / rqx)
                            qc1(3) = CSng(RQX4 / rqx)
                            SUM1 = qc1(0)
                            SUM2 = qc1(1)
                            SUM3 = qc1(2)
                            SUM4 = qc1(3)
                            ' Builds the rotation matrix of the mean unit quaternion with SUM1 as
                            ' the scalar part, using the standard quaternion-to-matrix formulas.
                            RM(0, 0) = SUM1 * SUM1 + SUM2 * SUM2 - SUM3 * SUM3 - SUM4 * SUM4
                            RM(1, 0) = 2 * (SUM2 * SUM3 + SUM1 * SUM4)
                            RM(2, 0) = 2 * (SUM4 * SUM2 - SUM1 * SUM3)
                            RM(0, 1) = 2 * (SUM2 * SUM3 - SUM1 * SUM4)
                            RM(1, 1) = SUM1 * SUM1 - SUM2 * SUM2 + SUM3 * SUM3 - SUM4 * SUM4
                            RM(2, 1) = 2 * (SUM3 * SUM4 + SUM1 * SUM2)
                            RM(0, 2) = 2 * (SUM4 * SUM2 + SUM1 * SUM3)
                            RM(1, 2) = 2 * (SUM3 * SUM4 - SUM1 * SUM2)
                            RM(2, 2) = SUM1 * SUM1 - SUM2 * SUM2 - SUM3 * SUM3 + SUM4 * SUM4
                            ' MatToEul_tab turns the matrix into three angles, stored as Phi1,
                            ' Phi0 and Phi2. The angle arrays and quat_gbl are written together so
                            ' both describe the same new orientation.
                            euler = Public_Functions.MatToEul_tab(RM)
                            Phi1_NR(l) = euler(0)
                            Phi0_NR(l) = euler(1)
                            Phi2_NR(l) = euler(2)
                            ' Phase_NR(l) already equals phas at this point, so the corrected
                            ' pixel keeps its phase.
                            Phase_NR(l) = phas
                            ' Writing the mean back at once means neighbours tested later in the
                            ' scan compare against this corrected value.
                            quat_gbl(l).q1 = qc1(0)
                            quat_gbl(l).q2 = qc1(1)
                            quat_gbl(l).q3 = qc1(2)
                            quat_gbl(l).q4 = qc1(3)
                            nspike_corrected = nspike_corrected + 1
                            ' Label 30 sits on Next l, so this leaves both the reference loop and
                            ' the phase loop; a pixel is corrected at most once per call.
                            GoTo 30
                        End If
21:                     Next
                End If
            End If
            Next
30:     Next l
        ' Closes the progress display once every pixel has been visited.
        fin_PGB()
    End Sub

End Class
