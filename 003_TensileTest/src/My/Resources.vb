' The module's images, read from Resources/Resources.resx (blank placeholders: the art is not in the sources).
Namespace My.Resources
    Friend Module Resources
        ''' <summary>
        ''' Module fields are set in declaration order when the module is first used, so this
        ''' manager must stay above the properties below, which call Image during that same
        ''' initialization.
        ''' </summary>
        Private ReadOnly _manager As New Global.System.Resources.ResourceManager("TensileTest.Resources", GetType(Resources).Assembly)
        Private Function Image(name As String) As Bitmap
            ' A name missing from the resources makes GetObject give Nothing, which CType passes
            ' on, so the property holds Nothing; an entry that is not a Bitmap throws
            ' InvalidCastException instead.
            Return CType(_manager.GetObject(name), Bitmap)
        End Function

        ''' <summary>
        ''' Each image is read once, when the module is initialized, and every later read of a
        ''' property returns that same Bitmap object, so disposing it would break every other user.
        ''' </summary>
        Friend ReadOnly Property GRID_1x1 As Bitmap = Image("GRID_1x1")
        Friend ReadOnly Property GRID_1x1V As Bitmap = Image("GRID_1x1V")
        Friend ReadOnly Property GRID_1x2 As Bitmap = Image("GRID_1x2")
        Friend ReadOnly Property GRID_1x2V As Bitmap = Image("GRID_1x2V")
        Friend ReadOnly Property GRID_2x1 As Bitmap = Image("GRID_2x1")
        Friend ReadOnly Property GRID_2x1V As Bitmap = Image("GRID_2x1V")
        Friend ReadOnly Property GRID_21x2 As Bitmap = Image("GRID_21x2")
        Friend ReadOnly Property GRID_21x2V As Bitmap = Image("GRID_21x2V")
        Friend ReadOnly Property GRID_2x12 As Bitmap = Image("GRID_2x12")
        Friend ReadOnly Property GRID_2x12V As Bitmap = Image("GRID_2x12V")
        Friend ReadOnly Property GRID_2x2 As Bitmap = Image("GRID_2x2")
        Friend ReadOnly Property GRID_2x2V As Bitmap = Image("GRID_2x2V")
        Friend ReadOnly Property circle_down_bleu As Bitmap = Image("circle_down_bleu")
        Friend ReadOnly Property circle_up_bleu As Bitmap = Image("circle_up_bleu")
        Friend ReadOnly Property eye_bleu As Bitmap = Image("eye_bleu")
        Friend ReadOnly Property eye_gray As Bitmap = Image("eye_gray")
        Friend ReadOnly Property info_gb As Bitmap = Image("info_gb")
        Friend ReadOnly Property pencil2_bleu As Bitmap = Image("pencil2_bleu")
        Friend ReadOnly Property play3_ghost As Bitmap = Image("play3_ghost")
        Friend ReadOnly Property zoom_out As Bitmap = Image("zoom_out")
        Friend ReadOnly Property TORVATRO_LOGO_1 As Bitmap = Image("TORVATRO_LOGO_1")
    End Module
End Namespace
