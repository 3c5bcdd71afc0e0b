' Two routines of the form's partial class: one turns per-pixel boundary data into three text
' files and a chart, the other rotates stored orientations by a rotation the user enters.
' writenormals writes one line per boundary pixel and reads that file back in the same pixel order
' to build per grain-pair sums. It then writes per-pair averages and bins the pairs into a 5° by
' 5° table of folded angle versus misorientation, which feeds both a statistics file and
' ChartBound_normal. vazyrotate takes either an axis and angle or Euler angles turned into an axis
' and angle, applies the rotation in place to lo_EBSD or lo_ORLI as its argument selects, and can
' save the result. Both bracket their work with debut_PGB and fin_PGB.
Imports System.Windows.Forms.DataVisualization.Charting
Imports System.Drawing
Imports System.IO
Imports System.Math

Partial Public Class EBSD_Interface
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' A pixel is handled only when lecouple(x, y, 0) and lecouple(x, y, 1), written as IDgrain and
    ''' IDneighbor, are both positive; these IDs index arrays bounded by nbgrain, so none may exceed
    ''' it. lesangles is changed in place, so each call folds the stored angles again.
    ''' </summary>
    Private Sub writenormals(ByVal lestaille As Array, ByVal lecouple As Array)

        Dim lesigTD, lesigRD As Single
        Dim lar1, larg1 As Single

        debut_PGB("Writing output files", 0, 0)

        ' StreamWriter on a path overwrites any file left by an earlier run.
        Dim out_normal As New StreamWriter(DirName_TORVATRO & "\TORVATRO_OUT_NORMALS.txt")
        out_normal.WriteLine("X  Y  IDgrain  IDneighbor  Angle(°)  disor.Right(°)   disor.Down(°) ")
        Dim idx As Integer
        For y = 0 To lo_EBSD.NbpixY - 1
            For x = 0 To lo_EBSD.NbpixX - 1
                If lecouple(x, y, 0) > 0 And lecouple(x, y, 1) > 0 Then
                    ' Row-major index into lo_EBSD.ttheta, e.g. x = 4, y = 2 on a 100-pixel-wide
                    ' map gives 204.
                    idx = y * lo_EBSD.NbpixX + x
                    ' Folds the angle: 180 is subtracted, negatives get 180 back, then values up
                    ' to 90 become 90 minus the value and larger ones 270 minus it. 200 gives 20
                    ' then 70; 100 gives -80, 100, then 170. The second test sees the first one's
                    ' result, but 90 minus a non-negative value never exceeds 90.
                    lesangles(x, y) = lesangles(x, y) - 180
                    If lesangles(x, y) < 0 Then lesangles(x, y) = lesangles(x, y) + 180
                    If lesangles(x, y) <= 90 Then lesangles(x, y) = 90 - lesangles(x, y)
                    If lesangles(x, y) > 90 Then lesangles(x, y) = 90 + (180 - lesangles(x, y))
                    ' ttheta holds radians; both neighbor misorientations are written in degrees.
                    out_normal.WriteLine(x.ToString & "  " & y.ToString & "  " & lecouple(x, y, 0).ToString & "  " & lecouple(x, y, 1).ToString _
                                         & "  " & lesangles(x, y).ToString & "  " & (lo_EBSD.ttheta(idx, 0) * 180 / pi).ToString _
                                         & "  " & (lo_EBSD.ttheta(idx, 1) * 180 / pi).ToString)
                End If
            Next x
        Next y

        ' Closing flushes the writer; the reader below reopens the same file and would otherwise
        ' see partial content.
        out_normal.Close()

        ' All four are indexed by the ordered pair (IDgrain, IDneighbor): folded-angle sum, pixel
        ' count, sum of misorientations passing the threshold, and the count of those.
        Dim sumaxe1, suma, sumdis_pondere, nb_pondere As Single(,)
        ReDim sumaxe1(0 To nbgrain, 0 To nbgrain)
        ReDim suma(0 To nbgrain, 0 To nbgrain), sumdis_pondere(0 To nbgrain, 0 To nbgrain), nb_pondere(0 To nbgrain, 0 To nbgrain)

        Dim in_normal As New StreamReader(DirName_TORVATRO & "\TORVATRO_OUT_NORMALS.txt")

        Dim ligne As String = in_normal.ReadLine 'enleve la premiere ligne 
        ' This loop must visit pixels in exactly the writing order with the same test, because
        ' each ReadLine is matched to a pixel by position, not by its X and Y fields.
        For y = 0 To lo_EBSD.NbpixY - 1
            active_PGB(y, lo_EBSD.NbpixY, 0, 0)
            For x = 0 To lo_EBSD.NbpixX - 1
                If lecouple(x, y, 0) > 0 And lecouple(x, y, 1) > 0 Then
                    idx = y * lo_EBSD.NbpixX + x

                    ligne = in_normal.ReadLine
                    ligne = RIGAKU_FILE.vireespace(ligne)
                    ' Indices 2 to 6 pick IDgrain through disor.Down only if the fields end up
                    ' separated by single spaces after RIGAKU_FILE.vireespace.
                    Dim liste() As String = ligne.Split(" "c)
                    Dim zx As Integer = liste(2)
                    Dim zy As Integer = liste(3)
                    Dim zangle_disor As Single = liste(4)
                    Dim disor_drt As Single = liste(5)
                    Dim disor_drt_down As Single = liste(6)
                    sumaxe1(zx, zy) = sumaxe1(zx, zy) + zangle_disor
                    suma(zx, zy) = suma(zx, zy) + 1

                    ' Right and down values count as separate samples and only when at least
                    ' NUD_minAngleGrain, so a pixel adds 0, 1 or 2 samples. With threshold 5,
                    ' right 12 and down 3 add 12 and one count.
                    If disor_drt >= Convert.ToSingle(NUD_minAngleGrain.Value) Then
                        sumdis_pondere(zx, zy) = sumdis_pondere(zx, zy) + disor_drt
                        nb_pondere(zx, zy) = nb_pondere(zx, zy) + 1
                    End If
                    If disor_drt_down >= Convert.ToSingle(NUD_minAngleGrain.Value) Then
                        sumdis_pondere(zx, zy) = sumdis_pondere(zx, zy) + disor_drt_down
                        nb_pondere(zx, zy) = nb_pondere(zx, zy) + 1
                    End If

                End If
            Next x
        Next y

        in_normal.Close()

        Dim out_normal_grain As New StreamWriter(DirName_TORVATRO & "\TORVATRO_OUT_NORMALS_grains.txt")
        out_normal_grain.WriteLine("IDgrain  IDneighbor  Angle(°)  Length  disor(°)")

        Dim ct As Integer = -1
        Dim angle0_2() As Single
        Dim lonbound_grainG() As Single
        Dim nbafter() As Single

        ' h2 starts at h1 so each unordered pair is visited once. Angle and pixel count come from
        ' the (h1, h2) order only, while misorientation merges both orders: sums 30 over 2 samples
        ' for (3, 5) and 20 over 1 for (5, 3) give 50 / 3 ≈ 16.7.
        For h1 = 1 To nbgrain
            For h2 = h1 To nbgrain
                If suma(h1, h2) > 0 And nb_pondere(h1, h2) + nb_pondere(h2, h1) > 0 Then
                    sumaxe1(h1, h2) = sumaxe1(h1, h2) / suma(h1, h2)
                    sumdis_pondere(h1, h2) = (sumdis_pondere(h1, h2) + sumdis_pondere(h2, h1)) / (nb_pondere(h1, h2) + nb_pondere(h2, h1))
                    ' ct is the last filled index, so ct + 1 pairs are stored; the arrays grow by
                    ' one per accepted pair.
                    ct = ct + 1
                    ReDim Preserve angle0_2(0 To ct)
                    ReDim Preserve lonbound_grainG(0 To ct)
                    ReDim Preserve nbafter(0 To ct)
                    ' The Length column is the pair's boundary pixel count suma.
                    out_normal_grain.WriteLine(h1.ToString & "  " & h2.ToString & "  " & sumaxe1(h1, h2).ToString & "  " & suma(h1, h2).ToString & "  " & sumdis_pondere(h1, h2).ToString)
                    angle0_2(ct) = sumaxe1(h1, h2)
                    ' lonbound_grainG receives the merged mean misorientation; nbafter keeps the
                    ' pixel count used later as weight.
                    lonbound_grainG(ct) = sumdis_pondere(h1, h2)
                    nbafter(ct) = suma(h1, h2)
                End If
            Next h2
        Next h1

        out_normal_grain.Close()

        ' 180 / 5 gives 36 angle bins and 65 / 5 gives 13 misorientation bins. min_interval sits
        ' just below zero so an angle of exactly 0 passes the strict > test.
        Dim max_interval As Single = 180.0
        Dim max_interval2 As Single = 65.0
        Dim min_interval As Single = -0.0000001
        Dim min_interval2 As Single = 0
        Dim width_interval As Single = 5
        Dim width_interval2 As Single = 5

        Dim size_interval As Integer = CInt(max_interval / width_interval)
        Dim size_interval2 As Integer = CInt(max_interval2 / width_interval2)

        Dim angle1_interval(0 To size_interval - 1, 0 To size_interval2 - 1) As Single
        Dim bound_interval(0 To size_interval - 1, 0 To size_interval2 - 1) As Single
        Dim angle_bound As Single
        Dim combien As Integer = 0 'n = the number of pixels that verify the condition in the middle/bound

        Dim p1, p2 As Integer
        For h2 = 0 To ct
            If (angle0_2(h2) > min_interval And angle0_2(h2) <= max_interval) And (lonbound_grainG(h2) >= min_interval2 And lonbound_grainG(h2) <= max_interval2) Then
                ' Angle 47 and misorientation 16.7 give p1 = Int(47.0000001 / 5) = 9 and p2 = 3.
                ' Angle 180 gives 36 and misorientation 65 gives 13, which the clamps below move
                ' into the last bins.
                p1 = Int((angle0_2(h2) - min_interval) / width_interval)
                p2 = Int((lonbound_grainG(h2) - min_interval2) / width_interval2)
                If p1 > size_interval - 1 Then p1 = size_interval - 1
                If p2 > size_interval2 - 1 Then p2 = size_interval2 - 1
                ' angle1_interval counts pairs, bound_interval sums their pixel counts, and
                ' combien totals pixels of in-range pairs only.
                angle1_interval(p1, p2) = angle1_interval(p1, p2) + 1
                bound_interval(p1, p2) = bound_interval(p1, p2) + nbafter(h2)
                combien = combien + nbafter(h2)
            End If
        Next h2

        ' Unweighted cells divide by ct + 1, every pair including those outside the ranges, so
        ' that table can sum below 1; weighted cells divide by combien and sum to 1. With no pair
        ' in range the divisor is zero and the Single division yields NaN, not an exception.
        For p1 = 0 To size_interval - 1
            For p2 = 0 To size_interval2 - 1
                angle1_interval(p1, p2) = angle1_interval(p1, p2) / (ct + 1)
                bound_interval(p1, p2) = bound_interval(p1, p2) / combien
            Next p2
        Next p1


        '*****************hors condition "SI NLN(X, y, 0) > 0..." *************
        '***stats non pondérée par la longueur de joint*********
        '***********proba en fonction de l'angle entre les 1eres dir prop (et de la longueur de joint, car 2 stats se suivent)****************
        Dim out_normal_Stats As New StreamWriter(DirName_TORVATRO & "\TORVATRO_OUT_NORMALS_Statistics.txt")

        '***stats non pondérée par la longueur de joint*********
        out_normal_Stats.WriteLine("Not Weighted by the boundary lentgh")
        ' texte is reused for both tables, each row rebuilt from scratch.
        Dim texte(0 To size_interval2 - 1) As String

        Dim ch As String = "disor\angle" & "   "
        ' All bins 0..35 and 0..12 are written. Each is labelled by its upper edge, for example
        ' bin 0 as 5°.
        For p1 = 0 To size_interval - 1
            ch = ch & ((p1 + 1) * width_interval).ToString & "°" & "   "
        Next p1
        out_normal_Stats.WriteLine(ch)
        ' One row per misorientation bin, labelled by its upper edge, with one column per angle
        ' bin.
        For p2 = 0 To size_interval2 - 1
            texte(p2) = ((p2 + 1) * width_interval2).ToString & "°" & "   "
            For p1 = 0 To size_interval - 1
                texte(p2) = texte(p2) & angle1_interval(p1, p2).ToString & "  "
            Next p1
            out_normal_Stats.WriteLine(texte(p2))

        Next p2
        out_normal_Stats.WriteLine("")

        '***stats pondérée par la longueur de joint*********
        out_normal_Stats.WriteLine("Weighted by the boundary lentgh")
        ' Same layout as the table above, filled with the pixel-weighted fractions.
        ch = "disor\angle" & "   "
        For p1 = 0 To size_interval - 1
            ch = ch & ((p1 + 1) * width_interval).ToString & "°" & "   "
        Next p1
        out_normal_Stats.WriteLine(ch)
        For p2 = 0 To size_interval2 - 1
            texte(p2) = ((p2 + 1) * width_interval2).ToString & "°" & "   "
            For p1 = 0 To size_interval - 1
                texte(p2) = texte(p2) & bound_interval(p1, p2).ToString & "  "
            Next p1
            out_normal_Stats.WriteLine(texte(p2))
        Next p2
        Dim angle2_interval(0 To size_interval - 1) As Single
        Dim bound2_interval(0 To size_interval - 1) As Single
        ChartBound_normal.Visible = True
        ' Series names repeat on every call, so old series are cleared before names are added
        ' again.
        ChartBound_normal.Series.Clear()
        For h2 = 0 To size_interval2 - 1
            For h1 = 0 To size_interval - 1
                ' X is the lower edge of each angle bin (0 to 175), and each series is named by
                ' the lower misorientation edge, so series "15°" plots the file row labelled
                ' "20°".
                angle2_interval(h1) = h1 * 5
                bound2_interval(h1) = bound_interval(h1, h2)

            Next h1
            Dim name_series = (h2 * 5).ToString + "°"
            ChartBound_normal.Series.Add(name_series)
            ChartBound_normal.Series(name_series).Points.DataBindXY(angle2_interval, bound2_interval)
            ' labels_clusters_couleurs needs at least 13 entries, one per plotted misorientation
            ' bin.
            ChartBound_normal.Series(name_series).Color = labels_clusters_couleurs(h2)
        Next h2
        ChartBound_normal.ChartAreas(0).AxisX.Minimum = 0
        ChartBound_normal.ChartAreas(0).AxisX.Maximum = 180
        ChartBound_normal.ChartAreas(0).AxisX.Interval = 45
        ChartBound_normal.Legends.Clear() : ChartBound_normal.Legends.Add(0)
        Dim nouvelle_font As New Font("arial", 6)
        ChartBound_normal.Legends(0).Font = nouvelle_font
        ChartBound_normal.Legends(0).BackColor = Color.FromArgb(255, 38, 46, 54)
        ChartBound_normal.Legends(0).ForeColor = Color.DodgerBlue
        ChartBound_normal.Legends(0).TitleForeColor = Color.DodgerBlue
        ' Docking refers to a chart area named ChartArea1, which the chart must contain.
        ChartBound_normal.Legends(0).DockedToChartArea = "ChartArea1"
        ChartBound_normal.Legends(0).Docking = Docking.Bottom
        ChartBound_normal.Legends(0).IsDockedInsideChartArea = False


        out_normal_Stats.Close()

        ' MessageBox here is built with text, two flags and a title and shown with ShowDialog;
        ' both result branches are empty, so it only informs, and fin_PGB runs after it closes.
        Dim new_form As New MessageBox("TORVATRO_OUT_NORMALS.txt" & vbNewLine & "TORVATRO_OUT_NORMALS_grains.txt" & vbNewLine _
                                    & "TORVATRO_OUT_NORMALS_Statistics.txt" & vbNewLine & "files have been created In your working directory" _
                                    , False, False, "succes")
        Dim res_a = new_form.ShowDialog()
        Select Case res_a
            Case Windows.Forms.DialogResult.Yes
            Case Windows.Forms.DialogResult.No
        End Select
        fin_PGB()
    End Sub

    ''' <summary>
    ''' lecas "EBSD" rotates each pixel of lo_EBSD and "ORLI" each entry of lo_ORLI. Orientations
    ''' are overwritten, so running it twice applies the rotation twice.
    ''' </summary>
    Sub vazyrotate(ByVal lecas As String)

        Dim thetarot, axe_rotX, axe_rotY, axe_rotZ, nrm, fiR, thetaR, phiR As Single
        Cursor = Cursors.WaitCursor

        debut_PGB("Rotating data", 0, 0)


        Dim matrot1, mat_gardetemp_EBSD, matRD, matRT, mat_gardetemp_EBSD_rot As Single(,)
        ReDim matrot1(0 To 2, 0 To 2), matRT(0 To 2, 0 To 2), mat_gardetemp_EBSD_rot(0 To 2, 0 To 2)

        Dim Temp_EBSD, Temp_EBSD_rot As TripletEuler

        ' In axis-angle mode any other lecas leaves the axis at zero, so the routine stops at the
        ' zero-axis check.
        Select Case lecas
            Case "EBSD"
                thetarot = Convert.ToSingle(NUD_CLMN_Rot_Angle_ebsd.Value)
                axe_rotX = Convert.ToSingle(NUD_CLMN_Rot_Axe_X_ebsd.Value)
                axe_rotY = Convert.ToSingle(NUD_CLMN_Rot_Axe_Y_ebsd.Value)
                axe_rotZ = Convert.ToSingle(NUD_CLMN_Rot_Axe_Z_ebsd.Value)
            Case "ORLI"
                thetarot = Convert.ToSingle(ORIENTATION_LIST.NUD_CLMN_Rot_Angle_ebsd.Value)
                axe_rotX = Convert.ToSingle(ORIENTATION_LIST.NUD_CLMN_Rot_Axe_X_ebsd.Value)
                axe_rotY = Convert.ToSingle(ORIENTATION_LIST.NUD_CLMN_Rot_Axe_Y_ebsd.Value)
                axe_rotZ = Convert.ToSingle(ORIENTATION_LIST.NUD_CLMN_Rot_Axe_Z_ebsd.Value)
        End Select

        ' Euler mode is read from this form's radio button for both cases; the three axis controls
        ' are then taken as Euler angles in degrees and passed to EULER in X, Y, Z order.
        If Rb_Euler_Angle_ebsd.Checked = True Then
            Dim REp(0 To 2, 0 To 2), QuaternMat(0 To 3), normQ As Single
            Select Case lecas
                Case "EBSD"
                    fiR = Convert.ToDouble(NUD_CLMN_Rot_Axe_X_ebsd.Value) * pi / 180
                    thetaR = Convert.ToDouble(NUD_CLMN_Rot_Axe_Y_ebsd.Value) * pi / 180
                    phiR = Convert.ToDouble(NUD_CLMN_Rot_Axe_Z_ebsd.Value) * pi / 180
                Case "ORLI"
                    fiR = Convert.ToDouble(ORIENTATION_LIST.NUD_CLMN_Rot_Axe_X_ebsd.Value) * pi / 180
                    thetaR = Convert.ToDouble(ORIENTATION_LIST.NUD_CLMN_Rot_Axe_Y_ebsd.Value) * pi / 180
                    phiR = Convert.ToDouble(ORIENTATION_LIST.NUD_CLMN_Rot_Axe_Z_ebsd.Value) * pi / 180
            End Select

            REp = EULER(fiR, thetaR, phiR)

            ' Axis from the antisymmetric part of REp and angle from acos((trace - 1) / 2). For a
            ' zero or 180° rotation that part vanishes and normQ is 0 or mere rounding noise, so the
            ' axis is then taken from the diagonal and the symmetric part of REp.
            normQ = Sqrt((REp(1, 2) - REp(2, 1)) ^ 2 + (REp(2, 0) - REp(0, 2)) ^ 2 + (REp(0, 1) - REp(1, 0)) ^ 2)
            ' For a 180° rotation the diagonal gives the squared axis components (R(i,i) + 1) / 2.
            ' The first component is kept positive and the others take the sign of the
            ' off-diagonal entry linking them: REp(0,1) < 0 makes the Y component negative. Max(0,
            ' …) stops rounding below -1 from sending Sqrt to NaN. An exact identity gives axis
            ' (1, 1, 1) and angle 0.
            If normQ < 0.0001 Then
                QuaternMat(0) = Sqrt(Max(0.0F, (REp(0, 0) + 1) / 2))
                QuaternMat(1) = Sqrt(Max(0.0F, (REp(1, 1) + 1) / 2))
                QuaternMat(2) = Sqrt(Max(0.0F, (REp(2, 2) + 1) / 2))
                If QuaternMat(0) > 0 Then
                    If REp(0, 1) < 0 Then QuaternMat(1) = -QuaternMat(1)
                    If REp(0, 2) < 0 Then QuaternMat(2) = -QuaternMat(2)
                ElseIf REp(1, 2) < 0 Then
                    QuaternMat(2) = -QuaternMat(2)
                End If
            Else
                QuaternMat(0) = (REp(1, 2) - REp(2, 1)) / normQ
                QuaternMat(1) = (REp(2, 0) - REp(0, 2)) / normQ
                QuaternMat(2) = (REp(0, 1) - REp(1, 0)) / normQ
            End If
            QuaternMat(3) = Acos((REp(0, 0) + REp(1, 1) + REp(2, 2) - 1) / 2)
            ' The string round trip rounds the axis to 3 decimals and the angle, now in degrees,
            ' to 2; the axis is renormalised below.
            axe_rotX = CSng(Math.Round(QuaternMat(0), 3).ToString)
            axe_rotY = CSng(Math.Round(QuaternMat(1), 3).ToString)
            axe_rotZ = CSng(Math.Round(QuaternMat(2), 3).ToString)
            thetarot = CSng(Math.Round(QuaternMat(3) * 180 / pi, 2).ToString)
        End If

        ' A zero axis would make nrm zero, so the routine stops, restoring cursor and progress bar
        ' without touching any data.
        If axe_rotX = 0 And axe_rotY = 0 And axe_rotZ = 0 Then
            If Rb_Euler_Angle_ebsd.Checked = True Then MsgBox("Check your Euler angles please", vbInformation, "A T E X - Info")
            If Rb_Axis_Angle_ebsd.Checked = True Then MsgBox("Check the rotation axis please", vbInformation, "A T E X - Info")

            Cursor = Cursors.Default
            fin_PGB()
            Exit Sub
        Else
            nrm = Sqrt(axe_rotX * axe_rotX + axe_rotY * axe_rotY + axe_rotZ * axe_rotZ)
            axe_rotX = axe_rotX / nrm
            axe_rotY = axe_rotY / nrm
            axe_rotZ = axe_rotZ / nrm
        End If

        Select Case lecas
            Case "EBSD"
                ' Angles at or below 1e-6 degrees skip the rotation, but the save step below still
                ' runs.
                If Math.Abs(thetarot) > 0.000001 Then

                    thetarot = thetarot * pi / 180
                    matRT = ROTW(axe_rotX, axe_rotY, axe_rotZ, thetarot)

                    For XX = 0 To lo_EBSD.NbpixX - 1
                        active_PGB(XX, lo_EBSD.NbpixX, 0, 0)

                        For YY = 0 To lo_EBSD.NbpixY - 1
                            mat_gardetemp_EBSD_rot = EULER(lo_EBSD.Phi1(XX, YY), lo_EBSD.Phi0(XX, YY), lo_EBSD.Phi2(XX, YY))

                            ' matrot1 is matRT times the transpose of the pixel matrix (second
                            ' factor indexed a2, a3), reset cell by cell before summing; this
                            ' product is what MatToEul receives.
                            For a1 = 0 To 2
                                For a2 = 0 To 2
                                    matrot1(a1, a2) = 0
                                    For a3 = 0 To 2
                                        matrot1(a1, a2) = matrot1(a1, a2) + matRT(a1, a3) * mat_gardetemp_EBSD_rot(a2, a3)
                                    Next a3
                                Next a2
                            Next a1

                            ' Results go back in place; Phi0 is the middle slot in the EULER call
                            ' above.
                            Temp_EBSD_rot = MatToEul(matrot1) : lo_EBSD.Phi1(XX, YY) = Temp_EBSD_rot.fi1 : lo_EBSD.Phi0(XX, YY) = Temp_EBSD_rot.fi : lo_EBSD.Phi2(XX, YY) = Temp_EBSD_rot.fi2

                        Next YY
                    Next XX
                End If
                ' User name and project label are set on lo_EBSD before Save_un_dataset_h5
                ' receives it.
                If CB_create_atmROT.Checked = True Then

                    ' ******************Write HDF5 file ***************************************
                    Dim nfichierkout1 As String = DirName_TORVATRO & "\" & FileSansExt & "_ROTATED.ebsd.torvatro"

                    Dim PhaseN(0 To lo_EBSD.NbpixX - 1, 0 To lo_EBSD.NbpixY - 1) As Integer
                    For i = 0 To lo_EBSD.NbpixX - 1
                        For j = 0 To lo_EBSD.NbpixY - 1
                            PhaseN(i, j) = 1
                        Next j
                    Next i
                    lo_EBSD.UserName = NomUTILISATEUR & " " & NomUTILISATEUR2
                    lo_EBSD.Project_label = TB_dataset_name_rotdata.Text
                    Save_un_dataset_h5(lo_EBSD, True)
                End If
            Case "ORLI"
                If Math.Abs(thetarot) > 0.000001 Then

                    thetarot = thetarot * pi / 180
                    matRT = ROTW(axe_rotX, axe_rotY, axe_rotZ, thetarot)

                    For XX = 0 To lo_ORLI.nbpoint_orli - 1
                        ' Progress total here is nbpoint_orli - 1, unlike the column count used
                        ' for the map.
                        active_PGB(XX, lo_ORLI.nbpoint_orli - 1, 0, 0)
                        mat_gardetemp_EBSD_rot = EULER(lo_ORLI.phi1(XX), lo_ORLI.phi0(XX), lo_ORLI.phi2(XX))

                        For a1 = 0 To 2
                            For a2 = 0 To 2
                                matrot1(a1, a2) = 0
                                For a3 = 0 To 2
                                    matrot1(a1, a2) = matrot1(a1, a2) + matRT(a1, a3) * mat_gardetemp_EBSD_rot(a2, a3)
                                Next a3
                            Next a2
                        Next a1

                        Temp_EBSD_rot = MatToEul(matrot1) : lo_ORLI.phi1(XX) = Temp_EBSD_rot.fi1 : lo_ORLI.phi0(XX) = Temp_EBSD_rot.fi : lo_ORLI.phi2(XX) = Temp_EBSD_rot.fi2

                    Next XX
                End If
                If CB_create_atmROT.Checked = True Then
                    Save_un_dataset_h5(lo_ORLI, True)
                    ' Besides the HDF5 save, the rotated list is written as text with volume
                    ' fractions and lo_ORLI.laphase lattice parameters to FileSansExt &
                    ' "_ROTATED.orli.torvatro.txt".
                    ORIENTATION_LIST.write_text_orilist(lo_ORLI.phi1, lo_ORLI.phi0, lo_ORLI.phi2, lo_ORLI.volfrac, lo_ORLI.nbpoint_orli, lo_ORLI.laphase.latt_a, lo_ORLI.laphase.Latt_b, lo_ORLI.laphase.latt_c, lo_ORLI.laphase.latt_al, lo_ORLI.laphase.latt_be, lo_ORLI.laphase.latt_ga, DirName_TORVATRO & "\" & FileSansExt & "_ROTATED.orli.torvatro.txt")
                    Dim new_form As New MessageBox("The file: " & FileSansExt & "_ROTATED.orli.torvatro.txt" & " has also been saved in your working directory", False, False, "succes")
                    Dim res_a = new_form.ShowDialog()

                    Select Case res_a
                        Case Windows.Forms.DialogResult.Yes

                        Case Windows.Forms.DialogResult.No

                    End Select

                End If

                ' Shown on every ORLI call that reaches here, even when the angle was too small to
                ' rotate; the EBSD case shows no such message.
                Dim new_form2 As New MessageBox("Data have been rotated, you can re-calculate your texture", False, False, "succes")
                Dim res_2 = new_form2.ShowDialog()

                Select Case res_2

                    Case Windows.Forms.DialogResult.Yes
                    Case Windows.Forms.DialogResult.No
                End Select
        End Select

        ' Undoes the wait cursor and progress bar set at the start.
        Cursor = Cursors.Default
        fin_PGB()
    End Sub


End Class
