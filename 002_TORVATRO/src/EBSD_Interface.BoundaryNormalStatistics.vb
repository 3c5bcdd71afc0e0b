' Turns the grain-boundary data held in lesjdg into two text reports and two charts, and provides
' curve and straightness measures for boundary point lists. make_stat_bound_normal2 first dumps
' every boundary of every grain point by point. It then bins boundaries into a 5° by 5° table of
' average material angle against average disorientation, converts it to percentages by boundary
' count and by pixel length, and writes both tables and their per-angle totals to a second file.
' The same tables feed one chart with a series per disorientation row and one chart of per-angle
' totals, weighted or not according to CB_Bound_weighted. GenerateSpline and the three measures
' are standalone helpers; the measures return -1 when no value can be computed.
Imports System.Drawing.Imaging
Imports System.IO
Imports System.Math
Imports Microsoft.VisualBasic.FileIO
Imports System.Windows.Media
Imports Color = System.Drawing.Color

Partial Public Class EBSD_Interface
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Size settings for Panel_GB_Bound_normal; make_stat_bound_normal2 sets its normale to 580 and
    ''' copies that into the panel height.
    ''' </summary>
    Dim Panel_GB_Bound_normal_taille As Taille

    ''' <summary>
    ''' Needs lesjdg filled for grains 1 to nbgrain and DirName_TORVATRO set; both output files are
    ''' overwritten on every call. affiche_message only decides whether the closing dialog appears,
    ''' files and charts are produced either way.
    ''' </summary>
    Private Sub make_stat_bound_normal2(affiche_message As Boolean)

        ' afficher le contenue dans un fichier texte

        Dim nomfich_tallaza_out_fin As String
        ' The file is recreated in DirName_TORVATRO on each call.
        Dim fichier_tallaza As New StreamWriter(DirName_TORVATRO + "\TORVATRO_OUT_TALLAZA.txt")
        ' Grains are indexed from 1, boundaries within a grain from 0.
        For j = 1 To nbgrain
            fichier_tallaza.WriteLine("##### Grain " & j.ToString & " ########################")
            fichier_tallaza.WriteLine("" & lesjdg(j).Count.ToString & " ' Number of bound")
            For i1 = 0 To lesjdg(j).Count - 1
                fichier_tallaza.WriteLine("----- Bound " & (i1 + 1).ToString & " ------------------------")
                fichier_tallaza.WriteLine("Length(pixels)  IDgrain  IDneighbor  <av.Material.Angle(°)>  <av.disor(°)>  RmsDistanceToLine  RSquared  PcaLinearityRatio  (Rms,RS and Pca=-1 if not calculable)")
                fichier_tallaza.WriteLine(lesjdg(j)(i1).Length_Pixels & " " & lesjdg(j)(i1).ID_Grain_1 & " " & lesjdg(j)(i1).ID_Grain_2 & " " & Math.Round(lesjdg(j)(i1).Av_Material_Angle, 3) & " " & Math.Round(lesjdg(j)(i1).Av_Disor, 3) & " " & Math.Round(lesjdg(j)(i1).RmsDistanceToLine, 3) & " " & Math.Round(lesjdg(j)(i1).RSquared, 3) & " " & Math.Round(lesjdg(j)(i1).PcaLinearityRatio, 3))
                fichier_tallaza.WriteLine("X(pixels)  Y(pixels)  Normal.X  Normal.Y  Disor.pixels.Right(°)  Disor.pixels.Left(°)  Disor.pixels.Up(°)  Disor.pixels.Down(°)  Disor.axis.Right.X  Disor.axis.Right.Y  Disor.axis.Right.Z  Disor.axis.Left.X  Disor.axis.Left.Y  Disor.axis.Left.Z  Disor.axis.Up.X  Disor.axis.Up.Y  Disor.axis.Up.Z  Disor.axis.Down.X  Disor.axis.Down.Y  Disor.axis.Down.Z")
                For i2 = 0 To lesjdg(j)(i1).les_points.Count - 1
                    ' One index i2 reads les_points and every per-point list, so those lists must
                    ' be at least as long as les_points; suffixes D, G, H and B line up with
                    ' Right, Left, Up and Down in the header.
                    fichier_tallaza.WriteLine(lesjdg(j)(i1).les_points.Item(i2).X & " " & lesjdg(j)(i1).les_points.Item(i2).Y & " " & Math.Round(lesjdg(j)(i1).lesnormales(i2).X, 3) & " " & Math.Round(lesjdg(j)(i1).lesnormales(i2).Y, 3) & " " & Math.Round(lesjdg(j)(i1).les_disorD(i2), 3) & " " & Math.Round(lesjdg(j)(i1).les_disorG(i2), 3) & " " & Math.Round(lesjdg(j)(i1).les_disorH(i2), 3) & " " & Math.Round(lesjdg(j)(i1).les_disorB(i2), 3) & " " & Math.Round(lesjdg(j)(i1).lesaxesD(i2).X, 3) & " " & Math.Round(lesjdg(j)(i1).lesaxesD(i2).Y, 3) & " " & Math.Round(lesjdg(j)(i1).lesaxesD(i2).Z, 3) & " " & Math.Round(lesjdg(j)(i1).lesaxesG(i2).X, 3) & " " & Math.Round(lesjdg(j)(i1).lesaxesG(i2).Y, 3) & " " & Math.Round(lesjdg(j)(i1).lesaxesG(i2).Z, 3) & " " & Math.Round(lesjdg(j)(i1).lesaxesH(i2).X, 3) & " " & Math.Round(lesjdg(j)(i1).lesaxesH(i2).Y, 3) & " " & Math.Round(lesjdg(j)(i1).lesaxesH(i2).Z, 3) & " " & Math.Round(lesjdg(j)(i1).lesaxesB(i2).X, 3) & " " & Math.Round(lesjdg(j)(i1).lesaxesB(i2).Y, 3) & " " & Math.Round(lesjdg(j)(i1).lesaxesB(i2).Z, 3))
                Next i2
            Next i1
        Next j





        ' Closed before the statistics start, so the dump is complete even if a later step throws.
        fichier_tallaza.Close()


        ' Names aside, MinDisor and MaxMatrialAngle bound the material angle (just under 0 to 180)
        ' while MaxDisor and minMatrialAngle bound the disorientation (0 to 65); the tiny negative
        ' limit lets an angle of exactly 0 pass the strict > test.
        Dim MaxMatrialAngle, minMatrialAngle, MaxDisor, MinDisor As Single
        MaxMatrialAngle = 180.0
        minMatrialAngle = 65.0

        MinDisor = -0.0000001
        MaxDisor = 0
        Dim RI, RD As Single
        RI = 5.0 ' res Mat Angle
        RD = 5.0 ' res Disor
        Dim nbcol, nblig As Integer
        ' 180/5 gives 36 angle columns and 65/5 gives 13 disorientation rows.
        nbcol = CInt(MaxMatrialAngle / RI) '36
        nblig = CInt(minMatrialAngle / RD) '13
        Dim Tab_nb_tallaza(,) As Single
        Dim Tab_nb_pixels(,) As Single
        ReDim Tab_nb_tallaza(nbcol - 1, nblig - 1)
        ReDim Tab_nb_pixels(nbcol - 1, nblig - 1)
        Dim I_MAt_angle, j_disor As Integer
        Dim NB_pts_tot As Integer = 0
        Dim nb_pts_tallaza As Integer = 0

        ' Any exception while binning is swallowed, keeping the counts gathered up to that point.
        Try
            For kkentrant = 1 To nbgrain

                For kkout = 0 To lesjdg(kkentrant).Count - 1
                    ' Boundaries outside either range are left out of every table and total.
                    If lesjdg(kkentrant)(kkout).Av_Material_Angle > MinDisor And lesjdg(kkentrant)(kkout).Av_Material_Angle <= MaxMatrialAngle And lesjdg(kkentrant)(kkout).Av_Disor >= MaxDisor And lesjdg(kkentrant)(kkout).Av_Disor <= minMatrialAngle Then
                        nb_pts_tallaza += 1
                        ' Example: angle 47.3 and disorientation 62 give column Int(47.3000001/5)
                        ' = 9 and row Int(62/5) = 12; an angle of exactly 180 gives 36 and is
                        ' clamped to 35, a disorientation of 65 gives 13 and is clamped to 12.
                        I_MAt_angle = CInt(Int((lesjdg(kkentrant)(kkout).Av_Material_Angle - MinDisor) / RI))
                        j_disor = CInt(Int((lesjdg(kkentrant)(kkout).Av_Disor - MaxDisor) / RD))
                        If I_MAt_angle >= nbcol Then I_MAt_angle = nbcol - 1
                        If j_disor >= nblig Then j_disor = nblig - 1
                        ' Tab_nb_tallaza counts boundaries and Tab_nb_pixels sums their lengths;
                        ' nb_pts_tallaza and NB_pts_tot are the matching grand totals.
                        Tab_nb_tallaza(I_MAt_angle, j_disor) = Tab_nb_tallaza(I_MAt_angle, j_disor) + 1
                        Tab_nb_pixels(I_MAt_angle, j_disor) = Tab_nb_pixels(I_MAt_angle, j_disor) + lesjdg(kkentrant)(kkout).Length_Pixels
                        NB_pts_tot = NB_pts_tot + lesjdg(kkentrant)(kkout).Length_Pixels
                    End If
                Next kkout


            Next kkentrant
        Catch ex As Exception

        End Try

        For ii = 0 To nbcol - 1
            For jj = 0 To nblig - 1

                ' Each cell becomes a percentage of its own grand total, so each table sums to 100
                ' once at least one boundary has been binned.
                Tab_nb_tallaza(ii, jj) = Tab_nb_tallaza(ii, jj) / nb_pts_tallaza * 100
                Tab_nb_pixels(ii, jj) = Tab_nb_pixels(ii, jj) / NB_pts_tot * 100

            Next jj
        Next ii


        Dim fichier_tallaza_out_tallaza_dist As New StreamWriter(DirName_TORVATRO + "\TORVATRO_OUT_TALLAZA_Distribution.txt")
        fichier_tallaza_out_tallaza_dist.WriteLine("Not Weighted by the boundary lentgh")
        Dim ch_sur2(nblig - 1) As String

        Dim mach As String = "disor\angle   "
        ' Column headers show each bin's upper edge, 5° to 180°, and row labels likewise run 5° to
        ' 65°.
        For jj = 0 To nbcol - 1
            mach = mach & ((jj + 1) * RI).ToString + "°   "
        Next
        fichier_tallaza_out_tallaza_dist.WriteLine(mach)
        For jj = 0 To nblig - 1
            ch_sur2(jj) = ((jj + 1) * RD).ToString + "°   "
            For ii = 0 To nbcol - 1
                ch_sur2(jj) = ch_sur2(jj) & Tab_nb_tallaza(ii, jj).ToString + "  "
            Next
            fichier_tallaza_out_tallaza_dist.WriteLine(ch_sur2(jj))
        Next

        fichier_tallaza_out_tallaza_dist.WriteLine("")
        fichier_tallaza_out_tallaza_dist.WriteLine("Weighted by the boundary lentgh")
        mach = "disor\angle   "
        For jj = 0 To nbcol - 1
            mach = mach & ((jj + 1) * RI).ToString + "°   "
        Next
        fichier_tallaza_out_tallaza_dist.WriteLine(mach)
        For jj = 0 To nblig - 1
            ch_sur2(jj) = ((jj + 1) * RD).ToString + "°   "
            For ii = 0 To nbcol - 1
                ch_sur2(jj) = ch_sur2(jj) & Tab_nb_pixels(ii, jj).ToString + "  "
            Next
            fichier_tallaza_out_tallaza_dist.WriteLine(ch_sur2(jj))
        Next

        'Ca c'est pour les calculs sur toute la disto
        Dim valeurs_plot_X(nbcol - 1), valeurs_plot_Y(nbcol - 1) As Single

        ChartBound_normal.Visible = True

        ChartBound_normal.Series.Clear()
        Dim som_grain(nbcol - 1) As Single ' somme des longueus pour la méthode pour un grain
        Dim valeurs_angles_pondere(nbcol - 1), valeurs_angles_non_pondere(nbcol - 1) As Single


        ' Rows go from highest to lowest disorientation, one chart series each; valeurs_plot_X and
        ' valeurs_plot_Y are refilled before every DataBindXY.
        For i = nblig - 1 To 0 Step -1
            For ii = 0 To nbcol - 1

                ' X is the lower edge of the angle bin, whereas the file headers use the upper
                ' edge.
                valeurs_plot_X(ii) = ii * 5
                ' som_grain adds up the chosen table down every row, giving the percentage per
                ' angle bin over all disorientations; the next two arrays collect the same sums
                ' for both tables whatever the check box says.
                If CB_Bound_weighted.Checked Then valeurs_plot_Y(ii) = Tab_nb_pixels(ii, i) : som_grain(ii) += Tab_nb_pixels(ii, i) Else valeurs_plot_Y(ii) = Tab_nb_tallaza(ii, i) : som_grain(ii) += Tab_nb_tallaza(ii, i)
                valeurs_angles_pondere(ii) += Tab_nb_pixels(ii, i)
                valeurs_angles_non_pondere(ii) += Tab_nb_tallaza(ii, i)

            Next
            ' Label is the row's lower edge, e.g. row 12 gives "60°"; each row gets a distinct
            ' label, so Series.Item(label) finds the series just added.
            Dim angle As Integer = i * 5
            Dim label As String = angle.ToString + "°"

            ChartBound_normal.Series.Add(label)
            ChartBound_normal.Series.Item(label).Points.DataBindXY(valeurs_plot_X, valeurs_plot_Y)
            ' Colour is taken at the row index, so labels_clusters_couleurs needs at least 13
            ' entries.
            ChartBound_normal.Series.Item(label).Color = labels_clusters_couleurs(i)



        Next
        ChartBound_normal.ChartAreas(0).AxisX.Minimum = 0
        ChartBound_normal.ChartAreas(0).AxisX.Maximum = 180
        ChartBound_normal.ChartAreas(0).AxisX.Interval = 45
        ChartBound_normal.Legends.Clear()
        ChartBound_normal.Legends.Add(0)
        Dim font As New Font("arial", 6)
        ChartBound_normal.Legends(0).Font = font
        ChartBound_normal.Legends(0).BackColor = Color.FromArgb(255, 43, 51, 59)
        ChartBound_normal.Legends(0).ForeColor = Color.DodgerBlue
        ChartBound_normal.Legends(0).TitleForeColor = Color.DodgerBlue
        ChartBound_normal.Legends(0).DockedToChartArea = "ChartArea1"
        ChartBound_normal.Legends(0).Docking = DataVisualization.Charting.Docking.Bottom
        ChartBound_normal.Legends(0).IsDockedInsideChartArea = False


        fichier_tallaza_out_tallaza_dist.WriteLine("")

        fichier_tallaza_out_tallaza_dist.WriteLine("For All GB Disorientations")

        fichier_tallaza_out_tallaza_dist.WriteLine("Angles(°)   Weighted   Not Weighted")
        For ii = 0 To nbcol - 1
            ' Each line pairs an angle bin's upper edge with its weighted and unweighted
            ' percentage summed over all disorientations.
            fichier_tallaza_out_tallaza_dist.WriteLine(((ii + 1) * 5).ToString + "  " + valeurs_angles_pondere(ii).ToString + "  " + valeurs_angles_non_pondere(ii).ToString)
        Next

        fichier_tallaza_out_tallaza_dist.Close()


        ChartBound_normal_pasdeso.Visible = True
        ChartBound_normal_pasdeso.Series.Clear()
        ChartBound_normal_pasdeso.Series.Add(0)
        ' Reuses valeurs_plot_X from the last loop pass, which holds the same bin edges 0 to 175
        ' on every pass.
        ChartBound_normal_pasdeso.Series.Item(0).Points.DataBindXY(valeurs_plot_X, som_grain)
        ChartBound_normal_pasdeso.Series.Item(0).Color = Color.GreenYellow
        ChartBound_normal_pasdeso.Series.Item(0).CustomProperties = "DrawingStyle= Cylinder"
        ChartBound_normal_pasdeso.ChartAreas(0).AxisX.Minimum = 0
        ChartBound_normal_pasdeso.ChartAreas(0).AxisX.Maximum = 180
        ChartBound_normal_pasdeso.ChartAreas(0).AxisX.Interval = 45
        ChartBound_normal_pasdeso.ChartAreas(0).AxisX.Title = "Angle wrt horizontal"
        ChartBound_normal_pasdeso.ChartAreas(0).AxisY.Title = "%"
        ' Y axis tops out 25% above the value Maxifromarray1D returns for som_grain, leaving
        ' headroom above the tallest bar.
        ChartBound_normal_pasdeso.ChartAreas(0).AxisY.Maximum = Maxifromarray1D(som_grain) * 1.25

        Panel_GB_Bound_normal_taille.normale = 580
        Panel_GB_Bound_normal.Height = Panel_GB_Bound_normal_taille.normale

        If affiche_message Then
            nomfich_tallaza_out_fin = "TORVATRO_OUT_TALLAZA.txt" & vbCrLf & "TORVATRO_OUT_TALLAZA_Distribution.txt" & vbCrLf & "files have been created In your working directory"

            Dim ResMessageBox As DialogResult
            ' Uses a MessageBox class constructed with text, two flags and a title; both result
            ' branches do nothing.
            ResMessageBox = New MessageBox(nomfich_tallaza_out_fin, False, False, "succes").ShowDialog
            Select Case ResMessageBox
                Case Windows.Forms.DialogResult.Yes

                Case Windows.Forms.DialogResult.No

            End Select
        End If

        fin_PGB()

    End Sub

#Region "RT fitting"
    ''' <summary>
    ''' Builds a Catmull-Rom curve: for every step_-th i it samples the segment from points(i) to
    ''' points(i+1) at resolution steps, with points(i-1) and points(i+2) as tangent neighbours.
    ''' Nothing or fewer than two points give an empty list. Example: 100 points with defaults give
    ''' step_ 5 and segments at i = 0, 5, ..., 95, so 20 × 20 samples plus the last point, 401 in
    ''' all; 8 points force nbpointinTallaza to 3, step_ 2, segments at 0, 2, 4, 6 and 81 points.
    ''' </summary>
    Function GenerateSpline(
                                     points As List(Of PointF),
                                     Optional resolution As Integer = 20,
                                     Optional nbpointinTallaza As Integer = 20
                                 ) As List(Of PointF)


        Dim result As New List(Of PointF)()
        If points Is Nothing OrElse points.Count < 2 Then Return result
        If points.Count <= 10 Then nbpointinTallaza = 3
        Dim step_ = Max(1, points.Count \ nbpointinTallaza)

        For i As Integer = 0 To points.Count - 2 Step step_

            ' At the ends the missing neighbour is replaced by the segment's own end point, so the
            ' curve starts and stops on the data.
            Dim p0 As PointF = If(i = 0, points(i), points(i - 1))
            Dim p1 As PointF = points(i)
            Dim p2 As PointF = points(i + 1)
            Dim p3 As PointF = If(i < points.Count - 2, points(i + 2), points(i + 1))

            For t As Integer = 0 To resolution - 1

                ' u runs from 0 up to (resolution-1)/resolution, so a segment's end is never
                ' emitted; the final input point is appended after the loop.
                Dim u As Single = t / resolution
                Dim u2 As Single = u * u
                Dim u3 As Single = u2 * u

                Dim x As Single = 0.5F * ((2.0F * p1.X) +
                                         (-p0.X + p2.X) * u +
                                         (2.0F * p0.X - 5.0F * p1.X + 4.0F * p2.X - p3.X) * u2 +
                                         (-p0.X + 3.0F * p1.X - 3.0F * p2.X + p3.X) * u3)

                Dim y As Single = 0.5F * ((2.0F * p1.Y) +
                                         (-p0.Y + p2.Y) * u +
                                         (2.0F * p0.Y - 5.0F * p1.Y + 4.0F * p2.Y - p3.Y) * u2 +
                                         (-p0.Y + 3.0F * p1.Y - 3.0F * p2.Y + p3.Y) * u3)

                result.Add(New PointF(x, y))

            Next

        Next

        result.Add(points(points.Count - 1))
        Return result
    End Function

    ''' <summary>
    ''' Fits y = coeffA·x + coeffB by least squares and returns the root mean square of vertical
    ''' residuals. Example: (0,0), (1,1), (2,3) give coeffA 1.5 and coeffB -1/6, residuals -1/6,
    ''' 1/3, -1/6 and an RMS of about 0.236. Points that all share one X give 0/0 for the slope,
    ''' hence NaN, reported as -1.
    ''' </summary>
    Function RmsDistanceToLine(points As List(Of PointF)) As Double
        If points.Count < 2 Then
            Return -1
        End If

        Dim meanX As Single = points.Average(Function(p) p.X)
        Dim meanY As Single = points.Average(Function(p) p.Y)
        Dim coeffA As Double = points.Sum(Function(p) (p.X - meanX) * (p.Y - meanY)) / points.Sum(Function(p) (p.X - meanX) ^ 2)
        Dim coeffB As Double = meanY - coeffA * meanX

        Dim RmsDistance As Double = Math.Sqrt(points.Select(Function(p) Math.Abs(coeffA * p.X + coeffB - p.Y)).ToList.Average(Function(d) d ^ 2))

        If Double.IsNaN(RmsDistance) Then
            RmsDistance = -1
        End If

        Return RmsDistance
    End Function

    ''' <summary>
    ''' Squared Pearson correlation of X and Y. Example: (0,0), (1,1), (2,3) give 3² / (2 × 42/9) ≈
    ''' 0.964. A constant X or Y makes the denominator zero, 0/0 gives NaN, reported as -1.
    ''' </summary>
    Function RSquared(points As List(Of PointF)) As Double
        If points.Count < 2 Then
            Return -1
        End If

        Dim meanX As Single = points.Average(Function(p) p.X)
        Dim meanY As Single = points.Average(Function(p) p.Y)
        Dim sumNum As Single = points.Sum(Function(p) (p.X - meanX) * (p.Y - meanY))
        Dim sumDenom As Double = Math.Sqrt(points.Sum(Function(p) (p.X - meanX) ^ 2) * points.Sum(Function(p) (p.Y - meanY) ^ 2))
        Dim rSquaredValue As Double = (sumNum / sumDenom) ^ 2

        If Double.IsNaN(rSquaredValue) Then
            rSquaredValue = -1
        End If

        Return rSquaredValue
    End Function

    ''' <summary>
    ''' Ratio of the larger to the smaller eigenvalue of the 2×2 covariance matrix, taken from its
    ''' trace (eigSum) and determinant (eigProduct); elongated point sets give large values.
    ''' Example: corners (0,0), (2,0), (0,1), (2,1) give variances 1 and 0.25, covariance 0,
    ''' eigenvalues 1 and 0.25, ratio 4.
    ''' </summary>
    Function PcaLinearityRatio(points As List(Of PointF)) As Double
        If points.Count < 2 Then
            Return -1
        End If

        Dim meanX As Single = points.Average(Function(p) p.X)
        Dim meanY As Single = points.Average(Function(p) p.Y)
        Dim varX As Double = points.Average(Function(p) (p.X - meanX) ^ 2)
        Dim varY As Double = points.Average(Function(p) (p.Y - meanY) ^ 2)
        Dim covXY As Single = points.Average(Function(p) (p.X - meanX) * (p.Y - meanY))

        Dim eigSum As Double = varX + varY
        Dim eigProduct As Double = varX * varY - covXY * covXY

        Dim eigDiff As Double = Math.Sqrt(eigSum * eigSum - 4 * eigProduct)
        Dim yOverX As Double = (eigSum + eigDiff) / 2
        Dim xOverY As Double = (eigSum - eigDiff) / 2

        ' Collinear points make the smaller eigenvalue zero, so they return -1 instead of dividing
        ' by zero.
        If xOverY <= 0 Then
            Return -1
        Else
            Return yOverX / xOverY
        End If
    End Function
#End Region

End Class
