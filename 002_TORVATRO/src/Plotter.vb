' Reads a numeric text file into rows of equal length and draws it as a line chart on a bitmap
' shown in the picture box. The open handler passes the chosen path to lire_colonnes, then hands
' the rows to trace with the picture box size, so the chart is rendered once at the box's current
' size.
Imports System.IO
Imports System.Globalization

''' <summary>
''' Plots the columns of a text data file: every column against the first one (against the line
''' number when the file has a single column). Lines that are not all numbers are skipped.
''' </summary>
Public Class Plotter

    Private Sub btn_open_Click(sender As Object, e As EventArgs) Handles btn_open.Click
        Dim choix As New OpenFileDialog With {.Filter = "Data files (*.txt;*.csv;*.dat)|*.txt;*.csv;*.dat|All files (*.*)|*.*"}
        If choix.ShowDialog() <> DialogResult.OK Then Exit Sub
        lbl_file.Text = choix.FileName
        PictureBox_plot.Image = trace(lire_colonnes(choix.FileName), PictureBox_plot.Width, PictureBox_plot.Height)
    End Sub

    Public Shared Function lire_colonnes(ByVal fichier As String) As List(Of Double())
        Dim lignes As New List(Of Double())
        For Each ligne As String In File.ReadAllLines(fichier)
            ' Tab, semicolon, comma and space all separate values, and runs of separators count as
            ' one.
            Dim mots() As String = ligne.Split(New Char() {vbTab, ";"c, ","c, " "c}, StringSplitOptions.RemoveEmptyEntries)
            Dim valeurs(mots.Length - 1) As Double
            Dim ok As Boolean = mots.Length > 0
            For i As Integer = 0 To mots.Length - 1
                ' And, not AndAlso, so every token is still parsed after a failure; ok stays False
                ' for an empty line or any non-number, and only a period is read as the decimal
                ' point.
                ok = ok And Double.TryParse(mots(i), NumberStyles.Float, CultureInfo.InvariantCulture, valeurs(i))
            Next
            ' The first accepted line fixes the column count, and later lines with a different
            ' count are dropped.
            If ok And (lignes.Count = 0 OrElse valeurs.Length = lignes(0).Length) Then lignes.Add(valeurs)
        Next
        Return lignes
    End Function

    Private Function trace(ByVal lignes As List(Of Double()), ByVal largeur As Integer, ByVal hauteur As Integer) As Bitmap
        Dim image As New Bitmap(largeur, hauteur)
        Dim g As Graphics = Graphics.FromImage(image)
        g.Clear(Color.White)
        ' The left and bottom margins leave room for the axis labels drawn below.
        Dim cadre As New Rectangle(60, 10, largeur - 70, hauteur - 40)
        g.DrawRectangle(Pens.Black, cadre)
        ' With fewer than two rows there is no line to draw, so only the empty frame is returned.
        If lignes.Count < 2 Then Return image
        Dim nbcol As Integer = lignes(0).Length
        ' A single column is plotted against its row index 0, 1, 2 and so on. Otherwise column 0
        ' is the x axis and is not plotted itself.
        Dim x() As Double = lignes.Select(Function(l, i) If(nbcol = 1, CDbl(i), l(0))).ToArray
        Dim premiere As Integer = If(nbcol = 1, 0, 1)
        ' All plotted columns share one y range.
        Dim ys = lignes.SelectMany(Function(l) l.Skip(premiere)).ToArray
        Dim xmin As Double = x.Min, xmax As Double = Math.Max(x.Max, x.Min + 1.0E-30)
        Dim ymin As Double = ys.Min, ymax As Double = Math.Max(ys.Max, ys.Min + 1.0E-30)
        Dim couleurs() As Color = {Color.DodgerBlue, Color.OrangeRed, Color.ForestGreen, Color.Purple, Color.DarkGoldenrod, Color.Black}
        For c As Integer = premiere To nbcol - 1
            Dim points(lignes.Count - 1) As PointF
            For i As Integer = 0 To lignes.Count - 1
                ' The y value is subtracted from the frame bottom because pixel y grows downward.
                ' For example, with ymin 0 and ymax 10, a value of 10 lands on cadre.Top.
                points(i) = New PointF(CSng(cadre.Left + (x(i) - xmin) / (xmax - xmin) * cadre.Width), CSng(cadre.Bottom - (lignes(i)(c) - ymin) / (ymax - ymin) * cadre.Height))
            Next
            ' Colours repeat after six plotted columns.
            g.DrawLines(New Pen(couleurs((c - premiere) Mod couleurs.Length), 1.5F), points)
        Next
        Dim police As New Font("Arial", 8)
        g.DrawString(xmin.ToString("G4"), police, Brushes.Black, cadre.Left, cadre.Bottom + 5)
        g.DrawString(xmax.ToString("G4"), police, Brushes.Black, cadre.Right - 40, cadre.Bottom + 5)
        g.DrawString(ymax.ToString("G4"), police, Brushes.Black, 2, cadre.Top)
        g.DrawString(ymin.ToString("G4"), police, Brushes.Black, 2, cadre.Bottom - 12)
        g.Dispose()
        Return image
    End Function

End Class
