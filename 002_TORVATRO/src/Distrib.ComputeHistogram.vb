' Builds one histogram of a chosen quantity from the loaded EBSD data, split by phase, and shows
' it as a chart and a table on this form. Its single method picks a branch from the tree label:
' per-pixel disorientations, neighbour counts per grain, disorientations between neighbouring
' grains read from a binary neighbour file, disorientations between every pair of same-phase
' grains, or the values of a map found by title. Each branch fills the shared fields HistMin,
' HistMax, HistClas, HistAmpl, HistValNb, HistValNbKDE and letotal. A common tail then rescales
' those arrays, draws one series per phase, fills the table and sets the axes, legend and
' statistics label. Grain-based branches run grain detection first when GrSize is Nothing, so the
' grain arrays exist before they are read.
Partial Class Distrib
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Computes the histogram named by treetext and redraws CartesianChart1 and DataGridView1 from
    ''' the shared Hist* fields. pourreport only changes the legend text colour: black when true,
    ''' white otherwise. The form is disabled for the whole computation and enabled again at the
    ''' ffin label, on each early Exit Sub and in the Catch. Any exception therefore ends the work
    ''' with the form usable again but with no message and a possibly half-filled chart. treetext is
    ''' copied into savtreetext before any branch runs.
    ''' </summary>
    Public Sub faitlhisto(ByRef treetext As String, ByVal pourreport As Boolean)
        If TB_min.BackColor <> Color.OrangeRed And TB_max.BackColor <> Color.OrangeRed Then 'si les valeurs min max sont correctes

            Try
                ' Disabling the form blocks further clicks and a second call while this one runs;
                ' every path out of the Try below sets Enabled back to True.
                Me.Enabled = False
                ' The statistics label and the two reference-curve controls start hidden. Only the
                ' two grain-pair branches show the reference controls again, and the label is
                ' shown again only when its deviation is finite.
                lbl_moy.Visible = False
                CB_add_random.Visible = False
                NUD_phase_distrib.Visible = False

                ' Clearing the rows first means an early jump to ffin leaves an empty table rather
                ' than the values of an earlier run next to a new chart state.
                DataGridView1.RowCount = 0

                ' Keeps the label of the last requested histogram in savtreetext.
                savtreetext = treetext

                Dim i As Integer
                Dim j As Integer
                Dim k As Integer

                ' maxphase is the highest phase number in the pixel phase map. Phases are numbered
                ' from 1, so every per-phase array below is indexed by phase - 1, and pixels or
                ' grains of phase 0 are left out of the counts in most branches.
                Dim maxphase As Single = Maxifromarray(lo_EBSD.Phase)
                ' letotal holds, for each phase, the total weight that actually landed in a class.
                ' It is the divisor that turns class counts into densities and must start at zero
                ' for each call, which this ReDim ensures.
                ReDim letotal(maxphase - 1)
                ' Sized as a small placeholder here; both grain-pair branches re-dimension it to
                ' their real pair count before filling it.
                Dim lesdesocouples(maxphase - 1, 1) As Single

                ' La_somme and La_somme_carre collect the sum and the sum of squares of the binned
                ' values; after division by a count they give the mean and the mean of squares,
                ' from which lecart is derived.
                Dim La_somme As Single = 0
                Dim La_somme_carre As Single = 0
                Dim lecart As Single = 0
                Dim le_max As Single

                ' Each case sets the lower bound HistMin, upper bound HistMax, class count
                ' HistClas and class width HistAmpl, then fills HistValNb(class, phase - 1) as a
                ' density. The angle cases work in radians; the map cases work in the map's own
                ' units.
                Select Case treetext
                    Case "Disorientation" ' distribution de desorientations
                        ' The disorientation branch always forces the distribution radio button,
                        ' whatever was chosen before.
                        RB_Distribution.Checked = True
                        Dim orient(,) As Single
                        Dim nbpoints As Integer
                        ' ttheta holds two values per pixel, in columns 0 and 1. When it already
                        ' exists it is reused as is; otherwise desoaxecarte builds it first.
                        ' nbpoints counts both columns, so it is twice the pixel count.
                        If lo_EBSD.ttheta IsNot Nothing Then
                            ' The ReDim is replaced at once by the assignment, so orient refers to
                            ' the same array as ttheta rather than to a fresh one.
                            ReDim orient(lo_EBSD.nbpix, 1)
                            orient = lo_EBSD.ttheta
                            nbpoints = lo_EBSD.nbpix * 2

                            ' With no pixels, the jump to ffin skips all binning and plotting and
                            ' only re-enables the form.
                            If nbpoints = 0 Then
                                GoTo ffin
                            End If
                        Else
                            If lo_EBSD.ttheta Is Nothing Then
                                lo_EBSD.desoaxecarte(True)
                            End If
                            ' When any of the three exclusion boxes on the main interface is
                            ' checked, excludebound runs on the freshly built ttheta before it is
                            ' read here; a reused ttheta is read as it stands.
                            If EBSD_Interface.CB_Ex_1.Checked Or EBSD_Interface.CB_Ex_2.Checked Or EBSD_Interface.CB_Ex_3.Checked Then
                                excludebound()
                            End If
                            ReDim orient(lo_EBSD.nbpix, 1)
                            orient = lo_EBSD.ttheta
                            nbpoints = lo_EBSD.nbpix * 2

                            If nbpoints = 0 Then
                                GoTo ffin
                            End If
                        End If
                        HistMin = Minifromarray(orient)
                        ' The lower class bound is pinned at zero, so the minimum found on the
                        ' previous line is not used afterwards.
                        HistMin = 0


                        ' Starting from Single.MinValue lets the first value under the cutoff
                        ' replace it. If no value passes the cutoff, HistMax stays at that
                        ' extreme, and the class width computed from it becomes negative.
                        Dim lemax As Single = Single.MinValue
                        For Each ladeso As Single In orient
                            'VERIFICATION QUE LA DESOR n'est pas trop grande (erreur d'orientation ou joint de macle
                            If ladeso < 6 Then
                                lemax = Math.Max(lemax, ladeso)
                            End If
                        Next
                        HistMax = lemax
                        ' The class count grows with the natural logarithm of the number of
                        ' values. For 1000 pixels, nbpoints is 2000, ln 2000 is about 7.60, and 1
                        ' + 76.0 / 3 gives about 26.3 classes.
                        HistClas = 1 + 10 * System.Math.Log(nbpoints) / 3

                        If CB_minmax.Checked = True Then
                            ' Manual bounds are typed in degrees and converted to radians because
                            ' orient is compared in radians; a typed 15 becomes about 0.2618.
                            HistMin = CSng(TB_min.Text) * Math.PI / 180
                        End If
                        If CB_minmax.Checked = True Then
                            HistMax = CSng(TB_max.Text) * Math.PI / 180
                        End If
                        ' The default width splits the range evenly: 0 to 0.2618 radians over 25
                        ' classes gives about 0.01047 radians, that is 0.6 degrees, per class.
                        HistAmpl = (HistMax - HistMin) / HistClas

                        ' CB_Classes replaces the logarithmic count with the spinner value and
                        ' recomputes the width from it. The bounds are read again so this block
                        ' gives the same result whatever ran before it.
                        If CB_Classes.Checked = True Then
                            HistClas = Convert.ToInt32(NUD_classes.Value)
                            If CB_minmax.Checked = True Then
                                HistMin = CSng(TB_min.Text) * Math.PI / 180
                            End If
                            If CB_minmax.Checked = True Then
                                HistMax = CSng(TB_max.Text) * Math.PI / 180
                            End If
                            HistAmpl = (HistMax - HistMin) / HistClas
                        End If

                        ' CB_interval is applied last, so it wins over CB_Classes when both are
                        ' checked. The width comes from the spinner in degrees and the count is
                        ' derived from it: 0 to 15 degrees with 0.5 degree classes gives 30
                        ' classes.
                        If CB_interval.Checked = True Then
                            HistAmpl = (NUD_interval.Value) * Math.PI / 180
                            If CB_minmax.Checked = True Then
                                HistMin = CSng(TB_min.Text) * Math.PI / 180
                            End If
                            If CB_minmax.Checked = True Then
                                HistMax = CSng(TB_max.Text) * Math.PI / 180
                            End If
                            HistClas = (HistMax - HistMin) / HistAmpl
                        End If
                        ' A zero width, from equal bounds or a zero spinner, would make every
                        ' class index below a division by zero; a width of 1 sends all values to
                        ' class 0 instead.
                        If HistAmpl = 0 Then HistAmpl = 1

                        ' HistValNbKDE has the same class-by-phase shape as HistValNb, so both can
                        ' be drawn against the same x values and written to the same table rows.
                        ReDim HistValNbKDE(HistClas - 1, maxphase - 1)
                        If CB_Kernel_Density_Estimation.Checked Then
                            ' vect_de_point is sized for every value of both columns and trimmed
                            ' afterwards to the ix + 1 entries that pass the filter.
                            Dim vect_de_point(lo_EBSD.nbpix * 2 - 1) As Single
                            Dim ix As Integer = -1
                            For Jj = 0 To 1
                                For i = 0 To lo_EBSD.nbpix - 1
                                    ' Converts a linear pixel index to grid coordinates, row by
                                    ' row: with NbpixX = 100, i = 250 gives x = 50 and y = 2. The
                                    ' phase map is then read at (x, y).
                                    Dim cpx As Integer = Int(i Mod lo_EBSD.NbpixX) 'x
                                    Dim cpy As Integer = Int(i / lo_EBSD.NbpixX) 'y
                                    ' Uses the same strict bounds and phase filter as the
                                    ' histogram below, so values equal to HistMin or HistMax are
                                    ' left out of both the estimate and the counts.
                                    If orient(i, Jj) < HistMax And orient(i, Jj) > HistMin And lo_EBSD.Phase(cpx, cpy) <> 0 Then
                                        ix += 1
                                        vect_de_point(ix) = orient(i, Jj)
                                    End If
                                Next i
                            Next
                            ' ReDim Preserve keeps the first ix + 1 values. When nothing passed
                            ' the filter, ix is still -1 and the array becomes empty.
                            ReDim Preserve vect_de_point(ix)
                            For jj = 0 To maxphase - 1
                                ' Support points start at HistMin and step by HistAmpl. With a
                                ' range of 0.26 and a width of 0.01 there are CInt(26) + 1 = 27
                                ' points, one more than the 26 classes copied out below.
                                Dim le_support() As Double = Enumerable.Range(0, CInt((HistMax - HistMin) / HistAmpl) + 1).Select(Function(ii) HistMin + CDbl(ii) * HistAmpl).ToArray
                                ' The bandwidth is expressed in class widths: a spinner value of 2
                                ' with a width of 0.01 radians gives a bandwidth of 0.02 radians.
                                Dim la_bandwidth As Single = NUD_Bandwidth_KDE.Value * HistAmpl
                                ' The point set holds the in-range values of every non-zero phase
                                ' together, so each phase column receives the same estimate.
                                Dim kde = KernelDensityEstimation(vect_de_point, le_support, la_bandwidth)
                                For jj2 = 0 To HistClas - 1
                                    HistValNbKDE(jj2, jj) = kde(jj2)
                                Next
                            Next

                        End If

                        ' Re-dimensioning clears every class, so counts from an earlier call never
                        ' carry over into this one.
                        ReDim HistValNb(HistClas - 1, maxphase - 1)

                        For i = 0 To lo_EBSD.nbpix - 1
                            Dim cpx As Integer = Int(i Mod lo_EBSD.NbpixX) 'x
                            Dim cpy As Integer = Int(i / lo_EBSD.NbpixX) 'y
                            For Jj = 0 To 1
                                If orient(i, Jj) < HistMax And orient(i, Jj) > HistMin And lo_EBSD.Phase(cpx, cpy) <> 0 Then
                                    ' The sums take every in-range value of any non-zero phase,
                                    ' before the class index test.
                                    La_somme += orient(i, Jj)
                                    La_somme_carre += orient(i, Jj) * orient(i, Jj)
                                    ' The class index comes from truncation: with HistMin 0 and
                                    ' width 0.01, a value of 0.035 gives Int(3.5) = 3. The range
                                    ' test above and the index test below together keep j within 0
                                    ' to HistClas - 1.
                                    j = Int((orient(i, Jj) - HistMin) / HistAmpl)
                                    If j >= 0 And j < HistClas Then
                                        ' Phase numbers 1 to maxphase map onto columns 0 to
                                        ' maxphase - 1; the total for that phase grows by one only
                                        ' when the class increment happens.
                                        HistValNb(j, lo_EBSD.Phase(cpx, cpy) - 1) += 1
                                    End If
                                    If j >= 0 And j < HistClas Then
                                        letotal(lo_EBSD.Phase(cpx, cpy) - 1) += 1
                                    End If
                                End If

                            Next
                        Next i

                        For i = 0 To maxphase - 1
                            For j = 0 To HistClas - 1
                                If letotal(i) > 0 Then
                                    ' Count divided by total and by width gives a density per
                                    ' radian; multiplying by pi / 180 turns it into a density per
                                    ' degree. Example: 50 of 1000 values in a 1 degree class
                                    ' (0.017453 radians) give 2.865 per radian, times 0.017453, so
                                    ' 0.05 per degree.
                                    HistValNb(j, i) = HistValNb(j, i) / letotal(i) / HistAmpl * Math.PI / 180
                                Else
                                    ' A phase with nothing in range gets an all-zero column
                                    ' instead of a division by zero.
                                    HistValNb(j, i) = 0
                                End If
                            Next
                        Next

                        ' calcecartype runs after normalisation. The label near the end reads
                        ' moyenne, ecartype, skewness and kurtosis, none of which is assigned in
                        ' this method.
                        calcecartype()
                        If letotal(0) > 0 Then
                            ' The mean and the mean of squares are normalised by the phase 1 total
                            ' letotal(0).
                            La_somme /= letotal(0)
                            La_somme_carre /= letotal(0)
                            ' Variance as the mean of squares minus the squared mean: values 0.1
                            ' and 0.3 give 0.05 - 0.04 = 0.01, so a deviation of 0.1.
                            lecart = Math.Sqrt(La_somme_carre - La_somme * La_somme)
                        Else
                            La_somme = 0
                            lecart = 0
                        End If

                    Case "Number of Neighbors" ' distribution du nombre de voisins
                        ' NbNbg, GrPhase, surface and nbgrain come from grain detection, which
                        ' runs here only when GrSize has not been built yet. N_Step_G and I_Step_G
                        ' feed the progress bar during detection and are set back to zero
                        ' afterwards so later work shows no step counter.
                        If GrSize Is Nothing Then
                            Dim DETECT_GRAIN As New Grain_Detection()
                            N_Step_G = 5 'nombre d'etapes pour la detection de grains
                            I_Step_G = 0 ' premiere etape de la detection de grains
                            DETECT_GRAIN.detectgr(False, True, False, True)
                            N_Step_G = 0 'flag sur le nombre d'etapes 0 si l'on ne fait pas de grain detection
                            I_Step_G = 0 ' en gros = à la progress bar
                        End If

                        Dim nbneig(nbgrain) As Single
                        ' nbneig2 refers to NbNbg, whose grain entries run from index 1 to
                        ' nbgrain.
                        Dim nbneig2() As Integer = NbNbg

                        Dim nbp As Integer = nbgrain
                        ' With no grains there is nothing to count, and the jump to ffin only
                        ' re-enables the form.
                        If nbp = 0 Then
                            GoTo ffin
                        End If
                        HistMin = 0
                        ' Neighbour counts are whole numbers, so classes are one unit wide with
                        ' one class per count from 0 to the maximum: a maximum of 12 gives 13
                        ' classes.
                        HistMax = Maxifromarray1DInt(nbneig2)
                        HistClas = HistMax + 1
                        HistAmpl = 1

                        If HistAmpl = 0 Then HistAmpl = 1

                        ReDim HistValNbKDE(HistClas - 1, maxphase - 1)

                        If CB_Kernel_Density_Estimation.Checked Then
                            ' The KDE input takes every grain's count, including grains of phase 0
                            ' and grains with no neighbours, which the histogram below leaves out.
                            Dim vect_de_point(nbgrain - 1) As Single
                            For i = 1 To nbgrain
                                vect_de_point(i - 1) = nbneig2(i)
                            Next
                            For jj = 0 To maxphase - 1

                                ' With unit width, the support holds HistMax + 1 points, one per
                                ' class, so every class gets a KDE value.
                                Dim le_support() As Double = Enumerable.Range(0, CInt((HistMax - HistMin) / HistAmpl) + 1).Select(Function(ii) HistMin + CDbl(ii) * HistAmpl).ToArray
                                Dim la_bandwidth As Single = NUD_Bandwidth_KDE.Value * HistAmpl
                                Dim kde = KernelDensityEstimation(vect_de_point, le_support, la_bandwidth)
                                For jj2 = 0 To HistClas - 1
                                    HistValNbKDE(jj2, jj) = kde(jj2)
                                Next
                            Next
                        End If

                        ReDim HistValNb(HistClas - 1, maxphase - 1)

                        For i = 1 To nbgrain
                            ' The lower bound is strict, so grains with 0 neighbours are left out
                            ' of the bins, while grains with exactly the maximum count are kept.
                            ' Grains of phase 0 are excluded too.
                            If nbneig2(i) > HistMin And nbneig2(i) <= HistMax And GrPhase(i) <> 0 Then
                                j = Int((nbneig2(i) - HistMin) / HistAmpl)
                                ' RB_NBfrac weights each grain by 1, giving a number fraction;
                                ' otherwise each grain weighs its surface(i), giving an
                                ' area-weighted distribution.
                                If RB_NBfrac.Checked = True Then
                                    If j >= 0 And j < HistClas Then
                                        HistValNb(j, GrPhase(i) - 1) += 1
                                    End If
                                    If j >= 0 And j < HistClas Then
                                        letotal(GrPhase(i) - 1) += 1
                                    End If

                                Else
                                    If j >= 0 And j < HistClas Then
                                        HistValNb(j, GrPhase(i) - 1) += surface(i)
                                    End If
                                    If j >= 0 And j < HistClas Then
                                        letotal(GrPhase(i) - 1) += surface(i)
                                    End If
                                End If

                            End If
                        Next
                        For i = 0 To maxphase - 1
                            For j = 0 To HistClas - 1
                                If letotal(i) > 0 Then
                                    ' No pi / 180 factor here because the classes are neighbour
                                    ' counts, not angles. With unit width the density equals the
                                    ' fraction: 30 of 200 grains in a class gives 0.15.
                                    HistValNb(j, i) = HistValNb(j, i) / letotal(i) / HistAmpl
                                Else
                                    HistValNb(j, i) = 0
                                End If

                            Next
                        Next
                        calcecartype()

                        ' The mean and deviation for this branch come from average1DINT over all
                        ' grain counts, not from the sums built in the pixel branch.
                        With average1DINT(nbneig2)
                            La_somme = .moy
                            lecart = .ecartype
                        End With
                        Dim temparray(nbgrain) As Single
                        For i = 1 To nbgrain
                            ' Each count is divided by lecart, so a deviation of zero gives
                            ' infinite or undefined entries.
                            temparray(i) = nbneig2(i) / lecart
                        Next
                        average1D(temparray)
                        ' Cumulative mode turns densities into a running percentage by adding
                        ' density times width times 100 per class. The loop starts at class 1, so
                        ' class 0 keeps its density. Example: densities 0.2 and 0.3 at width 1 in
                        ' classes 1 and 2 give 20 and then 50.
                        If RB_Cumulative.Checked = True Then
                            For i = 1 To maxphase
                                Dim facteur As Single = HistAmpl
                                Dim Acumstat As Single = 0
                                For j = 1 To HistClas - 1
                                    Acumstat = Acumstat + HistValNb(j, i - 1) * facteur * 100
                                    HistValNb(j, i - 1) = Acumstat
                                Next
                            Next
                        End If

                    Case "Grains Disorientations"
                        ' The reference-curve controls are shown only in the two grain-pair
                        ' branches.
                        CB_add_random.Visible = True
                        NUD_phase_distrib.Visible = True

                        ' Grain detection runs only when GrSize has not been built yet; the step
                        ' counters are reset to zero right after it.
                        If GrSize Is Nothing Then
                            Dim DETECT_GRAIN As New Grain_Detection()
                            N_Step_G = 5 'nombre d'etapes pour la detection de grains
                            I_Step_G = 0 ' premiere etape de la detection de grains
                            DETECT_GRAIN.detectgr(False, True, False, True)
                            N_Step_G = 0 'flag sur le nombre d'etapes 0 si l'on ne fait pas de grain detection
                            I_Step_G = 0 ' en gros = à la progress bar
                        End If

                        Dim nbneig(maxphase - 1) As Integer
                        ' Neighbors.Bin is read as records of an Integer grain id, an Integer
                        ' neighbour count and that many Integer neighbour ids. Exactly nbgrain
                        ' records are read in order, so the file must hold at least that many.
                        ' File number 66 must be free on entry and is closed after the loop.
                        FileOpen(66, mypath & "\Neighbors.Bin", OpenMode.Binary)
                        Dim ks As Integer
                        Dim kv As Integer
                        Dim nbneig2() As Integer
                        ' Any earlier pair listing is deleted so the text file holds only this
                        ' run. Each same-phase pair is then written on one line as grain id,
                        ' neighbour id and disorientation in degrees.
                        If IO.File.Exists(DirName_TORVATRO & "\TORVATRO_OUT_Neighborsdeso.txt") Then
                            Dim file As New System.IO.FileInfo(DirName_TORVATRO & "\TORVATRO_OUT_Neighborsdeso.txt")
                            file.Delete()
                        End If
                        Dim objWriter As New System.IO.StreamWriter(DirName_TORVATRO & "\TORVATRO_OUT_Neighborsdeso.txt")
                        objWriter.WriteLine("IDgrain  IDneighbor Disor(°)")

                        ' desocouplenew and surfacecouplebis are jagged arrays with one row per
                        ' phase. Each row grows by one element per same-phase pair, so its length
                        ' always equals nbneig for that phase.
                        ReDim desocouple(maxphase - 1, 1)
                        ReDim surfacecouple(maxphase - 1, 1)
                        Dim desocouplenew(maxphase - 1)(), surfacecouplebis(maxphase - 1)() As Single
                        Dim matgrain1(2, 2), matgrain2(2, 2) As Single


                        For nb = 1 To nbgrain
                            ' 1.03--------------------------------lecture du grain
                            FileGet(66, ks) 'id du grain
                            ' matgrain1 is the orientation matrix built from the grain's three
                            ' Euler angles. Each neighbour's matrix is built the same way and
                            ' passed to DesoFromMat with the symmetry matrices of the shared
                            ' phase.
                            matgrain1 = EULER(GrEul(ks).fi1, GrEul(ks).fi, GrEul(ks).fi2) 'je remets sa matrice pour voir
                            FileGet(66, kv) ' nombre de voisin
                            ReDim nbneig2(kv - 1)
                            FileGet(66, nbneig2)
                            ' Grains of phase 0 are skipped, and within a grain only neighbours of
                            ' the same phase form a pair.
                            If GrPhase(ks) <> 0 Then
                                For i = 0 To kv - 1
                                    If GrPhase(ks) = GrPhase(nbneig2(i)) Then
                                        nbneig(GrPhase(ks) - 1) += 1
                                        ' ReDim Preserve grows both rows by one so the new pair
                                        ' can go at index nbneig - 1 for that phase.
                                        ReDim Preserve desocouplenew(GrPhase(ks) - 1)(nbneig(GrPhase(ks) - 1) - 1)
                                        ReDim Preserve surfacecouplebis(GrPhase(ks) - 1)(nbneig(GrPhase(ks) - 1) - 1)
                                        matgrain2 = EULER(GrEul(nbneig2(i)).fi1, GrEul(nbneig2(i)).fi, GrEul(nbneig2(i)).fi2) 'je relis les angles de successivement tout les voisins

                                        desocouplenew(GrPhase(ks) - 1)(nbneig(GrPhase(ks) - 1) - 1) = DesoFromMat(matgrain1, matgrain2, (lo_EBSD.LesMatSyms(GrPhase(ks) - 1)))
                                        ' The pair weight is the product of the two grains'
                                        ' surfaces; it is used instead of 1 when RB_NBfrac is off.
                                        surfacecouplebis(GrPhase(ks) - 1)(nbneig(GrPhase(ks) - 1) - 1) = surface(ks) * surface(nbneig2(i))

                                        ' Stored values are in radians; the text file gets degrees
                                        ' through the factor 180 / pi.
                                        objWriter.WriteLine(ks.ToString & "  " & nbneig2(i).ToString & "  " & (desocouplenew(GrPhase(ks) - 1)(nbneig(GrPhase(ks) - 1) - 1) * 180 / Math.PI).ToString)
                                    End If
                                Next
                            End If
                        Next
                        FileClose(66)

                        objWriter.Close()

                        ' nbvois is the largest pair count over all phases and sets the width of
                        ' the rectangular copy below.
                        Dim nbvois As Integer = Maxifromarray1DInt(nbneig)

                        ' The jagged rows are copied into a rectangle of maxphase rows. Phases
                        ' with fewer pairs keep zeros after their last filled slot; the binning
                        ' loop stops at nbneig(i) for each row.
                        ReDim lesdesocouples(maxphase - 1, nbvois)
                        For i = 0 To maxphase - 1
                            If desocouplenew(i) IsNot Nothing Then
                                For j = 0 To desocouplenew(i).Length - 1
                                    lesdesocouples(i, j) = desocouplenew(i)(j)
                                Next
                            End If
                        Next

                        ' No same-phase pair in any phase ends the computation before any class is
                        ' built.
                        If nbvois = 0 Then
                            GoTo ffin
                        End If

                        HistMin = Minifromarray(lesdesocouples)
                        HistMax = Maxifromarray(lesdesocouples)

                        ' The class count follows the largest per-phase pair count: 100 pairs give
                        ' 1 + 10 x 4.605 / 3, about 16.35 classes.
                        HistClas = 1 + 10 * System.Math.Log(nbvois) / 3

                        ' Manual bounds are typed in degrees and converted to radians, as in the
                        ' pixel branch.
                        If CB_minmax.Checked = True Then
                            HistMin = CSng(TB_min.Text) * Math.PI / 180
                        End If
                        If CB_minmax.Checked = True Then
                            HistMax = CSng(TB_max.Text) * Math.PI / 180
                        End If
                        HistAmpl = (HistMax - HistMin) / HistClas

                        If CB_Classes.Checked = True Then
                            HistClas = Convert.ToInt32(NUD_classes.Value)
                            If CB_minmax.Checked = True Then
                                HistMin = CSng(TB_min.Text) * Math.PI / 180
                            End If
                            If CB_minmax.Checked = True Then
                                HistMax = CSng(TB_max.Text) * Math.PI / 180
                            End If
                            HistAmpl = (HistMax - HistMin) / HistClas
                        End If

                        ' CB_interval again wins over CB_Classes; the width is typed in degrees
                        ' and the count is derived from the range.
                        If CB_interval.Checked = True Then
                            HistAmpl = (NUD_interval.Value) * Math.PI / 180
                            If CB_minmax.Checked = True Then
                                HistMin = CSng(TB_min.Text) * Math.PI / 180
                            End If
                            If CB_minmax.Checked = True Then
                                HistMax = CSng(TB_max.Text) * Math.PI / 180
                            End If
                            HistClas = (HistMax - HistMin) / HistAmpl
                        End If

                        If HistAmpl = 0 Then HistAmpl = 1

                        ReDim HistValNbKDE(HistClas - 1, maxphase - 1)

                        If CB_Kernel_Density_Estimation.Checked Then
                            For jj = 0 To maxphase - 1
                                ' For each phase the KDE input is that phase's full row of nbvois
                                ' entries from the rectangular copy.
                                Dim vect_de_point(nbvois - 1) As Single
                                For jj2 = 0 To nbvois - 1
                                    vect_de_point(jj2) = lesdesocouples(jj, jj2)
                                Next
                                Dim le_support() As Double = Enumerable.Range(0, CInt((HistMax - HistMin) / HistAmpl) + 1).Select(Function(ii) HistMin + CDbl(ii) * HistAmpl).ToArray
                                Dim la_bandwidth As Single = NUD_Bandwidth_KDE.Value * HistAmpl
                                Dim kde = KernelDensityEstimation(vect_de_point, le_support, la_bandwidth)
                                For jj2 = 0 To HistClas - 1
                                    HistValNbKDE(jj2, jj) = kde(jj2)
                                Next
                            Next
                        End If

                        ReDim HistValNb(HistClas - 1, maxphase - 1)
                        For i = 0 To maxphase - 1
                            For j = 0 To nbneig(i) - 1
                                ' The sums use phase 1 pairs only, which matches the division by
                                ' nbneig(0) further down.
                                If i = 0 Then
                                    La_somme += lesdesocouples(i, j)
                                    La_somme_carre += lesdesocouples(i, j) * lesdesocouples(i, j)
                                End If
                                ' Lower bound strict, upper bound inclusive. A value at HistMax goes
                                ' into the last class.
                                If lesdesocouples(i, j) > HistMin And lesdesocouples(i, j) <= HistMax Then
                                    ' Example: with HistMin 0, width 0.1 and a value of exactly
                                    ' 1.0 at HistMax, the quotient is 10 and Math.Min clamps it to
                                    ' class 9 when there are 10 classes.
                                    k = Math.Min(Int((lesdesocouples(i, j) - HistMin) / HistAmpl), HistClas - 1)
                                    If RB_NBfrac.Checked = True Then
                                        If k >= 0 And k < HistClas Then
                                            HistValNb(k, i) += 1
                                        End If
                                        If k >= 0 And k < HistClas Then
                                            letotal(i) += 1
                                        End If
                                    Else
                                        If k >= 0 And k < HistClas Then
                                            ' Area weighting adds the product of the two grain
                                            ' surfaces to both the class and the phase total, so
                                            ' the density stays normalised to 1.
                                            HistValNb(k, i) += surfacecouplebis(i)(j)
                                        End If
                                        If k >= 0 And k < HistClas Then
                                            letotal(i) += surfacecouplebis(i)(j)
                                        End If
                                    End If
                                End If
                            Next
                        Next

                        For i = 0 To maxphase - 1
                            For j = 0 To HistClas - 1
                                If letotal(i) > 0 Then
                                    ' Same per-degree density as in the pixel branch: count or
                                    ' weight, divided by total, divided by width in radians, times
                                    ' pi / 180.
                                    HistValNb(j, i) = HistValNb(j, i) / letotal(i) / HistAmpl * Math.PI / 180
                                Else
                                    HistValNb(j, i) = 0
                                End If
                            Next
                        Next

                        calcecartype()

                        ' A phase 1 with no pairs gives a zero mean and deviation instead of a
                        ' division by zero.
                        If nbneig(0) > 0 Then

                            La_somme /= nbneig(0)
                            La_somme_carre /= nbneig(0)
                            lecart = Math.Sqrt(La_somme_carre - La_somme * La_somme)
                        Else
                            La_somme = 0
                            lecart = 0
                        End If

                        ' Same running percentage as the neighbour branch, from class 1 onward.
                        If RB_Cumulative.Checked = True Then
                            For i = 1 To maxphase
                                Dim facteur As Single = HistAmpl
                                Dim Acumstat As Single = 0
                                For j = 1 To HistClas - 1
                                    Acumstat = Acumstat + HistValNb(j, i - 1) * facteur * 100
                                    HistValNb(j, i - 1) = Acumstat
                                Next
                            Next
                        End If

                    Case "Grains Disor. Uncorrelated"

                        ' Every pair of same-phase grains is compared, so the user is asked first.
                        ' Yes continues; No and Cancel enable the form again and leave without
                        ' touching the chart.
                        Dim myMsgBox As MessageBox = New MessageBox("This operation can take several minutes, do you want to launch it now ?", True, True, "info")
                        ' non correle
                        Select Case myMsgBox.ShowDialog() ' ShowDialog User cannot go back to parent untill closing msg
                            Case Windows.Forms.DialogResult.Yes
                            Case Windows.Forms.DialogResult.No
                                Me.Enabled = True
                                Exit Sub
                            Case Windows.Forms.DialogResult.Cancel
                                Me.Enabled = True
                                Exit Sub
                        End Select

                        CB_add_random.Visible = True
                        NUD_phase_distrib.Visible = True


                        If GrSize Is Nothing Then
                            Dim DETECT_GRAIN As New Grain_Detection()
                            ' Six steps are announced here against five in the other branches;
                            ' I_Step_G is raised by one before the pair loop, and both counters
                            ' are only reset at the end of this branch.
                            N_Step_G = 6 'nombre d'etapes pour la detection de grains
                            I_Step_G = 0 ' premiere etape de la detection de grains
                            DETECT_GRAIN.detectgr(False, True, False, True)
                        End If

                        Dim nbneig(maxphase - 1) As Integer

                        ' Up to 49 symmetry operators per phase are flattened into nine arrays,
                        ' one per DataTable column Item(0) to Item(8), so DesoFromMatnew receives
                        ' plain arrays plus the operator count k.
                        Dim matsym0(48), matsym1(48), matsym2(48), matsym3(48), matsym4(48), matsym5(48), matsym6(48), matsym7(48), matsym8(48) As Double
                        Dim nbcouplegrains As Integer = -1
                        Dim TB_desocouple(maxphase - 1, 1) As Single
                        Dim TB_surfacecouple(maxphase - 1, 1) As Single

                        Dim matgrain1listinguemat(8), matgrain2listinguemat(8) As Single
                        ' The first pass only counts same-phase pairs to size the arrays. For a
                        ' single phase with n grains it finds n(n - 1) / 2 pairs: 1000 grains give
                        ' 499500. The overall total bounds each phase row.
                        For i = 1 To nbgrain
                            For j = i + 1 To nbgrain
                                If GrPhase(i) = GrPhase(j) Then
                                    nbcouplegrains += 1
                                End If
                            Next
                        Next
                        ' Pairs are stored in their phase row, at the index counted by nbneig for
                        ' that phase. TB_surfacecouple uses the same row and index.
                        ReDim TB_desocouple(maxphase - 1, nbcouplegrains)
                        ' The upper index is the total count over all phases, so any single phase
                        ' row has room for its own pairs.
                        ReDim TB_surfacecouple(maxphase - 1, nbcouplegrains)

                        I_Step_G += 1
                        debut_PGB("Grains Disor. Uncorrelated", I_Step_G, N_Step_G)
                        ' En fait ici moins on a de symetries plus cela prend du temps de compuattion à cause de la condition 
                        ' Mais cela peut être quand meme plus rapide que l'operation couplee pour la distribution

                        nbcouplegrains = -1
                        For i = 1 To nbgrain
                            ' EULER1D returns the grain's orientation as nine values, matching the
                            ' nine flattened symmetry arrays.
                            matgrain1listinguemat = EULER1D(GrEul(i).fi1, GrEul(i).fi, GrEul(i).fi2)

                            ' k is the operator count for grain i's phase. Only same-phase grains
                            ' are paired below, so the same operators fit the second grain of each
                            ' pair.
                            k = lo_EBSD.LesMatSyms((GrPhase(i) - 1)).Rows.Count
                            For ik = 0 To k - 1 'CELA PERMET DE BOUCLER plus rapidement en linearisant les sym
                                matsym0(ik) = lo_EBSD.LesMatSyms((GrPhase(i) - 1)).Rows(ik).Item(0)
                                matsym1(ik) = lo_EBSD.LesMatSyms((GrPhase(i) - 1)).Rows(ik).Item(1)
                                matsym2(ik) = lo_EBSD.LesMatSyms((GrPhase(i) - 1)).Rows(ik).Item(2)
                                matsym3(ik) = lo_EBSD.LesMatSyms((GrPhase(i) - 1)).Rows(ik).Item(3)
                                matsym4(ik) = lo_EBSD.LesMatSyms((GrPhase(i) - 1)).Rows(ik).Item(4)
                                matsym5(ik) = lo_EBSD.LesMatSyms((GrPhase(i) - 1)).Rows(ik).Item(5)
                                matsym6(ik) = lo_EBSD.LesMatSyms((GrPhase(i) - 1)).Rows(ik).Item(6)
                                matsym7(ik) = lo_EBSD.LesMatSyms((GrPhase(i) - 1)).Rows(ik).Item(7)
                                matsym8(ik) = lo_EBSD.LesMatSyms((GrPhase(i) - 1)).Rows(ik).Item(8)
                            Next
                            ' The progress bar advances once per outer grain, not per pair.
                            active_PGB(i, nbgrain, I_Step_G, N_Step_G)
                            For j = i + 1 To nbgrain
                                If GrPhase(i) = GrPhase(j) Then
                                    matgrain2listinguemat = EULER1D(GrEul(j).fi1, GrEul(j).fi, GrEul(j).fi2)
                                    nbcouplegrains += 1
                                    nbneig(GrPhase(i) - 1) += 1
                                    ' nbneig counts pairs per phase and gives the next free slot
                                    ' in that phase's row; the surface product goes to the same
                                    ' row and slot.
                                    TB_desocouple(GrPhase(i) - 1, nbneig(GrPhase(i) - 1) - 1) = DesoFromMatnew(matgrain1listinguemat, matgrain2listinguemat, matsym0, matsym1, matsym2, matsym3, matsym4, matsym5, matsym6, matsym7, matsym8, k)
                                    TB_surfacecouple(GrPhase(i) - 1, nbneig(GrPhase(i) - 1) - 1) = surface(i) * surface(j)
                                End If
                            Next
                        Next

                        Dim nbvois As Integer = Maxifromarray1DInt(nbneig)
                        ReDim lesdesocouples(maxphase - 1, nbvois)
                        ' The assignment replaces the ReDim, so lesdesocouples takes the shape of
                        ' TB_desocouple: maxphase rows by the overall pair count plus one.
                        lesdesocouples = TB_desocouple
                        ' Without a single same-phase pair the computation ends here.
                        If nbvois = 0 Then
                            GoTo ffin
                        End If

                        HistMin = Minifromarray(lesdesocouples)
                        HistMax = Maxifromarray(lesdesocouples)


                        ' The count follows the largest per-phase pair count, as in the
                        ' neighbour-pair branch.
                        HistClas = 1 + 10 * System.Math.Log(nbvois) / 3

                        If CB_minmax.Checked = True Then
                            HistMin = CSng(TB_min.Text) * Math.PI / 180
                        End If
                        If CB_minmax.Checked = True Then
                            HistMax = CSng(TB_max.Text) * Math.PI / 180
                        End If
                        HistAmpl = (HistMax - HistMin) / HistClas

                        If CB_Classes.Checked = True Then
                            HistClas = Convert.ToInt32(NUD_classes.Value)
                            If CB_minmax.Checked = True Then
                                HistMin = CSng(TB_min.Text) * Math.PI / 180
                            End If
                            If CB_minmax.Checked = True Then
                                HistMax = CSng(TB_max.Text) * Math.PI / 180
                            End If
                            HistAmpl = (HistMax - HistMin) / HistClas
                        End If

                        ' CB_interval wins over CB_Classes; the width is typed in degrees and
                        ' converted to radians.
                        If CB_interval.Checked = True Then
                            HistAmpl = (NUD_interval.Value) * Math.PI / 180
                            If CB_minmax.Checked = True Then
                                HistMin = CSng(TB_min.Text) * Math.PI / 180
                            End If
                            If CB_minmax.Checked = True Then
                                HistMax = CSng(TB_max.Text) * Math.PI / 180
                            End If
                            HistClas = (HistMax - HistMin) / HistAmpl
                        End If

                        If HistAmpl = 0 Then HistAmpl = 1

                        ReDim HistValNbKDE(HistClas - 1, maxphase - 1)

                        If CB_Kernel_Density_Estimation.Checked Then
                            For jj = 0 To maxphase - 1
                                ' The KDE input for each phase is its row cut to the first nbvois
                                ' entries.
                                Dim vect_de_point(nbvois - 1) As Single
                                For jj2 = 0 To nbvois - 1
                                    vect_de_point(jj2) = lesdesocouples(jj, jj2)
                                Next
                                Dim le_support() As Double = Enumerable.Range(0, CInt((HistMax - HistMin) / HistAmpl) + 1).Select(Function(ii) HistMin + CDbl(ii) * HistAmpl).ToArray
                                Dim la_bandwidth As Single = NUD_Bandwidth_KDE.Value * HistAmpl
                                Dim kde = KernelDensityEstimation(vect_de_point, le_support, la_bandwidth)
                                For jj2 = 0 To HistClas - 1
                                    HistValNbKDE(jj2, jj) = kde(jj2)
                                Next
                            Next
                        End If

                        ReDim HistValNb(HistClas - 1, maxphase - 1)
                        For i = 0 To maxphase - 1
                            For j = 0 To nbneig(i) - 1

                                If lesdesocouples(i, j) > HistMin And lesdesocouples(i, j) <= HistMax Then
                                    ' Same clamped class index as in the neighbour-pair branch.
                                    k = Math.Min(Int((lesdesocouples(i, j) - HistMin) / HistAmpl), HistClas - 1)
                                    If RB_NBfrac.Checked = True Then
                                        If k >= 0 And k < HistClas Then
                                            HistValNb(k, i) += 1
                                        End If
                                        If k >= 0 And k < HistClas Then
                                            letotal(i) += 1
                                        End If
                                    Else
                                        If k >= 0 And k < HistClas Then
                                            HistValNb(k, i) += TB_surfacecouple(i, j)
                                        End If
                                        If k >= 0 And k < HistClas Then
                                            letotal(i) += TB_surfacecouple(i, j)
                                        End If
                                    End If
                                End If
                            Next
                        Next

                        For i = 0 To maxphase - 1
                            For j = 0 To HistClas - 1
                                If letotal(i) > 0 Then
                                    ' Same per-degree density scaling as the other angle branches.
                                    HistValNb(j, i) = HistValNb(j, i) / letotal(i) / HistAmpl * Math.PI / 180
                                Else
                                    HistValNb(j, i) = 0
                                End If
                            Next
                        Next

                        ' The mean and deviation come from average2D over the whole pair array.
                        With average2D(lesdesocouples)
                            La_somme = .moy
                            lecart = .ecartype
                        End With
                        If RB_Cumulative.Checked = True Then
                            For i = 1 To maxphase
                                Dim facteur As Single = HistAmpl
                                Dim Acumstat As Single = 0
                                For j = 1 To HistClas - 1
                                    Acumstat = Acumstat + HistValNb(j, i - 1) * facteur * 100
                                    HistValNb(j, i - 1) = Acumstat
                                Next
                            Next
                        End If
                        ' Closes the progress bar and clears the step counters set for this
                        ' branch.
                        fin_PGB()
                        N_Step_G = 0
                        I_Step_G = 0
                    Case Else


                        'tableau contenant le temporaire
                        Dim tmpArray(lo_EBSD.NbpixX, lo_EBSD.NbpixY) As Single
                        'boucle sur les maps pour trouver la bonne

                        For Each m In listmap
                            ' Finds the map whose title equals the tree label; tmpArray then takes
                            ' that map's data, indexed by (x, y). When no title matches, tmpArray
                            ' stays the zero-filled array declared above.
                            If m.titre = treetext Then
                                tmpArray = m.lesdonneesdelamap
                                ' Per-grain values need the grain arrays, so detection runs when
                                ' GrSize is not built yet. currentmap is then set back to the map
                                ' being binned and redrawn on the main interface.
                                If CB_distrib_per_grain.Checked Then
                                    If GrSize Is Nothing Then
                                        Dim new_map As New MAP
                                        Dim mapold As MAP
                                        mapold = m
                                        Dim DETECT_GRAIN As New Grain_Detection()
                                        N_Step_G = 5 'nombre d'etapes pour la detection de grains
                                        I_Step_G = 0 ' premiere etape de la detection de grains
                                        DETECT_GRAIN.detectgr(False, True, False, True)
                                        N_Step_G = 0 'flag sur le nombre d'etapes 0 si l'on ne fait pas de grain detection
                                        I_Step_G = 0 ' en gros = à la progress bar

                                        currentmap = mapold
                                        EBSD_Interface.redraw(currentmap)
                                    End If
                                End If

                                If CB_distrib_per_grain.Checked Then
                                    ' With per-grain mode, the pixel array is passed through
                                    ' average_per_grain_2D before binning.
                                    tmpArray = average_per_grain_2D(tmpArray)
                                End If
                            End If
                        Next

                        ' RB_NBfrac bins one value per grain, indexed 1 to nbgrain. Otherwise
                        ' every pixel counts, so regions with more pixels weigh more.
                        If RB_NBfrac.Checked Then

                            Dim nbgrainARRAY() As Single
                            ReDim nbgrainARRAY(nbgrain)

                            nbgrainARRAY = average_per_grain_2D_nbgrain(tmpArray)
                            Dim nbp As Integer = nbgrain
                            If nbp = 0 Then
                                GoTo ffin
                            End If
                            HistMin = Minifromarray1D(nbgrainARRAY)
                            HistMax = Maxifromarray1D(nbgrainARRAY)

                            If HistMax = 999 Then
                                HistMax = 45
                            End If

                            ' Map values are not angles, so manual bounds and the interval width
                            ' are used as typed, with no degree conversion anywhere in this case.
                            HistClas = 1 + 10 * System.Math.Log(nbp) / 3

                            HistClas = 1 + 10 * System.Math.Log(nbp) / 3
                            If CB_minmax.Checked = True Then
                                HistMin = CSng(TB_min.Text)
                            End If
                            If CB_minmax.Checked = True Then
                                HistMax = CSng(TB_max.Text)
                            End If
                            HistAmpl = (HistMax - HistMin) / HistClas

                            If CB_Classes.Checked = True Then
                                HistClas = Convert.ToInt32(NUD_classes.Value)
                                If CB_minmax.Checked = True Then
                                    HistMin = CSng(TB_min.Text)
                                End If
                                If CB_minmax.Checked = True Then
                                    HistMax = CSng(TB_max.Text)
                                End If
                                HistAmpl = (HistMax - HistMin) / HistClas
                            End If

                            If CB_interval.Checked = True Then
                                HistAmpl = (NUD_interval.Value)
                                If CB_minmax.Checked = True Then
                                    HistMin = CSng(TB_min.Text)
                                End If
                                If CB_minmax.Checked = True Then
                                    HistMax = CSng(TB_max.Text)
                                End If
                                HistClas = (HistMax - HistMin) / HistAmpl
                            End If
                            If HistAmpl = 0 Then HistAmpl = 1

                            ReDim HistValNbKDE(HistClas - 1, maxphase - 1)

                            If CB_Kernel_Density_Estimation.Checked Then
                                ' The KDE input takes every grain value, including grains of phase
                                ' 0 and values outside the range.
                                Dim vect_de_point(nbgrain - 1) As Single
                                For i = 1 To nbgrain
                                    vect_de_point(i - 1) = nbgrainARRAY(i)
                                Next
                                For jj = 0 To maxphase - 1

                                    Dim le_support() As Double = Enumerable.Range(0, CInt((HistMax - HistMin) / HistAmpl) + 1).Select(Function(ii) HistMin + CDbl(ii) * HistAmpl).ToArray
                                    Dim la_bandwidth As Single = NUD_Bandwidth_KDE.Value * HistAmpl
                                    Dim kde = KernelDensityEstimation(vect_de_point, le_support, la_bandwidth)
                                    For jj2 = 0 To HistClas - 1
                                        HistValNbKDE(jj2, jj) = kde(jj2)
                                    Next
                                Next
                            End If


                            ReDim HistValNb(HistClas - 1, maxphase - 1)

                            For i = 1 To nbgrain
                                ' The lower bound is strict and the upper bound inclusive;
                                ' Math.Min sends a value at HistMax into the last class.
                                If nbgrainARRAY(i) > HistMin And nbgrainARRAY(i) <= HistMax And GrPhase(i) <> 0 Then
                                    j = Math.Min(Int((nbgrainARRAY(i) - HistMin) / HistAmpl), HistClas - 1)
                                    If RB_NBfrac.Checked = True Then
                                        If j >= 0 And j < HistClas Then
                                            HistValNb(j, GrPhase(i) - 1) += 1
                                        End If
                                        If j >= 0 And j < HistClas Then
                                            letotal(GrPhase(i) - 1) += 1
                                        End If

                                    Else
                                        If j >= 0 And j < HistClas Then
                                            HistValNb(j, GrPhase(i) - 1) += surface(i)
                                        End If
                                        If j >= 0 And j < HistClas Then
                                            letotal(GrPhase(i) - 1) += surface(i)
                                        End If
                                    End If
                                End If
                            Next
                            For i = 0 To maxphase - 1
                                For j = 0 To HistClas - 1
                                    If letotal(i) > 0 Then
                                        ' No pi / 180 factor, since map values are not in radians.
                                        HistValNb(j, i) = HistValNb(j, i) / letotal(i) / HistAmpl
                                    Else
                                        HistValNb(j, i) = 0
                                    End If
                                Next
                            Next
                            calcecartype()
                            ' The mean and deviation shown later come from calcecartype; La_somme
                            ' and lecart here come from average1D over the grain values.
                            With average1D(nbgrainARRAY)
                                La_somme = .moy
                                lecart = .ecartype
                            End With
                            Dim temparray(nbgrain) As Single
                            For i = 1 To nbgrain
                                temparray(i) = nbgrainARRAY(i) / lecart
                            Next
                            average1D(temparray)
                            ' Same running percentage as the other branches, starting at class 1.
                            If RB_Cumulative.Checked = True Then
                                For i = 1 To maxphase
                                    Dim facteur As Single = HistAmpl
                                    Dim Acumstat As Single = 0
                                    For j = 1 To HistClas - 1
                                        Acumstat = Acumstat + HistValNb(j, i - 1) * facteur * 100
                                        HistValNb(j, i - 1) = Acumstat
                                    Next
                                Next
                            End If

                        Else ' en fonction de la surface
                            ' The per-pixel case needs at least one pixel; otherwise the jump to
                            ' ffin only re-enables the form.
                            Dim nbp As Integer = lo_EBSD.nbpix
                            If nbp = 0 Then
                                GoTo ffin
                            End If
                            HistMin = Minifromarray(tmpArray)
                            HistMax = Maxifromarray(tmpArray)

                            If HistMax = 999 Then
                                HistMax = 45
                            End If

                            ' The class count follows the number of pixels: 10000 pixels give 1 +
                            ' 10 x 9.21 / 3, about 31.7 classes.
                            HistClas = 1 + 10 * System.Math.Log(nbp) / 3

                            HistClas = 1 + 10 * System.Math.Log(nbp) / 3
                            If CB_minmax.Checked = True Then
                                HistMin = CSng(TB_min.Text)
                            End If
                            If CB_minmax.Checked = True Then
                                HistMax = CSng(TB_max.Text)
                            End If
                            HistAmpl = (HistMax - HistMin) / HistClas

                            If CB_Classes.Checked = True Then
                                HistClas = Convert.ToInt32(NUD_classes.Value)
                                If CB_minmax.Checked = True Then
                                    HistMin = CSng(TB_min.Text)
                                End If
                                If CB_minmax.Checked = True Then
                                    HistMax = CSng(TB_max.Text)
                                End If
                                HistAmpl = (HistMax - HistMin) / HistClas
                            End If

                            If CB_interval.Checked = True Then
                                HistAmpl = (NUD_interval.Value)
                                If CB_minmax.Checked = True Then
                                    HistMin = CSng(TB_min.Text)
                                End If
                                If CB_minmax.Checked = True Then
                                    HistMax = CSng(TB_max.Text)
                                End If
                                HistClas = (HistMax - HistMin) / HistAmpl
                            End If
                            If HistAmpl = 0 Then HistAmpl = 1

                            ReDim HistValNbKDE(HistClas - 1, maxphase - 1)

                            If CB_Kernel_Density_Estimation.Checked Then
                                ' Points are taken over the whole grid in x-major order with no
                                ' range or phase filter. The array is sized by nbpix, so NbpixX x
                                ' NbpixY must not exceed nbpix.
                                Dim vect_de_point(lo_EBSD.nbpix - 1) As Single
                                Dim ix As Integer = -1
                                For i = 0 To lo_EBSD.NbpixX - 1
                                    For p = 0 To lo_EBSD.NbpixY - 1
                                        ix += 1
                                        vect_de_point(ix) = tmpArray(i, p)
                                    Next
                                Next
                                For jj = 0 To maxphase - 1
                                    Dim le_support() As Double = Enumerable.Range(0, CInt((HistMax - HistMin) / HistAmpl) + 1).Select(Function(ii) HistMin + CDbl(ii) * HistAmpl).ToArray
                                    Dim la_bandwidth As Single = NUD_Bandwidth_KDE.Value * HistAmpl
                                    Dim kde = KernelDensityEstimation(vect_de_point, le_support, la_bandwidth)
                                    For jj2 = 0 To HistClas - 1
                                        HistValNbKDE(jj2, jj) = kde(jj2)
                                    Next
                                Next
                            End If

                            ReDim HistValNb(HistClas - 1, maxphase - 1)

                            For i = 0 To lo_EBSD.NbpixX - 1
                                For p = 0 To lo_EBSD.NbpixY - 1
                                    ' Both bounds are strict here, so values exactly at HistMin or
                                    ' HistMax are left out, and phase 0 pixels are skipped.
                                    If tmpArray(i, p) < HistMax And tmpArray(i, p) > HistMin And lo_EBSD.Phase(i, p) <> 0 Then
                                        j = Int((tmpArray(i, p) - HistMin) / HistAmpl)
                                        If j >= 0 And j < HistClas Then
                                            HistValNb(j, lo_EBSD.Phase(i, p) - 1) += 1
                                        End If
                                        If j >= 0 And j < HistClas Then
                                            letotal(lo_EBSD.Phase(i, p) - 1) += 1
                                        End If
                                    End If
                                Next
                            Next
                            For i = 0 To maxphase - 1
                                For j = 0 To HistClas - 1
                                    If letotal(i) > 0 Then
                                        ' Density per map unit: count divided by phase total and
                                        ' by width.
                                        HistValNb(j, i) = HistValNb(j, i) / letotal(i) / HistAmpl
                                    Else
                                        HistValNb(j, i) = 0
                                    End If
                                Next
                            Next
                            calcecartype()

                            With average2D(tmpArray)
                                La_somme = .moy
                                lecart = .ecartype
                            End With
                            Dim tempArray2(lo_EBSD.NbpixX, lo_EBSD.NbpixY) As Single
                            For i = 0 To lo_EBSD.NbpixX - 1
                                For p = 0 To lo_EBSD.NbpixY - 1
                                    tempArray2(i, p) = tmpArray(i, p) / lecart
                                Next
                            Next
                            average2D(tempArray2)
                            ' entropydistrib receives the density array before any cumulative
                            ' conversion.
                            entropydistrib(HistValNb)
                            ' Same running percentage as the other branches, from class 1 onward.
                            If RB_Cumulative.Checked = True Then
                                For i = 1 To maxphase
                                    Dim facteur As Single = HistAmpl
                                    Dim Acumstat As Single = 0
                                    For j = 1 To HistClas - 1
                                        Acumstat = Acumstat + HistValNb(j, i - 1) * facteur * 100
                                        HistValNb(j, i - 1) = Acumstat
                                    Next
                                Next
                            End If
                        End If
                End Select

                ' Probability mode multiplies densities by the class width so each class holds a
                ' share: a map density of 0.5 at width 0.2 gives 0.1. KDE values are scaled the
                ' same way, and phases with no total get zeros.
                If CB_probability.Checked = True Then
                    For i = 0 To maxphase - 1
                        For j = 0 To HistClas - 1
                            If CB_Kernel_Density_Estimation.Checked = True Then HistValNbKDE(j, i) = HistValNbKDE(j, i) * HistAmpl
                            If letotal(i) > 0 Then
                                HistValNb(j, i) = HistValNb(j, i) * HistAmpl
                            Else
                                HistValNb(j, i) = 0
                            End If
                        Next
                    Next
                End If

                ' Averages each class over all phases into column 0 and then sets maxphase to 1,
                ' so only that column is plotted and tabulated. Phases with no data still count in
                ' the divisor.
                If CB_All_phases.Checked = True Then
                    For j = 0 To HistClas - 1
                        Dim som As Single = 0
                        For i = 0 To maxphase - 1
                            som += HistValNb(j, i)
                        Next
                        HistValNb(j, 0) = som / maxphase
                    Next
                    If CB_Kernel_Density_Estimation.Checked = True Then
                        For j = 0 To HistClas - 1
                            Dim somKDE As Single = 0
                            For i = 0 To maxphase - 1
                                somKDE += HistValNbKDE(j, i)
                            Next
                            HistValNbKDE(j, 0) = somKDE / maxphase
                        Next
                    End If

                    maxphase = 1

                End If

                ' With no class there is nothing to plot; the message is shown, the form is
                ' enabled again, and the method ends before touching the chart.
                If HistClas = 0 Then
                    Dim myMsgBox As MessageBox = New MessageBox("There is nothing to plot, please choose another map", False, False, "info")
                    Dim le_resultat = myMsgBox.ShowDialog() ' ShowDialog User cannot go back to parent untill closing msg
                    Select Case le_resultat
                        Case Windows.Forms.DialogResult.Yes
                        Case Windows.Forms.DialogResult.No
                    End Select
                    Me.Enabled = True
                    Exit Sub
                End If


                ' When the count was chosen automatically, the spinner is updated to show the
                ' count actually used.
                If CB_Classes.Checked = False Then NUD_classes.Value = HistClas

                ' le_max is taken before any plotting and becomes the top of the y axis, except
                ' for maps, which recompute it below.
                le_max = Maxifromarray(HistValNb)

                Dim chartareatemp As New System.Windows.Forms.DataVisualization.Charting.ChartArea()

                CartesianChart1.Series.Clear()

                ' Both series arrays are sized maxphase + 1 and used from index 1, so series i
                ' belongs to phase i and takes its title from les_phases(i - 1).
                Dim La_serie(maxphase) As LiveCharts.Wpf.LineSeries
                Dim La_serieKDE(maxphase) As LiveCharts.Wpf.LineSeries

                For i = 1 To maxphase

                    La_serie(i) = New LiveCharts.Wpf.LineSeries
                    La_serie(i).Title = lo_EBSD.les_phases(i - 1).Nom

                    La_serie(i).Values = New LiveCharts.ChartValues(Of LiveCharts.Defaults.ObservablePoint)

                    La_serie(i).PointGeometry = LiveCharts.Wpf.DefaultGeometries.Circle

                    CartesianChart1.Series.Add(La_serie(i))
                    ' The KDE series shares its phase's title and is added right after the
                    ' histogram series.
                    If CB_Kernel_Density_Estimation.Checked = True Then
                        La_serieKDE(i) = New LiveCharts.Wpf.LineSeries
                        La_serieKDE(i).Title = lo_EBSD.les_phases(i - 1).Nom
                        La_serieKDE(i).Values = New LiveCharts.ChartValues(Of LiveCharts.Defaults.ObservablePoint)
                        La_serieKDE(i).PointGeometry = LiveCharts.Wpf.DefaultGeometries.Circle
                        CartesianChart1.Series.Add(La_serieKDE(i))
                    End If
                Next


                ' Applied after binning, so it only keeps axis ranges and shown bounds from
                ' collapsing to a single value.
                If HistMin = HistMax Then
                    HistMax = HistMin + 1
                End If
                Select Case treetext
                    Case "Disorientation", "Grains Disor. Uncorrelated", "Grains Disorientations"
                        ' Shown bounds are converted back to degrees and rounded to two decimals;
                        ' typed bounds are left untouched.
                        If CB_minmax.Checked = False Then
                            TB_min.Text = Math.Round(HistMin * 180 / Math.PI, 2).ToString
                            TB_max.Text = Math.Round(HistMax * 180 / Math.PI, 2).ToString
                        End If

                        Dim lesSupportAttendus(HistClas - 1) As Single

                        For i = 1 To maxphase
                            For j = 0 To HistClas - 1
                                ' Angle classes are plotted at their upper edge in degrees: with
                                ' HistMin 0 and 1 degree classes, class 0 is drawn at 1 and class
                                ' 4 at 5.
                                La_serie(i).Values.Add(New LiveCharts.Defaults.ObservablePoint(Math.Round((j + 1) * HistAmpl * 180 / Math.PI + HistMin * 180 / Math.PI, 2), HistValNb(j, i - 1)))
                                If CB_Kernel_Density_Estimation.Checked = True Then

                                    La_serieKDE(i).Values.Add(New LiveCharts.Defaults.ObservablePoint(Math.Round((j + 1) * HistAmpl * 180 / Math.PI + HistMin * 180 / Math.PI, 2), HistValNbKDE(j, i - 1)))
                                End If

                            Next
                        Next


                    Case "phase", "Number of Neighbors"

                        If CB_minmax.Checked = False Then
                            TB_min.Text = HistMin.ToString
                            TB_max.Text = HistMax.ToString
                        End If
                        For i = 1 To maxphase
                            For j = 0 To HistClas - 1

                                ' These classes are plotted at their lower edge: with unit width,
                                ' class j is drawn at j, so a count of 3 neighbours appears at x =
                                ' 3.
                                La_serie(i).Values.Add(New LiveCharts.Defaults.ObservablePoint(Math.Round(j * HistAmpl + HistMin, 2), HistValNb(j, i - 1)))
                                If CB_Kernel_Density_Estimation.Checked = True Then
                                    La_serieKDE(i).Values.Add(New LiveCharts.Defaults.ObservablePoint(Math.Round(j * HistAmpl + HistMin, 2), HistValNbKDE(j, i - 1)))
                                End If
                            Next
                        Next

                    Case Else

                        If CB_minmax.Checked = False Then
                            ' Large magnitudes are shown in scientific notation: 123456 appears as
                            ' 1.23e5.
                            If Math.Abs(HistMin) < 10000 Then TB_min.Text = HistMin.ToString Else TB_min.Text = HistMin.ToString("0.00e0")

                            If Math.Abs(HistMax) < 10000 Then TB_max.Text = HistMax.ToString Else TB_max.Text = HistMax.ToString("0.00e0")

                        End If
                        For i = 1 To maxphase
                            For j = 0 To HistClas - 1
                                La_serie(i).Values.Add(New LiveCharts.Defaults.ObservablePoint(j * HistAmpl + HistMin, HistValNb(j, i - 1)))
                                If CB_Kernel_Density_Estimation.Checked = True Then
                                    La_serieKDE(i).Values.Add(New LiveCharts.Defaults.ObservablePoint(j * HistAmpl + HistMin, HistValNbKDE(j, i - 1)))
                                End If
                            Next
                        Next


                End Select

                ' A near-zero maximum is raised to 0.01 so the y axis keeps a visible range.
                If le_max < 0.001 Then le_max = 0.01
                CartesianChart1.AxisX.Clear()
                CartesianChart1.AxisY.Clear()
                Dim xaxes As New LiveCharts.Wpf.Axis
                Dim yaxes As New LiveCharts.Wpf.Axis

                xaxes.Title = treetext

                xaxes.FontSize = 16
                yaxes.FontSize = 16
                yaxes.MinValue = 0
                yaxes.MaxValue = le_max

                CartesianChart1.AxisX.Add(xaxes)
                CartesianChart1.AxisY.Add(yaxes)

                Select Case treetext
                    ' Every branch ends with the same y titles: a density title, or "Probability"
                    ' when CB_probability is checked.
                    Case "Number of Neighbors", "Grains Disorientations", "Grains Disor. Uncorrelated"

                        If RB_NBfrac.Checked = True Then
                            yaxes.Title = "Probability Density Function"
                            If CB_probability.Checked = True Then
                                yaxes.Title = "Probability"
                            End If
                        Else
                            yaxes.Title = "Probability Density Function"
                            If CB_probability.Checked = True Then
                                yaxes.Title = "Probability"
                            End If
                        End If
                    Case Else
                        yaxes.Title = "Probability Density Function"
                        If CB_probability.Checked = True Then
                            yaxes.Title = "Probability"
                        End If
                End Select
                Select Case treetext
                    Case "Disorientation", "Grains Disor. Uncorrelated", "Grains Disorientations"
                        xaxes.MinValue = HistMin * 180 / Math.PI
                        ' The angle axis is in degrees and runs two class widths past HistMax,
                        ' leaving room for the last upper-edge point.
                        xaxes.MaxValue = (HistMax + 2 * HistAmpl) * 180 / Math.PI
                    Case "Number of Neighbors"
                        xaxes.MinValue = Math.Round(0, 0)
                        ' The neighbour axis runs from 0 to one class past the largest count,
                        ' rounded to a whole number.
                        xaxes.MaxValue = Math.Round(HistMax + HistAmpl, 0)
                    Case Else
                        xaxes.MinValue = HistMin
                        xaxes.MaxValue = HistMax + 2 * HistAmpl
                        ' For maps the y axis is rescaled to 5% above the highest class, replacing
                        ' le_max.
                        yaxes.MaxValue = Maxifromarray(HistValNb) * 1.05

                        If yaxes.MinValue = yaxes.MaxValue Then yaxes.MaxValue = yaxes.MinValue + 1

                End Select

                Select Case treetext
                    Case "Disorientation", "Grains Disorientations", "Grains Disor. Uncorrelated"
                        ' One table row per class; each phase's x, value and integral columns are
                        ' filled by index below.
                        DataGridView1.RowCount = HistClas
                        ' Three columns per phase: x, value and running integral. KDE adds one
                        ' column per phase after all of them.
                        DataGridView1.ColumnCount = 3 * maxphase
                        If CB_Kernel_Density_Estimation.Checked = True Then
                            DataGridView1.ColumnCount = 4 * maxphase
                        End If
                        For i = 1 To maxphase
                            For j = 0 To HistClas - 1
                                ' The x value is read back from the chart series, so table and
                                ' chart always show the same positions.
                                DataGridView1.Rows(j).Cells((i - 1) * 3).Value = La_serie(i).Values(j).X
                                DataGridView1.Rows(j).Cells((i - 1) * 3 + 1).Value = HistValNb(j, i - 1)
                                If CB_Kernel_Density_Estimation.Checked = True Then
                                    DataGridView1.Rows(j).Cells(3 * CInt(maxphase) + i - 1).Value = HistValNbKDE(j, i - 1)
                                End If

                            Next
                            If La_serie(i).Values.Count > 1 Then
                                ' procval is the x step between the first two plotted points,
                                ' equal to the class width in plot units. The integral adds
                                ' density times step times 100: 0.05 per degree with 1 degree
                                ' classes adds 5% per class. With CB_probability the values are
                                ' already shares, so a step of 1 is used.
                                Dim procval As Single = La_serie(i).Values(1).X - La_serie(i).Values(0).X
                                If CB_probability.Checked = True Then
                                    procval = 1
                                End If
                                For j = 0 To HistClas - 1
                                    Dim SOM As Single = 0
                                    For k = 0 To j
                                        SOM += HistValNb(k, i - 1) * procval * 100
                                    Next
                                    DataGridView1.Rows(j).Cells((i - 1) * 3 + 2).Value = Math.Round(SOM, 2)
                                Next
                            Else
                                ' With a single class, its integral is written directly as 100%.
                                DataGridView1.Rows(0).Cells((i - 1) * 3 + 2).Value = Math.Round(100, 2)
                            End If
                        Next
                    Case "Number of Neighbors"
                        DataGridView1.RowCount = HistClas
                        DataGridView1.ColumnCount = 3 * maxphase
                        If CB_Kernel_Density_Estimation.Checked = True Then
                            DataGridView1.ColumnCount = 4 * maxphase
                        End If
                        For i = 1 To maxphase
                            For j = 0 To HistClas - 1
                                DataGridView1.Rows(j).Cells((i - 1) * 3).Value = La_serie(i).Values(j).X
                                DataGridView1.Rows(j).Cells((i - 1) * 3 + 1).Value = HistValNb(j, i - 1)
                                If CB_Kernel_Density_Estimation.Checked = True Then
                                    DataGridView1.Rows(j).Cells(3 * CInt(maxphase) + i - 1).Value = HistValNbKDE(j, i - 1)
                                End If

                            Next
                            If La_serie(i).Values.Count > 1 Then
                                ' Same integral as the angle case, with the step in neighbour
                                ' counts.
                                Dim procval As Single = La_serie(i).Values(1).X - La_serie(i).Values(0).X
                                If CB_probability.Checked = True Then
                                    procval = 1
                                End If
                                For j = 0 To HistClas - 1
                                    Dim SOM As Single = 0
                                    For k = 0 To j
                                        SOM += HistValNb(k, i - 1) * procval * 100
                                    Next
                                    DataGridView1.Rows(j).Cells((i - 1) * 3 + 2).Value = Math.Round(SOM, 2)
                                Next
                            Else
                                DataGridView1.Rows(0).Cells((i - 1) * 3 + 2).Value = Math.Round(100, 2)
                            End If
                        Next
                    Case Else
                        DataGridView1.RowCount = HistClas
                        DataGridView1.ColumnCount = 3 * maxphase
                        If CB_Kernel_Density_Estimation.Checked = True Then
                            DataGridView1.ColumnCount = 4 * maxphase
                        End If
                        For i = 1 To maxphase
                            For j = 0 To HistClas - 1
                                DataGridView1.Rows(j).Cells((i - 1) * 3).Value = La_serie(i).Values(j).X
                                DataGridView1.Rows(j).Cells((i - 1) * 3 + 1).Value = HistValNb(j, i - 1)
                                If CB_Kernel_Density_Estimation.Checked = True Then
                                    DataGridView1.Rows(j).Cells(3 * CInt(maxphase) + i - 1).Value = HistValNbKDE(j, i - 1)
                                End If

                            Next
                            If La_serie(i).Values.Count > 1 Then
                                Dim procval As Single = La_serie(i).Values(1).X - La_serie(i).Values(0).X
                                If CB_probability.Checked = True Then
                                    procval = 1
                                End If
                                For j = 0 To HistClas - 1
                                    ' In cumulative mode the map branches already hold running
                                    ' percentages, so they are copied as they are.
                                    If RB_Cumulative.Checked = True Then
                                        DataGridView1.Rows(j).Cells((i - 1) * 3 + 2).Value = HistValNb(j, i - 1)
                                    Else
                                        Dim SOM As Single = 0
                                        For k = 0 To j
                                            SOM += HistValNb(k, i - 1) * procval * 100
                                        Next
                                        DataGridView1.Rows(j).Cells((i - 1) * 3 + 2).Value = Math.Round(SOM, 2)
                                    End If
                                Next
                            Else
                                DataGridView1.Rows(0).Cells((i - 1) * 3 + 2).Value = Math.Round(100, 2)
                            End If
                        Next
                End Select

                ' For the "Phase" label only one set of headers is written.
                If treetext = "Phase" Then maxphase = 1
                For i = 1 To maxphase
                    DataGridView1.Columns(3 * (i - 1)).HeaderText = treetext
                    DataGridView1.Columns(3 * (i - 1) + 1).HeaderText = "Phase " & i.ToString
                    DataGridView1.Columns(3 * (i - 1) + 2).HeaderText = "Integral (%)"
                    DataGridView1.Columns(3 * (i - 1)).Width = 100
                    DataGridView1.Columns(3 * (i - 1) + 1).Width = 100
                    DataGridView1.Columns(3 * (i - 1) + 2).Width = 100
                    If CB_Kernel_Density_Estimation.Checked = True Then
                        ' With KDE on, ColumnCount is 4 x maxphase, so ColumnCount \ 4 equals
                        ' maxphase and the header lands on column 3 x maxphase + i - 1, the same
                        ' column filled above.
                        DataGridView1.Columns(3 * (DataGridView1.ColumnCount \ 4) + i - 1).HeaderText = "K.D.E."
                        DataGridView1.Columns(3 * (DataGridView1.ColumnCount \ 4) + i - 1).Width = 100
                    End If


                Next

                DataGridView1.DefaultCellStyle.BackColor = Color.FromArgb(255, 34, 46, 54)
                DataGridView1.DefaultCellStyle.ForeColor = Color.DodgerBlue
                DataGridView1.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter


                DataGridView1.Visible = True
                CartesianChart1.Visible = True
                btn_snap_distrib.Visible = True
                lbl_snap.Visible = True
                Select Case treetext
                    Case "Number of Neighbors"
                        ' The statistics label stays hidden when the deviation is infinite or not
                        ' a number; the jump skips straight to legend setup.
                        If Single.IsInfinity(ecartype) Then GoTo ffinbis
                        If Not IsNumeric(ecartype) Then GoTo ffinbis
                        If Single.IsNaN(ecartype) Then GoTo ffinbis
                        lbl_moy.Text = "Average = " & Single_to_string_max(moyenne) & "      Standart Dev. = " & Single_to_string_max(ecartype) & vbCr & "Skewness = " & Single_to_string_max(skewness) & "      Excess Kurtosis = " & Single_to_string_max(kurtosis)
                        lbl_moy.Visible = True

                        GoTo ffinbis
                    Case "Disorientation", "Grains Disor. Uncorrelated", "Grains Disorientations"
                        If Single.IsInfinity(ecartype) = True Then GoTo ffinbis
                        If Not IsNumeric(ecartype) Then GoTo ffinbis
                        If Single.IsNaN(ecartype) Then GoTo ffinbis
                        ' Angle statistics are converted to degrees and rounded to seven places;
                        ' skewness and kurtosis are shown as they are.
                        lbl_moy.Text = "Average = " & Math.Round(moyenne * 180 / Math.PI, 7).ToString & "      Standart Dev. = " & Math.Round(ecartype * 180 / Math.PI, 7).ToString & vbCr & "Skewness = " & Single_to_string_max(skewness) & "      Excess Kurtosis = " & Single_to_string_max(kurtosis)
                        lbl_moy.Visible = True

                        lbl_moy.Visible = False
                        ' The reference curve is drawn only when its box is both visible and
                        ' checked.
                        If CB_add_random.Checked = False Or CB_add_random.Visible = False Then GoTo ffinbis

                        CartesianChart1.LegendLocation = LiveCharts.LegendLocation.Bottom
                        Dim laserie As New LiveCharts.Wpf.LineSeries
                        laserie.Title = "McKenzie"
                        laserie.Values = New LiveCharts.ChartValues(Of LiveCharts.Defaults.ObservablePoint)
                        laserie.PointGeometry = LiveCharts.Wpf.DefaultGeometries.Circle
                        CartesianChart1.Series.Add(laserie)

                        ' The phase spinner is limited to the existing phases before it is read as
                        ' an index into les_phases.
                        NUD_phase_distrib.Minimum = 1
                        NUD_phase_distrib.Maximum = lo_EBSD.Nbphase

                        ' The symmetry label of the phase chosen in NUD_phase_distrib selects one
                        ' of eleven tabulated curves in les_mackenzie. Each chosen curve must hold
                        ' at least 181 points, read below as indices 0 to 180.
                        Dim lesym As String = lo_EBSD.les_phases(NUD_phase_distrib.Value - 1).SYM

                        Dim xval() As Single = {}
                        Dim yval() As Single = {}

                        Select Case lesym
                            Case "C1"
                                xval = les_mackenzie(0).deso
                                yval = les_mackenzie(0).freq

                            Case "C2"
                                xval = les_mackenzie(1).deso
                                yval = les_mackenzie(1).freq

                            Case "D2"
                                xval = les_mackenzie(2).deso
                                yval = les_mackenzie(2).freq

                            Case "C4"
                                xval = les_mackenzie(3).deso
                                yval = les_mackenzie(3).freq

                            Case "D4"
                                xval = les_mackenzie(4).deso
                                yval = les_mackenzie(4).freq

                            Case "C3"
                                xval = les_mackenzie(5).deso
                                yval = les_mackenzie(5).freq

                            Case "D3"
                                xval = les_mackenzie(6).deso
                                yval = les_mackenzie(6).freq

                            Case "C6"
                                xval = les_mackenzie(7).deso
                                yval = les_mackenzie(7).freq

                            Case "D6"
                                xval = les_mackenzie(8).deso
                                yval = les_mackenzie(8).freq

                            Case "T"
                                xval = les_mackenzie(9).deso
                                yval = les_mackenzie(9).freq


                            Case "O"
                                xval = les_mackenzie(10).deso
                                yval = les_mackenzie(10).freq


                        End Select
                        For i = 0 To 180
                            laserie.Values.Add(New LiveCharts.Defaults.ObservablePoint(xval(i), yval(i)))
                        Next
                        ' The y axis is widened so both the histogram and 5% above the reference
                        ' maximum fit; the x axis ends 5% past the phase's maxdeso.
                        yaxes.MaxValue = Math.Max(le_max, Maxifromarray1D(yval) * 1.05)
                        xaxes.MaxValue = lo_EBSD.les_phases(NUD_phase_distrib.Value - 1).maxdeso * 1.05

                    Case Else
                        If Single.IsInfinity(ecartype) Then GoTo ffinbis
                        If Not IsNumeric(ecartype) Then GoTo ffinbis
                        If Single.IsNaN(ecartype) Then GoTo ffinbis
                        lbl_moy.Text = "Average = " & Single_to_string_max(moyenne) & "      Standart Dev. = " & Single_to_string_max(ecartype) & vbCr & "Skewness = " & Single_to_string_max(skewness) & "      Excess Kurtosis = " & Single_to_string_max(kurtosis)
                        lbl_moy.Visible = True
                End Select
ffinbis:

                'upto 23 classes c'est mieux de mettre à gauche
                If maxphase > 1 And treetext <> "Phase" Then

                    CartesianChart1.LegendLocation = LiveCharts.LegendLocation.Top
                    Dim myLegend As New LiveCharts.Wpf.DefaultLegend
                    If pourreport = True Then
                        myLegend.Foreground = Color.Black
                    Else
                        myLegend.Foreground = Color.White
                    End If

                    CartesianChart1.DefaultLegend = myLegend

                    ' With the reference curve drawn, the legend moves to the bottom.
                    If CB_add_random.Checked = True And CB_add_random.Visible = True Then
                        CartesianChart1.LegendLocation = LiveCharts.LegendLocation.Bottom
                    End If
                Else
                    CartesianChart1.LegendLocation = LiveCharts.LegendLocation.None
                End If
ffin:
                ' Every normal path and every jump to ffin ends here with the form enabled again.
                Me.Enabled = True
            Catch ex As Exception
                ' Any exception ends the computation here with the form enabled again and no
                ' message shown.
                Me.Enabled = True
            End Try
        End If

    End Sub

End Class
