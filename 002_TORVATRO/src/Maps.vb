' Renders a per-pixel scalar field from an EBSD scan into a 32-bit bitmap that is scaled up by
' lo_EBSD.ifois, and stores the result in limage. The values can first be smoothed with a 3x3
' weighted kernel, repeated ikernel times. On interior pixels, neighbours can be masked out using
' the tthetaB/tthetaD angle grids and the GND angle limits from the interface. Each pixel's colour
' comes from the colorbar_operators scale between leMin and leMax, except non-indexed points,
' which get band contrast or a fixed colour. The class-level colour and data maps are refilled as
' a side effect, and a progress bar is driven when PGB is set.
Imports System.Drawing.Imaging
Imports System.Runtime.InteropServices
Imports System.Math


Partial Public Class MAP


#Region "variables"
#End Region


#Region "plot_operators"
    ''' <summary>
    ''' array must hold NbpixX*NbpixY values in row-major order, with index = y*NbpixX + x. ValMin
    ''' and ValMax fix the colour range, and ikernel is the number of smoothing passes. i_step and
    ''' n_step let the progress bar cover one step of a multi-map sequence.
    ''' </summary>
    Public Sub plot_operators(ByVal array() As Single, ByVal suffix As String, ByVal evol As String, ByVal typecolorbar As String,
                              ByRef ValMin As Single, ByRef ValMax As Single, ByRef jdgcolor As Color, ByRef ikernel As Integer, Optional ByVal PGB As Boolean = True,
                              Optional ByVal i_step As Integer = 0, Optional ByVal n_step As Integer = 0)
        Dim lacouleur As Color
        ' The PNG name takes at most the first 8 characters of FileSansExt.
        pathmap = DirName_TORVATRO + "\" + suffix + " " + FileSansExt.Substring(0, Math.Min(8, FileSansExt.Length)) + ".png"
        ' Takes the 10 characters that follow the directory separator, so the tail of pathmap
        ' needs at least 10 characters. For example, suffix "GND" and FileSansExt "sample01" give
        ' "GND sample01.png", so nommap is "GND sample".
        nommap = pathmap.Substring(DirName_TORVATRO.Length + 1, 10)
        colorbartype = typecolorbar
        legendetype = evol
        ' Both branches copy the caller's range unchanged, so the colour range comes from the
        ' caller and not from the data. The data extremes go separately into leMinABS and
        ' leMaxABS.
        If evol = "logposneg" Then
            leMin = ValMin
            leMax = ValMax
        Else
            leMin = ValMin
            leMax = ValMax
        End If
        leMinABS = Minifromarray1D(array)
        leMaxABS = Maxifromarray1D(array)

        ' ReDim discards any previous contents, so both maps are rebuilt on every call. Their size
        ' follows the scan grid, not the enlarged image.
        ReDim lescouleurdelamap(lo_EBSD.NbpixX - 1, lo_EBSD.NbpixY - 1)
        ReDim lesdonneesdelamap(lo_EBSD.NbpixX - 1, lo_EBSD.NbpixY - 1)
        Dim temp_sum As Single
        Dim tt1, tt2 As Single
        Dim somme As Single
        ' The interface values are in degrees and are converted to radians here, because the
        ' tthetaB/tthetaD comparisons further down are made in radians.
        tt1 = EBSD_Interface.NUD_MaxAngleGND.Value * PI / 180
        tt2 = EBSD_Interface.NUD_MinAngleGND.Value * PI / 180
        Dim nbx As Integer = lo_EBSD.NbpixX
        Dim il As Integer
        Dim ButtonMapsave As Bitmap
        Dim nby As Integer = lo_EBSD.NbpixY
        Dim tout_num(nbx, nby) As Single
        ' Each scan pixel becomes an ifois by ifois block in the bitmap. For example, a 100x80
        ' scan with ifois = 3 gives a 300x240 image.
        Dim size_image_width As Integer = nbx * lo_EBSD.ifois
        Dim size_image_height As Integer = nby * lo_EBSD.ifois
        Dim rect As New Rectangle(0, 0, size_image_width, size_image_height)
        ButtonMapsave = New Bitmap(size_image_width, size_image_height, PixelFormat.Format32bppArgb)
        ' The pixel buffer is locked and copied into a managed byte array, edited there, and
        ' copied back before UnlockBits. Any drawing on ButtonMapsave between these two points
        ' would be overwritten by that copy-back.
        Dim bmpData As BitmapData = ButtonMapsave.LockBits(rect, ImageLockMode.ReadWrite, ButtonMapsave.PixelFormat)
        Dim ptrbmp As IntPtr = bmpData.Scan0
        Dim textebmp(bmpData.Stride * ButtonMapsave.Height - 1) As Byte
        Marshal.Copy(ptrbmp, textebmp, 0, textebmp.Length)
        Dim dx As Single
        Dim dy As Single
        Dim nb_noeudX As Integer
        Dim nb_noeudY As Single
        Dim ix As Integer
        Dim iy As Integer
        ' lind is the byte offset of the current pixel. It starts at -4 so that the first +4 in
        ' the loop lands on byte 0.
        Dim lind As Integer = -4
        Dim noyau(2, 2) As Single
        Dim ir As Integer
        Dim is1 As Integer
        Dim ic As Integer
        Dim ind As Integer, ix2, iy2, iz As Integer
        Dim nix As Integer, niy As Integer
        Dim ix_png As Integer
        Dim iy_png As Integer

        ' l1dstr is the working copy that gets smoothed and is then used for colouring. array
        ' itself is only read, so the smoothing never changes the caller's data.
        Dim l1dstr(lo_EBSD.nbpix - 1) As Single
        Dim coef1, coef1bis, coef2, coef2bis, coef3, coef3bis, coef4, coef4bis, coef6, coef6bis, coef7, coef7bis, coef8, coef8bis, coef9, coef9bis, sumcoef As Single

        Dim li_white As Integer = lo_EBSD.NbpixX * lo_EBSD.NbpixY - 1
        ' The row is il divided by the width and the column is il modulo the width. For example,
        ' with NbpixX = 100, il = 250 gives iy = 2 and ix = 50.
        For il = 0 To li_white
            iy = Int(il / lo_EBSD.NbpixX)
            ix = il Mod lo_EBSD.NbpixX
            l1dstr(il) = 0
            lesdonneesdelamap(ix, iy) = array(il)
            l1dstr(il) = array(il)
        Next il

        If PGB = True Then
            debut_PGB("Plotting map " + suffix, i_step, n_step)
        End If

        ' Kernel weights: 0.5 for diagonal neighbours, 1 for the four side neighbours and 4 for
        ' the centre, so a full interior stencil sums to 10. coef5 is missing because coef6 plays
        ' the centre role.
        coef1 = 0.5
        coef2 = 1
        coef3 = 0.5
        coef4 = 1
        coef6 = 4
        coef7 = 1
        coef8 = 0.5
        coef9 = 1
        coef9bis = 0.5
        ' Smoothing runs only when the pass count is positive and smaller than the shorter side of
        ' the grid. Otherwise l1dstr keeps the raw values.
        If ikernel > 0 And ikernel < Math.Min(lo_EBSD.NbpixX, lo_EBSD.NbpixY) Then

            ' Each pass walks the pixels in row-major order. Pass 1 reads only the original array,
            ' while later passes read l1dstr in place, so a pixel sees neighbours above and to its
            ' left that were already updated in the same pass.
            For indic = 1 To ikernel ' Utilisation de l'indicateur en tant que boucle for  ikernel

                ' Boucle pour parcourir chaque pixel de la map
                For il = 0 To nby * nbx - 1  ' Remplir le champ expansé avec les données d'entrée pour la bonne orientation
                    iy_png = Int(il / nbx)
                    ix_png = Int(il Mod nbx)
                    iy = iy_png
                    ix = ix_png
                    ' Neighbour offsets in the flat array: ix2 is the pixel above, iy2 below, ir
                    ' left, is1 right, nix up-left, iz up-right, nb_noeudX down-left and niy
                    ' down-right.
                    ind = iy * lo_EBSD.NbpixX + ix
                    ix2 = ind - lo_EBSD.NbpixX
                    iy2 = ind + lo_EBSD.NbpixX
                    ir = ind - 1
                    is1 = ind + 1
                    iz = ind - lo_EBSD.NbpixX + 1
                    nix = ind - lo_EBSD.NbpixX - 1
                    niy = ind + lo_EBSD.NbpixX + 1
                    nb_noeudX = ind + lo_EBSD.NbpixX - 1

                    ' The first pass and the later passes share the same stencil logic and differ
                    ' only in their source array.
                    If indic = 1 Then

                        'ATTENTION : les conditions aux limites sont écrite en dur -> étape de noyaux fixé par le laxe de base -> le noyaux bouge à chaque étape = lente
                        If ix = 0 And iy = 0 Then
                            ' At a corner only four stencil cells exist, so the weights drop to
                            ' 4+1+1+0.5 = 6.5. For example, centre 10, right 20, below 20 and
                            ' diagonal 10 give (40+20+20+5)/6.5 ≈ 13.08.
                            l1dstr(ind) = (array(ind) * coef6 + array(is1) * coef7 + array(iy2) * coef9 + array(niy) * coef9bis)
                            sumcoef = (coef6 + coef7 + coef9 + coef9bis)

                        ElseIf ix = lo_EBSD.NbpixX - 1 And iy = 0 Then
                            l1dstr(ind) = (array(ir) * coef4 + array(ind) * coef6 + array(nb_noeudX) * coef8 + array(iy2) * coef9)
                            sumcoef = (coef4 + coef6 + coef8 + coef9)

                        ElseIf ix = 0 And iy = lo_EBSD.NbpixY - 1 Then
                            l1dstr(ind) = (array(ix2) * coef2 + array(iz) * coef3 + array(ind) * coef6 + array(is1) * coef7)
                            sumcoef = (coef2 + coef3 + coef6 + coef7)

                        ElseIf ix = lo_EBSD.NbpixX - 1 And iy = lo_EBSD.NbpixY - 1 Then
                            l1dstr(ind) = (array(nix) * coef1 + array(ix2) * coef2 + array(ir) * coef4 + array(ind) * coef6)
                            sumcoef = (coef1 + coef2 + coef4 + coef6)

                        Else
                            If iy = 0 Then
                                ' On an edge that is not a corner, six cells are used. Along the
                                ' top row the weights sum to 1+4+1+0.5+1+0.5 = 8.
                                l1dstr(ind) = (array(ir) * coef4 + array(ind) * coef6 + array(is1) * coef7 + array(nb_noeudX) * coef8 + array(iy2) * coef9 + array(niy) * coef9bis)
                                sumcoef = (coef4 + coef6 + coef7 + coef8 + coef9 + coef9bis)
                            ElseIf iy = lo_EBSD.NbpixY - 1 Then
                                l1dstr(ind) = (array(nix) * coef1 + array(ix2) * coef2 + array(iz) * coef3 + array(ir) * coef4 + array(ind) * coef6 + array(is1) * coef7)
                                sumcoef = (coef1 + coef2 + coef3 + coef4 + coef6 + coef7)
                            ElseIf ix = lo_EBSD.NbpixX - 1 Then
                                l1dstr(ind) = (array(nix) * coef1 + array(ix2) * coef2 + array(ir) * coef4 + array(ind) * coef6 + array(nb_noeudX) * coef8 + array(iy2) * coef9)
                                sumcoef = (coef1 + coef2 + coef4 + coef6 + coef8 + coef9)
                            ElseIf ix = 0 Then
                                l1dstr(ind) = (array(ix2) * coef2 + array(iz) * coef3 + array(ind) * coef6 + array(is1) * coef7 + array(iy2) * coef9 + array(niy) * coef9bis)
                                sumcoef = (coef2 + coef3 + coef6 + coef7 + coef9 + coef9bis)
                            Else
                                ' The angle mask applies only to interior pixels. When tthetaB is
                                ' set, tthetaD has to be set too, because both are read unguarded
                                ' below.
                                If tthetaB IsNot Nothing Then
                                    'filtre bcles geo : valeur nulle si pixels hors bonne orientation 
                                    'ajout des points de grilles hors bonne orientation dans le gnd via maske bcles geo
                                    If (tthetaB(ix - 1, iy - 1) <= tt2 Or tthetaB(ix - 1, iy - 1) >= tt1) And (tthetaD(ix - 1, iy - 1) <= tt2 Or tthetaD(ix - 1, iy - 1) >= tt1) Then ' (1,1)
                                        coef1 = 0
                                    End If
                                    If tthetaB(ix, iy - 1) <= tt2 Or tthetaB(ix, iy - 1) >= tt1 Then ' (2,1)
                                        coef2 = 0
                                    End If
                                    If (tthetaD(ix, iy - 1) <= tt2 Or tthetaD(ix, iy - 1) >= tt1) And (tthetaB(ix + 1, iy - 1) <= tt2 Or tthetaB(ix + 1, iy - 1) >= tt1) Then ' (3,1)
                                        coef3 = 0
                                    End If

                                    If tthetaD(ix - 1, iy) <= tt2 Or tthetaD(ix - 1, iy) >= tt1 Then ' (1,2)
                                        coef4 = 0
                                    End If
                                    ' The right neighbour is gated by the horizontal link starting
                                    ' at the centre pixel itself, and the lower neighbour (coef9)
                                    ' is gated by the vertical link that starts there.
                                    If tthetaD(ix, iy) <= tt2 Or tthetaD(ix, iy) >= tt1 Then
                                        coef7 = 0
                                    End If

                                    If (tthetaB(ix - 1, iy) <= tt2 Or tthetaB(ix - 1, iy) >= tt1) And (tthetaD(ix - 1, iy + 1) <= tt2 Or tthetaD(ix - 1, iy + 1) >= tt1) Then '(1, 3)
                                        coef8 = 0
                                    End If
                                    If tthetaB(ix, iy) <= tt2 Or tthetaB(ix, iy) >= tt1 Then ' (2,3)
                                        coef9 = 0
                                    End If
                                    If (tthetaB(ix + 1, iy) <= tt2 Or tthetaB(ix + 1, iy) >= tt1) And (tthetaD(ix, iy + 1) <= tt2 Or tthetaD(ix, iy + 1) >= tt1) Then ' (3,3)
                                        coef9bis = 0
                                    End If
                                End If
                                ' Masked weights are zero, so those neighbours drop out of both
                                ' the sum and the divisor. For example, if the upper and right
                                ' links fail, the divisor becomes 10-1-1 = 8.
                                l1dstr(ind) = (array(nix) * coef1 + array(ix2) * coef2 + array(iz) * coef3 + array(ir) * coef4 + array(ind) * coef6 + array(is1) * coef7 + array(nb_noeudX) * coef8 + array(iy2) * coef9 + array(niy) * coef9bis)
                                sumcoef = (coef1 + coef2 + coef3 + coef4 + coef6 + coef7 + coef8 + coef9 + coef9bis)

                            End If
                        End If

                        ' The divisor never reaches zero, because the centre weight of 4 is never
                        ' masked.
                        l1dstr(ind) = (l1dstr(ind) / (sumcoef))

                        ' The weights are reset after every pixel, so a mask set for one pixel
                        ' never carries over to the next one.
                        coef1 = 0.5
                        coef2 = 1
                        coef3 = 0.5
                        coef4 = 1
                        coef6 = 4
                        coef7 = 1
                        coef8 = 0.5
                        coef9 = 1
                        coef9bis = 0.5
                    Else
                        ' Mise à jour des données dans le champ expansé avec les données actuelles sauf en tous points hc ou selon conditions aux limites -> on peut le considérer comme une sorte de penalité : on pénalise les données qui résultent du lissage à cause des conditions aux limites avec la donnée qui pourrait se trouver à cet endroit
                        If ix = 0 And iy = 0 Then
                            ' From the second pass on, l1dstr(ind) is both read and overwritten.
                            ' Neighbours with a lower index already carry this pass's values, and
                            ' those with a higher index still carry the previous pass's values.
                            l1dstr(ind) = (l1dstr(ind) * coef6 + l1dstr(is1) * coef7 + l1dstr(iy2) * coef9 + l1dstr(niy) * coef9bis)
                            sumcoef = (coef6 + coef7 + coef9 + coef9bis)

                        ElseIf ix = lo_EBSD.NbpixX - 1 And iy = 0 Then
                            l1dstr(ind) = (l1dstr(ir) * coef4 + l1dstr(ind) * coef6 + l1dstr(nb_noeudX) * coef8 + l1dstr(iy2) * coef9)
                            sumcoef = (coef4 + coef6 + coef8 + coef9)

                        ElseIf ix = 0 And iy = lo_EBSD.NbpixY - 1 Then
                            l1dstr(ind) = (l1dstr(ix2) * coef2 + l1dstr(iz) * coef3 + l1dstr(ind) * coef6 + l1dstr(is1) * coef7)
                            sumcoef = (coef2 + coef3 + coef6 + coef7)

                        ElseIf ix = lo_EBSD.NbpixX - 1 And iy = lo_EBSD.NbpixY - 1 Then
                            l1dstr(ind) = (l1dstr(nix) * coef1 + l1dstr(ix2) * coef2 + l1dstr(ir) * coef4 + l1dstr(ind) * coef6)
                            sumcoef = (coef1 + coef2 + coef4 + coef6)

                        Else
                            If iy = 0 Then
                                l1dstr(ind) = (l1dstr(ir) * coef4 + l1dstr(ind) * coef6 + l1dstr(is1) * coef7 + l1dstr(nb_noeudX) * coef8 + l1dstr(iy2) * coef9 + l1dstr(niy) * coef9bis)
                                sumcoef = (coef4 + coef6 + coef7 + coef8 + coef9 + coef9bis)
                            ElseIf iy = lo_EBSD.NbpixY - 1 Then
                                l1dstr(ind) = (l1dstr(nix) * coef1 + l1dstr(ix2) * coef2 + l1dstr(iz) * coef3 + l1dstr(ir) * coef4 + l1dstr(ind) * coef6 + l1dstr(is1) * coef7)
                                sumcoef = (coef1 + coef2 + coef3 + coef4 + coef6 + coef7)
                            ElseIf ix = lo_EBSD.NbpixX - 1 Then
                                l1dstr(ind) = (l1dstr(nix) * coef1 + l1dstr(ix2) * coef2 + l1dstr(ir) * coef4 + l1dstr(ind) * coef6 + l1dstr(nb_noeudX) * coef8 + l1dstr(iy2) * coef9)
                                sumcoef = (coef1 + coef2 + coef4 + coef6 + coef8 + coef9)
                            ElseIf ix = 0 Then
                                l1dstr(ind) = (l1dstr(ix2) * coef2 + l1dstr(iz) * coef3 + l1dstr(ind) * coef6 + l1dstr(is1) * coef7 + l1dstr(iy2) * coef9 + l1dstr(niy) * coef9bis)
                                sumcoef = (coef2 + coef3 + coef6 + coef7 + coef9 + coef9bis)
                            Else
                                If tthetaB IsNot Nothing Then
                                    'filtre bcles geo : valeur nulle si pixels hors bonne orientation 
                                    'ajout des points de grilles hors bonne orientation dans le gnd via maske bcles geo
                                    If (tthetaB(ix - 1, iy - 1) <= tt2 Or tthetaB(ix - 1, iy - 1) >= tt1) And (tthetaD(ix - 1, iy - 1) <= tt2 Or tthetaD(ix - 1, iy - 1) >= tt1) Then ' (1,1)
                                        coef1 = 0
                                    End If
                                    If tthetaB(ix, iy - 1) <= tt2 Or tthetaB(ix, iy - 1) >= tt1 Then ' (2,1)
                                        coef2 = 0
                                    End If
                                    If (tthetaD(ix, iy - 1) <= tt2 Or tthetaD(ix, iy - 1) >= tt1) And (tthetaB(ix + 1, iy - 1) <= tt2 Or tthetaB(ix + 1, iy - 1) >= tt1) Then ' (3,1)
                                        coef3 = 0
                                    End If

                                    If tthetaD(ix - 1, iy) <= tt2 Or tthetaD(ix - 1, iy) >= tt1 Then ' (1,2)
                                        coef4 = 0
                                    End If
                                    If tthetaD(ix, iy) <= tt2 Or tthetaD(ix, iy) >= tt1 Then
                                        coef7 = 0
                                    End If

                                    If (tthetaB(ix - 1, iy) <= tt2 Or tthetaB(ix - 1, iy) >= tt1) And (tthetaD(ix - 1, iy + 1) <= tt2 Or tthetaD(ix - 1, iy + 1) >= tt1) Then '(1, 3)
                                        coef8 = 0
                                    End If
                                    If tthetaB(ix, iy) <= tt2 Or tthetaB(ix, iy) >= tt1 Then ' (2,3)
                                        coef9 = 0
                                    End If
                                    If (tthetaB(ix + 1, iy) <= tt2 Or tthetaB(ix + 1, iy) >= tt1) And (tthetaD(ix, iy + 1) <= tt2 Or tthetaD(ix, iy + 1) >= tt1) Then ' (3,3)
                                        coef9bis = 0
                                    End If
                                End If
                                ' Same masked interior stencil as in the first pass, but it reads
                                ' the running l1dstr values.
                                l1dstr(ind) = (l1dstr(nix) * coef1 + l1dstr(ix2) * coef2 + l1dstr(iz) * coef3 + l1dstr(ir) * coef4 + l1dstr(ind) * coef6 + l1dstr(is1) * coef7 + l1dstr(nb_noeudX) * coef8 + l1dstr(iy2) * coef9 + l1dstr(niy) * coef9bis)
                                sumcoef = (coef1 + coef2 + coef3 + coef4 + coef6 + coef7 + coef8 + coef9 + coef9bis)
                            End If
                        End If

                        ' Divides by the weights that were actually used, so each result is a
                        ' weighted average.
                        l1dstr(ind) = (l1dstr(ind) / (sumcoef))

                        ' Réinitialisation des coef1 à coef9bis pour la prochaine itération
                        coef1 = 0.5
                        coef2 = 1
                        coef3 = 0.5
                        coef4 = 1
                        coef6 = 4
                        coef7 = 1
                        coef8 = 0.5
                        coef9 = 1
                        coef9bis = 0.5
                    End If


                Next il


            Next indic

        End If

        Dim l_le_min As Single
        l_le_min = Public_Functions.Minifromarray1D(l1dstr)


        With EBSD_Interface
            ' The GND range fields are refreshed from gnd33 and normgnd only when neither a custom
            ' scale nor a log scale is chosen, and the Burgers vector or step option is on.
            If .CB_GND_custom_scale.Checked = False And .CB_GND_Log_Scale.Checked = False Then
                If (.CB_Burgers_vector.Checked = True) Or (.CB_Use_Step.Checked = True) Then

                    .val_nud_aij_min = Minifromarray1D(gnd33)
                    .val_nud_aij_max = Maxifromarray1D(gnd33)
                    .val_nud_nor_min = Minifromarray1D_SANS_ZEROS(normgnd)
                    .val_nud_nor_max = Maxifromarray1D(normgnd)
                    ' Scientific format with two decimals, so 12345 is shown as "1.23e4".
                    .TB_gnd_aij_min.Text = .val_nud_aij_min.ToString("0.00e0")
                    .TB_gnd_aij_max.Text = .val_nud_aij_max.ToString("0.00e0")
                    .TB_gnd_nor_min.Text = .val_nud_nor_min.ToString("0.00e0")
                    .TB_gnd_nor_max.Text = .val_nud_nor_max.ToString("0.00e0")
                End If
            End If
        End With


        ' The colour table and its interval bounds come from two identical calls, so both describe
        ' the same scale.
        scale_couleurs = Public_Functions.Get_Colorbars_Structure(300, 100, colorbar_operators.name, colorbar_operators.Reverse, colorbar_operators.custom_color1, colorbar_operators.custom_color2, colorbar_operators.mono_color, colorbar_operators.progression_type).couleurs
        scale_intervals = Public_Functions.Get_Colorbars_Structure(300, 100, colorbar_operators.name, colorbar_operators.Reverse, colorbar_operators.custom_color1, colorbar_operators.custom_color2, colorbar_operators.mono_color, colorbar_operators.progression_type).intervals
        progression_type = colorbar_operators.progression_type

        Dim somme1 As Single
        Dim somme2 As Single
        Dim k As Integer
        Dim ppp As Single
        Dim mmm As Single
        Dim temp_min As Single
        Dim sigma1l As Single
        Dim sigma2l As Single
        Dim new_Value As Single
        lind = -4
        ' One iteration per output pixel, in row-major image order, which matches the byte order
        ' when the stride is width times 4, as it is for 32bpp.
        For il = 0 To lo_EBSD.NbpixY * lo_EBSD.ifois * lo_EBSD.NbpixX * lo_EBSD.ifois - 1
            If PGB = True Then
                active_PGB(il, lo_EBSD.NbpixY * lo_EBSD.ifois * lo_EBSD.NbpixX * lo_EBSD.ifois, i_step, n_step)
            End If
            iy = Int(il / (lo_EBSD.NbpixX * lo_EBSD.ifois))
            ix = il Mod (lo_EBSD.NbpixX * lo_EBSD.ifois)
            ' Maps an image pixel back to its scan pixel by integer division. With ifois = 3,
            ' image column 7 comes from scan column 2.
            iy_png = Int(iy / lo_EBSD.ifois)
            ix_png = Int(ix / lo_EBSD.ifois)
            ind = iy_png * lo_EBSD.NbpixX + ix_png

            ' Format32bppArgb stores each pixel as the bytes B, G, R, A, which is why the channels
            ' are written in that order below.
            lind = lind + 4
            ' Phase 0 marks a non-indexed point, and its colour never depends on the data value.
            If lo_EBSD.Phase(ix_png, iy_png) = 0 Then
                If EBSD_Interface.RB_non_index_BC.Checked = True Then
                    ' Band contrast is clamped to 0..255 before it is used as a grey level.
                    Dim newBC As Integer = Math.Max(0, Math.Min(255, lo_EBSD.BC(ix_png, iy_png)))

                    textebmp(lind) = newBC
                    textebmp(lind + 1) = newBC
                    textebmp(lind + 2) = newBC
                    textebmp(lind + 3) = 255

                    lescouleurdelamap(ix_png, iy_png) = Color.FromArgb(255, newBC, newBC, newBC)

                Else
                    textebmp(lind) = Couleur_non_indexed.B
                    textebmp(lind + 1) = Couleur_non_indexed.G
                    textebmp(lind + 2) = Couleur_non_indexed.R
                    textebmp(lind + 3) = Couleur_non_indexed.A
                    lescouleurdelamap(ix_png, iy_png) = Color.FromArgb(Couleur_non_indexed.A, Couleur_non_indexed.R, Couleur_non_indexed.G, Couleur_non_indexed.B)

                End If
            Else
                ' evol is passed ByVal, so this replacement only decides the progression mode used
                ' for the colour lookup in this call. An empty evol stays empty.
                If evol <> "" Then
                    evol = colorbar_operators.progression_type
                End If
                ' The colour uses the smoothed value from l1dstr and the caller's leMin/leMax
                ' range. Alpha is forced to 255 whatever the colorbar returns.
                lacouleur = Public_Functions.Map_colorbar(leMin, leMax, l1dstr(ind), scale_couleurs, scale_intervals, evol)
                textebmp(lind) = lacouleur.B
                textebmp(lind + 1) = lacouleur.G
                textebmp(lind + 2) = lacouleur.R
                textebmp(lind + 3) = 255
                lescouleurdelamap(ix_png, iy_png) = lacouleur
            End If
        Next
        ' Post-pass over the finished bytes. Here ix_png counts image rows and iy_png image
        ' columns, matching the sequential lind.
        If FULLVERSION = False Then
            Dim varqt As Integer
            varqt = lo_EBSD.NbpixY * lo_EBSD.ifois - 1
            Dim varqt1 As Integer
            varqt1 = lo_EBSD.NbpixX * lo_EBSD.ifois - 1
            lind = -4
            For ix_png = 0 To varqt
                For iy_png = 0 To varqt1

                    lind = lind + 4
                    ' lemask_mapEBSD is indexed as (column, row). Masked-zero pixels in every
                    ' lemod-th column are lightened by newcoul, with each channel capped at 255.
                    If lemask_mapEBSD(iy_png, ix_png) = 0 And iy_png Mod lemod = 0 Then
                        textebmp(lind) = Math.Min(textebmp(lind) + newcoul, 255)
                        textebmp(lind + 1) = Math.Min(textebmp(lind + 1) + newcoul, 255)
                        textebmp(lind + 2) = Math.Min(textebmp(lind + 2) + newcoul, 255)
                    Else
                        ' Elsewhere, 15x15 blocks repeating every 50 pixels get 255, 144 and 30
                        ' added to B, G and R, each capped at 255.
                        If ix_png Mod 50 < 15 And iy_png Mod 50 < 15 Then
                            textebmp(lind) = Math.Min(textebmp(lind) + 255, 255)
                            textebmp(lind + 1) = Math.Min(textebmp(lind + 1) + 144, 255)
                            textebmp(lind + 2) = Math.Min(textebmp(lind + 2) + 30, 255)
                        End If
                    End If
                Next 'iy_png
            Next 'ix_png
        End If
        ' The copy-back has to happen before UnlockBits, otherwise the edits never reach the
        ' bitmap.
        Marshal.Copy(textebmp, 0, ptrbmp, textebmp.Length)
        ButtonMapsave.UnlockBits(bmpData)
        bmpData = Nothing
        textebmp = Nothing
        ptrbmp = IntPtr.Zero
        ' limage keeps the finished bitmap, while lescouleurdelamap and lesdonneesdelamap hold the
        ' per-scan-pixel colour and raw data.
        limage = ButtonMapsave

        ' And binds tighter than Or, so the bar is closed either when PGB is set on the last step,
        ' or whenever n_step is 0, even with PGB False.
        If PGB = True And i_step = n_step Or n_step = 0 Then
            Public_Functions.fin_PGB()
        End If

    End Sub
#End Region

End Class
