' Styles, exports and copies Windows Forms charts, and supplies chart colors. A palette class
' returns colors from a shared module-level list by index and gives random colors past its end.
' SetChartTheme recolors the chart background and its areas, axes, grids and legends for a dark or
' light look. ExportGraphToImage relies on SetChartTheme: it switches the chart to light for
' rendering and back to dark afterwards. ExportGraphToTxt writes every series as
' semicolon-separated columns and reads per-series custom properties for its header.
Imports System.Windows.Forms.DataVisualization.Charting

Public Module Chartmodule
    Public Class TORVATROPalette
        Private _colorList As List(Of Color)

        Public Sub New()
            _colorList = TORVATROPaletteColorList
        End Sub

        ''' <summary>
        ''' Reads the shared module list directly, so changes to TORVATROPaletteColorList show up in
        ''' every instance.
        ''' </summary>
        Default Public ReadOnly Property GetColor(Idx As Integer) As Color
            Get
                ' Indices within the shared list return its fixed colors, which are 0 to 22 for
                ' the initial 23 entries. A negative index or one at or past the current count,
                ' such as 23, gets a new random color on every call, so the same out-of-range
                ' index does not give a stable color.
                If Idx >= 0 AndAlso Idx < TORVATROPaletteColorList.Count Then
                    Return TORVATROPaletteColorList(Idx)
                Else
                    Return GetRandomColor()
                End If
            End Get
        End Property

        ''' <summary>
        ''' Shared by all instances so that successive calls draw from one sequence instead of from
        ''' separately seeded generators.
        ''' </summary>
        Private Shared ReadOnly _rnd As New Random

        Public Function GetRandomColor() As Color
            Dim rnd As Random = _rnd
            ' The upper bound of Next is exclusive, so each channel is 0 to 255, the full range
            ' FromArgb accepts. Alpha stays fully opaque.
            Dim r As Integer = rnd.Next(0, 256)
            Dim g As Integer = rnd.Next(0, 256)
            Dim b As Integer = rnd.Next(0, 256)
            Return Color.FromArgb(r, g, b)
        End Function

    End Class

    ''' <summary>
    ''' Shared and mutable: adding or removing entries changes what every palette instance returns
    ''' for a given index.
    ''' </summary>
    Public TORVATROPaletteColorList As New List(Of Color) From {
        Color.OrangeRed, Color.GreenYellow, Color.FromArgb(170, 0, 255), Color.FromArgb(255, 127, 0), Color.FromArgb(255, 255, 0), Color.FromArgb(0, 234, 255), Color.FromArgb(255, 0, 170), Color.FromArgb(255, 212, 0),
        Color.FromArgb(106, 255, 0), Color.FromArgb(0, 64, 255), Color.FromArgb(237, 185, 185), Color.FromArgb(185, 215, 237), Color.FromArgb(231, 233, 185), Color.FromArgb(220, 185, 237), Color.FromArgb(185, 237, 224),
        Color.FromArgb(143, 35, 35), Color.FromArgb(35, 98, 143), Color.FromArgb(143, 106, 35), Color.FromArgb(107, 35, 143), Color.FromArgb(79, 143, 35), Color.FromArgb(0, 0, 0), Color.FromArgb(115, 115, 115), Color.FromArgb(204, 204, 204)
        }


    Enum ChartTheme
        Dark
        Light
    End Enum


    ''' <summary>
    ''' Copies a chart by saving its serialized settings to memory and loading them into a fresh
    ''' Chart.
    ''' </summary>
    Private Function CloneChart(Chart As Chart) As Chart
        Dim Stream As New IO.MemoryStream
        Dim Clone As New Chart
        Chart.Serializer.Save(Stream)
        ' Rewinds the stream after saving. Without this, Load would start reading at the end of
        ' the stream and find nothing.
        Stream.Position = 0
        Clone.Serializer.Load(Stream)
        Return Clone
    End Function

    Public Sub SetChartTheme(Chart As Chart, Theme As ChartTheme)
        ' Both branches set the same properties, so switching themes fully overwrites the previous
        ' one. Series colors are not touched.
        Select Case Theme
            Case ChartTheme.Dark
                Chart.BackColor = Color.FromArgb(38, 46, 54)

                For Each Area As ChartArea In Chart.ChartAreas
                    Area.BackColor = Color.FromArgb(38, 46, 54)
                    Area.AxisX.LineColor = Color.White
                    Area.AxisY.LineColor = Color.White

                    Area.AxisX.MajorGrid.LineColor = Color.White
                    Area.AxisY.MajorGrid.LineColor = Color.White

                    Area.AxisX.LabelStyle.ForeColor = Color.White
                    Area.AxisY.LabelStyle.ForeColor = Color.White

                    Area.AxisX.TitleForeColor = Color.White
                    Area.AxisY.TitleForeColor = Color.White

                Next

                ' Legends only get their text color and keep whatever background they already
                ' have.
                For Each LG As Legend In Chart.Legends
                    LG.ForeColor = Color.White
                Next

            Case ChartTheme.Light
                Chart.BackColor = Color.White
                For Each Area As ChartArea In Chart.ChartAreas
                    Area.BackColor = Color.White

                    Area.AxisX.LineColor = Color.Black
                    Area.AxisY.LineColor = Color.Black

                    Area.AxisX.MajorGrid.LineColor = Color.Black
                    Area.AxisY.MajorGrid.LineColor = Color.Black

                    Area.AxisX.LabelStyle.ForeColor = Color.Black
                    Area.AxisY.LabelStyle.ForeColor = Color.Black

                    Area.AxisX.TitleForeColor = Color.Black
                    Area.AxisY.TitleForeColor = Color.Black
                Next

                For Each LG As Legend In Chart.Legends
                    LG.ForeColor = Color.Black
                Next
        End Select

    End Sub

    Public Sub ExportGraphToTxt(Chart As Chart)
        Dim svd As New SaveFileDialog
        Dim sep As String = ";"
        With svd
            .Title = "Save your data as txt file...."
            .FileName = "DataFromGraph.txt"
            .Filter = "txt files (*.txt)|*.txt"
        End With
        ' If the dialog is cancelled, nothing is written and no message is shown.
        If svd.ShowDialog() = DialogResult.OK Then
            Dim _path As String = IO.Path.GetFullPath(svd.FileName)
            Using sw As New IO.StreamWriter(_path)

                sw.WriteLine("# File generated by TORVATRO-software®")
                sw.WriteLine("# " & DateTime.Now.ToString & vbCrLf)

                Dim MaxPoints As Integer = 0
                Dim str As String = ""

                ' One pass finds the longest series, which sets the number of data rows. The same
                ' pass builds the column header, with two columns per series named like 0.X and
                ' 0.Y followed by that series' XData and YData custom properties.
                For idx As Integer = 0 To Chart.Series.Count - 1
                    If MaxPoints < Chart.Series(idx).Points.Count Then MaxPoints = Chart.Series(idx).Points.Count
                    ' Name, Section and Length are custom properties stored on the series itself.
                    sw.WriteLine("# Serie " & idx.ToString & ": " & Chart.Series(idx)("Name") & ", Section: " & Chart.Series(idx)("Section") & " mm², Gauge length: " & Chart.Series(idx)("Length") & " mm")
                    str = str & idx.ToString & ".X " & Chart.Series(idx)("XData") & sep
                    str = str & idx.ToString & ".Y " & Chart.Series(idx)("YData") & sep
                Next
                ' Drops the trailing separator. With no series the string is empty and is written as is.
                sw.WriteLine(vbCrLf & If(str.Length > 0, str.Remove(str.Length - 1), str))


                ' Writes one row per point index, up to the length of the longest series. ToString
                ' uses the current culture, so the semicolon separator does not clash with a comma
                ' decimal separator.
                For idx As Integer = 0 To MaxPoints - 1
                    str = ""
                    For Each s As Series In Chart.Series
                        If idx < s.Points.Count Then
                            str = str & s.Points.ElementAt(idx).XValue.ToString & sep
                            str = str & s.Points.ElementAt(idx).YValues(0).ToString & sep
                        Else
                            ' Shorter series are padded with two empty fields so that later
                            ' columns stay aligned. Example: series A has 3 points and B has 2.
                            ' Row 2 builds xA;yA;;; and after trimming becomes xA;yA;; with four
                            ' fields.
                            str = str & sep & sep
                        End If

                    Next
                    ' This loop only runs when some series has points, and every series adds at
                    ' least two characters, so str is never empty here.
                    sw.WriteLine(str.Remove(str.Length - 1))
                Next

                sw.Close()
            End Using

            ' The confirmation appears only after the writer has been closed.
            Dim Msg As MessageBox = New MessageBox("Project", String.Format("{0} has been saved.", svd.FileName), MessageBox.MessageBoxType.Information, False, False)
            Msg.ShowDialog()
        End If
    End Sub

    Public Sub ExportGraphToImage(Chart As Chart, Optional Copy As Boolean = False)
        ' The bitmap is sized to the chart control's width and height.
        Dim Img As New Bitmap(Chart.Width, Chart.Height, Imaging.PixelFormat.Format32bppArgb)
        ' The chart is hidden while it is switched to the light theme for rendering, so the
        ' recolor is not visible on screen.
        Chart.Visible = False
        SetChartTheme(Chart, ChartTheme.Light)

        Try
            ' The clipboard path paints through the chart's printing support onto a bitmap cleared
            ' to white. The file path uses DrawToBitmap instead.
            If Copy = True Then
                Using G As Graphics = Graphics.FromImage(Img)
                    G.Clear(Color.White)
                    Chart.Printing.PrintPaint(G, New Rectangle(Point.Empty, Chart.Size))
                End Using
                Clipboard.SetImage(Img)

                Dim msg As MessageBox = New MessageBox("Project", "The graphic has been copied to clipboard.", MessageBox.MessageBoxType.Information, False, False)
                msg.ShowDialog()
            Else
                Dim svd As New SaveFileDialog
                With svd
                    .Title = "Save the graph as image"
                    .FileName = "GraphImage.png"
                    .Filter = "Png files (*.png)|*.png"
                End With

                If svd.ShowDialog() = DialogResult.OK Then
                    Dim _path As String = IO.Path.GetFullPath(svd.FileName)
                    ' Rendering happens only after OK, so a cancelled dialog leaves the bitmap
                    ' blank and it is just disposed.
                    Chart.DrawToBitmap(Img, New Rectangle(0, 0, Chart.Width, Chart.Height))
                    Img.Save(_path)

                    Dim msg As MessageBox = New MessageBox("Project", "The graphic has been saved in the working directory.", MessageBox.MessageBoxType.Information, False, False)
                    msg.ShowDialog()
                End If
            End If
        Finally
            ' The chart always ends in the dark theme and visible, whatever theme it had before,
            ' even when saving or copying throws.
            SetChartTheme(Chart, ChartTheme.Dark)
            Chart.Visible = True
            ' The clipboard keeps the copied image itself, so only a saved or unused image is released.
            If Not Copy Then Img.Dispose()
        End Try
    End Sub

End Module
