''' <summary>
''' Form that turns one map's values into contour lines drawn on a new overlay layer.
''' Init_Plot_Param runs on load: it fills the tree with maps whose leMin is below leMax, picks one
''' into lamap_selectionnee, seeds the min and max boxes with init_min_max, and lets
''' actualise_Panel_levels fill up to twelve level rows, each with a value and a colour taken from
''' the chosen colour bar. Changing the min, max, level count, progression, increment or colour bar
''' reruns actualise_Panel_levels, and each level box is checked as a Single so the adapt and draw
''' buttons follow that result. On draw, vazy_draw_isolignes copies the level rows into Levels_local
''' and couleurs_local, flattens the map into a 1-D array, can smooth it with vazy_smooth, and
''' passes everything to EBSD_Interface.isolignes, which paints into a freshly built Isolines layer.
''' </summary>
Public Class EBSD_isolignes

    ''' <summary>
    ''' Title of the tree node now checked; a click on a node with this same title is ignored by the
    ''' tree click handler.
    ''' </summary>
    Private savnode As String
    ''' <summary>
    ''' Map whose lesdonneesdelamap values are contoured and whose leMin and leMax seed the level
    ''' limits; set by Init_Plot_Param, the tree click and the list refresh.
    ''' </summary>
    Private lamap_selectionnee As MAP
    ''' <summary>
    ''' Level values read from the twelve level boxes at draw time; all twelve are filled every
    ''' time, and the level count nblevel is passed alongside them.
    ''' </summary>
    Public Levels_local(11) As Single
    ''' <summary>
    ''' Colours read from the twelve level buttons at draw time, in the same order as Levels_local.
    ''' </summary>
    Public couleurs_local(11) As Color

    ''' <summary>
    ''' Fills the map tree, the default colour bar and the level rows as soon as the form loads.
    ''' </summary>
    Private Sub X2_D_Plot_Param_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Init_Plot_Param()
    End Sub

    ''' <summary>
    ''' The draw button builds the isolines layer from whatever the level rows hold right now.
    ''' </summary>
    Private Sub Btn_SAve_Param_Click(sender As Object, e As EventArgs) Handles Btn_SAve_Param.Click
        vazy_draw_isolignes()
    End Sub

    Public Sub vazy_draw_isolignes()

        ' Map pixels per picture box pixel on the more crowded axis, e.g. a 400x300 map in a
        ' 200x200 box gives max(2, 1.5) = 2.
        Dim facteur As Single = Math.Max(lo_EBSD.NbpixX / EBSD_Interface.PictureBox1.Width, lo_EBSD.NbpixY / EBSD_Interface.PictureBox1.Height)

        Dim nblevel As Integer = Convert.ToInt32(NUD_nblevel.Value)
        Dim intens_min As Single = CType(TB_minlevel.Text, Single)
        Dim intens_max As Single = CType(TB_maxlevel.Text, Single)
        ' The requested thickness is scaled down by facteur and kept at least 1; with facteur 2, a
        ' thickness of 3 gives CInt(1.5) = 2.
        Dim line_thick As Integer = Math.Max(CInt(Convert.ToSingle(NUD_LineThick.Value) / facteur), 1)
        Dim lestep As Integer = Convert.ToInt32(NUD_lestep.Value)

        ' Each box's text is converted to Single implicitly, so a box that does not parse throws
        ' here; checktextbox disables this button while any box fails to parse.
        Levels_local(0) = TextBox1.Text
        Levels_local(1) = TextBox2.Text
        Levels_local(2) = TextBox3.Text
        Levels_local(3) = TextBox4.Text
        Levels_local(4) = TextBox5.Text
        Levels_local(5) = TextBox6.Text
        Levels_local(6) = TextBox7.Text
        Levels_local(7) = TextBox8.Text
        Levels_local(8) = TextBox9.Text
        Levels_local(9) = TextBox10.Text
        Levels_local(10) = TextBox11.Text
        Levels_local(11) = TextBox12.Text

        ' Each level's colour is the BackColor of its button, set by actualise_Panel_levels or by
        ' the colour dialog.
        couleurs_local(0) = Button1.BackColor
        couleurs_local(1) = Button2.BackColor
        couleurs_local(2) = Button3.BackColor
        couleurs_local(3) = Button4.BackColor
        couleurs_local(4) = Button5.BackColor
        couleurs_local(5) = Button6.BackColor
        couleurs_local(6) = Button7.BackColor
        couleurs_local(7) = Button8.BackColor
        couleurs_local(8) = Button9.BackColor
        couleurs_local(9) = Button10.BackColor
        couleurs_local(10) = Button11.BackColor
        couleurs_local(11) = Button12.BackColor

        ' Flattens the map row by row with x fastest: in a 3-wide map, pixel (ii=2, jj=1) lands at
        ' index 1*3+2 = 5, which is the layout vazy_smooth and isolignes index by.
        Dim array(lo_EBSD.NbpixX * lo_EBSD.NbpixY - 1) As Single
        For ii = 0 To lo_EBSD.NbpixX - 1
            For jj = 0 To lo_EBSD.NbpixY - 1
                Dim indexpixel As Integer = jj * lo_EBSD.NbpixX + ii
                array(indexpixel) = lamap_selectionnee.lesdonneesdelamap(ii, jj)
            Next
        Next

        ' A zero smoothing level leaves the flattened data untouched; otherwise the value sets the
        ' number of smoothing passes.
        If NUD_SmoothLevel.Value > 0 Then
            array = vazy_smooth(array, Convert.ToSingle(NUD_SmoothLevel.Value), CB_consider_TALLAZA.Checked)
        End If

        'redimensionnement de l'image resultat
        layer_scale = 4
        If EBSD_Interface.PictureBox1.BackgroundImage.Width > 2000 Then layer_scale = 3
        If EBSD_Interface.PictureBox1.BackgroundImage.Width > 3000 Then layer_scale = 2
        If EBSD_Interface.PictureBox1.BackgroundImage.Width > 4000 Then layer_scale = 1

        ' The old isolines layer is taken out of the list and its resources released before a new
        ' one replaces it; the ?. skips the release when no layer exists yet.
        listlayer.Remove(layer_isolines)
        layer_isolines?.libere()
        layer_isolines = New LAYER() : layer_isolines.nommap = "Isolines"
        ' The layer bitmap is the background image scaled by layer_scale, in 32-bit ARGB so that
        ' undrawn pixels stay transparent over the map.
        layer_isolines.limage = New Bitmap(EBSD_Interface.PictureBox1.BackgroundImage.Width * layer_scale, EBSD_Interface.PictureBox1.BackgroundImage.Height * layer_scale, System.Drawing.Imaging.PixelFormat.Format32bppArgb)
        layer_isolines.legraphic = Graphics.FromImage(layer_isolines.limage)

        ' Contours are drawn straight into the layer's Graphics at offset 0,0, with layer_scale
        ' passed so they match the enlarged bitmap.
        EBSD_Interface.isolignes(nblevel, Levels_local, couleurs_local, lo_EBSD.NbpixX, lo_EBSD.NbpixY, array, line_thick, lestep, layer_isolines.legraphic, 0, 0, layer_scale)

        ' Removing before adding keeps a single isolines entry, placed last in listlayer.
        listlayer.Remove(layer_isolines)
        listlayer.Add(layer_isolines)
        ' Registers the layer by name in the interface's layer list view.
        EBSD_Interface.CreateMyListView_layer(layer_isolines.nommap, True)
    End Sub

    ''' <summary>
    ''' Smooths the flattened map with a 3x3 weighted average (centre 4, side neighbours 1,
    ''' diagonals 0.5) repeated ikernel times. Edge and corner pixels use only the neighbours that
    ''' exist and divide by the sum of the weights actually used. When tthetaB exists, some interior
    ''' neighbour weights are dropped, depending on the tthetaB and tthetaD values around the pixel.
    ''' </summary>
    Public Function vazy_smooth(ByVal array() As Single, ByVal ikernel As Single, ByVal considerTALLAZA As Boolean) As Array
        Dim arrays(lo_EBSD.NbpixX * lo_EBSD.NbpixY - 1) As Single
        Dim DimX As Integer = lo_EBSD.NbpixX
        Dim DimY As Integer = lo_EBSD.NbpixY
        ' Without the tolerance option the band is 0 to 1000. With it, the upper bound is
        ' NUD_tolangle converted from degrees to radians, e.g. 5 degrees gives about 0.0873.
        Dim angledifmin As Single = 0
        Dim angledifmax As Single = 1000
        If considerTALLAZA = True Then
            angledifmin = 0
            angledifmax = CType(NUD_tolangle.Value * Math.PI / 180, Single)
        End If
        Dim xx, yy, xxpyy, nxx, pxx, nyy, pyy As Integer
        Dim ii, jj, ifinal As Integer
        Dim i As Single
        ' Weights laid out as un deux trois / quatre cinq six / sept huit neuf around the centre;
        ' the interior total is 4 + 4*1 + 4*0.5 = 10.
        Dim valeur_un As Single = 0.5
        Dim valeur_deux As Single = 1
        Dim valeur_trois As Single = 0.5
        Dim valeur_quatre As Single = 1
        Dim valeur_cinq As Single = 4
        Dim valeur_six As Single = 1
        Dim valeur_sept As Single = 0.5
        Dim valeur_huit As Single = 1
        Dim valeur_neuf As Single = 0.5
        Dim levisindice As Single
        ' Smoothing runs only for a positive count smaller than both map dimensions; any other
        ' count returns an unchanged copy.
        If ikernel > 0 And ikernel < Math.Min(lo_EBSD.NbpixX, lo_EBSD.NbpixY) Then
            'c'est parti
            For i = 1 To ikernel
                ' Walks the flat array in storage order; yy and xx recover the row and column from
                ' the flat index.
                For xxpyy = 0 To DimY * DimX - 1
                    yy = Int(xxpyy / DimX)
                    xx = Int(xxpyy Mod DimX)
                    jj = Int(yy / 1)
                    ii = Int(xx / 1)
                    ifinal = jj * lo_EBSD.NbpixX + ii
                    ' With the row-by-row layout, nxx is the pixel one row up, pxx one row down,
                    ' nyy the pixel to the left and pyy the pixel to the right.
                    nxx = ifinal - lo_EBSD.NbpixX
                    pxx = ifinal + lo_EBSD.NbpixX
                    nyy = ifinal - 1
                    pyy = ifinal + 1
                    ' The first pass reads the input array and writes arrays. Later passes read
                    ' and write arrays in place, so pixels already updated in that pass feed the
                    ' pixels that follow.
                    If i = 1 Then
                        ' Corner at the top-left: only the centre, right, down and down-right
                        ' weights apply, summing to 4+1+1+0.5 = 6.5.
                        If (ii = 0 And jj = 0) Then
                            arrays(ifinal) = array(ifinal) * valeur_cinq + array(pyy) * valeur_six + array(pxx) * valeur_huit + array(pxx + 1) * valeur_neuf
                            levisindice = valeur_cinq + valeur_six + valeur_huit + valeur_neuf
                        ElseIf (ii = lo_EBSD.NbpixX - 1 And jj = 0) Then
                            arrays(ifinal) = array(nyy) * valeur_quatre + array(ifinal) * valeur_cinq + array(pxx - 1) * valeur_sept + array(pxx) * valeur_huit
                            levisindice = valeur_quatre + valeur_cinq + valeur_sept + valeur_huit

                        ElseIf (ii = 0 And jj = lo_EBSD.NbpixY - 1) Then
                            arrays(ifinal) = array(nxx) * valeur_deux + array(nxx + 1) * valeur_trois + array(ifinal) * valeur_cinq + array(pyy) * valeur_six
                            levisindice = valeur_deux + valeur_trois + valeur_cinq + valeur_six
                        ElseIf (ii = lo_EBSD.NbpixX - 1 And jj = lo_EBSD.NbpixY - 1) Then
                            arrays(ifinal) = array(nxx - 1) * valeur_un + array(nxx) * valeur_deux + array(nyy) * valeur_quatre + array(ifinal) * valeur_cinq
                            levisindice = valeur_un + valeur_deux + valeur_quatre + valeur_cinq
                        Else
                            ' Along the top row the three weights above are absent, so the total
                            ' is 1+4+1+0.5+1+0.5 = 8; the other edge branches drop the missing row
                            ' or column the same way.
                            If jj = 0 Then
                                arrays(ifinal) = array(nyy) * valeur_quatre + array(ifinal) * valeur_cinq + array(pyy) * valeur_six + array(pxx - 1) * valeur_sept + array(pxx) * valeur_huit + array(pxx + 1) * valeur_neuf
                                levisindice = valeur_quatre + valeur_cinq + valeur_six + valeur_sept + valeur_huit + valeur_neuf

                            ElseIf jj = lo_EBSD.NbpixY - 1 Then
                                arrays(ifinal) = array(nxx - 1) * valeur_un + array(nxx) * valeur_deux + array(nxx + 1) * valeur_trois + array(nyy) * valeur_quatre + array(ifinal) * valeur_cinq + array(pyy) * valeur_six
                                levisindice = valeur_un + valeur_deux + valeur_trois + valeur_quatre + valeur_cinq + valeur_six

                            ElseIf (ii = lo_EBSD.NbpixX - 1) Then
                                arrays(ifinal) = array(nxx - 1) * valeur_un + array(nxx) * valeur_deux + array(nyy) * valeur_quatre + array(ifinal) * valeur_cinq + array(pxx - 1) * valeur_sept + array(pxx) * valeur_huit
                                levisindice = valeur_un + valeur_deux + valeur_quatre + valeur_cinq + valeur_sept + valeur_huit

                            ElseIf (ii = 0) Then
                                arrays(ifinal) = array(nxx) * valeur_deux + array(nxx + 1) * valeur_trois + array(ifinal) * valeur_cinq + array(pyy) * valeur_six + array(pxx) * valeur_huit + array(pxx + 1) * valeur_neuf
                                levisindice = valeur_deux + valeur_trois + valeur_cinq + valeur_six + valeur_huit + valeur_neuf
                            Else
                                ' A side weight is zeroed when its single tthetaB or tthetaD value
                                ' falls outside the open band (angledifmin, angledifmax). A
                                ' diagonal weight is zeroed only when both values checked for it
                                ' fall outside the band.
                                If Not tthetaB Is Nothing Then
                                    If (tthetaB(ii - 1, jj - 1) <= angledifmin Or tthetaB(ii - 1, jj - 1) >= angledifmax) And (tthetaD(ii - 1, jj - 1) <= angledifmin Or tthetaD(ii - 1, jj - 1) >= angledifmax) Then valeur_un = 0
                                    If (tthetaB(ii, jj - 1) <= angledifmin Or tthetaB(ii, jj - 1) >= angledifmax) Then valeur_deux = 0
                                    If (tthetaD(ii, jj - 1) <= angledifmin Or tthetaD(ii, jj - 1) >= angledifmax) And (tthetaB(ii + 1, jj - 1) <= angledifmin Or tthetaB(ii + 1, jj - 1) >= angledifmax) Then valeur_trois = 0
                                    If (tthetaD(ii - 1, jj) <= angledifmin Or tthetaD(ii - 1, jj) >= angledifmax) Then valeur_quatre = 0
                                    If (tthetaD(ii, jj) <= angledifmin Or tthetaD(ii, jj) >= angledifmax) Then valeur_six = 0
                                    If (tthetaB(ii - 1, jj) <= angledifmin Or tthetaB(ii - 1, jj) >= angledifmax) And (tthetaD(ii - 1, jj + 1) <= angledifmin Or tthetaD(ii - 1, jj + 1) >= angledifmax) Then valeur_sept = 0
                                    If (tthetaB(ii, jj) <= angledifmin Or tthetaB(ii, jj) >= angledifmax) Then valeur_huit = 0
                                    If (tthetaB(ii + 1, jj) <= angledifmin Or tthetaB(ii + 1, jj) >= angledifmax) And (tthetaD(ii, jj + 1) <= angledifmin Or tthetaD(ii, jj + 1) >= angledifmax) Then valeur_neuf = 0
                                End If
                                ' With no weight zeroed, a pixel of 10 with all neighbours 0
                                ' becomes 4*10 / 10 = 4.
                                arrays(ifinal) = array(nxx - 1) * valeur_un + array(nxx) * valeur_deux + array(nxx + 1) * valeur_trois + array(nyy) * valeur_quatre + array(ifinal) * valeur_cinq + array(pyy) * valeur_six + array(pxx - 1) * valeur_sept + array(pxx) * valeur_huit + array(pxx + 1) * valeur_neuf
                                levisindice = valeur_un + valeur_deux + valeur_trois + valeur_quatre + valeur_cinq + valeur_six + valeur_sept + valeur_huit + valeur_neuf
                            End If
                        End If
                        ' Dividing by the sum of the weights actually used keeps a flat region
                        ' unchanged, whatever weights were used.
                        arrays(ifinal) = arrays(ifinal) / levisindice
                        ' Weights are restored after every pixel so that a zeroing for one pixel
                        ' does not carry over to the next.
                        valeur_un = 0.5
                        valeur_deux = 1
                        valeur_trois = 0.5
                        valeur_quatre = 1
                        valeur_cinq = 4
                        valeur_six = 1
                        valeur_sept = 0.5
                        valeur_huit = 1
                        valeur_neuf = 0.5
                    Else
                        If (ii = 0 And jj = 0) Then
                            arrays(ifinal) = arrays(ifinal) * valeur_cinq + arrays(pyy) * valeur_six + arrays(pxx) * valeur_huit + arrays(pxx + 1) * valeur_neuf
                            levisindice = valeur_cinq + valeur_six + valeur_huit + valeur_neuf
                        ElseIf (ii = lo_EBSD.NbpixX - 1 And jj = 0) Then
                            arrays(ifinal) = arrays(nyy) * valeur_quatre + arrays(ifinal) * valeur_cinq + arrays(pxx - 1) * valeur_sept + arrays(pxx) * valeur_huit
                            levisindice = valeur_quatre + valeur_cinq + valeur_sept + valeur_huit

                        ElseIf (ii = 0 And jj = lo_EBSD.NbpixY - 1) Then
                            arrays(ifinal) = arrays(nxx) * valeur_deux + arrays(nxx + 1) * valeur_trois + arrays(ifinal) * valeur_cinq + arrays(pyy) * valeur_six
                            levisindice = valeur_deux + valeur_trois + valeur_cinq + valeur_six
                        ElseIf (ii = lo_EBSD.NbpixX - 1 And jj = lo_EBSD.NbpixY - 1) Then
                            arrays(ifinal) = arrays(nxx - 1) * valeur_un + arrays(nxx) * valeur_deux + arrays(nyy) * valeur_quatre + arrays(ifinal) * valeur_cinq
                            levisindice = valeur_un + valeur_deux + valeur_quatre + valeur_cinq
                        Else
                            If jj = 0 Then
                                arrays(ifinal) = arrays(nyy) * valeur_quatre + arrays(ifinal) * valeur_cinq + arrays(pyy) * valeur_six + arrays(pxx - 1) * valeur_sept + arrays(pxx) * valeur_huit + arrays(pxx + 1) * valeur_neuf
                                levisindice = valeur_quatre + valeur_cinq + valeur_six + valeur_sept + valeur_huit + valeur_neuf

                            ElseIf jj = lo_EBSD.NbpixY - 1 Then
                                arrays(ifinal) = arrays(nxx - 1) * valeur_un + arrays(nxx) * valeur_deux + arrays(nxx + 1) * valeur_trois + arrays(nyy) * valeur_quatre + arrays(ifinal) * valeur_cinq + arrays(pyy) * valeur_six
                                levisindice = valeur_un + valeur_deux + valeur_trois + valeur_quatre + valeur_cinq + valeur_six

                            ElseIf (ii = lo_EBSD.NbpixX - 1) Then
                                arrays(ifinal) = arrays(nxx - 1) * valeur_un + arrays(nxx) * valeur_deux + arrays(nyy) * valeur_quatre + arrays(ifinal) * valeur_cinq + arrays(pxx - 1) * valeur_sept + arrays(pxx) * valeur_huit
                                levisindice = valeur_un + valeur_deux + valeur_quatre + valeur_cinq + valeur_sept + valeur_huit

                            ElseIf (ii = 0) Then
                                arrays(ifinal) = arrays(nxx) * valeur_deux + arrays(nxx + 1) * valeur_trois + arrays(ifinal) * valeur_cinq + arrays(pyy) * valeur_six + arrays(pxx) * valeur_huit + arrays(pxx + 1) * valeur_neuf
                                levisindice = valeur_deux + valeur_trois + valeur_cinq + valeur_six + valeur_huit + valeur_neuf
                            Else
                                ' Same zeroing rule as the first pass, applied to the in-place
                                ' array.
                                If Not tthetaB Is Nothing Then
                                    If (tthetaB(ii - 1, jj - 1) <= angledifmin Or tthetaB(ii - 1, jj - 1) >= angledifmax) And (tthetaD(ii - 1, jj - 1) <= angledifmin Or tthetaD(ii - 1, jj - 1) >= angledifmax) Then valeur_un = 0
                                    If (tthetaB(ii, jj - 1) <= angledifmin Or tthetaB(ii, jj - 1) >= angledifmax) Then valeur_deux = 0
                                    If (tthetaD(ii, jj - 1) <= angledifmin Or tthetaD(ii, jj - 1) >= angledifmax) And (tthetaB(ii + 1, jj - 1) <= angledifmin Or tthetaB(ii + 1, jj - 1) >= angledifmax) Then valeur_trois = 0
                                    If (tthetaD(ii - 1, jj) <= angledifmin Or tthetaD(ii - 1, jj) >= angledifmax) Then valeur_quatre = 0
                                    If (tthetaD(ii, jj) <= angledifmin Or tthetaD(ii, jj) >= angledifmax) Then valeur_six = 0
                                    If (tthetaB(ii - 1, jj) <= angledifmin Or tthetaB(ii - 1, jj) >= angledifmax) And (tthetaD(ii - 1, jj + 1) <= angledifmin Or tthetaD(ii - 1, jj + 1) >= angledifmax) Then valeur_sept = 0
                                    If (tthetaB(ii, jj) <= angledifmin Or tthetaB(ii, jj) >= angledifmax) Then valeur_huit = 0
                                    If (tthetaB(ii + 1, jj) <= angledifmin Or tthetaB(ii + 1, jj) >= angledifmax) And (tthetaD(ii, jj + 1) <= angledifmin Or tthetaD(ii, jj + 1) >= angledifmax) Then valeur_neuf = 0
                                End If
                                arrays(ifinal) = arrays(nxx - 1) * valeur_un + arrays(nxx) * valeur_deux + arrays(nxx + 1) * valeur_trois + arrays(nyy) * valeur_quatre + arrays(ifinal) * valeur_cinq + arrays(pyy) * valeur_six + arrays(pxx - 1) * valeur_sept + arrays(pxx) * valeur_huit + arrays(pxx + 1) * valeur_neuf
                                levisindice = valeur_un + valeur_deux + valeur_trois + valeur_quatre + valeur_cinq + valeur_six + valeur_sept + valeur_huit + valeur_neuf
                            End If
                        End If
                        arrays(ifinal) = arrays(ifinal) / levisindice
                        valeur_un = 0.5
                        valeur_deux = 1
                        valeur_trois = 0.5
                        valeur_quatre = 1
                        valeur_cinq = 4
                        valeur_six = 1
                        valeur_sept = 0.5
                        valeur_huit = 1
                        valeur_neuf = 0.5

                    End If
                Next
            Next
        Else
            ' Outside the allowed count the input is cloned, so the caller always receives a
            ' separate array.
            arrays = CType(array.Clone(), Single())
        End If
        vazy_smooth = arrays
    End Function

    ''' <summary>
    ''' Each level button opens the shared colour dialog and keeps the chosen colour as its
    ''' BackColor, which the draw step reads as that level's colour.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        If ColorDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Button1.BackColor = ColorDialog1.Color
        End If
    End Sub
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        If ColorDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Button2.BackColor = ColorDialog1.Color
        End If
    End Sub
    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        If ColorDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Button3.BackColor = ColorDialog1.Color
        End If
    End Sub
    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles Button4.Click
        If ColorDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Button4.BackColor = ColorDialog1.Color
        End If
    End Sub
    Private Sub Button5_Click(sender As Object, e As EventArgs) Handles Button5.Click
        If ColorDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Button5.BackColor = ColorDialog1.Color
        End If
    End Sub

    Private Sub Button6_Click(sender As Object, e As EventArgs) Handles Button6.Click
        If ColorDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Button6.BackColor = ColorDialog1.Color
        End If
    End Sub

    Private Sub Button7_Click(sender As Object, e As EventArgs) Handles Button7.Click
        If ColorDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Button7.BackColor = ColorDialog1.Color
        End If
    End Sub

    Private Sub Button8_Click(sender As Object, e As EventArgs) Handles Button8.Click
        If ColorDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Button8.BackColor = ColorDialog1.Color
        End If
    End Sub

    Private Sub Button9_Click(sender As Object, e As EventArgs) Handles Button9.Click
        If ColorDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Button9.BackColor = ColorDialog1.Color
        End If
    End Sub

    Private Sub Button10_Click(sender As Object, e As EventArgs) Handles Button10.Click
        If ColorDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Button10.BackColor = ColorDialog1.Color
        End If
    End Sub

    Private Sub Button11_Click(sender As Object, e As EventArgs) Handles Button11.Click
        If ColorDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Button11.BackColor = ColorDialog1.Color
        End If
    End Sub

    Private Sub Button12_Click(sender As Object, e As EventArgs) Handles Button12.Click
        If ColorDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Button12.BackColor = ColorDialog1.Color
        End If
    End Sub
    ''' <summary>
    ''' Shows exactly the first NUD_nblevel level rows (box, button and label) and hides the rest.
    ''' </summary>
    Private Sub NUD_nblevel_ValueChanged(sender As Object, e As EventArgs) Handles NUD_nblevel.ValueChanged
        Try
            Try
                ' Levels are recomputed first; parse errors in the min and max boxes are ignored
                ' here.
                actualise_Panel_levels(CType(TB_maxlevel.Text, Single), CType(TB_minlevel.Text, Single))
            Catch ex As Exception

            End Try
            ' Every row is shown first, and the jump below hides the rows past the chosen count.
            TextBox1.Visible = True
            Button1.Visible = True
            Label17.Visible = True
            TextBox2.Visible = True
            Button2.Visible = True
            Label18.Visible = True
            TextBox3.Visible = True
            Button3.Visible = True
            Label19.Visible = True
            TextBox4.Visible = True
            Button4.Visible = True
            Label20.Visible = True
            TextBox5.Visible = True
            Button5.Visible = True
            Label21.Visible = True
            TextBox6.Visible = True
            Button6.Visible = True
            Label22.Visible = True
            TextBox7.Visible = True
            Button7.Visible = True
            Label23.Visible = True
            TextBox8.Visible = True
            Button8.Visible = True
            Label24.Visible = True
            TextBox9.Visible = True
            Button9.Visible = True
            Label25.Visible = True
            TextBox10.Visible = True
            Button10.Visible = True
            Label26.Visible = True
            TextBox11.Visible = True
            Button11.Visible = True
            Label27.Visible = True
            TextBox12.Visible = True
            Button12.Visible = True
            Label28.Visible = True

            ' Jumps to the label equal to the count and falls through, hiding every later row;
            ' e.g. 3 jumps to label 3 and hides rows 4 to 12, while 12 hides nothing.
            Select Case NUD_nblevel.Value
                Case 1
                    GoTo 1
                Case 2
                    GoTo 2
                Case 3
                    GoTo 3
                Case 4
                    GoTo 4
                Case 5
                    GoTo 5
                Case 6
                    GoTo 6
                Case 7
                    GoTo 7
                Case 8
                    GoTo 8
                Case 9
                    GoTo 9
                Case 10
                    GoTo 10
                Case 11
                    GoTo 11
                Case 12
                    GoTo 12
            End Select
            ' Reached only when the count is outside 1 to 12, in which case all twelve rows are
            ' hidden.
            TextBox1.Visible = False
            Button1.Visible = False
            Label17.Visible = False
1:
            TextBox2.Visible = False
            Button2.Visible = False
            Label18.Visible = False
2:
            TextBox3.Visible = False
            Button3.Visible = False
            Label19.Visible = False
3:
            TextBox4.Visible = False
            Button4.Visible = False
            Label20.Visible = False
4:
            TextBox5.Visible = False
            Button5.Visible = False
            Label21.Visible = False
5:
            TextBox6.Visible = False
            Button6.Visible = False
            Label22.Visible = False
6:
            TextBox7.Visible = False
            Button7.Visible = False
            Label23.Visible = False
7:
            TextBox8.Visible = False
            Button8.Visible = False
            Label24.Visible = False
8:
            TextBox9.Visible = False
            Button9.Visible = False
            Label25.Visible = False
9:
            TextBox10.Visible = False
            Button10.Visible = False
            Label26.Visible = False
10:
            TextBox11.Visible = False
            Button11.Visible = False
            Label27.Visible = False
11:
            TextBox12.Visible = False
            Button12.Visible = False
            Label28.Visible = False
12:
        Catch ex As Exception
            ' Any failure while setting the rows closes and disposes the form.
            MsgBox("Error during level setting.")
            Me.Dispose()
            Me.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Chooses the initial map, default colour bar, step limit and levels; it runs on form load.
    ''' </summary>
    Public Sub Init_Plot_Param()

        treeviewrefresh()

        ' The current map is preferred when it appears in the tree and has a non-empty range.
        For Each node In TreeView_Export_file.Nodes
            If node.Text = currentmap.titre And currentmap.leMin < currentmap.leMax Then
                node.checked = True
                savnode = currentmap.titre
                lamap_selectionnee = currentmap
                GoTo suite
            End If
        Next

        ' Otherwise the first node in the tree is checked, and the first map in listmap with leMin
        ' < leMax is selected and its title stored.
        For Each node In TreeView_Export_file.Nodes
            For Each map In listmap
                If map.leMin < map.leMax Then
                    node.checked = True
                    savnode = map.titre
                    lamap_selectionnee = map
                    GoTo suite
                End If
            Next
        Next

suite:
        ' Progression and level colour boxes start on their first entries, which needs both lists
        ' to be non-empty.
        CB_evol_ODF.SelectedItem = CB_evol_ODF.Items.Item(0)
        CB_levelcolor.SelectedItem = CB_levelcolor.Items.Item(0)

        ' Builds the default linear colour bar from the colour settings on the Colorbars form and
        ' shows its horizontal image on the colour bar button.
        colorbar_ebsd_isolignes = Get_Colorbars_Structure(300, 100, "TORVATRO_EXT", Colorbars.CB_colorbar_reverse.Checked, Colorbars.btn_color1.BackColor, Colorbars.btn_color2.BackColor, Colorbars.btn_monochrome.BackColor, "linear")
        btn_colorbar_X2D_Layer1.BackgroundImage = colorbar_ebsd_isolignes.Image_Colorbar_H
        btn_colorbar_X2D_Layer1.BackgroundImageLayout = ImageLayout.Stretch

        ' The step limit is half the smaller map dimension, and at least 1; e.g. a 300x5 map gives
        ' 5 \ 2 = 2. The default step is 2 when that fits.
        NUD_lestep.Maximum = Math.Max(Math.Min(lo_EBSD.NbpixX, lo_EBSD.NbpixY) \ 2, 1)
        NUD_lestep.Value = Math.Min(2, NUD_lestep.Maximum)

        ' The limits are seeded from the selected map, then the level rows are built from them.
        init_min_max(lamap_selectionnee)
        Try
            actualise_Panel_levels(CType(TB_maxlevel.Text, Single), CType(TB_minlevel.Text, Single))
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Default limits pulled inside the map range: with leMin 10 and leMax 100 the boxes get 1.40e1
    ''' and 6.00e1. A negative leMin is scaled by 0.6 instead, e.g. -50 becomes -3.00e1.
    ''' </summary>
    Private Sub init_min_max(lamap As MAP)
        If lamap.leMin < 0 Then
            TB_minlevel.Text = (lamap.leMin * 0.6).ToString("0.00e0")
            TB_maxlevel.Text = (lamap.leMax * 0.6).ToString("0.00e0")
        Else
            TB_minlevel.Text = (lamap.leMin * 1.4).ToString("0.00e0")
            TB_maxlevel.Text = (lamap.leMax * 0.6).ToString("0.00e0")
        End If
    End Sub
    ''' <summary>
    ''' Changing the progression recomputes levels and colours; parse errors are swallowed.
    ''' </summary>
    Private Sub CB_evol_ODF_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CB_evol_ODF.SelectedIndexChanged
        Try
            actualise_Panel_levels(CType(TB_maxlevel.Text, Single), CType(TB_minlevel.Text, Single))
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' A new fixed increment rebuilds the levels; the value is used only under the Fixed
    ''' progression.
    ''' </summary>
    Private Sub NUD_Increment_ValueChanged(sender As Object, e As EventArgs) Handles NUD_Increment.ValueChanged
        Try
            actualise_Panel_levels(CType(TB_maxlevel.Text, Single), CType(TB_minlevel.Text, Single))
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Recomputes the levels from the current min and max text.
    ''' </summary>
    Private Sub NUD_minlevel_ValueChanged(sender As Object, e As EventArgs)
        Try
            actualise_Panel_levels(CType(TB_maxlevel.Text, Single), CType(TB_minlevel.Text, Single))
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Recomputes the levels from the current min and max text.
    ''' </summary>
    Private Sub NUD_maxlevel_ValueChanged(sender As Object, e As EventArgs)
        Try
            actualise_Panel_levels(CType(TB_maxlevel.Text, Single), CType(TB_minlevel.Text, Single))
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' The adapt button rebuilds the level values and colours from the min and max boxes.
    ''' </summary>
    Private Sub Btn_ADPlevel_Click(sender As Object, e As EventArgs) Handles Btn_ADPlevel.Click
        Try
            actualise_Panel_levels(CType(TB_maxlevel.Text, Single), CType(TB_minlevel.Text, Single))
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Puts back the default limits for the selected map, then rebuilds the levels.
    ''' </summary>
    Private Sub Btn_Reset_Levels_Click(sender As Object, e As EventArgs) Handles Btn_Reset_Levels.Click
        Try
            init_min_max(lamap_selectionnee)
            actualise_Panel_levels(CType(TB_maxlevel.Text, Single), CType(TB_minlevel.Text, Single))
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Rebuilds the tree with one top-level node per map whose leMin &lt; leMax, so maps with an
    ''' empty or inverted range cannot be chosen.
    ''' </summary>
    Public Sub treeviewrefresh()

        TreeView_Export_file.Nodes.Clear()

        For Each Map In listmap
            If Map.leMin < Map.leMax Then
                TreeView_Export_file.Nodes.Add(Map.titre)
            End If
        Next
        TreeView_Export_file.ExpandAll()

    End Sub

    ''' <summary>
    ''' The current colour bar is stored in lacolorbaractuelle before the modal Colorbars dialog
    ''' opens, and colorbar_ebsd_isolignes is replaced by lacolorbar once ShowDialog returns; the
    ''' levels are then recoloured.
    ''' </summary>
    Private Sub btn_colorbar_X2D_Layer1_Click(sender As Object, e As EventArgs) Handles btn_colorbar_X2D_Layer1.Click
        lacolorbaractuelle = colorbar_ebsd_isolignes
        Colorbars.ShowDialog()
        colorbar_ebsd_isolignes = lacolorbar
        btn_colorbar_X2D_Layer1.BackgroundImage = colorbar_ebsd_isolignes.Image_Colorbar_H
        Try
            actualise_Panel_levels(CType(TB_maxlevel.Text, Single), CType(TB_minlevel.Text, Single))
        Catch ex As Exception

        End Try

    End Sub


    ''' <summary>
    ''' Computes up to twelve level values from Intens_Min to Intens_Max using the selected
    ''' progression, writes them into the level boxes and colours each level button by where its
    ''' value sits on the colour bar. Note that the maximum comes first in the parameters.
    ''' </summary>
    Private Sub actualise_Panel_levels(Intens_Max As Single, Intens_Min As Single)

        Try

            ' Levels use indices 1 to 12 so that ip matches the row number; index 0 is never used.
            Dim Inter(12) As Single

            ' No colour bar has been built yet, so nothing is computed.
            If colorbar_ebsd_isolignes.name Is Nothing Then
                Exit Sub
            End If

            ' An empty or inverted range only marks both limit boxes orange-red and leaves the
            ' level rows as they were.
            If Intens_Min >= Intens_Max Then
                TB_maxlevel.BackColor = Color.OrangeRed
                TB_minlevel.BackColor = Color.OrangeRed
                Exit Sub
            End If
            TB_maxlevel.BackColor = Color.DodgerBlue
            TB_minlevel.BackColor = Color.DodgerBlue

            Dim colors() As Color
            Dim intervals() As Single

            With colorbar_ebsd_isolignes
                ' The same colour bar structure is built twice, once for its colour list and once
                ' for its interval list.
                colors = Get_Colorbars_Structure(300, 100, .name, .Reverse, .custom_color1, .custom_color2, .mono_color, .progression_type).couleurs
                intervals = Get_Colorbars_Structure(300, 100, .name, .Reverse, .custom_color1, .custom_color2, .mono_color, .progression_type).intervals
            End With

            ' The first level is always the minimum; the levels after it depend on the
            ' progression.
            Inter(1) = Intens_Min
            Select Case CB_evol_ODF.SelectedItem
                Case "Linear"
                    ' Even spacing that ends exactly on the maximum: min 0, max 100 and 5 levels
                    ' give 0, 25, 50, 75, 100. A single level skips the loop.
                    For ip = 2 To NUD_nblevel.Value
                        Inter(ip) = Inter(ip - 1) + (Intens_Max - Intens_Min) / (NUD_nblevel.Value - 1)
                    Next
                    NUD_Increment.Enabled = False
                    If NUD_nblevel.Value > 1 Then
                        ' In linear mode the increment box shows the computed step, capped by its
                        ' maximum and kept read-only.
                        NUD_Increment.Minimum = (Intens_Max - Intens_Min) / (NUD_nblevel.Value - 1)
                        NUD_Increment.Value = Math.Min((Intens_Max - Intens_Min) / (NUD_nblevel.Value - 1), NUD_Increment.Maximum)
                    End If
                Case "Sqrt(2)"
                    ' Each step covers the remaining gap divided by the number of levels left and
                    ' by sqrt 2, so the levels never reach the maximum: 0 to 100 with 3 levels
                    ' gives 0, 35.36, 81.07.
                    For ip = 2 To NUD_nblevel.Value
                        Inter(ip) = Inter(ip - 1) + (Intens_Max - Inter(ip - 1)) / (NUD_nblevel.Value + 1 - ip) / Math.Sqrt(2)
                    Next
                    NUD_Increment.Enabled = False
                Case "Sqrt(3)"
                    For ip = 2 To NUD_nblevel.Value
                        Inter(ip) = Inter(ip - 1) + (Intens_Max - Inter(ip - 1)) / (NUD_nblevel.Value + 1 - ip) / Math.Sqrt(3)
                    Next
                    NUD_Increment.Enabled = False
                ' Fixed mode adds the user increment each step, e.g. min 0, increment 20 and 4
                ' levels give 0, 20, 40, 60, and it may pass the maximum.
                Case "Fixed"
                    NUD_Increment.Enabled = True
                    For ip = 2 To NUD_nblevel.Value
                        Inter(ip) = Inter(ip - 1) + NUD_Increment.Value
                    Next
            End Select

            ' All twelve boxes are written; levels past the count stay at 0 and show 0.00e0 in the
            ' hidden rows.
            TextBox1.Text = Inter(1).ToString("0.00e0")
            TextBox2.Text = Inter(2).ToString("0.00e0")
            TextBox3.Text = Inter(3).ToString("0.00e0")
            TextBox4.Text = Inter(4).ToString("0.00e0")
            TextBox5.Text = Inter(5).ToString("0.00e0")
            TextBox6.Text = Inter(6).ToString("0.00e0")
            TextBox7.Text = Inter(7).ToString("0.00e0")
            TextBox8.Text = Inter(8).ToString("0.00e0")
            TextBox9.Text = Inter(9).ToString("0.00e0")
            TextBox10.Text = Inter(10).ToString("0.00e0")
            TextBox11.Text = Inter(11).ToString("0.00e0")
            TextBox12.Text = Inter(12).ToString("0.00e0")

            ' Each button's colour is the level's position on the colour bar between the limits,
            ' always interpolated linearly.
            Button1.BackColor = Map_colorbar(Intens_Min, Intens_Max, Inter(1), colors, intervals, "linear")
            Button2.BackColor = Map_colorbar(Intens_Min, Intens_Max, Inter(2), colors, intervals, "linear")
            Button3.BackColor = Map_colorbar(Intens_Min, Intens_Max, Inter(3), colors, intervals, "linear")
            Button4.BackColor = Map_colorbar(Intens_Min, Intens_Max, Inter(4), colors, intervals, "linear")
            Button5.BackColor = Map_colorbar(Intens_Min, Intens_Max, Inter(5), colors, intervals, "linear")
            Button6.BackColor = Map_colorbar(Intens_Min, Intens_Max, Inter(6), colors, intervals, "linear")
            Button7.BackColor = Map_colorbar(Intens_Min, Intens_Max, Inter(7), colors, intervals, "linear")
            Button8.BackColor = Map_colorbar(Intens_Min, Intens_Max, Inter(8), colors, intervals, "linear")
            Button9.BackColor = Map_colorbar(Intens_Min, Intens_Max, Inter(9), colors, intervals, "linear")
            Button10.BackColor = Map_colorbar(Intens_Min, Intens_Max, Inter(10), colors, intervals, "linear")
            Button11.BackColor = Map_colorbar(Intens_Min, Intens_Max, Inter(11), colors, intervals, "linear")
            Button12.BackColor = Map_colorbar(Intens_Min, Intens_Max, Inter(12), colors, intervals, "linear")

        Catch ex As Exception
            ' Any error while building the levels disposes and closes the form.
            Me.Dispose()
            Me.Close()
        End Try

    End Sub

    ''' <summary>
    ''' Switching to another map unchecks every node, selects the map with the clicked title, resets
    ''' the limits and rebuilds the levels.
    ''' </summary>
    Private Sub TreeView_Export_file_NodeMouseClick(sender As Object, e As Windows.Forms.TreeNodeMouseClickEventArgs) Handles TreeView_Export_file.NodeMouseClick

        Dim selectedNode As TreeNode = e.Node
        If savnode = e.Node.Text Then
            Exit Sub
        Else
            For Each node In TreeView_Export_file.Nodes
                node.checked = False
            Next
            ' The first map whose title matches wins; if none matches, the previous selection is
            ' kept.
            For Each map In listmap
                If map.titre = e.Node.Text Then
                    lamap_selectionnee = map
                    GoTo suite
                End If
            Next
suite:
            ' New limits come from the newly selected map before the levels are rebuilt.
            init_min_max(lamap_selectionnee)
            Try
                actualise_Panel_levels(CType(TB_maxlevel.Text, Single), CType(TB_minlevel.Text, Single))
            Catch ex As Exception

            End Try

            selectedNode.Checked = True
            savnode = e.Node.Text
        End If

    End Sub

    ''' <summary>
    ''' The angle tolerance controls are usable only while the option is ticked, because vazy_smooth
    ''' reads NUD_tolangle only in that case.
    ''' </summary>
    Private Sub CB_consider_TALLAZA_CheckedChanged(sender As Object, e As EventArgs) Handles CB_consider_TALLAZA.CheckedChanged
        If CB_consider_TALLAZA.Checked Then
            NUD_tolangle.Enabled = True
            lbl_tolangle.Enabled = True
        Else
            NUD_tolangle.Enabled = False
            lbl_tolangle.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' One handler serves all twelve level boxes; it validates the box that changed.
    ''' </summary>
    Private Sub TextBox1_TextChanged(sender As Object, e As EventArgs) Handles TextBox7.TextChanged, TextBox6.TextChanged, TextBox5.TextChanged, TextBox4.TextChanged, TextBox3.TextChanged, TextBox2.TextChanged, TextBox12.TextChanged, TextBox11.TextChanged, TextBox10.TextChanged, TextBox1.TextChanged, TextBox9.TextChanged, TextBox8.TextChanged
        checktextbox(sender)
    End Sub

    ''' <summary>
    ''' Colours one box by whether it parses as a Single. The adapt and draw buttons are enabled only
    ''' when every level box and the min and max boxes parse.
    ''' </summary>
    Private Sub checktextbox(latextbox As TextBox)
        Try
            Dim x As Single = CType(latextbox.Text, Single)
            latextbox.BackColor = Color.DodgerBlue
            Dim allok As Boolean = all_boxes_parse()
            Btn_ADPlevel.Enabled = allok
            Btn_SAve_Param.Enabled = allok
        Catch ex As Exception
            latextbox.BackColor = Color.OrangeRed
            Btn_ADPlevel.Enabled = False
            Btn_SAve_Param.Enabled = False
        End Try
    End Sub

    ''' <summary>
    ''' Tries to convert each level box and both limit boxes to Single; the first one that fails
    ''' makes it return False.
    ''' </summary>
    Private Function all_boxes_parse() As Boolean
        Try
            For Each tb As TextBox In New TextBox() {TextBox1, TextBox2, TextBox3, TextBox4, TextBox5, TextBox6, TextBox7, TextBox8, TextBox9, TextBox10, TextBox11, TextBox12, TB_minlevel, TB_maxlevel}
                Dim v As Single = CType(tb.Text, Single)
            Next
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Rebuilds the tree and picks a map with the same rules as Init_Plot_Param, but returns right
    ''' away without resetting the limits or levels.
    ''' </summary>
    Private Sub btn_refresh_list_Click(sender As Object, e As EventArgs) Handles btn_refresh_list.Click
        treeviewrefresh()
        For Each node In TreeView_Export_file.Nodes
            If node.Text = currentmap.titre And currentmap.leMin < currentmap.leMax Then
                node.checked = True
                savnode = currentmap.titre
                lamap_selectionnee = currentmap
                Exit Sub
            End If
        Next
        For Each node In TreeView_Export_file.Nodes
            For Each map In listmap
                If map.leMin < map.leMax Then
                    node.checked = True
                    savnode = map.titre
                    lamap_selectionnee = map
                    Exit Sub
                End If

            Next
        Next

    End Sub

    ''' <summary>
    ''' On close, the interface's isolines toolbar button is unchecked and given back its dark
    ''' background colour.
    ''' </summary>
    Private Sub EBSD_isolignes_FormClosed(sender As Object, e As FormClosedEventArgs) Handles MyBase.FormClosed
        EBSD_Interface.ToolStripBtnIsolignes.Checked = False
        EBSD_Interface.ToolStripBtnIsolignes.BackColor = Color.FromArgb(255, 36, 45, 54)
    End Sub

    ''' <summary>
    ''' Once the minimum parses, its box turns blue and both buttons are enabled before the levels
    ''' are rebuilt; any exception in this block marks the minimum box red and disables the buttons.
    ''' </summary>
    Private Sub TB_minlevel_TextChanged(sender As Object, e As EventArgs) Handles TB_minlevel.TextChanged
        Try
            Dim x As Single = CType(TB_minlevel.Text, Single)
            TB_minlevel.BackColor = Color.DodgerBlue
            Btn_ADPlevel.Enabled = True
            Btn_SAve_Param.Enabled = True
            actualise_Panel_levels(CType(TB_maxlevel.Text, Single), CType(TB_minlevel.Text, Single))
        Catch ex As Exception
            TB_minlevel.BackColor = Color.OrangeRed
            Btn_ADPlevel.Enabled = False
            Btn_SAve_Param.Enabled = False
        End Try
    End Sub

    ''' <summary>
    ''' Same steps as for the minimum box, and then checktextbox checks every box again so that the
    ''' button state reflects all of them.
    ''' </summary>
    Private Sub TB_maxlevel_TextChanged(sender As Object, e As EventArgs) Handles TB_maxlevel.TextChanged
        Try
            Dim x As Single = CType(TB_maxlevel.Text, Single)
            TB_maxlevel.BackColor = Color.DodgerBlue
            Btn_ADPlevel.Enabled = True
            Btn_SAve_Param.Enabled = True
            actualise_Panel_levels(CType(TB_maxlevel.Text, Single), CType(TB_minlevel.Text, Single))
        Catch ex As Exception
            TB_maxlevel.BackColor = Color.OrangeRed
            Btn_ADPlevel.Enabled = False
            Btn_SAve_Param.Enabled = False
        End Try
        checktextbox(sender)
    End Sub

    ''' <summary>
    ''' Stores the picked colour as this button's BackColor.
    ''' </summary>
    Private Sub btn_color_TallaZa_Click(sender As Object, e As EventArgs) Handles btn_color_TallaZa.Click
        If ColorDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            btn_color_TallaZa.BackColor = ColorDialog1.Color
        End If
    End Sub
End Class
