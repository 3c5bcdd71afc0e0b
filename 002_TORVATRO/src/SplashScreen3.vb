' On load the form shows one randomly chosen resource image as its background. OnPaint can also
' cross-fade between two images held in fields: oldImage is drawn opaque, then newImage is drawn
' over it at the opacity in fadeAlpha.
Imports System.Drawing.Imaging

Public NotInheritable Class SplashScreen3
    Dim oldImage As Image
    Dim newImage As Image
    Dim fadeAlpha As Single = 0.0F
    Dim fading As Boolean = False
    ''' <summary>
    ''' Fifteen images, so valid indices run from 0 to 14.
    ''' </summary>
    Dim images = New Image() {My.Resources.splash_1, My.Resources.splash_3, My.Resources.splash_5, My.Resources.splash_6, My.Resources.splash_7, My.Resources.splash_8, My.Resources.splash_9, My.Resources.splash_10, My.Resources.splash_11, My.Resources.splash_12, My.Resources.splash_13, My.Resources.splash_14, My.Resources.splash_15, My.Resources.splash_16, My.Resources.splash_17}

    Private Sub SplashScreen3_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        Dim randnum As New Random()
        ' Random.Next(n) returns 0 to n-1, so Next(15) always gives a valid index.
        Me.BackgroundImage = images(randnum.Next(images.Length))

    End Sub

    Dim timeme As Integer = 0
    Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        Dim randnum As New Random()
    End Sub
    Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
        MyBase.OnPaint(e)

        ' Draw the old image (fading out)
        If oldImage IsNot Nothing Then
            ' The old image is drawn first so the new image blends on top of it.
            e.Graphics.DrawImage(oldImage, Me.ClientRectangle)
        End If

        ' Draw the new image (fading in) using ColorMatrix
        If newImage IsNot Nothing Then
            Dim cm As New ColorMatrix()
            ' Matrix33 scales each pixel's alpha, and the identity diagonal keeps the colours, so
            ' a fadeAlpha of 0.5 draws the new image at half opacity.
            cm.Matrix33 = fadeAlpha ' Set alpha value
            Dim attributes As New ImageAttributes()
            attributes.SetColorMatrix(cm)
            ' The source rectangle is the whole image in pixels, stretched to the client area with
            ' the alpha attributes applied.
            e.Graphics.DrawImage(newImage, Me.ClientRectangle, 0, 0, newImage.Width, newImage.Height, GraphicsUnit.Pixel, attributes)
        End If
    End Sub
End Class
