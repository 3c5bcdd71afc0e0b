' Handles the line-intercept section of the EBSD form. The compute button calls
' lo_EBSD.intercepts(True), lists the 3°, 5°, 10° and 15° intercept sums and G values in a tree,
' and plots per-row and per-column profiles on two charts. Clicking the label folds or unfolds the
' panel. The export button writes the same profiles, plus standard deviations, to a text file. All
' three handlers read arrays and totals held as fields outside this file, and export indexes them
' from 0 to NbpixY-1 and NbpixX-1.
Imports System.IO

Partial Public Class EBSD_Interface
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Size state handed to both panel-fold routines in lbl_line_intercepts_Click, so the fold and
    ''' unfold calls share the same stored value.
    ''' </summary>
    Dim Panel_line_Intercepts_taille As Taille



    Private Sub btn_intercetps_Click(sender As Object, e As EventArgs) Handles btn_intercetps.Click

        ' Called before anything is read, so the sums, G values and profile arrays used below
        ' reflect whatever state this call leaves.
        lo_EBSD.intercepts(True)
        ' Clearing first keeps repeated clicks from stacking duplicate result nodes.
        TreeView_intercepts.Nodes.Clear()


        '####################################################################################################
        TreeView_intercepts.Nodes.Add("Line inter. 3° X/Y: " & Math.Round(Somline3X, 3).ToString & " / " & Math.Round(Somline3Y, 3).ToString)
        ' Each node shows the X and Y values for one angle, rounded to three decimals and
        ' separated by " / ".
        TreeView_intercepts.Nodes.Add("Line inter. 5° X/Y: " & Math.Round(somline5X, 3).ToString & " / " & Math.Round(somline5Y, 3).ToString)
        TreeView_intercepts.Nodes.Add("Line inter. 10° X/Y: " & Math.Round(somline10X, 3).ToString & " / " & Math.Round(somline10Y, 3).ToString)
        TreeView_intercepts.Nodes.Add("Line inter. 15° X/Y: " & Math.Round(somline15X, 3).ToString & " / " & Math.Round(somline15Y, 3).ToString)

        '####################################################################################################
        TreeView_intercepts.Nodes.Add("G (ASTM E112) 3° X/Y: " & Math.Round(G_3X, 3).ToString & " / " & Math.Round(G_3Y, 3).ToString)
        TreeView_intercepts.Nodes.Add("G (ASTM E112) 5° X/Y: " & Math.Round(G_5X, 3).ToString & " / " & Math.Round(G_5Y, 3).ToString)
        TreeView_intercepts.Nodes.Add("G (ASTM E112) 10° X/Y: " & Math.Round(G_10X, 3).ToString & " / " & Math.Round(G_10Y, 3).ToString)
        TreeView_intercepts.Nodes.Add("G (ASTM E112) 15° X/Y: " & Math.Round(G_15X, 3).ToString & " / " & Math.Round(G_15Y, 3).ToString)

        ' Enlarges the panel so the charts fit; 666 is the same height passed to the fold routine
        ' when results exist.
        Panel_line_intercepts.Height = 666
        '====================================================='
        '#########################################CHART HORIZONTAL INTEGRATION #########################


        Try

            ' One font is shared by the axis titles of both charts and by the vertical chart's
            ' legend.
            Dim Font_legend As New Font("arial", 8)

            Chart_intercepts_X.Series.Clear() ' effacer les precedentes

            ' Series are created under index-like names and renamed after binding, so later code
            ' can address them by position 0 to 3.
            Chart_intercepts_X.Series.Add(0)
            Chart_intercepts_X.Series.Add(1)
            Chart_intercepts_X.Series.Add(2)
            Chart_intercepts_X.Series.Add(3)

            ' Abscissa for the horizontal profile has one entry per row. For example, NbpixY = 200
            ' and stepY = 0.5 give 0, 0.5, …, 99.5.
            Dim z(lo_EBSD.NbpixY - 1) As Single
            ' on initialise l'abscisse:

            For i = 0 To lo_EBSD.NbpixY - 1
                z(i) = (i * lo_EBSD.stepY) ' on met en µm
            Next i

            ' Each profile array is paired point by point with z, so it needs NbpixY entries. A
            ' mismatch throws, and the Catch below swallows it.
            Chart_intercepts_X.Series(0).Points.DataBindXY(z, Somline3X_H)
            Chart_intercepts_X.Series(1).Points.DataBindXY(z, somline5X_H)
            Chart_intercepts_X.Series(2).Points.DataBindXY(z, somline10X_H)
            Chart_intercepts_X.Series(3).Points.DataBindXY(z, somline15X_H)

            Chart_intercepts_X.Series(0).Name = "3°"
            Chart_intercepts_X.Series(1).Name = "5°"
            Chart_intercepts_X.Series(2).Name = "10°"
            Chart_intercepts_X.Series(3).Name = "15°"

            ' The same four colours are used on both charts, so an angle looks the same in each.
            Chart_intercepts_X.Series(0).Color = Color.OrangeRed
            Chart_intercepts_X.Series(1).Color = Color.DodgerBlue
            Chart_intercepts_X.Series(2).Color = Color.GhostWhite
            Chart_intercepts_X.Series(3).Color = Color.GreenYellow


            For i = 0 To 3
                ' FastPoint draws plain markers without per-point styling, which keeps large maps
                ' quick to render.
                Chart_intercepts_X.Series(i).ChartType = DataVisualization.Charting.SeriesChartType.FastPoint
            Next i

            'ajoute une position a la line et axis des abscisses
            Chart_intercepts_X.ChartAreas(0).AxisX.Minimum = 0
            ' Axis runs from 0 to the full height in µm. With 200 rows at 0.5 µm that is 100, and
            ' the interval line below gives ticks every Round(100 / 5) = 20 µm.
            Chart_intercepts_X.ChartAreas(0).AxisX.Maximum = lo_EBSD.NbpixY * lo_EBSD.stepY

            'ajoute une position a la line et axis des abscisses
            Chart_intercepts_X.ChartAreas(0).AxisX.Interval = (Math.Round(lo_EBSD.NbpixY * lo_EBSD.stepY / 5, 0))


            Chart_intercepts_X.ChartAreas(0).AxisY.Title = "Intercepts (µm)"
            Chart_intercepts_X.ChartAreas(0).AxisX.Title = "Distance from top (µm)"
            Chart_intercepts_X.ChartAreas(0).AxisX.TitleFont = Font_legend
            Chart_intercepts_X.ChartAreas(0).AxisY.TitleFont = Font_legend


            Chart_intercepts_X.Visible = True

            '#########################################CHART VERTICAL INTEGRATION #########################

            Chart_intercepts_Y.Series.Clear() ' effacer les precedentes

            Chart_intercepts_Y.Series.Add(0)
            Chart_intercepts_Y.Series.Add(1)
            Chart_intercepts_Y.Series.Add(2)
            Chart_intercepts_Y.Series.Add(3)

            ' Abscissa for the vertical profile has one entry per column, built the same way as z
            ' but from NbpixX and stepX.
            Dim z1(lo_EBSD.NbpixX - 1) As Single
            ' on initialise l'abscisse:

            For i = 0 To lo_EBSD.NbpixX - 1
                z1(i) = (i * lo_EBSD.stepX) ' on met en µm
            Next i

            ' These arrays must hold NbpixX entries to match z1.
            Chart_intercepts_Y.Series(0).Points.DataBindXY(z1, Somline3Y_V)
            Chart_intercepts_Y.Series(1).Points.DataBindXY(z1, somline5Y_V)
            Chart_intercepts_Y.Series(2).Points.DataBindXY(z1, somline10Y_V)
            Chart_intercepts_Y.Series(3).Points.DataBindXY(z1, somline15Y_V)

            Chart_intercepts_Y.Series(0).Name = "3°"
            Chart_intercepts_Y.Series(1).Name = "5°"
            Chart_intercepts_Y.Series(2).Name = "10°"
            Chart_intercepts_Y.Series(3).Name = "15°"

            Chart_intercepts_Y.Series(0).Color = Color.OrangeRed
            Chart_intercepts_Y.Series(1).Color = Color.DodgerBlue
            Chart_intercepts_Y.Series(2).Color = Color.GhostWhite
            Chart_intercepts_Y.Series(3).Color = Color.GreenYellow
            For i = 0 To 3
                Chart_intercepts_Y.Series(i).ChartType = DataVisualization.Charting.SeriesChartType.FastPoint
            Next i

            'ajoute une position a la line et axis des abscisses
            Chart_intercepts_Y.ChartAreas(0).AxisX.Minimum = 0
            Chart_intercepts_Y.ChartAreas(0).AxisX.Maximum = lo_EBSD.NbpixX * lo_EBSD.stepX

            'ajoute une position a la line et axis des abscisses
            Chart_intercepts_Y.ChartAreas(0).AxisX.Interval = (Math.Round(lo_EBSD.NbpixX * lo_EBSD.stepX / 5, 0))

            ' Only the vertical chart's legend is rebuilt here. The horizontal chart keeps
            ' whatever legend it already has.
            Chart_intercepts_Y.Legends.Clear() ' effacer les precedentes

            Chart_intercepts_Y.Legends.Add(0)
            Chart_intercepts_Y.Legends(0).Font = Font_legend
            ' Opaque dark background for the legend, given as ARGB.
            Chart_intercepts_Y.Legends(0).BackColor = Color.FromArgb(255, 43, 51, 59)
            Chart_intercepts_Y.Legends(0).ForeColor = Color.DodgerBlue
            Chart_intercepts_Y.Legends(0).TitleForeColor = Color.DodgerBlue
            ' Docked below and outside the plot area, so the legend does not cover points.
            Chart_intercepts_Y.Legends(0).Docking = DataVisualization.Charting.Docking.Bottom
            Chart_intercepts_Y.Legends(0).IsDockedInsideChartArea = False
            Chart_intercepts_Y.Legends(0).ItemColumnSpacing = 1

            Chart_intercepts_Y.ChartAreas(0).AxisY.Title = "Intercepts (µm)"
            Chart_intercepts_Y.ChartAreas(0).AxisX.Title = "Distance from left (µm)"

            Chart_intercepts_Y.ChartAreas(0).AxisX.TitleFont = Font_legend
            Chart_intercepts_Y.ChartAreas(0).AxisY.TitleFont = Font_legend


            Chart_intercepts_Y.Visible = True

        Catch ex As Exception

        End Try
        ' Runs even if chart building threw, because the Try block swallows any exception. If the
        ' horizontal chart fails, the vertical chart is never rebuilt.
        acturesult()
    End Sub


    Private Sub lbl_line_intercepts_Click(sender As Object, e As EventArgs) Handles lbl_line_intercepts.Click

        ' A non-Nothing 10° horizontal profile is taken as the sign that results exist, and only
        ' then is the 666 height passed.
        If somline10X_H IsNot Nothing Then
            repli_Petit_Panel_spec(Panel_line_intercepts, Panel_line_Intercepts_taille, 666)
        Else
            repli_Petit_Panel(Panel_line_intercepts, Panel_line_Intercepts_taille)
        End If

    End Sub

    Private Sub btn_export_line_intercepts_Click(sender As Object, e As EventArgs) Handles btn_export_line_intercepts.Click


        ' Every value written comes from the same fields the charts use, so this export expects a
        ' prior compute click.
        Dim infos1 As StreamWriter


        ' The file name is fixed, so each export overwrites the previous one in DirName_TORVATRO.
        ' StreamWriter writes UTF-8 by default, which keeps the µ and ° characters.
        infos1 = New StreamWriter(DirName_TORVATRO & "\" & "TORVATRO_OUT_LINE_INTERCEPTS.txt")

        ' Each section begins with a header naming its nine columns, followed by one data line per
        ' row or column.
        infos1.WriteLine("########## HORIZONTAL INTEGRATION ##########################")
        infos1.WriteLine("column 1 : Distance from top (µm)")
        infos1.WriteLine("column 2 : intercept 3° (µm)")
        infos1.WriteLine("column 3 : intercept 5° (µm)")
        infos1.WriteLine("column 4 : intercept 10° (µm)")
        infos1.WriteLine("column 5 : intercept 15° (µm)")
        infos1.WriteLine("column 6 : S. Dev 3° (µm)")
        infos1.WriteLine("column 7 : S. Dev 5° (µm)")
        infos1.WriteLine("column 8 : S. Dev 10° (µm)")
        infos1.WriteLine("column 9 : S. Dev 15° (µm)")


        ''======================================HORIZONTAL INTEGRATION
        For i = 0 To lo_EBSD.NbpixY - 1
            ' Fields are separated by two spaces, and ToString follows the current culture, so the
            ' decimal separator depends on the machine's locale. For example, with stepY = 0.5,
            ' row 3 starts with 1.5.
            infos1.WriteLine((i * lo_EBSD.stepY).ToString & "  " & Somline3X_H(i).ToString & "  " & somline5X_H(i).ToString & "  " & somline10X_H(i).ToString & "  " & somline15X_H(i).ToString & "  " &
                             ecart_nc3X_H(i).ToString & "  " & ecart_nc5X_H(i).ToString & "  " & ecart_nc10X_H(i).ToString & "  " & ecart_nc15X_H(i).ToString)
        Next i


        ''=======================================VERTICAL INTEGRATION
        infos1.WriteLine("########## VERTICAL INTEGRATION ##########################")
        infos1.WriteLine("column 1 : Distance from left (µm)")
        infos1.WriteLine("column 2 : intercept 3° (µm)")
        infos1.WriteLine("column 3 : intercept 5° (µm)")
        infos1.WriteLine("column 4 : intercept 10° (µm)")
        infos1.WriteLine("column 5 : intercept 15° (µm)")
        infos1.WriteLine("column 6 : S. Dev 3° (µm)")
        infos1.WriteLine("column 7 : S. Dev 5° (µm)")
        infos1.WriteLine("column 8 : S. Dev 10° (µm)")
        infos1.WriteLine("column 9 : S. Dev 15° (µm)")


        ' The vertical section loops over columns, so its arrays are indexed up to NbpixX-1.
        For i = 0 To lo_EBSD.NbpixX - 1
            infos1.WriteLine((i * lo_EBSD.stepX).ToString & "  " &
            Somline3Y_V(i).ToString & "  " & somline5Y_V(i).ToString & "  " & somline10Y_V(i).ToString & "  " & somline15Y_V(i).ToString & "  " &
                             ecart_nc3Y_V(i).ToString & "  " & ecart_nc5Y_V(i).ToString & "  " & ecart_nc10Y_V(i).ToString & "  " & ecart_nc15Y_V(i).ToString)
        Next i

        ' Closing flushes buffered text to disk. Without it the file can end up empty or cut
        ' short.
        infos1.Close()

        Dim message As String = "The results file TORVATRO_OUT_LINE_INTERCEPTS.txt has been saved in your working directory."
        Dim blnMaybeButtonVisible As Boolean = False
        Dim blnCancelButtonVisible As Boolean = False
        Dim reponse As DialogResult

        ' MessageBox here is a class built with constructor arguments, with the Maybe and Cancel
        ' buttons turned off, and it is shown modally.
        reponse = New MessageBox(message, blnMaybeButtonVisible, blnCancelButtonVisible, "succes").ShowDialog()

        If reponse = System.Windows.Forms.DialogResult.Yes Then

        ElseIf reponse = System.Windows.Forms.DialogResult.No Then

        End If


    End Sub

End Class
