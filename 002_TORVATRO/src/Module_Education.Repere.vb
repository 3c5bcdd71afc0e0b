Imports System.Drawing.Drawing2D
Imports System.Drawing.Imaging

Partial Public Class Module_Education

    ''' <summary>
    ''' Puts the drawn frame (repère) limage, scaled to fit picBox with its aspect kept, as the box's
    ''' background, so the projections drawn as its Image appear over it. limage is disposed.
    ''' </summary>
    Private Sub AutosizeImagePF_backgroundrepere(ByVal limage As Image, ByRef picBox As PictureBox, Optional ByVal pSizeMode As PictureBoxSizeMode = PictureBoxSizeMode.CenterImage)
        picBox.BackgroundImage = Nothing
        picBox.SizeMode = pSizeMode
        Dim tBitmap As Bitmap = CType(limage, Bitmap)
        Dim dDivide As Double = Math.Max(tBitmap.Width / CDbl(picBox.Width), tBitmap.Height / CDbl(picBox.Height))
        If dDivide > 0 Then
            Dim bTarget As New Bitmap(CInt(tBitmap.Width / dDivide), CInt(tBitmap.Height / dDivide), PixelFormat.Format32bppArgb)
            bTarget.SetResolution(tBitmap.HorizontalResolution, tBitmap.VerticalResolution)
            Using g As Graphics = Graphics.FromImage(bTarget)
                g.InterpolationMode = InterpolationMode.HighQualityBicubic
                g.DrawImage(tBitmap, New Rectangle(0, 0, bTarget.Width, bTarget.Height), 0, 0, tBitmap.Width, tBitmap.Height, GraphicsUnit.Pixel)
            End Using
            tBitmap.Dispose()
            picBox.BackgroundImageLayout = ImageLayout.Center
            picBox.BackgroundImage = bTarget
        End If
    End Sub

End Class
