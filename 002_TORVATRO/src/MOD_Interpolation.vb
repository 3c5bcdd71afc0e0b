''' <summary>
''' Samples a Single image indexed (x, y) at fractional coordinates, either by four-neighbour
''' bilinear weighting or by a three-corner scheme. Both return the pixel itself when the fractional
''' offsets are about 0.001 or less. Both clamp the higher neighbour indices to the last column or
''' row.
''' </summary>
Module MOD_Interpolation

    Public Function Interpolation_Bilinear_4pts(ByVal img As Single(,), ByVal sub_X As Single, ByVal sub_Y As Single) As Single
        Dim ix As Integer = Math.Floor(sub_X)
        Dim iy As Integer = Math.Floor(sub_Y)
        Dim dx As Single = sub_X - ix
        Dim dy As Single = sub_Y - iy

        Dim result As Single
        If dy < 0.001 And dx <= 0.001 Then
            result = img(ix, iy)
            GoTo end_of_interpolation_4pts
        End If

        Dim ix_1 As Integer = Math.Min(ix + 1, img.GetLength(0) - 1)
        Dim iy_1 As Integer = Math.Min(iy + 1, img.GetLength(1) - 1)

        ' Each corner's weight is the product of its distances to the opposite corner. For
        ' example, (2.25,3.5) gives 0.375 to (2,3) and (2,4), and 0.125 to (3,3) and (3,4).
        result = img(ix, iy) * (1 - dx) * (1 - dy) _
                                                    + img(ix, iy_1) * dy * (1 - dx) _
                                                    + img(ix_1, iy) * (1 - dy) * dx _
                                                    + img(ix_1, iy_1) * dy * dx

end_of_interpolation_4pts:
        Interpolation_Bilinear_4pts = result
    End Function

    Public Function Interpolation_Bilinear_3pts(ByVal img As Single(,), ByVal sub_X As Single, ByVal sub_Y As Single) As Single
        Dim W = img.GetLength(0)
        Dim H = img.GetLength(1)
        Dim ix As Integer = Math.Floor(sub_X)
        Dim iy As Integer = Math.Floor(sub_Y)
        Dim dx As Single = sub_X - ix
        Dim dy As Single = 1 - (sub_Y - iy)

        Dim result As Single
        If 1 - dy < 0.001 And dx <= 0.001 Then
            result = img(ix, iy)
            GoTo end_of_interpolation_3pts
        End If

        iy += 1

        iy = Math.Min(iy, H - 1)
        ix = Math.Min(ix, W - 1)

        Dim ixP As Integer = Math.Max(0, ix)
        Dim iyP As Integer = Math.Max(0, iy)

        Dim ixM, iyM As Integer
        iyM = Math.Max(iyP - 1, 0)
        ixM = Math.Min(ixP + 1, W - 1)

        Dim pp As Single = img(ixP, iyP)
        Dim mm As Single = img(ixM, iyM)
        Dim mp As Single = img(ixM, iyP)
        Dim pm As Single = img(ixP, iyM)

        ' pp, mp, pm and mm are the corners (x,y+1), (x+1,y+1), (x,y) and (x+1,y). When pp and mm
        ' differ less than mp and pm, the result blends pp, mp and pm; otherwise it blends mp, pp
        ' and mm. In both cases the three weights sum to 1.
        If Math.Abs(pp - mm) - Math.Abs(mp - pm) < 0 Then
            result = (1 - dy - dx) * pp + dx * mp + dy * pm
        Else
            result = (dx - dy) * mp + (1 - dx) * pp + dy * mm
        End If

end_of_interpolation_3pts:
        Interpolation_Bilinear_3pts = result
    End Function
End Module
