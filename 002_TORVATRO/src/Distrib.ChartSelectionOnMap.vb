' Computes statistics for the histogram held in shared fields (HistMin, HistAmpl, HistClas,
' HistValNb) and links the histogram to the EBSD map. The user selects classes by clicking bars in
' Chart1, which turns them GreenYellow. vazysub converts the marked classes into value ranges and,
' depending on savnode, passes them with the matching data array to a drawing routine. That
' routine paints each pixel whose value lies in a range onto EBSD_Interface.PictureBox1 and builds
' a mask and bounding box for an optional subset file. Other handlers export CartesianChart1 as
' PNG, redraw the histogram when the display mode changes, and keep the min/max inputs consistent.
Imports System.Windows.Forms.DataVisualization.Charting
Imports System.Drawing
Imports System.IO


Imports System.Windows.Forms.DataVisualization.Charting.Chart
Imports LiveCharts
Imports LiveCharts.Wpf
Imports LiveCharts.WinForms


Partial Public Class Distrib
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Treats column 0 of distrib as probabilities and sums −p·ln p using the natural logarithm, so
    ''' the result is in nats; other columns are ignored. The sum starts at zero because a Single
    ''' local defaults to 0. For two entries of 0.5, each contributes 0.3466, giving a total of
    ''' 0.6931.
    ''' </summary>
    Private Function entropydistrib(ByVal distrib As Single(,)) As Single
        Dim N As Integer = distrib.GetLength(0)
        Dim entropy As Single
        For i = 0 To N - 1
            entropy = entropy - distrib(i, 0) * Math.Log(distrib(i, 0))
        Next
        Return entropy
    End Function

    ''' <summary>
    ''' Fills the shared fields moyenne, variance, ecartype, skewness and kurtosis from histogram
    ''' counts, counting every item of class i at that class's centre.
    ''' </summary>
    Private Sub calcecartype()


        Dim ibid As Single, total As Single

        moyenne = 0
        variance = 0
        ecartype = 0

        ibid = HistMin
        For i As Integer = 0 To HistClas - 1
            ibid = ibid + HistAmpl
            ' The class centre relative to HistMin is (i + 0.5)·HistAmpl. With HistAmpl = 5, class
            ' 0 sits at 2.5 and class 2 at 12.5. The mean is accumulated in this relative frame
            ' and divided by the total count afterwards.
            moyenne = moyenne + (HistValNb(i, 0) * ((i + 1) * HistAmpl - HistAmpl / 2))
            total = total + HistValNb(i, 0)
        Next
        moyenne = moyenne / total

        For i As Integer = 0 To HistClas - 1

            ' Both the centres and the mean are still relative here, so the HistMin offset cancels
            ' and the variance needs no shift.
            variance = variance + (HistValNb(i, 0) * (((i + 1) * HistAmpl - HistAmpl / 2 - moyenne) ^ 2))

        Next

        ' The mean is shifted back by HistMin to the data origin.
        If HistMin <> 0 Then
            moyenne = moyenne + HistMin
        End If


        variance = variance / total
        ecartype = Math.Sqrt(variance)

        skewness = 0
        kurtosis = 0
        For i As Integer = 0 To HistClas - 1

            ' The centres are made absolute with + HistMin to match the mean, which is absolute by
            ' now, so these deviations equal the ones used for the variance.
            skewness = skewness + (HistValNb(i, 0) * (((i + 1) * HistAmpl - HistAmpl / 2 + HistMin - moyenne) ^ 3))
            kurtosis = kurtosis + (HistValNb(i, 0) * (((i + 1) * HistAmpl - HistAmpl / 2 + HistMin - moyenne) ^ 4))

        Next

        ' The third and fourth moments are divided by the count and by σ³ and σ⁴. Subtracting 3
        ' gives excess kurtosis, which is 0 for a normal distribution. A zero spread would mean
        ' dividing by zero, so both values are set to 0 instead.
        If Math.Abs(ecartype) > 0 Then
            skewness = skewness / (total) / (ecartype ^ 3)
            kurtosis = kurtosis / (total) / (ecartype ^ 4) - 3
        Else
            skewness = 0
            kurtosis = 0
        End If


    End Sub
    ''' <summary>
    ''' Offers DirName_TORVATRO\&lt;savtreetext&gt;_Chart.png as the default path; the chart is
    ''' rendered and written only when the dialog returns OK.
    ''' </summary>
    Private Sub save_as_png()
        SaveFileDialog1.Filter = "Png files (*.png)|*.png"
        SaveFileDialog1.FileName = DirName_TORVATRO & "\" & savtreetext & "_Chart.png"
        Dim result As DialogResult = SaveFileDialog1.ShowDialog()

        If result = Windows.Forms.DialogResult.OK Then
            Dim filePath As String = Path.GetFullPath(SaveFileDialog1.FileName)
            ' The background is set to white and DoEvents lets the chart repaint before the
            ' capture, so the PNG gets an opaque background. It is set back to transparent
            ' afterwards for on-screen display.
            CartesianChart1.BackColor = Color.White
            System.Windows.Forms.Application.DoEvents()

            Using bitmap As New Bitmap(CartesianChart1.Width, CartesianChart1.Height, Imaging.PixelFormat.Format32bppArgb)
                Me.CartesianChart1.DrawToBitmap(bitmap, New Rectangle(0, 0, CartesianChart1.Width, CartesianChart1.Height))
                bitmap.Save(filePath)
            End Using

            CartesianChart1.BackColor = Color.Transparent
            System.Windows.Forms.Application.DoEvents()

            Dim result2 As DialogResult = New MessageBox("The graphic has been saved", False, False, "info").ShowDialog()
            If result2 = Windows.Forms.DialogResult.Yes Then
            ElseIf result2 = Windows.Forms.DialogResult.No Then
            End If
        End If

    End Sub

    ''' <summary>
    ''' Redraws the savnode histogram with the second argument True, saves it, then redraws with
    ''' False. The order matters because save_as_png captures whatever is drawn at that moment.
    ''' </summary>
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles btn_snap_distrib.Click

        faitlhisto(savnode, True)
        save_as_png()
        faitlhisto(savnode, False)

    End Sub


    ''' <summary>
    ''' Three radio buttons share this handler, and a switch raises CheckedChanged on both the
    ''' button being unchecked and the one being checked, so the histogram is redrawn twice. Nothing
    ''' happens until a node has been chosen, that is, while savtreetext is empty.
    ''' </summary>
    Private Sub RB_NBfrac_CheckedChanged(sender As Object, e As EventArgs) Handles RB_NBfrac.CheckedChanged, RB_Histogram.CheckedChanged, RB_line.CheckedChanged
        If savtreetext = "" Then Exit Sub
        ' Grain data is computed on demand, the first time a redraw finds GrSize empty. N_Step_G
        ' and I_Step_G hold their set values only for the duration of detectgr.
        If GrSize Is Nothing Then
            Dim grd As New Grain_Detection
            N_Step_G = 5
            I_Step_G = 0
            grd.detectgr(False, True, False, True)
            N_Step_G = 0
            I_Step_G = 0
        End If
        faitlhisto(savtreetext, False)
    End Sub


    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        System.Diagnostics.Process.Start("http://www.software-papers.example/papers/TBG13.pdf")
    End Sub

    ''' <summary>
    ''' The min and max boxes are editable only while the checkbox is ticked.
    ''' </summary>
    Private Sub CB_minmax_CheckedChanged(sender As Object, e As EventArgs) Handles CB_minmax.CheckedChanged
        If CB_minmax.Checked = True Then
            TB_min.Enabled = True
            TB_max.Enabled = True
        Else
            TB_min.Enabled = False
            TB_max.Enabled = False
        End If
    End Sub

    Private Sub NUD_Min_ValueChanged(sender As Object, e As EventArgs)
    End Sub

    ''' <summary>
    ''' This handler has no Handles clause, so it runs only if it is wired elsewhere. It keeps max
    ''' from falling below min by moving it to min + 10: min 50 and max 30 gives max 60. CSng raises
    ''' an exception if either box holds non-numeric text.
    ''' </summary>
    Private Sub NUD_Max_ValueChanged(sender As Object, e As EventArgs)

        If CSng(TB_max.Text) < CSng(TB_min.Text) Then
            TB_max.Text = (CSng(TB_min.Text) + 10).ToString()
        End If

    End Sub

    ''' <summary>
    ''' Selection state lives in the point colours. A click on a bar of the series named "1" toggles
    ''' it between GreenYellow (selected) and GhostWhite, and any other colour also becomes
    ''' GreenYellow. vazysub later reads back the GreenYellow points.
    ''' </summary>
    Private Sub Chart1_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Chart1.MouseClick

        Dim result As System.Windows.Forms.DataVisualization.Charting.HitTestResult = Chart1.HitTest(e.X, e.Y)
        ' Check if the click hit the line.


        If Not result.Series Is Nothing Then
            If result.Series.Name = "1" Then
                ' The point is fetched from Series(0) using the hit index, which relies on the
                ' series named "1" being the first series.
                If Chart1.Series(0).Points.ElementAt(result.PointIndex).Color = Drawing.Color.GreenYellow Then
                    Chart1.Series(0).Points.ElementAt(result.PointIndex).Color = Drawing.Color.GhostWhite
                Else
                    Chart1.Series(0).Points.ElementAt(result.PointIndex).Color = Drawing.Color.GreenYellow
                End If
            End If
        End If
        Application.DoEvents()

    End Sub

    ''' <summary>
    ''' Builds lesrangs, one PointF per selected class with X as the lower bound and Y as the upper
    ''' bound. If no class is selected, lesrangs stays Nothing, which the drawing routines report to
    ''' the user. A savnode not listed below draws nothing.
    ''' </summary>
    Private Sub vazysub()

        Dim lesrangs() As System.Drawing.PointF
        Dim i As Integer, k As Integer
        i = -1
        k = -1
        For Each p1 As DataVisualization.Charting.DataPoint In Chart1.Series(0).Points
            i = i + 1
            ' Selected class i becomes the closed range [HistMin + HistAmpl·i, HistMin + HistAmpl·(i+1)].
            ' With HistMin = 0 and HistAmpl = 5, i = 3 gives 15 to 20.
            If Chart1.Series(0).Points.ElementAt(i).Color = Drawing.Color.GreenYellow Then
                k = k + 1
                ReDim Preserve lesrangs(k)
                lesrangs(k).Y = HistMin + HistAmpl * (i + 1)
                lesrangs(k).X = lesrangs(k).Y - HistAmpl
            End If
        Next

        k = 0
        ' Per-pixel 2D arrays go to drawinfopixel2D, the two-column disorientation array to
        ' drawinfopixeldeso, 1D arrays to drawinfopixel1D, and per-grain values to drawinfograin.
        Select Case savnode

            Case "Phase"
                Call drawinfopixel2D(lesrangs, lo_EBSD.Phase)
            Case "Phi1"
                Call drawinfopixel2D(lesrangs, lo_EBSD.Phi1)
            Case "Phi"
                Call drawinfopixel2D(lesrangs, lo_EBSD.Phi0)
            Case "Phi2"
                Call drawinfopixel2D(lesrangs, lo_EBSD.Phi2)
            Case "Band Contrast"
                Call drawinfopixel2D(lesrangs, lo_EBSD.BC)
            Case "Band Slope"
                Call drawinfopixel2D(lesrangs, lo_EBSD.BS)
            Case "MAD"
                Call drawinfopixel2D(lesrangs, lo_EBSD.MAD)
            Case "Disorientation"
                Call drawinfopixeldeso(lesrangs, lo_EBSD.ttheta)
            Case "Disor. From Gravity Centres"
                Call drawinfopixel1D(lesrangs, ladesograv)
            Case "Disor. From Average"
                Call drawinfopixel1D(lesrangs, ladesoaver)
            Case "Size"
                Call drawinfograin(lesrangs, GrSize)
            Case "Number of Neighbors"
                Call drawinfograin(lesrangs, NbNbg)
            Case "Grains Disorientations"
                Call drawinfograin(lesrangs, desocouple)
            Case "Int. Disor. Grav. Center"
                Call drawinfograin(lesrangs, avdesograv)
            Case "Int. Disor. Average"
                Call drawinfograin(lesrangs, avdesoaver)
        End Select

    End Sub
    Private Sub btn_show_onmap_Click(sender As Object, e As EventArgs) Handles btn_show_onmap.Click
        vazysub()
    End Sub


    ''' <summary>
    ''' Refresh clears the previous overlay first. Drawing goes straight to the control surface
    ''' through CreateGraphics, so the highlight lasts only until the picture box next repaints.
    ''' </summary>
    Private Sub drawinfopixeldeso(ByVal lesrangs As Array, ByVal lesdata As Array)

        Dim i As Integer, j As Integer
        Dim g As Graphics
        Dim yellowFill As SolidBrush
        Dim blueFill As SolidBrush
        Dim redPen As Pen
        Dim bluePen As Pen
        Dim CellWidth As Single, CellHeight As Single
        Dim minx As Integer, miny As Integer, maxx As Integer, maxy As Integer, AA(,) As Integer, k As Integer, nomfich As String
        If lesrangs Is Nothing Then
            Dim result As DialogResult = New MessageBox("Please first select intervals in the histogramme.", False, False, "info").ShowDialog()
            If result = Windows.Forms.DialogResult.Yes Then
            ElseIf result = Windows.Forms.DialogResult.No Then
            End If
            Exit Sub
        End If

        EBSD_Interface.PictureBox1.Refresh()
        g = EBSD_Interface.PictureBox1.CreateGraphics

        ' An alpha of 96 lets the map show through the highlight.
        yellowFill = New SolidBrush(Color.FromArgb(96, 255, 255, 255))
        blueFill = New SolidBrush(Color.FromArgb(255, 255, 255, 255))
        redPen = New Pen(Color.FromArgb(255, 255, 255, 255), 2)
        bluePen = New Pen(Color.FromArgb(255, 255, 255, 255), 2)
        ' Cells are drawn square, using CellWidth on both axes. A 500-pixel-wide box over 100 map
        ' columns gives 5, which places map pixel (3, 2) at (15, 10).
        CellWidth = EBSD_Interface.PictureBox1.Width / lo_EBSD.NbpixX

        ' These are sentinels for the bounding box of matched pixels. If nothing matches, they
        ' reach write_torvatro_subset unchanged.
        minx = 1000000000
        miny = 1000000000
        maxx = -1
        maxy = -1
        ReDim AA(lo_EBSD.NbpixX - 1, lo_EBSD.NbpixY - 1)

        For i = 0 To lo_EBSD.NbpixX - 1
            For j = 0 To lo_EBSD.NbpixY - 1
                ' lesdata is stored by linear pixel index in row order, so with NbpixX = 100,
                ' pixel (5, 2) is row 205.
                k = j * lo_EBSD.NbpixX + i
                For d = 0 To lesrangs.Length - 1
                    ' A pixel matches if either of its two columns, rounded to 4 decimals, lies
                    ' inside the closed range. AndAlso binds tighter than Or, so each column's two
                    ' bounds are tested as a pair.
                    If Math.Round(lesdata(k, 0), 4, MidpointRounding.AwayFromZero) >= lesrangs(d).X AndAlso Math.Round(lesdata(k, 0), 4, MidpointRounding.AwayFromZero) <= lesrangs(d).Y _
                        Or Math.Round(lesdata(k, 1), 4, MidpointRounding.AwayFromZero) >= lesrangs(d).X AndAlso Math.Round(lesdata(k, 1), 4, MidpointRounding.AwayFromZero) <= lesrangs(d).Y _
                        Then
                        If i < minx Then minx = i
                        If j < miny Then miny = j
                        If i > maxx Then maxx = i
                        If j > maxy Then maxy = j
                        ' AA marks matched pixels with 1 for the subset file; all other cells keep
                        ' the 0 set by ReDim.
                        AA(i, j) = 1
                        g.FillRectangle(yellowFill, CType(i * CellWidth, Integer), CType(j * CellWidth, Integer), CellWidth, CellWidth)
                    End If
                Next
            Next
        Next

        yellowFill.Dispose()
        blueFill.Dispose()
        redPen.Dispose()
        bluePen.Dispose()
        g.Dispose()

        nomfich = cree_nom_de_fichier_suffix(datafilefull_TORVATRO, ".ebsd.torvatro", "_SUB_")
        ' The subset file is written only while flagsub is set, under a name that
        ' cree_nom_de_fichier_suffix builds from datafilefull_TORVATRO.
        If flagsub Then Call write_torvatro_subset(AA, minx, maxx, miny, maxy, nomfich, lo_EBSD.KIKU_flag, True, True, "")

    End Sub


    ''' <summary>
    ''' Follows the same procedure as drawinfopixeldeso, except that lesdata is indexed directly by
    ''' (column, row) with one value per pixel. The fill is also opaque, so matched pixels hide the
    ''' map beneath them.
    ''' </summary>
    Private Sub drawinfopixel2D(ByVal lesrangs As Array, ByVal lesdata As Array)

        Dim g As Graphics
        Dim yellowFill As SolidBrush
        Dim blueFill As SolidBrush
        Dim redPen As Pen
        Dim bluePen As Pen
        Dim CellWidth As Single, CellHeight As Single, minx As Integer, miny As Integer, maxx As Integer, maxy As Integer, AA(,) As Integer, nomfich As String
        If lesrangs Is Nothing Then
            Dim result As DialogResult = New MessageBox("Please first select intervals in the histogramme.", False, False, "info").ShowDialog()
            If result = Windows.Forms.DialogResult.Yes Then
            ElseIf result = Windows.Forms.DialogResult.No Then
            End If
            Exit Sub
        End If

        EBSD_Interface.PictureBox1.Refresh()
        g = EBSD_Interface.PictureBox1.CreateGraphics

        yellowFill = New SolidBrush(Color.FromArgb(255, 255, 255, 255))
        blueFill = New SolidBrush(Color.FromArgb(255, 255, 255, 255))
        redPen = New Pen(Color.FromArgb(255, 255, 255, 255), 2)
        bluePen = New Pen(Color.FromArgb(255, 255, 255, 255), 2)
        CellWidth = EBSD_Interface.PictureBox1.Width / lo_EBSD.NbpixX

        minx = 1000000000
        miny = 1000000000
        maxx = -1
        maxy = -1
        ReDim AA(lo_EBSD.NbpixX - 1, lo_EBSD.NbpixY - 1)

        For i = 0 To lo_EBSD.NbpixX - 1
            For j = 0 To lo_EBSD.NbpixY - 1
                For d = 0 To lesrangs.Length - 1
                    ' The bounds are closed, so a value lying on the boundary between two adjacent
                    ' selected classes matches both ranges.
                    If Math.Round(lesdata(i, j), 4, MidpointRounding.AwayFromZero) >= lesrangs(d).X AndAlso Math.Round(lesdata(i, j), 4, MidpointRounding.AwayFromZero) <= lesrangs(d).Y Then
                        If i < minx Then minx = i
                        If j < miny Then miny = j
                        If i > maxx Then maxx = i
                        If j > maxy Then maxy = j
                        AA(i, j) = 1
                        g.FillRectangle(yellowFill, CType(i * CellWidth, Integer), CType(j * CellWidth, Integer), CellWidth, CellWidth)
                    End If
                Next
            Next
        Next

        yellowFill.Dispose()
        blueFill.Dispose()
        redPen.Dispose()
        bluePen.Dispose()
        g.Dispose()

        nomfich = cree_nom_de_fichier_suffix(datafilefull_TORVATRO, ".ebsd.torvatro", "_SUB_")
        If flagsub Then Call write_torvatro_subset(AA, minx, maxx, miny, maxy, nomfich, lo_EBSD.KIKU_flag, True, True, "")

    End Sub

End Class
