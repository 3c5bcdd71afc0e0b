' Highlights on the EBSD map the pixels or grains whose value falls inside intervals chosen in a
' histogram, and can save that selection as a cropped subset. drawinfopixel1D tests one value per
' pixel, while drawinfograin tests one value per grain and then finds that grain's pixels in
' igrain. Both paint translucent squares on EBSD_Interface.PictureBox1, build a 0/1 mask with its
' bounding box, and pass these to write_torvatro_subset only when flagsub is set.
' write_torvatro_subset_old crops lo_EBSD to such a window, renumbers the phases found in the
' selection, copies the per-pixel data and clears flagsub afterward.
Imports TORVATRO.TSL_Classes
Imports TORVATRO.Public_Declarations
Imports System.Windows.Forms.DataVisualization.Charting
Imports TORVATRO.Shapes
Imports LiveCharts.Wpf.Charts.Base
Imports PureHDF

Partial Public Class Distrib
    Inherits Form

    ''' <summary>
    ''' Each element of lesrangs must expose X as lower and Y as upper bound, both inclusive;
    ''' lesdata holds one value per map pixel. Values are rounded to 4 decimals away from zero
    ''' before comparing, so 0.12345 becomes 0.1235 and matches an interval that starts at 0.1235.
    ''' </summary>
    Private Sub drawinfopixel1D(lesrangs As Array, lesdata As Array)

        Dim mygraph As Graphics
        Dim myBrush As SolidBrush
        Dim ratio As Single
        Dim xmin As Integer = 1000000000
        Dim ymin As Integer = 1000000000
        Dim xmax As Integer = -1
        Dim ymax As Integer = -1

        Dim subset(,) As Integer
        Dim indice As Integer
        Dim name_torvatro_file As String
        ' With no intervals there is nothing to test, so the user is told and the routine returns
        ' before the picture or the mask is touched.
        If lesrangs Is Nothing Then
            Dim msg As String = "Please first select intervals in the histogramme."
            Dim result As DialogResult
            Dim mymessagebox = New MessageBox(msg, False, False, "info")
            result = mymessagebox.ShowDialog()
            If result = DialogResult.Yes Then
            ElseIf result = DialogResult.No Then
            End If
            Exit Sub
        End If

        ' Refresh repaints the box first so highlights from an earlier call are cleared; anything
        ' drawn through CreateGraphics is not kept and vanishes at the next repaint.
        EBSD_Interface.PictureBox1.Refresh()
        mygraph = EBSD_Interface.PictureBox1.CreateGraphics
        ' Alpha 96 out of 255 leaves the map visible under the white overlay.
        myBrush = New SolidBrush(Color.FromArgb(96, 255, 255, 255))
        Dim soliBrush1 = New SolidBrush(Color.FromArgb(255, 255, 255, 255))
        Dim myipen = New Pen(Color.FromArgb(255, 255, 255, 255), 2)
        Dim mylinepen = New Pen(Color.FromArgb(255, 255, 255, 255), 2)

        ' Each map pixel becomes a ratio-by-ratio square, and the same scale is used vertically.
        ' Example: a 600-wide box over 300 columns gives ratio 2, so pixel (10, 3) is painted at
        ' (20, 6), 2 by 2.
        ratio = EBSD_Interface.PictureBox1.Width / lo_EBSD.NbpixX

        xmin = 1000000000
        ymin = 1000000000
        xmax = -1
        ymax = -1


        ' ReDim fills the mask with zeros, so only matching pixels become 1.
        ReDim subset(lo_EBSD.NbpixX - 1, lo_EBSD.NbpixY - 1)

        For i = 0 To lo_EBSD.NbpixX - 1
            For j = 0 To lo_EBSD.NbpixY - 1
                ' Data is read row by row: with NbpixX 300, pixel (10, 3) is element 3 × 300 + 10
                ' = 910.
                indice = j * lo_EBSD.NbpixX + i
                ' A pixel matching several overlapping intervals is painted once per interval, so
                ' its translucent fill stacks.
                For InterJ = 0 To lesrangs.Length - 1
                    If Math.Round(lesdata(indice), 4, MidpointRounding.AwayFromZero) >= lesrangs(InterJ).X Then
                        If Math.Round(lesdata(indice), 4, MidpointRounding.AwayFromZero) <= lesrangs(InterJ).Y Then
                            ' The bounding box is inclusive on both ends; if no pixel matches, the
                            ' bounds keep 1000000000 and -1 and are passed on unchanged.
                            If i < xmin Then xmin = i
                            If j < ymin Then ymin = j
                            If i > xmax Then xmax = i
                            If j > ymax Then ymax = j
                            subset(i, j) = 1
                            mygraph.FillRectangle(myBrush, CInt(i * ratio), CInt(j * ratio), ratio, ratio)
                        End If
                    End If
                Next
            Next
        Next

        mylinepen.Dispose()
        myipen.Dispose()
        soliBrush1.Dispose()
        myBrush.Dispose()
        mygraph.Dispose()

        name_torvatro_file = cree_nom_de_fichier_suffix(datafilefull_TORVATRO, ".ebsd.torvatro", "_SUB_")

        ' Without flagsub the call only paints and nothing is saved.
        If flagsub Then
            write_torvatro_subset(subset, xmin, xmax, ymin, ymax, name_torvatro_file, lo_EBSD.KIKU_flag, True, True, "")
        End If

    End Sub

    ''' <summary>
    ''' Here lesdata is indexed by grain number from 1 to nbgrain, so element 0 is never read;
    ''' igrain gives each pixel's grain number and NbPixInGrain the pixel count of each grain.
    ''' </summary>
    Private Sub drawinfograin(lesrangs As Array, lesdata As Array)

        Dim mygraph As Graphics
        Dim myBrush As SolidBrush
        Dim xmin As Integer = 1000000000
        Dim ymin As Integer = 1000000000
        Dim xmax As Integer = -1
        Dim ymax As Integer = -1
        Dim subset(,) As Integer
        Dim ratio As Single
        Dim name_torvatro_file As String

        If lesrangs Is Nothing Then
            Dim msg As String = "Please first select intervals in the histogramme."
            Dim result As DialogResult
            Dim mymessagebox = New MessageBox(msg, False, False, "info")
            result = mymessagebox.ShowDialog()
            If result = DialogResult.Yes Then
                'La gestion ds mess s'effectue dans MessageBox.vb, c'est plus simple. 
            ElseIf result = DialogResult.No Then
            End If
            Exit Sub
        End If

        EBSD_Interface.PictureBox1.Refresh()
        mygraph = EBSD_Interface.PictureBox1.CreateGraphics
        ' GreenYellow marks grain highlighting, apart from the white used for single pixels.
        myBrush = New SolidBrush(Color.FromArgb(96, Color.GreenYellow))
        Dim soliBrush1 = New SolidBrush(Color.FromArgb(255, 255, 255, 255))
        Dim myipen = New Pen(Color.FromArgb(255, 255, 255, 255), 2)
        Dim mylinepen = New Pen(Color.FromArgb(255, 255, 255, 255), 2)

        xmin = 1000000000
        ymin = 1000000000
        xmax = -1
        ymax = -1

        ReDim subset(lo_EBSD.NbpixX - 1, lo_EBSD.NbpixY - 1)
        ratio = EBSD_Interface.PictureBox1.Width / lo_EBSD.NbpixX


        ' Each matching grain starts a fresh scan of the map from column 0, so work grows with the
        ' number of matching grains times the map size, shortened by the early stop below.
        For k = 1 To nbgrain
            For InterJ = 0 To lesrangs.Length - 1
                If Math.Round(lesdata(k), 4, MidpointRounding.AwayFromZero) >= lesrangs(InterJ).X Then
                    If Math.Round(lesdata(k), 4, MidpointRounding.AwayFromZero) <= lesrangs(InterJ).Y Then
                        'On tras la somme des grains contenus dans l'intervale (Grained Kernel avg)
                        Dim NB As Integer = 0
                        Dim fini As Boolean = False
                        'On regarde combien d'indices sont dans l'intervale
                        For i = 0 To lo_EBSD.NbpixX - 1
                            For j = 0 To lo_EBSD.NbpixY - 1
                                If igrain(i, j) = k Then
                                    If i < xmin Then xmin = i
                                    If j < ymin Then ymin = j
                                    If i > xmax Then xmax = i
                                    If j > ymax Then ymax = j
                                    subset(i, j) = 1
                                    NB += 1
                                    mygraph.FillRectangle(myBrush, CInt(i * ratio), CInt(j * ratio), ratio, ratio)
                                    ' Once NbPixInGrain(k) pixels are found no more can belong to
                                    ' the grain, so Exit For leaves the j loop and fini leaves the
                                    ' i loop. Example: a 4-pixel grain lying in columns 0 to 2
                                    ' stops after column 2 instead of scanning the whole map.
                                    If NB = NbPixInGrain(k) Then
                                        fini = True
                                        Exit For
                                    End If
                                End If
                            Next
                            If fini Then Exit For
                        Next
                    End If
                End If
            Next
        Next

        mylinepen.Dispose()
        myipen.Dispose()
        soliBrush1.Dispose()
        myBrush.Dispose()
        mygraph.Dispose()

        name_torvatro_file = cree_nom_de_fichier_suffix(datafilefull_TORVATRO, ".ebsd.torvatro", "_SUB_")

        If flagsub Then
            write_torvatro_subset(subset, xmin, xmax, ymin, ymax, name_torvatro_file, lo_EBSD.KIKU_flag, True, True, "")
        End If

    End Sub

    ''' <summary>
    ''' The window is half-open: columns x_min to x_max - 1 and rows y_min to y_max - 1. Example:
    ''' x_min 2 and x_max 7 give 5 columns, 2 to 6.
    ''' </summary>
    Sub write_torvatro_subset_old(subset As Array, x_min As Integer, x_max As Integer, y_min As Integer, y_max As Integer, file_de_sortie As String, flagkiku As Boolean, Optional msg As Boolean = True, Optional PGB As Boolean = True) ' subset est l'array retournée par la fonction SELECTinsideROI(), x_min...y_max son une fenêtre englobante le subset array doit contenir des 1 ou 0 pas de TrueFalse
        Dim subset_ebsd As New EBSD

        ' Starting from a copy keeps every field not set below at the source value; the pixel
        ' arrays are replaced further down.
        subset_ebsd = copy_ebsd_object(lo_EBSD)

        Dim newNbpixX = x_max - x_min
        Dim newNbpixY = y_max - y_min
        subset_ebsd.NbpixX = newNbpixX
        subset_ebsd.NbpixY = newNbpixY

        ' Sized for the whole window, filled only with selected pixels, then trimmed to count.
        Dim newphasetable(newNbpixY * newNbpixX - 1) As Single
        Dim count As Integer = 0
        Dim newNphase As Integer = 0
        Dim oldphasenumber As Integer
        Dim lecodefichier As Single
        Dim oldphaseid As Single
        Dim newphaseid As Single

        Dim TheDistinctPhases As IEnumerable(Of Single)

        'make the subset phase list
        For jj = y_min To y_max - 1
            For i = x_min To x_max - 1
                If subset(i, jj) = 1 Then  ' if pixel inside roi
                    count += 1
                    newphasetable(count - 1) = lo_EBSD.Phase(i, jj)
                End If
            Next
        Next
        'chop the voids from the above array
        ReDim Preserve newphasetable(count - 1)
        'extract only the distinct values
        Array.Sort(newphasetable)
        ' Sorting first makes the distinct ids come out ascending, so a phase 0 in the selection
        ' is the first element; both branches below and newphaselist rely on that order.
        TheDistinctPhases = newphasetable.Distinct()

        'if phase with ID 0 creates the subset then shift the enumeration to start at 0
        If Minifromarray1D(newphasetable) = 0 Then
            newNphase = TheDistinctPhases.Count - 1
            ReDim subset_ebsd.les_phases(newNphase - 1)

            For i = 1 To newNphase
                subset_ebsd.les_phases(i - 1) = New Structure_Phase
                oldphasenumber = CInt(TheDistinctPhases(i) - 1)
                subset_ebsd.les_phases(i - 1) = lo_EBSD.les_phases(oldphasenumber)
            Next
        Else
            newNphase = TheDistinctPhases.Count
            ReDim subset_ebsd.les_phases(newNphase - 1)

            For i = 0 To newNphase - 1
                subset_ebsd.les_phases(i) = New Structure_Phase
                oldphasenumber = CInt(TheDistinctPhases(i) - 1)
                subset_ebsd.les_phases(i) = lo_EBSD.les_phases(oldphasenumber)
            Next
        End If
        subset_ebsd.Nbphase = newNphase
        ' Sums the window size, the magnification and the steps scaled by 10000. Example: 100 by
        ' 80 window, magnification 500, steps 0.5 and 0.5 give 100 + 80 + 500 + 5000 + 5000 =
        ' 10680.
        lecodefichier = subset_ebsd.NbpixX + subset_ebsd.NbpixY + CInt(lo_EBSD.Magnification) + CInt(10000 * lo_EBSD.stepX) + CInt(10000 * lo_EBSD.stepY)
        subset_ebsd.lecodefichier = lecodefichier
        subset_ebsd.stepX = lo_EBSD.stepX
        subset_ebsd.stepY = lo_EBSD.stepY
        subset_ebsd.Magnification = lo_EBSD.Magnification
        subset_ebsd.Coverage = lo_EBSD.Coverage
        subset_ebsd.Device = lo_EBSD.Device
        subset_ebsd.Tension = lo_EBSD.Tension
        subset_ebsd.TiltAngle = lo_EBSD.TiltAngle
        subset_ebsd.TiltAxis = lo_EBSD.TiltAxis
        subset_ebsd.DataRotation_EUL1 = lo_EBSD.DataRotation_EUL1
        subset_ebsd.DataRotation_EUL2 = lo_EBSD.DataRotation_EUL2
        subset_ebsd.DataRotation_EUL3 = lo_EBSD.DataRotation_EUL3
        subset_ebsd.DetectorOrientationE1 = lo_EBSD.DetectorOrientationE1
        subset_ebsd.DetectorOrientationE2 = lo_EBSD.DetectorOrientationE2
        subset_ebsd.DetectorOrientationE3 = lo_EBSD.DetectorOrientationE3
        subset_ebsd.WorkingDistance = lo_EBSD.WorkingDistance
        subset_ebsd.InsertionDistance = lo_EBSD.InsertionDistance

        ' Each ReDim allocates a fresh zeroed array at the window size, dropping the data copied
        ' from lo_EBSD, including BAND to Y even when the source has none.
        ReDim subset_ebsd.Phase(subset_ebsd.NbpixX - 1, subset_ebsd.NbpixY - 1)
        ReDim subset_ebsd.Phi1(subset_ebsd.NbpixX - 1, subset_ebsd.NbpixY - 1)
        ReDim subset_ebsd.Phi0(subset_ebsd.NbpixX - 1, subset_ebsd.NbpixY - 1)
        ReDim subset_ebsd.Phi2(subset_ebsd.NbpixX - 1, subset_ebsd.NbpixY - 1)
        ReDim subset_ebsd.BC(subset_ebsd.NbpixX - 1, subset_ebsd.NbpixY - 1)
        ReDim subset_ebsd.BS(subset_ebsd.NbpixX - 1, subset_ebsd.NbpixY - 1)
        ReDim subset_ebsd.MAD(subset_ebsd.NbpixX - 1, subset_ebsd.NbpixY - 1)
        ReDim subset_ebsd.BAND(subset_ebsd.NbpixX - 1, subset_ebsd.NbpixY - 1)
        ReDim subset_ebsd.BEAMX(subset_ebsd.NbpixX - 1, subset_ebsd.NbpixY - 1)
        ReDim subset_ebsd.BEAMY(subset_ebsd.NbpixX - 1, subset_ebsd.NbpixY - 1)
        ReDim subset_ebsd.DD(subset_ebsd.NbpixX - 1, subset_ebsd.NbpixY - 1)
        ReDim subset_ebsd.PCX(subset_ebsd.NbpixX - 1, subset_ebsd.NbpixY - 1)
        ReDim subset_ebsd.PCY(subset_ebsd.NbpixX - 1, subset_ebsd.NbpixY - 1)
        ReDim subset_ebsd.PQ(subset_ebsd.NbpixX - 1, subset_ebsd.NbpixY - 1)
        ReDim subset_ebsd.X(subset_ebsd.NbpixX - 1, subset_ebsd.NbpixY - 1)
        ReDim subset_ebsd.Y(subset_ebsd.NbpixX - 1, subset_ebsd.NbpixY - 1)

        ' The index of newphaselist is the new phase number and its value the old id, with 0 held
        ' at index 0. Example: distinct {2, 5} gives {0, 2, 5} and newP 3, so old phase 5 becomes
        ' 2, matching les_phases entry 1; distinct {0, 2, 5} fills the same values, newP is 3 and
        ' the extra last slot is never scanned.
        Dim newphaselist(TheDistinctPhases.Count) As Integer
        Dim newP As Integer
        If TheDistinctPhases(0) <> 0 Then
            newphaselist(0) = 0
            For mm = 1 To TheDistinctPhases.Count
                newphaselist(mm) = CInt(TheDistinctPhases(mm - 1))
            Next
            newP = TheDistinctPhases.Count + 1
        Else
            For mm = 0 To TheDistinctPhases.Count - 1
                newphaselist(mm) = CInt(TheDistinctPhases(mm))
            Next
            newP = TheDistinctPhases.Count
        End If

        Dim i01 As Integer = -1
        Dim i02 As Integer = -1
        ' I_Step_G and N_Step_G are shared progress counters; the step is advanced before the bar
        ' starts and again after it ends.
        I_Step_G += 1
        If PGB Then debut_PGB("Making subset", I_Step_G, N_Step_G)

        i01 = -1
        i02 = -1


        ' i01 and i02 are the column and row inside the subset. Example: with x_min 2, source
        ' column 2 lands in column 0.
        For j = y_min To y_max - 1 'writing subset 2D array with ACZ acquired Data
            i02 += 1
            i01 = -1
            For i = x_min To x_max - 1
                i01 += 1
                If subset(i, j) = 1 Then  ' if pixel inside roi
                    ' Selected pixels' phase ids were all gathered into TheDistinctPhases above,
                    ' which is what lets this lookup find them.
                    For lip = 0 To newP - 1
                        If newphaselist(lip) = lo_EBSD.Phase(i, j) Then
                            subset_ebsd.Phase(i01, i02) = lip
                        End If
                    Next
                Else
                    subset_ebsd.Phase(i01, i02) = 0
                End If
            Next
        Next

        i01 = -1
        i02 = -1


        For j = y_min To y_max - 1 'writing subset 2D array with ACZ acquired Data
            ' Progress is reported per row, as rows done out of the window height.
            If PGB Then active_PGB(j - y_min, y_max - y_min, I_Step_G, N_Step_G)
            i02 += 1
            i01 = -1
            For i = x_min To x_max - 1
                i01 += 1
                If subset(i, j) = 1 Then  ' if pixel inside roi

                    subset_ebsd.Phi1(i01, i02) = lo_EBSD.Phi1(i, j)
                    subset_ebsd.Phi0(i01, i02) = lo_EBSD.Phi0(i, j)
                    subset_ebsd.Phi2(i01, i02) = lo_EBSD.Phi2(i, j)
                    subset_ebsd.BC(i01, i02) = lo_EBSD.BC(i, j)
                    subset_ebsd.BS(i01, i02) = lo_EBSD.BS(i, j)
                    subset_ebsd.MAD(i01, i02) = lo_EBSD.MAD(i, j)

                    ' Only BEAMX is tested; when it is present the other eight optional arrays are
                    ' read as well, and when absent they stay at zero.
                    If lo_EBSD.BEAMX IsNot Nothing Then
                        subset_ebsd.BAND(i01, i02) = lo_EBSD.BAND(i, j)
                        subset_ebsd.BEAMX(i01, i02) = lo_EBSD.BEAMX(i, j)
                        subset_ebsd.BEAMY(i01, i02) = lo_EBSD.BEAMY(i, j)
                        subset_ebsd.DD(i01, i02) = lo_EBSD.DD(i, j)
                        subset_ebsd.PCX(i01, i02) = lo_EBSD.PCX(i, j)
                        subset_ebsd.PCY(i01, i02) = lo_EBSD.PCY(i, j)
                        subset_ebsd.PQ(i01, i02) = lo_EBSD.PQ(i, j)
                        subset_ebsd.X(i01, i02) = lo_EBSD.X(i, j)
                        subset_ebsd.Y(i01, i02) = lo_EBSD.Y(i, j)
                    End If
                Else
                    ' Pixels outside the selection get zeros in every field, the optional ones
                    ' included.
                    subset_ebsd.Phi1(i01, i02) = 0
                    subset_ebsd.Phi0(i01, i02) = 0
                    subset_ebsd.Phi2(i01, i02) = 0
                    subset_ebsd.BC(i01, i02) = 0
                    subset_ebsd.BS(i01, i02) = 0
                    subset_ebsd.MAD(i01, i02) = 0
                    subset_ebsd.BAND(i01, i02) = 0
                    subset_ebsd.BEAMX(i01, i02) = 0
                    subset_ebsd.BEAMY(i01, i02) = 0
                    subset_ebsd.DD(i01, i02) = 0
                    subset_ebsd.PCX(i01, i02) = 0
                    subset_ebsd.PCY(i01, i02) = 0
                    subset_ebsd.PQ(i01, i02) = 0
                    subset_ebsd.X(i01, i02) = 0
                    subset_ebsd.Y(i01, i02) = 0
                End If
            Next
        Next

        'calculate hit rate
        Dim nbpixphase As Integer = 0
        ' Outside pixels were given phase 0 above, so only selected pixels with a phase are
        ' counted.
        For i = 0 To subset_ebsd.NbpixX - 1
            For j = 0 To subset_ebsd.NbpixY - 1
                If subset_ebsd.Phase(i, j) > 0 Then
                    nbpixphase += 1
                End If
            Next
        Next

        ' Counts the share of pixels with a phase above 0 among all window pixels, inside or outside
        ' the selection. Example: a 10×10 window with 80 indexed pixels gives 80/100 = 0.8.
        subset_ebsd.Hit_Rate = CSng(nbpixphase / (subset_ebsd.NbpixX * subset_ebsd.NbpixY))

        'Fill in the hit rate information
        subset_ebsd.Coverage = subset_ebsd.Hit_Rate

        ' Pattern metadata is carried over only when the data is linked to a kiku file.
        If flagkiku = True Then
            subset_ebsd.Constructeur_cliches = lo_EBSD.Constructeur_cliches
            subset_ebsd.Configuration_cliches = lo_EBSD.Configuration_cliches
            subset_ebsd.KIKU_largeur = lo_EBSD.KIKU_largeur
            subset_ebsd.KIKU_hauteur = lo_EBSD.KIKU_hauteur
            subset_ebsd.KIKU_pixoct = lo_EBSD.KIKU_pixoct
        End If

        ' The bar is closed when it was opened, or when the step counters show the last step or no
        ' steps.
        If PGB Or I_Step_G = N_Step_G Or N_Step_G = 0 Then fin_PGB()

        I_Step_G += 1
        If flagkiku = True Then
            Dim msgtext As String = "Your ebsd data are associated with a kiku file, do you want to create a new kiku file, this can take long time ?"
            Dim result As DialogResult
            Dim new_kiku_path As String
            Dim newTORVATRO_est_kiku As String

            Dim mymessagebox = New MessageBox(msgtext, True, True, "succes")
            result = mymessagebox.ShowDialog()
            If result = DialogResult.Yes Then
                new_kiku_path = datafilefull_KIKU
                ' This drops the last 14 characters, the length of ".ebsd.torvatro", so file_de_sortie
                ' must end with that suffix.
                newTORVATRO_est_kiku = file_de_sortie.Substring(0, file_de_sortie.Length - 14)
                ' Example: "a.ebsd.torvatro" becomes "a.kiku.torvatro".
                newTORVATRO_est_kiku = newTORVATRO_est_kiku + ".kiku.torvatro"
            ElseIf result = DialogResult.No Then
            End If
        End If

        ' Clearing flagsub means later drawinfopixel1D and drawinfograin calls only paint until
        ' the flag is set again.
        flagsub = False

        EBSD_Interface.pickgrain_parti_flag = False

    End Sub

End Class
