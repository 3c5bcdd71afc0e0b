' Computes, exports and displays data for nanoindents placed on an EBSD map. The grain-boundary
' distance routine fills lo_NANO.Distance_GB, which the export writes out. If grains are not yet
' detected, that routine runs grain detection first, because it reads igrain. The layer routine
' draws the indents on an enlarged bitmap and keeps it as a single entry in listlayer. N_Step_G
' and I_Step_G are shared progress counters: each routine resets them and calls fin_PGB when it
' ends.
Imports System.Drawing.Drawing2D
Imports Accord.Math

Partial Public Class EBSD_Interface
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Marks boundary pixels, then scans circles of growing radius around each indent. The first
    ''' boundary pixel found gives the distance, in microns. An indent with no boundary found keeps
    ''' the value ReDim gave it.
    ''' </summary>
    Private Sub distance_to_GB_nano()

        ReDim lo_NANO.Distance_GB(lo_NANO.nb_nano - 1)

        ' Two progress steps are planned, and grain detection adds five more.
        N_Step_G = 2 : I_Step_G = 0

        ' A GrSize of Nothing is taken to mean grains are not detected, and igrain is needed
        ' below.
        If GrSize Is Nothing Then
            Dim detector As New Grain_Detection
            N_Step_G += 5
            I_Step_G = 0
            detector.detectgr(False, True, False, True)
        End If

        Dim boundary_(lo_EBSD.NbpixX - 1, lo_EBSD.NbpixY - 1) As Boolean
        ' The threshold in degrees is converted to radians, because ttheta is compared in radians;
        ' for example, 5° gives about 0.0873 rad.
        Dim step_GB As Single = NUD_minAngleGrain.Value * Math.PI / 180
        For i = 0 To lo_EBSD.NbpixX - 1
            For j = 0 To lo_EBSD.NbpixY - 1
                ' The flat index is row-major: with NbpixX = 100, pixel (3,2) has index 203.
                Dim index = j * lo_EBSD.NbpixX + i

                ' Column 0 holds the misorientation with the right neighbour, and column 1 the one
                ' with the pixel below. Only the left or upper pixel of a pair is marked, and only
                ' if the two pixels are in different grains and at least one phase is nonzero.
                If lo_EBSD.ttheta(index, 0) >= step_GB Then
                    If i + 1 < lo_EBSD.NbpixX Then
                        If igrain(i + 1, j) <> igrain(i, j) Then
                            If lo_EBSD.Phase(i + 1, j) <> 0 Or lo_EBSD.Phase(i, j) <> 0 Then
                                boundary_(i, j) = True
                            End If
                        End If
                    End If
                End If

                If lo_EBSD.ttheta(index, 1) >= step_GB Then
                    If j + 1 < lo_EBSD.NbpixY Then
                        If igrain(i, j + 1) <> igrain(i, j) Then
                            If lo_EBSD.Phase(i, j + 1) <> 0 Or lo_EBSD.Phase(i, j) <> 0 Then
                                boundary_(i, j) = True
                            End If
                        End If
                    End If
                End If

            Next j
        Next i


        I_Step_G += 1 : Call debut_PGB("Calculating Distance to Grain Boundaries", I_Step_G, N_Step_G)

        ' The search radius goes up to the larger map dimension.
        Dim mxy As Integer = Math.Max(lo_EBSD.NbpixX, lo_EBSD.NbpixY)

        Dim i_index, j_index As Integer

        For k = 0 To lo_NANO.nb_nano - 1
            Dim index As Integer = lo_NANO.Y_pixel(k) * lo_EBSD.NbpixX + lo_NANO.X_pixel(k)
            For r = 0 To mxy - 1
                Dim start_angle As Integer
                If r > 0 Then
                    ' The angular step is atan(1/r) in degrees, floored and never below 5. r=1
                    ' gives 45, r=2 gives 26, and from r=12 on it gives 5. At r=0 every angle
                    ' lands on the indent pixel itself.
                    start_angle = Math.Max(Int(Math.Atan(1 / r) * 180 / Math.PI), 5)
                Else
                    start_angle = 1
                End If
                For phi = 0 To 360 Step start_angle
                    ' Int floors toward negative infinity. For r=1 and phi=135, cos is -0.707, so
                    ' the offset is -1.
                    i_index = Int(r * Math.Cos(phi * Math.PI / 180))
                    j_index = Int(r * Math.Sin(phi * Math.PI / 180))

                    ' Offsets are clamped to the map, so near the edges the search revisits border
                    ' pixels.
                    i_index = Math.Max(Math.Min(lo_NANO.X_pixel(k) + i_index, lo_EBSD.NbpixX - 1), 0)
                    j_index = Math.Max(Math.Min(lo_NANO.Y_pixel(k) + j_index, lo_EBSD.NbpixY - 1), 0)

                    If boundary_(i_index, j_index) Then
                        ' The pixel offset is turned into microns: an offset of (3,4) is 5 px, and
                        ' with stepX = 0.5 that gives 2.5 µm.
                        lo_NANO.Distance_GB(k) = Math.Sqrt(((lo_NANO.X_pixel(k) - i_index)) ^ 2 + ((lo_NANO.Y_pixel(k) - j_index)) ^ 2) * lo_EBSD.stepX
                        ' Leaves both the radius and angle loops and moves to the next indent.
                        GoTo proch_NANO
                    End If
                Next phi
            Next r
proch_NANO:
        Next k
        N_Step_G = 0 : I_Step_G = 0 : Call fin_PGB()
    End Sub


    Private Sub btn_nano_colorbar_Click(sender As System.Object, e As System.EventArgs) Handles btn_nano_colorbar.Click
        ' The dialog reads lacolorbaractuelle. ShowDialog blocks until the dialog closes, so
        ' lacolorbar is read after it closes.
        lacolorbaractuelle = colorbar_nano
        Colorbars.ShowDialog()
        colorbar_nano = lacolorbar
        btn_nano_colorbar.BackgroundImage = colorbar_nano.Image_Colorbar_H
    End Sub

    Private Sub btn_export_nano_Click(sender As System.Object, e As System.EventArgs) Handles btn_export_nano.Click
        Dim SaveFileDialog = New SaveFileDialog()
        SaveFileDialog.Filter = "*.txt|*.txt"
        If SaveFileDialog.ShowDialog = DialogResult.OK Then
            Dim fichier As New System.IO.StreamWriter(System.IO.Path.GetFullPath(SaveFileDialog.FileName))
            fichier.WriteLine("Nano Indentation Data")
            fichier.WriteLine("File created by TORVATRO-software | date: " & LADATE)
            ' There are 18 semicolon-separated columns, in the same order as each row below.
            ' Angles are converted from radians to degrees, and the GB distance in px is the
            ' micron value divided by stepX.
            fichier.WriteLine("IndentID;POSX [µm];POSY [µm];Real POSX [µm];Real POSY [µm];Real POSX [px];Real POSY [px];ID Grain;Grain Phi1 [°];Grain Phi [°];Grain Phi2 [°];Pixel Phi1 [°];Pixel Phi [°];Pixel Phi2 [°];Grain Surface [µm2];GB Distance [µm];GB Distance [px];Data File")

            For i = 0 To lo_NANO.nb_nano - 1
                fichier.WriteLine((i + 1).ToString & ";" & lo_NANO.Pos_Z(i)(0).ToString & ";" & lo_NANO.Pos_Y(i)(0).ToString &
                                  ";" & lo_NANO.X_micron(i).ToString & ";" & lo_NANO.Y_micron(i).ToString &
                                  ";" & lo_NANO.X_pixel(i).ToString & ";" & lo_NANO.Y_pixel(i).ToString &
                                  ";" & lo_NANO.ID_grain(i).ToString &
                                  ";" & (GrEul(lo_NANO.ID_grain(i)).fi1 * 180 / Math.PI).ToString & ";" & (GrEul(lo_NANO.ID_grain(i)).fi * 180 / Math.PI).ToString & ";" & (GrEul(lo_NANO.ID_grain(i)).fi2 * 180 / Math.PI).ToString &
                                  ";" & (lo_EBSD.Phi1(lo_NANO.X_pixel(i), lo_NANO.Y_pixel(i)) * 180 / Math.PI).ToString & ";" & (lo_EBSD.Phi0(lo_NANO.X_pixel(i), lo_NANO.Y_pixel(i)) * 180 / Math.PI).ToString & ";" & (lo_EBSD.Phi2(lo_NANO.X_pixel(i), lo_NANO.Y_pixel(i)) * 180 / Math.PI).ToString &
                                  ";" & surface(lo_NANO.ID_grain(i)).ToString() &
                                  ";" & lo_NANO.Distance_GB(i).ToString() &
                                  ";" & (lo_NANO.Distance_GB(i) / lo_EBSD.stepX).ToString() &
                                  ";" & lo_NANO.les_fichiers(i))
            Next
            ' Closing the writer flushes the rows to the file.
            fichier.Close()
        End If
    End Sub

    Private Sub btn_nano_layer_display_Click_1(sender As System.Object, e As System.EventArgs) Handles btn_nano_layer_display.Click
        ' currentmap is saved and restored, so the redraw shows the map that was current when the
        ' button was clicked.
        Dim currentmap_memory = currentmap
        create_layer_nanoquantities(True)
        currentmap = currentmap_memory
        redraw(currentmap)
    End Sub

    ''' <summary>
    ''' Builds the layer at four times the background size, replacing any earlier nano layer. The
    ''' old one is taken out of listlayer and its libere is called before the new one is made.
    ''' </summary>
    Private Sub create_layer_nanoquantities(ByVal toshow As Boolean)
        layer_scale = 4
        listlayer.Remove(layer_nano_quantity)
        layer_nano_quantity?.libere()
        layer_nano_quantity = New LAYER

        layer_nano_quantity.nommap = "Nano Quantity"
        ' For example, a 500×400 background gives a 2000×1600 ARGB bitmap.
        layer_nano_quantity.limage = New Bitmap(PictureBox1.BackgroundImage.Width * layer_scale, PictureBox1.BackgroundImage.Height * layer_scale, Imaging.PixelFormat.Format32bppArgb)
        layer_nano_quantity.legraphic = Graphics.FromImage(layer_nano_quantity.limage)
        draw_nano_quantity(layer_nano_quantity.legraphic, lo_NANO, 0, 0, layer_scale, True, I_Step_G, N_Step_G)
        ' Removing before adding keeps listlayer from holding this layer twice.
        listlayer.Remove(layer_nano_quantity)
        listlayer.Add(layer_nano_quantity)
        CreateMyListView_layer(layer_nano_quantity.nommap, toshow)

        ' Progress is reset after drawing, since draw_nano_quantity receives the counters.
        N_Step_G = 0 : I_Step_G = 0 : Call fin_PGB()
    End Sub

    Private Sub combo_machine_type_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles combo_machine_type.SelectedIndexChanged
    End Sub

End Class
