' Turns per-pixel grain-boundary data into statistics on boundary-normal angles. Each boundary
' pixel marked in lecouple gets its angle from lesangles folded into 0–180°. That angle is written
' with both grain IDs and two disorientations to a text file, which is then read back in the same
' pixel order to total angle, length and disorientation per grain pair. Pair means are binned into
' a 5° by 5° table of angle against disorientation, both as pair counts and length-weighted, then
' written to a statistics file and drawn on two charts. The method reads shared form state
' (lecouple, lesangles, lo_EBSD, nbgrain, DirName_TORVATRO and several controls), so these must
' already hold the boundary data.
Imports System.IO
Imports System.Runtime.InteropServices

Imports Microsoft.VisualBasic.Devices

Partial Public Class EBSD_Interface
    Inherits System.Windows.Forms.Form

#Region "bound gb normal"

    ''' <summary>
    ''' Writes three text files into DirName_TORVATRO and fills both charts; affiche_message only
    ''' decides whether the closing dialog is shown.
    ''' </summary>
    Private Sub make_stat_bound_normal_saved(affiche_message As Boolean)
        ' debut_PGB here pairs with fin_PGB at the end; active_PGB is called once per row during
        ' the read-back pass.
        Call debut_PGB("Making Statitics", 0, 0)
        Dim myWriterout8 As StreamWriter = New StreamWriter(DirName_TORVATRO & "\TORVATRO_OUT_NORMALS.txt")
        myWriterout8.WriteLine("X  Y  IDgrain  IDneighbor  Angle(°)  disor.Right(°)   disor.Down(°) ")
        Dim idpt, IDgrain1, IDgrain2 As Integer
        Dim Angle_not_center, disor_right, disor_down As Single
        For j = 0 To lo_EBSD.NbpixY - 1
            For i = 0 To lo_EBSD.NbpixX - 1
                ' A pixel counts only when both grain IDs are positive; the read-back loop uses
                ' the same test and order, so the two loops must stay in step or lines get matched
                ' to the wrong pixels.
                If lecouple(i, j, 0) > 0 And lecouple(i, j, 1) > 0 Then
                    idpt = j * lo_EBSD.NbpixX + i
                    ' lesangles is rewritten in place, so after this method it holds folded angles
                    ' rather than the raw ones.
                    If RB_GB_normal_vertical.Checked = True Then
                        lesangles(i, j) += 90
                    End If
                    ' Folding examples: raw 30 gives -150, then 30, then 90-30 = 60; raw 120 gives
                    ' -60, then 120, then 90+(180-120) = 150; raw 0 and raw 180 both end at 90.
                    lesangles(i, j) = lesangles(i, j) - 180
                    If lesangles(i, j) < 0 Then lesangles(i, j) += 180
                    If lesangles(i, j) <= 90 Then
                        lesangles(i, j) = 90 - lesangles(i, j)
                    End If
                    ' This test cannot fire for a value just changed above, since 90 minus a value
                    ' from 0 to 90 stays at or below 90.
                    If lesangles(i, j) > 90 Then
                        lesangles(i, j) = 90 + (180 - lesangles(i, j))
                    End If

                    ' ttheta columns 0 and 1 are taken as radians and written in degrees as the
                    ' right and down disorientations.
                    myWriterout8.WriteLine(i.ToString + "  " + j.ToString + "  " + lecouple(i, j, 0).ToString + "  " + lecouple(i, j, 1).ToString + "  " + lesangles(i, j).ToString + "  " + (lo_EBSD.ttheta(idpt, 0) * 180 / Math.PI).ToString + "  " + (lo_EBSD.ttheta(idpt, 1) * 180 / Math.PI).ToString)
                End If
            Next
        Next
        myWriterout8.Close()
        Dim leangle(,), lenbpt(,), leangle_nocenter(,), nbpt_nocenter(,) As Single
        ' Bounds run 0..nbgrain in both dimensions, so every grain ID in lecouple must be at most
        ' nbgrain; the index keeps the pixel's own order of the two IDs.
        ReDim leangle(nbgrain, nbgrain), lenbpt(nbgrain, nbgrain)
        ReDim leangle_nocenter(nbgrain, nbgrain), nbpt_nocenter(nbgrain, nbgrain)

        Dim lestroga1() As String

        Dim myReader As StreamReader = New StreamReader(DirName_TORVATRO & "\TORVATRO_OUT_NORMALS.txt")
        ' This first read consumes the header; after it, one line is read per boundary pixel in
        ' write order.
        Dim chain As String = myReader.ReadLine
        For j = 0 To lo_EBSD.NbpixY - 1
            active_PGB(j, lo_EBSD.NbpixY, 0, 0)
            For i = 0 To lo_EBSD.NbpixX - 1
                If lecouple(i, j, 0) > 0 And lecouple(i, j, 1) > 0 Then
                    idpt = j * lo_EBSD.NbpixX + i
                    chain = myReader.ReadLine
                    chain = RIGAKU_FILE.vireespace(chain)
                    ' Fields are taken by position: 2 and 3 are grain IDs, 4 the folded angle, 5
                    ' and 6 the disorientations, matching the columns written above.
                    lestroga1 = chain.Split(" ")

                    IDgrain1 = CInt(lestroga1(2))
                    IDgrain2 = CInt(lestroga1(3))
                    Angle_not_center = CSng(lestroga1(4))
                    disor_right = CSng(lestroga1(5))
                    disor_down = CSng(lestroga1(6))
                    leangle(IDgrain1, IDgrain2) += Angle_not_center
                    lenbpt(IDgrain1, IDgrain2) += 1
                    ' Each disorientation counts on its own only when at or above
                    ' NUD_minAngleGrain.Value, so one pixel adds 0, 1 or 2 samples, while lenbpt
                    ' counts every pixel and serves as boundary length.
                    If disor_right >= NUD_minAngleGrain.Value Then
                        leangle_nocenter(IDgrain1, IDgrain2) += disor_right
                        nbpt_nocenter(IDgrain1, IDgrain2) += 1
                    End If
                    If disor_down >= NUD_minAngleGrain.Value Then
                        leangle_nocenter(IDgrain1, IDgrain2) += disor_down
                        nbpt_nocenter(IDgrain1, IDgrain2) += 1
                    End If
                End If
            Next
        Next
        myReader.Close()
        Dim myWriterout81 As StreamWriter = New StreamWriter(DirName_TORVATRO & "\TORVATRO_OUT_NORMALS_grains.txt")
        myWriterout81.WriteLine("IDgrain  IDneighbor  Angle(°)  Length  disor(°)")
        Dim nbidoneighbor As Integer = -1

        Dim lesvaleurs(), lesdisor(), lestaille() As Single
        For ig1 = 1 To nbgrain
            ' Only pairs with ig1 ≤ ig2 are visited; mean angle and length use the (ig1,ig2) entry
            ' alone, so pixels stored as (ig2,ig1) feed only the disorientation mean, which pools
            ' both orders.
            For ig2 = ig1 To nbgrain
                If lenbpt(ig1, ig2) > 0 And nbpt_nocenter(ig1, ig2) + nbpt_nocenter(ig2, ig1) > 0 Then

                    leangle(ig1, ig2) = leangle(ig1, ig2) / lenbpt(ig1, ig2)
                    ' Example: pair (3,5) with 4 pixels summing 240° gives angle 60 and length 4;
                    ' disorientation 20 over 1 sample in (3,5) plus 30 over 2 in (5,3) gives 50/3
                    ' ≈ 16.7°.
                    leangle_nocenter(ig1, ig2) = (leangle_nocenter(ig1, ig2) + leangle_nocenter(ig2, ig1)) / (nbpt_nocenter(ig1, ig2) + nbpt_nocenter(ig2, ig1))
                    nbidoneighbor += 1
                    ' nbidoneighbor starts at -1 so it always holds the last valid index; the
                    ' three arrays grow together, one slot per written pair.
                    ReDim Preserve lesvaleurs(nbidoneighbor), lesdisor(nbidoneighbor), lestaille(nbidoneighbor)
                    myWriterout81.WriteLine(ig1.ToString + "  " + ig2.ToString + "  " + leangle(ig1, ig2).ToString + "  " + lenbpt(ig1, ig2).ToString + "  " + leangle_nocenter(ig1, ig2).ToString)
                    lesvaleurs(nbidoneighbor) = leangle(ig1, ig2)
                    lesdisor(nbidoneighbor) = leangle_nocenter(ig1, ig2)
                    lestaille(nbidoneighbor) = lenbpt(ig1, ig2)
                End If
            Next
        Next
        myWriterout81.Close()

        ' Angle rows span 0–180° and disorientation columns 0–65°, both in 5° steps, giving 36 by
        ' 13 bins.
        Dim rangemaxline As Single = 180
        Dim rangemaxcolonne As Single = 65

        ' Sits just below zero so that a pair angle of exactly 0 passes the strict greater-than
        ' test.
        Dim rangeminline As Single = -0.0000001
        Dim rangemincolonne As Single = 0
        Dim pasline As Single = 5
        Dim pascolonne As Single = 5

        Dim nbintervallel As Integer = rangemaxline / pasline
        Dim nbintervallec As Integer = rangemaxcolonne / pascolonne
        Dim lenbvaleur(,), lenbdisor(,) As Single
        ReDim lenbvaleur(0 To nbintervallel - 1, 0 To nbintervallec - 1)
        ReDim lenbdisor(0 To nbintervallel - 1, 0 To nbintervallec - 1)
        Dim inter, interc As Integer
        Dim lenbdisortotal As Integer = 0
        For idpoint = 0 To nbidoneighbor
            If lesvaleurs(idpoint) > rangeminline And lesvaleurs(idpoint) <= rangemaxline Then
                If lesdisor(idpoint) >= rangemincolonne And lesdisor(idpoint) <= rangemaxcolonne Then
                    ' Example: angle 47 and disorientation 32 land in bin 9, column 6; at the
                    ' limits, 180 gives 36 and 65 gives 13, which the clamps below pull back to
                    ' the last bin.
                    inter = Int((lesvaleurs(idpoint) - rangeminline) / pasline)
                    interc = Int((lesdisor(idpoint) - rangemincolonne) / pascolonne)
                    If inter > nbintervallel - 1 Then inter = nbintervallel - 1
                    If interc > nbintervallec - 1 Then interc = nbintervallec - 1
                    lenbvaleur(inter, interc) += 1
                    ' The weighted table adds the pair's pixel count, so long boundaries weigh
                    ' more; lenbdisortotal sums only pairs inside both ranges.
                    lenbdisor(inter, interc) += lestaille(idpoint)
                    lenbdisortotal += lestaille(idpoint)
                End If
            End If
        Next
        For ii = 0 To nbintervallel - 1
            For j = 0 To nbintervallec - 1
                ' Counts are divided by all written pairs, including those outside the ranges, so
                ' this table can total under 100%, while the weighted one divides by in-range
                ' length only.
                lenbvaleur(ii, j) = lenbvaleur(ii, j) / (nbidoneighbor + 1) * 100
                lenbdisor(ii, j) = lenbdisor(ii, j) / lenbdisortotal * 100

            Next
        Next
        Dim myWriterout As StreamWriter = New StreamWriter(DirName_TORVATRO & "\TORVATRO_OUT_NORMALS_Statistics.txt")
        myWriterout.WriteLine("Not Weighted by the boundary lentgh")
        Dim chaine2(nbintervallec - 1) As String
        Dim chaine As String
        chaine = "disor\angle   "
        ' Header and row labels give each bin's upper edge, e.g. 5° for angles 0 to 5.
        For ii = 0 To nbintervallel - 1 ' int 180/5
            chaine = chaine + ((ii + 1) * pasline).ToString + "°   "
        Next
        myWriterout.WriteLine(chaine)
        For j = 0 To nbintervallec - 1 ' int 65/5
            chaine2(j) = ((j + 1) * pascolonne).ToString + "°   "
            For idpti = 0 To nbintervallel - 1
                chaine2(j) = chaine2(j) + lenbvaleur(idpti, j).ToString + "  "
            Next
            myWriterout.WriteLine(chaine2(j))
        Next
        'lenbdisortotal = Aire gb 
        myWriterout.WriteLine("")
        myWriterout.WriteLine("Weighted by the boundary lentgh")

        chaine = "disor\angle   "
        For ii = 0 To nbintervallel - 1 ' int 180/5
            chaine = chaine + ((ii + 1) * pasline).ToString + "°   "
        Next
        myWriterout.WriteLine(chaine)

        For j = 0 To nbintervallec - 1 ' int 65/5
            chaine2(j) = ((j + 1) * pascolonne).ToString + "°   "
            For idpti = 0 To nbintervallel - 1
                chaine2(j) = chaine2(j) + lenbdisor(idpti, j).ToString + "  "
            Next
            myWriterout.WriteLine(chaine2(j))
        Next

        Dim lepoucet(0 To nbintervallel - 1), lenbvalpoucent(0 To nbintervallel - 1) As Single
        ChartBound_normal.Visible = True
        ChartBound_normal.Series.Clear()
        Dim lenbdisorpoucentaire(0 To nbintervallel - 1), lenbdisorpoucentaire_somme(0 To nbintervallel - 1), leanbaire(0 To nbintervallel - 1) As Single
        Dim valll As Integer, textg As String
        ' One series per disorientation bin, added from the highest down and named by its lower
        ' edge; labels_clusters_couleurs must hold at least 13 colours.
        For j = nbintervallec - 1 To 0 Step -1
            For i = 0 To nbintervallel - 1
                ' Chart X values are lower bin edges (0, 5, …, 175), unlike the upper edges in the
                ' file.
                lepoucet(i) = i * 5
                ' CB_Bound_weighted picks which table feeds the series and lenbdisorpoucentaire;
                ' the two sums below always total both tables for the file, whatever the checkbox.
                If CB_Bound_weighted.Checked = True Then
                    lenbvalpoucent(i) = lenbdisor(i, j)
                    lenbdisorpoucentaire(i) += lenbdisor(i, j)
                Else
                    lenbvalpoucent(i) = lenbvaleur(i, j)
                    lenbdisorpoucentaire(i) += lenbvaleur(i, j)
                End If
                lenbdisorpoucentaire_somme(i) += lenbdisor(i, j)
                leanbaire(i) += lenbvaleur(i, j)
            Next
            valll = j * 5
            textg = valll.ToString + "°"
            ChartBound_normal.Series.Add(textg)
            ChartBound_normal.Series(textg).Points.DataBindXY(lepoucet, lenbvalpoucent)
            ChartBound_normal.Series(textg).Color = labels_clusters_couleurs(j)
        Next
        ChartBound_normal.ChartAreas(0).AxisX.Minimum = 0
        ChartBound_normal.ChartAreas(0).AxisX.Maximum = 180
        ChartBound_normal.ChartAreas(0).AxisX.Interval = 45

        ChartBound_normal.Legends.Clear()
        ChartBound_normal.Legends.Add(0)
        Dim tbtn As Font = New Font("arial", 6)
        ChartBound_normal.Legends(0).Font = tbtn
        ChartBound_normal.Legends(0).BackColor = Color.FromArgb(255, 43, 51, 59)
        ChartBound_normal.Legends(0).ForeColor = Color.DodgerBlue
        ChartBound_normal.Legends(0).TitleForeColor = Color.DodgerBlue
        ChartBound_normal.Legends(0).DockedToChartArea = "ChartArea1"
        ChartBound_normal.Legends(0).Docking = DataVisualization.Charting.Docking.Bottom
        ChartBound_normal.Legends(0).IsDockedInsideChartArea = False

        myWriterout.WriteLine("")
        myWriterout.WriteLine("For All GB Disorientations")
        myWriterout.WriteLine("Angles(°)   Weighted   Not Weighted")
        ' For each angle bin, the columns summed over all disorientations: weighted first, then
        ' not weighted, labelled by upper edge.
        For j = 0 To nbintervallel - 1

            myWriterout.WriteLine(((j + 1) * 5).ToString + "  " + lenbdisorpoucentaire_somme(j).ToString + "  " + leanbaire(j).ToString)
        Next
        myWriterout.Close()
        ChartBound_normal_pasdeso.Visible = True
        ChartBound_normal_pasdeso.Series.Clear()
        ChartBound_normal_pasdeso.Series.Add(0)



        ' Shows the per-angle totals of whichever table the checkbox chose.
        ChartBound_normal_pasdeso.Series(0).Points.DataBindXY(lepoucet, lenbdisorpoucentaire)
        ChartBound_normal_pasdeso.Series(0).Color = Color.GreenYellow
        ChartBound_normal_pasdeso.Series(0).CustomProperties = "DrawingStyle=Cylinder"
        ChartBound_normal_pasdeso.ChartAreas(0).AxisX.Minimum = 0
        ChartBound_normal_pasdeso.ChartAreas(0).AxisX.Maximum = 180
        ChartBound_normal_pasdeso.ChartAreas(0).AxisX.Interval = 45
        ChartBound_normal_pasdeso.ChartAreas(0).AxisX.Title = "Angle wrt horizontal"
        ChartBound_normal_pasdeso.ChartAreas(0).AxisY.Title = "%"
        ' Sets the axis 10% above the value Maxifromarray1D returns for those totals.
        ChartBound_normal_pasdeso.ChartAreas(0).AxisY.Maximum = Maxifromarray1D(lenbdisorpoucentaire) * 1.1

        ' The height is stored in Panel_GB_Bound_normal_taille.normale before being applied, so
        ' that field holds 580 afterwards.
        Panel_GB_Bound_normal_taille.normale = 580
        Panel_GB_Bound_normal.Height = Panel_GB_Bound_normal_taille.normale

        If affiche_message = True Then

            ' Built with New and four arguments, so this MessageBox is the program's own dialog
            ' class, not the framework's static one.
            Dim MSGBOXPERSO As MessageBox = New MessageBox("TORVATRO_OUT_NORMALS.txt" + Chr(13) + Chr(10) + "TORVATRO_OUT_NORMALS_grains.txt" + Chr(13) + Chr(10) + "TORVATRO_OUT_NORMALS_Statistics.txt" + Chr(13) + Chr(10) + "files have been created In your working directory", False, False, "succes")
            Dim retour As DialogResult = MSGBOXPERSO.ShowDialog()
        End If

        fin_PGB()
    End Sub


#End Region
End Class
