' Builds a misorientation–distance correlation map for grain pairs: neighbor lists are read from
' Neighbors.Bin, each same-phase neighbor pair gets a misorientation angle and a centroid
' distance, and the pairs are binned into a 2D histogram normalised to a density. The Load handler
' calls readdata once to fill the pair arrays and their ranges. btn_mcf runs vazymcf, which takes
' the two numeric boxes as bin widths, fills map_mcf and calls plottout. plottout shows map_mcf
' three ways: a Jet-colored bitmap from plotmcf (also saved as PNG), one chart line per
' misorientation class against distance, and a grid. The smoothing button replaces map_mcf with a
' weighted 3×3 average and redraws, so clastheta, clasdista and the widths from the last vazymcf
' run must still match the map.
Imports System.Drawing.Imaging
Imports System.Runtime.InteropServices
Imports System.Math

Public Class mcf
    Dim maxphase As Integer = 1
    ''' <summary>
    ''' Parallel arrays filled by readdata: entry n holds the misorientation in degrees and the
    ''' centroid distance of the n-th kept pair.
    ''' </summary>
    Dim misocouple() As Single
    Dim distcouple() As Single
    ''' <summary>
    ''' Ranges over all stored pairs; vazymcf uses the minimums as histogram origins and the
    ''' maximums as upper cut-offs.
    ''' </summary>
    Dim mintheta As Single
    Dim maxtheta As Single
    Dim mindista As Single
    Dim maxdista As Single
    ''' <summary>
    ''' Bin widths read from the numeric boxes at each vazymcf run; the normalisation and plottout
    ''' reuse them.
    ''' </summary>
    Dim Amptheta As Single
    Dim Ampdista As Single
    ''' <summary>
    ''' Number of misorientation and distance classes, which are the two dimensions of map_mcf.
    ''' </summary>
    Dim clastheta As Integer
    Dim clasdista As Integer
    ''' <summary>
    ''' Scratch targets for FileGet; their Integer type sets how many bytes each read takes.
    ''' </summary>
    Dim legrain As Integer
    Dim nombvoisin As Integer
    ''' <summary>
    ''' Count of pairs kept, and also the divisor that turns class counts into a density.
    ''' </summary>
    Dim nbcouple As Integer
    ''' <summary>
    ''' Density per class: the first index is the misorientation class and the second is the
    ''' distance class.
    ''' </summary>
    Dim map_mcf(,) As Single
    Dim newpoint As New Point
    ''' <summary>
    ''' Cursor offset from the form origin, recorded at mouse-down and used while dragging.
    ''' </summary>
    Dim leX, leY As Integer
    Dim newsize As New Size
    Dim leW, leH As Integer
    Private Sub mcf_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' readdata must run first because the distance box limits below depend on maxdista.
        readdata()

        ' Distance bin width is capped at half the larger map side, computed as pixel count times
        ' step.
        NUD_MCF_DIST.Maximum = Math.Max(lo_EBSD.nbpix * lo_EBSD.stepX, lo_EBSD.NbpixY * lo_EBSD.stepY) / 2
        ' The default width gives about 25 distance classes; for example, maxdista 50 gives width
        ' 2 and CInt(25)+1 = 26 classes in vazymcf.
        NUD_MCF_DIST.Value = maxdista / 25

        lbl_nbcouple.Text = "Nb Couples: " & nbcouple.ToString
        lbl_maxdist.Text = "Max Distance (µm): " & Math.Round(maxdista, 4).ToString
        lbl_mindist.Text = "Min Distance (µm): " & Math.Round(mindista, 4).ToString

    End Sub
    Private Sub readdata()

        ' Releases file number 66 in case it is still open, before reopening it.
        FileClose(66)
        ' Records are read sequentially as grain id, neighbor count, then that many neighbor ids.
        FileOpen(66, mypath & "\Neighbors.Bin", OpenMode.Binary, OpenAccess.Default, OpenShare.Default, -1)
        ' Both arrays start small, and ReDim Preserve grows them by one element per kept pair.
        ReDim misocouple(1)
        ReDim distcouple(1)
        Dim mat1(2, 2) As Single
        Dim mat2(2, 2) As Single

        ' One record per grain, nbgrain records in all, read in file order.
        For i = 1 To nbgrain

            FileGet(66, legrain)
            ' Orientation matrix of the current grain, built once and reused for each of its
            ' neighbors.
            mat1 = EULER(GrEul(legrain).fi1, GrEul(legrain).fi, GrEul(legrain).fi2)
            FileGet(66, nombvoisin)
            ' The array is sized first so the next FileGet reads exactly nombvoisin ids.
            Dim tablovoisin(nombvoisin - 1) As Integer
            FileGet(66, tablovoisin)

            ' Phase 0 grains are skipped, but their record has already been read, so the file
            ' position stays aligned for the next grain.
            If GrPhase(legrain) <> 0 Then

                For j = 0 To nombvoisin - 1

                    ' Only same-phase pairs are kept, and only when the current id is smaller, so
                    ' a pair listed in both grains' records is counted once.
                    If GrPhase(legrain) = GrPhase(tablovoisin(j)) AndAlso legrain < tablovoisin(j) Then
                        nbcouple += 1
                        ReDim Preserve misocouple(nbcouple - 1)
                        ReDim Preserve distcouple(nbcouple - 1)


                        mat2 = EULER(GrEul(tablovoisin(j)).fi1, GrEul(tablovoisin(j)).fi, GrEul(tablovoisin(j)).fi2)


                        ' Misorientation uses the symmetry set of the pair's phase (phases are
                        ' 1-based, the list is 0-based) and is converted to degrees with 180/π.
                        misocouple(nbcouple - 1) = DesoFromMat(mat1, mat2, lo_EBSD.LesMatSyms(GrPhase(legrain) - 1)) * 180 / PI
                        ' Euclidean distance between the two grains' XG/YG centroids.
                        distcouple(nbcouple - 1) = Sqrt((XG(legrain) - XG(tablovoisin(j))) ^ 2 + (YG(legrain) - YG(tablovoisin(j))) ^ 2)

                        If misocouple(nbcouple - 1) = 180 Then misocouple(nbcouple - 1) = 180

                    End If

                Next
            End If


        Next
        FileClose(66)
        ' Extremes over all stored pairs; they set the histogram origin, the cut-offs and the
        ' default distance width.
        mintheta = Minifromarray1D(misocouple)
        maxtheta = Maxifromarray1D(misocouple)
        mindista = Minifromarray1D(distcouple)
        maxdista = Maxifromarray1D(distcouple)

    End Sub
    Private Sub vazymcf()

        ' Widths are read at each run, so changing a box and pressing the button rebuilds the map.
        Amptheta = NUD_MCF_MISOR.Value
        Ampdista = NUD_MCF_DIST.Value

        ' CInt rounds to nearest and one spare class is added; for example, maxtheta 62.8 with
        ' width 5 gives CInt(12.56)+1 = 14 classes.
        clastheta = CInt(maxtheta / (Amptheta)) + 1
        clasdista = CInt(maxdista / (Ampdista)) + 1
        ReDim map_mcf(clastheta - 1, clasdista - 1)
        Dim cl_theta, cl_dista As Integer

        For i = 0 To nbcouple - 1
            ' Pairs exactly at the minimum fail the strict > test and are not counted.
            If misocouple(i) > mintheta And misocouple(i) <= maxtheta And distcouple(i) > mindista And distcouple(i) <= maxdista Then
                ' Classes are 1-based from the minimum; for example, 37.3° with mintheta 2.1 and
                ' width 5 gives Int(7.04)+1 = 8, stored at index 7.
                cl_theta = Int((misocouple(i) - mintheta) / Amptheta) + 1
                cl_dista = Int((distcouple(i) - mindista) / Ampdista) + 1

                ' The clamp keeps a value at the maximum inside the last class.
                If cl_theta > clastheta Then cl_theta = clastheta
                If cl_dista > clasdista Then cl_dista = clasdista

                map_mcf(cl_theta - 1, cl_dista - 1) = map_mcf(cl_theta - 1, cl_dista - 1) + 1
            End If
        Next
        For i = 0 To clastheta - 1
            For j = 0 To clasdista - 1

                ' Dividing by the pair count and both widths makes the map a density per degree
                ' per distance unit, so maps built with different widths are comparable.
                map_mcf(i, j) = map_mcf(i, j) / nbcouple / Amptheta / Ampdista

            Next
        Next
        plottout()
    End Sub
    Private Sub plottout()
        Dim maxim, mini As Single
        ' The color scale spans the map's own minimum and maximum.
        maxim = Maxifromarray(map_mcf)
        mini = Minifromarray(map_mcf)
        Dim oldImage As Image = PictureBox1.BackgroundImage
        ' The map is drawn at 5 pixels per class and saved as a PNG named from at most the first
        ' eight characters of FileSansExt.
        PictureBox1.BackgroundImage = plotmcf(map_mcf, "Jet", Color.Red, mini, maxim, 5, DirName_TORVATRO & "\M.C.F.    " & FileSansExt.Substring(0, Math.Min(8, FileSansExt.Length)) & ".png")
        ' The old bitmap is disposed only after the new one is assigned, so the box never holds a
        ' disposed image.
        If oldImage IsNot Nothing Then oldImage.Dispose()
        Chart1.Visible = True
        Chart1.Series.Clear()
        Chart1.Legends.Clear()
        ' Grid rows are distance classes and columns are misorientation classes.
        DataGridView1.RowCount = clasdista
        DataGridView1.ColumnCount = clastheta
        Dim datax(clasdista - 1) As Single
        Dim datayy(clasdista - 1) As Single

        ' One FastLine series per misorientation class, plotting density against distance.
        For k = 0 To clastheta - 1

            Chart1.Series.Add(k)

            ' Headers show the upper edge (k+1)×width, counted from zero rather than from
            ' mintheta.
            DataGridView1.Columns(k).HeaderText = Math.Round((k + 1) * Amptheta, 1).ToString

            For L = 0 To clasdista - 1
                ' The X value is the lower edge of the distance class, measured from mindista.
                datax(L) = mindista + L * Ampdista
                datayy(L) = map_mcf(k, L)

                DataGridView1.Rows(L).Cells(k).Value = map_mcf(k, L)
                DataGridView1.Rows(L).HeaderCell.Value = Math.Round((L + 1) * Ampdista, 4).ToString

            Next

            Chart1.Series(k).Points.DataBindXY(datax, datayy)
            Chart1.Series(k).ChartType = DataVisualization.Charting.SeriesChartType.FastLine
        Next k

        ' The first row and column headers are rewritten with d= and theta= labels that show the
        ' widths.
        DataGridView1.Rows(0).HeaderCell.Value = "d=" + Math.Round(Ampdista, 4).ToString
        DataGridView1.Columns(0).HeaderText = "theta=" + Math.Round(Amptheta, 1).ToString

        DataGridView1.RowHeadersWidthSizeMode = DataGridViewRowHeadersWidthSizeMode.AutoSizeToAllHeaders

        ' Axis ranges follow the pair distances and the map's minimum and maximum density.
        Chart1.ChartAreas(0).AxisX.Minimum = Math.Round(mindista, 2)
        Chart1.ChartAreas(0).AxisX.Maximum = Math.Round(maxdista, 2)
        Chart1.ChartAreas(0).AxisY.Minimum = Math.Round(mini, 4)
        Chart1.ChartAreas(0).AxisY.Maximum = Math.Round(maxim, 4)
        Chart1.ChartAreas(0).AxisX.Title = "Distance (µm)"
        Chart1.ChartAreas(0).AxisY.Title = "MCF"
        Chart1.ChartAreas(0).AxisX.IsLogarithmic = False
        Chart1.ChartAreas(0).AxisY.IsLogarithmic = False
        DataGridView1.Visible = True

    End Sub
    ''' <summary>
    ''' Renders a 2D array as a 32-bit bitmap with array index 0 along X and index 1 along Y, each
    ''' cell filling a multi×multi block, then saves it as a PNG to nomcarto and returns it.
    ''' </summary>
    Function plotmcf(ByVal array(,) As Single, ByVal scaletype As String, ByVal lacouleur As Color, ByVal minscale As Single, ByVal maxscale As Single, ByVal multi As Integer, ByRef nomcarto As String) As Bitmap

        Dim arx, ary As Integer

        arx = array.GetLength(0)
        ary = array.GetLength(1)

        Dim arrayreinterpolate(arx, ary) As Single

        ' For example, 14×26 classes at multi 5 give a 70×130 pixel image.
        Dim arx2 As Integer = arx * multi
        Dim ary2 As Integer = ary * multi

        Dim arrayreinterpolate2(ary2, arx2) As Single

        Dim rect As Rectangle = New Rectangle(0, 0, arx2, ary2)
        Dim BitmapCarte As Bitmap = New Bitmap(arx2, ary2, Imaging.PixelFormat.Format32bppArgb)
        ' Pixels are edited in a managed copy of the locked buffer and written back before
        ' unlocking.
        Dim bmdCarte As BitmapData = BitmapCarte.LockBits(rect, Imaging.ImageLockMode.ReadWrite, BitmapCarte.PixelFormat)
        Dim ptrCarte As IntPtr = bmdCarte.Scan0
        Dim Carte_bytes As Integer = bmdCarte.Stride * BitmapCarte.Height
        Dim rgbvalues(Carte_bytes - 1) As Byte

        Marshal.Copy(ptrCarte, rgbvalues, 0, rgbvalues.Length)

        Dim offset As Integer
        Dim couleur As Color
        Dim M As Integer
        Dim L, C As Integer
        Select Case scaletype

            Case "DirectPlotGray"

                offset = -4

                L = 0

                C = 0

                ' Int(i/multi) maps an output pixel back to its source cell; for example, pixel 12
                ' at multi 5 reads cell 2.
                For i = 0 To ary2 - 1
                    C = Int(CDbl(i) / multi)
                    For j = 0 To arx2 - 1
                        L = Int(CDbl(j) / multi)
                        ' Offset steps 4 bytes per pixel with no row padding, which matches 32-bit
                        ' pixels, where stride equals width×4.
                        offset = offset + 4

                        ' The value is written directly as the gray level, so it must already lie
                        ' in 0..255.
                        rgbvalues(offset) = array(L, C)
                        rgbvalues(offset + 1) = array(L, C)
                        rgbvalues(offset + 2) = array(L, C)
                        rgbvalues(offset + 3) = 255
                    Next
                Next



            Case "Jet"

                offset = -4

                L = 0

                C = 0

                For i = 0 To ary2 - 1
                    C = Int(CDbl(i) / multi)
                    For j = 0 To arx2 - 1
                        L = Int(CDbl(j) / multi)
                        offset = offset + 4
                        ' jetcolorbar maps the value within minscale..maxscale to a color; bytes
                        ' are stored in B, G, R, A order, matching the memory layout of
                        ' Format32bppArgb.
                        couleur = jetcolorbar(minscale, maxscale, array(L, C))
                        rgbvalues(offset) = couleur.B
                        rgbvalues(offset + 1) = couleur.G
                        rgbvalues(offset + 2) = couleur.R
                        rgbvalues(offset + 3) = 255
                    Next j
                Next i

            Case "Gray"

                offset = -4
                L = 0
                C = 0
                For i = 0 To ary2 - 1
                    C = Int(CDbl(i) / multi)
                    For j = 0 To arx2 - 1
                        L = Int(CDbl(j) / multi)
                        offset = offset + 4

                        ' A zero maximum would make the scale divide by zero, so such maps are
                        ' drawn black.
                        If maxscale = 0 Then

                            M = 0

                        Else

                            Try
                                ' The value is scaled by maxscale and by the blue component of
                                ' lacouleur; for example, value 50, min 0, max 100 and blue 255
                                ' give CInt(127.4999995) = 127.
                                M = CInt((((((array(L, C) - minscale) * 254.99999) / maxscale) * lacouleur.B / 255)))
                            Catch ex As Exception
                                ' Any failure in the conversion yields black.
                                M = 0
                            End Try

                        End If

                        If M > 255 Then M = 255

                        If M < 0 Then M = 0

                        rgbvalues(offset) = M
                        rgbvalues(offset + 1) = M
                        rgbvalues(offset + 2) = M
                        rgbvalues(offset + 3) = 255

                    Next j
                Next i


        End Select
        Marshal.Copy(rgbvalues, 0, ptrCarte, rgbvalues.Length)
        BitmapCarte.UnlockBits(bmdCarte)

        bmdCarte = Nothing
        rgbvalues = Nothing
        ptrCarte = Nothing
        BitmapCarte.Save(nomcarto, Imaging.ImageFormat.Png)
        Return BitmapCarte

    End Function

    ''' <summary>
    ''' Weighted 3×3 average with centre weight 4, side weights 1 and diagonal weights 0.5, so an
    ''' interior cell divides by 10. Both sizes must be at least 2 because every branch reads a
    ''' neighbour on both axes.
    ''' </summary>
    Function smooth2D(ByVal array(,) As Single, ByVal size1 As Integer, ByVal size2 As Integer) As Array

        Dim arraysmooth(size1 - 1, size2 - 1) As Single

        Dim A, B, C, D, E, F, G, H, K As Single
        Dim Somme_coef As Single

        ' Weights by position: A, B, C sit on row j-1 for i-1, i, i+1; D, E, F on row j; G, H, K
        ' on row j+1.
        A = 0.5 : B = 1 : C = 0.5 : D = 1 : E = 4 : F = 1 : G = 0.5 : H = 1 : K = 0.5

        For i = 0 To size1 - 1

            For j = 0 To size2 - 1

                ' Borders and corners use only the neighbours inside the array and divide by the
                ' sum of the weights used; for example, the (0,0) corner divides by 4+1+1+0.5 =
                ' 6.5, so a constant map stays constant.
                If i = 0 And j = 0 Then

                    arraysmooth(i, j) = (array(i, j) * E + array(i + 1, j) * F + array(i, j + 1) * H + array(i + 1, j + 1) * K)
                    Somme_coef = (E + F + H + K)

                ElseIf i = size1 - 1 And j = 0 Then

                    arraysmooth(i, j) = (array(i - 1, j) * D + array(i, j) * E + array(i - 1, j + 1) * G + array(i, j + 1) * H)
                    Somme_coef = (D + E + G + H)

                ElseIf i = 0 And j = size2 - 1 Then

                    arraysmooth(i, j) = (array(i, j - 1) * B + array(i + 1, j - 1) * C + array(i, j) * E + array(i + 1, j) * F)
                    Somme_coef = (B + C + E + F)

                ElseIf i = size1 - 1 And j = size2 - 1 Then

                    arraysmooth(i, j) = (array(i - 1, j - 1) * A + array(i, j - 1) * B + array(i - 1, j) * D + array(i, j) * E)
                    Somme_coef = (A + B + D + E)

                ElseIf j = 0 Then

                    arraysmooth(i, j) = (array(i - 1, j) * D + array(i, j) * E + array(i + 1, j) * F + _
                                    array(i - 1, j + 1) * G + array(i, j + 1) * H + array(i + 1, j + 1) * K)
                    Somme_coef = (D + E + F + G + H + K)


                ElseIf j = size2 - 1 Then

                    arraysmooth(i, j) = (array(i - 1, j - 1) * A + array(i, j - 1) * B + array(i + 1, j - 1) * C + _
                                    array(i - 1, j) * D + array(i, j) * E + array(i + 1, j) * F)
                    Somme_coef = (A + B + C + D + E + F)
                ElseIf i = size1 - 1 Then

                    arraysmooth(i, j) = (array(i - 1, j - 1) * A + array(i, j - 1) * B + array(i - 1, j) * D + _
                                    array(i, j) * E + array(i - 1, j + 1) * G + array(i, j + 1) * H)
                    Somme_coef = (A + B + D + E + G + H)

                ElseIf i = 0 Then

                    arraysmooth(i, j) = (array(i, j - 1) * B + array(i + 1, j - 1) * C + array(i, j) * E + _
                                    array(i + 1, j) * F + array(i, j + 1) * H + array(i + 1, j + 1) * K)
                    Somme_coef = (B + C + E + F + H + K)

                Else

                    arraysmooth(i, j) = (array(i - 1, j - 1) * A + array(i, j - 1) * B + array(i + 1, j - 1) * C + _
                                    array(i - 1, j) * D + array(i, j) * E + array(i + 1, j) * F + _
                                    array(i - 1, j + 1) * G + array(i, j + 1) * H + array(i + 1, j + 1) * K)
                    Somme_coef = (A + B + C + D + E + F + G + H + K)

                End If

                arraysmooth(i, j) = arraysmooth(i, j) / Somme_coef

            Next

        Next

        Return arraysmooth

    End Function

    Private Sub btn_mcf_Click(sender As Object, e As EventArgs) Handles btn_mcf.Click
        vazymcf()
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        ' If no map exists yet, it is built first with the current widths.
        If map_mcf Is Nothing Then vazymcf()
        ' Smoothing replaces the current map, so repeated clicks smooth it further until btn_mcf
        ' rebuilds it.
        map_mcf = smooth2D(map_mcf, clastheta, clasdista)
        plottout()
    End Sub
    Private Sub Panel1_MouseDown(sender As Object, e As MouseEventArgs)
        ' Storing the offset keeps the grab point under the cursor while the form is dragged.
        leX = MousePosition.X - Me.Location.X
        leY = MousePosition.Y - Me.Location.Y
    End Sub
    Private Sub Panel1_MouseMove(sender As Object, e As MouseEventArgs)
        If e.Button = MouseButtons.Left Then
            newpoint = MousePosition
            newpoint.X -= leX
            newpoint.Y -= leY
            Me.Location = newpoint
        End If
    End Sub
    Private Sub Btn_Small_Exit_Click(sender As Object, e As EventArgs)
        Me.Close()
        Me.Dispose()
    End Sub
    Private Sub Btn_Small_mini_Click(sender As Object, e As EventArgs)
        Me.WindowState = FormWindowState.Minimized
    End Sub

    Private Sub btn_resize_MouseMove(sender As Object, e As MouseEventArgs) Handles btn_resize.MouseMove
        If e.Button = MouseButtons.Left Then
            newpoint = MousePosition
            ' The size follows the cursor, so the form's bottom-right corner tracks the mouse.
            Me.Size = New Size(newpoint.X - Me.Location.X, newpoint.Y - Me.Location.Y)
        End If
    End Sub

End Class
