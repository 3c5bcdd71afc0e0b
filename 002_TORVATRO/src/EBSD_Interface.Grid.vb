Partial Public Class EBSD_Interface
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' With the grid button on, draws a square grid over the map on PictureBox1, one line every
    ''' TB_Grid_Step µm (when that box holds a positive number), else about ten lines across at a
    ''' round step (1, 2 or 5 times a power of ten).
    ''' </summary>
    Private Sub drawgrid()
        If Not ToolStripBtnGrid.Checked OrElse PictureBox1.BackgroundImage Is Nothing Then Exit Sub
        Dim largeur_um As Double = lo_EBSD.NbpixX * lo_EBSD.stepX
        If largeur_um <= 0 Then Exit Sub
        Dim px_par_um As Double = PictureBox1.BackgroundImage.Width / largeur_um
        Dim pas As Double
        If Not (Double.TryParse(TB_Grid_Step.Text, pas) AndAlso pas > 0) Then
            Dim brut As Double = largeur_um / 10
            Dim puissance As Double = 10 ^ Math.Floor(Math.Log10(brut))
            pas = If(brut / puissance < 2, 1, If(brut / puissance < 5, 2, 5)) * puissance
        End If
        Dim g As Graphics = PictureBox1.CreateGraphics
        Using crayon As New Pen(Color.FromArgb(160, 255, 255, 255), 1)
            Dim w As Integer = PictureBox1.BackgroundImage.Width, h As Integer = PictureBox1.BackgroundImage.Height
            Dim i As Integer = 0
            While i * pas * px_par_um <= Math.Max(w, h)
                Dim p As Single = CSng(i * pas * px_par_um)
                If p <= w Then g.DrawLine(crayon, p, 0, p, h)
                If p <= h Then g.DrawLine(crayon, 0, p, w, p)
                i += 1
            End While
        End Using
        g.Dispose()
    End Sub

End Class
