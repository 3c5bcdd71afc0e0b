''' <summary>
''' Grain boundaries (TALLAZA) painted into the BGRA byte buffer of an EBSD map image, where each
''' map point is an ifois x ifois block and rows are largeur pixels long. The misorientation of a
''' point with its right neighbour is lo_EBSD.ttheta(i, 0) and with the one below ttheta(i, 1)
''' (radians, i = y*NbpixX + x); values above 998 mark phase boundaries and are always drawn.
''' </summary>
Module Module_TALLAZA_maps

    ''' <summary>
    ''' Paints the boundaries whose misorientation lies in [angle_min, angle_max) degrees, in
    ''' lacouleur, as bands epaisseur map points wide centred on the shared edge. An edge between
    ''' two unindexed points is not drawn.
    ''' </summary>
    Public Sub plotlesTALLAZA3_NEW(ByRef Bytes() As Byte, ByVal largeur As Integer, ByVal hauteur As Integer, ByVal angle_min As Single, ByVal angle_max As Single, ByVal ifois As Integer, ByVal lacouleur As Color, ByVal epaisseur As Integer)
        If lo_EBSD.ttheta Is Nothing Then lo_EBSD.desoaxecarte(False)
        Dim tmin As Single = angle_min * Math.PI / 180
        Dim tmax As Single = angle_max * Math.PI / 180
        Dim nx As Integer = Math.Min(lo_EBSD.NbpixX, largeur \ ifois)
        Dim ny As Integer = Math.Min(lo_EBSD.NbpixY, hauteur \ ifois)
        Dim demi As Integer = Math.Max(1, CInt(Int(epaisseur * ifois / 2.0)))
        For y = 0 To ny - 1
            For x = 0 To nx - 1
                Dim i As Integer = y * lo_EBSD.NbpixX + x
                For sens = 0 To 1
                    Dim t As Single = lo_EBSD.ttheta(i, sens)
                    If (t >= tmin And t < tmax) Or t > 998.0 Then
                        Dim xv As Integer = x + 1 - sens, yv As Integer = y + sens
                        If xv < lo_EBSD.NbpixX And yv < lo_EBSD.NbpixY AndAlso (lo_EBSD.Phase(x, y) <> 0 Or lo_EBSD.Phase(xv, yv) <> 0) Then
                            peint_bord(Bytes, largeur, hauteur, x, y, sens, ifois, demi, lacouleur)
                        End If
                    End If
                Next
            Next
        Next
    End Sub

    ''' <summary>
    ''' Paints the custom boundary classes of EBSD_Interface (ranges 1 to 6 that are checked, each
    ''' with its own colour button and thickness) on the map.
    ''' </summary>
    Public Sub plotlesTALLAZA_allmap(ByRef Bytes() As Byte, ByVal largeur As Integer, ByVal hauteur As Integer, ByVal ifois As Integer)
        With EBSD_Interface
            Dim coches() As CheckBox = {.CB_colorbound1, .CB_colorbound2, .CB_colorbound3, .CB_colorbound4, .CB_colorbound5, .CB_colorbound6}
            Dim mins() As NumericUpDown = {.NUD_colorboundmin1, .NUD_colorboundmin2, .NUD_colorboundmin3, .NUD_colorboundmin4, .NUD_colorboundmin5, .NUD_colorboundmin6}
            Dim maxs() As NumericUpDown = {.NUD_colorboundmax1, .NUD_colorboundmax2, .NUD_colorboundmax3, .NUD_colorboundmax4, .NUD_colorboundmax5, .NUD_colorboundmax6}
            Dim couleurs() As Button = {.btn_color1, .btn_color2, .btn_color3, .btn_color4, .btn_color5, .btn_color6}
            Dim epaisseurs() As NumericUpDown = {.NUD_Th_1, .NUD_Th_2, .NUD_Th_3, .NUD_Th_4, .NUD_Th_5, .NUD_Th_6}
            For n = 0 To 5
                If coches(n).Checked Then
                    plotlesTALLAZA3_NEW(Bytes, largeur, hauteur, CSng(mins(n).Value), CSng(maxs(n).Value), ifois, couleurs(n).BackColor, CInt(epaisseurs(n).Value))
                End If
            Next
        End With
    End Sub

    ''' <summary>
    ''' Band of half-width demi output pixels on the right edge (sens 0) or the lower edge (sens
    ''' 1) of map point (x, y); pixels outside the buffer are skipped.
    ''' </summary>
    Private Sub peint_bord(ByRef Bytes() As Byte, ByVal largeur As Integer, ByVal hauteur As Integer, ByVal x As Integer, ByVal y As Integer, ByVal sens As Integer, ByVal ifois As Integer, ByVal demi As Integer, ByVal lacouleur As Color)
        Dim x1, x2, y1, y2 As Integer
        If sens = 0 Then
            x1 = (x + 1) * ifois - demi : x2 = (x + 1) * ifois - 1 + demi
            y1 = y * ifois : y2 = y * ifois + ifois - 1
        Else
            x1 = x * ifois : x2 = x * ifois + ifois - 1
            y1 = (y + 1) * ifois - demi : y2 = (y + 1) * ifois - 1 + demi
        End If
        For py = Math.Max(0, y1) To Math.Min(hauteur - 1, y2)
            For px = Math.Max(0, x1) To Math.Min(largeur - 1, x2)
                Dim indice As Integer = (px + py * largeur) * 4
                Bytes(indice) = lacouleur.B
                Bytes(indice + 1) = lacouleur.G
                Bytes(indice + 2) = lacouleur.R
                Bytes(indice + 3) = 255
            Next
        Next
    End Sub

End Module
