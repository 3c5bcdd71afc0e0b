' Renders a two-dimensional data grid into a 32-bit bitmap, stores it in limage, and records the
' map's name, scale limits and per-cell colours in shared MAP fields. Each method locks the new
' bitmap and copies its pixels into a byte buffer. It then fills the buffer in blue, green, red,
' alpha order, enlarging each data cell into a multi by multi block, and may draw boundaries over
' it. When FULLVERSION is false it adds an overlay, then copies the buffer back and unlocks.
' faitunemap_anal turns Single values into colours through a named scale type, while
' faitunemapcolor and faitunemapcolor_RAMAN take colours ready-made and size their shared arrays
' from lo_EBSD and lo_RAMA respectively.
Imports System.Drawing.Imaging
Imports System.Runtime.InteropServices


Partial Public Class MAP


    ''' <summary>
    ''' Builds the bitmap from Single values. scaletype picks the colouring, minscale and maxscale
    ''' bound the Jet, Gray and Jetnonindex scales, and lacouleur's blue channel dims the Gray
    ''' scale. multi is the number of output pixels per data cell along each axis. A scaletype
    ''' matching no Case leaves the buffer as copied from the new bitmap, so only the FULLVERSION
    ''' overlay, if any, is drawn.
    ''' </summary>
    Public Sub faitunemap_anal(ByVal array(,) As Single, ByVal scaletype As String, ByVal lacouleur As Color, ByVal minscale As Single, ByVal maxscale As Single, ByVal multi As Integer, ByRef nomcarto As String, Optional ByVal PGB As Boolean = True)
        Dim intx As Integer
        Dim inty As Integer
        Dim premaptag As Bitmap
        Dim tmpcol As Color



        pathmap = nomcarto
        ' nomcarto must start with DirName_TORVATRO plus one separator character and have at least 10
        ' more characters after it, or Substring throws.
        nommap = nomcarto.Substring(DirName_TORVATRO.Length + 1, 10)
        leMin = minscale
        leMax = maxscale
        colorbartype = scaletype
        ' leMin and leMax keep the requested display range, while leMinABS and leMaxABS keep the
        ' array's actual extremes.
        leMinABS = Public_Functions.Minifromarray(array)
        leMaxABS = Public_Functions.Maxifromarray(array)


        ' lescouleurdelamap is indexed by data cell below, so array must be no larger than NbpixX
        ' by NbpixY or the colour writes throw IndexOutOfRangeException.
        ReDim lesdonneesdelamap(lo_EBSD.NbpixX - 1, lo_EBSD.NbpixY - 1)
        ReDim lescouleurdelamap(lo_EBSD.NbpixX - 1, lo_EBSD.NbpixY - 1)
        lesdonneesdelamap = array

        Dim nbx = array.GetLength(0)
        Dim nby = array.GetLength(1)
        Dim lamap(nbx, nby) As Single

        ' nblignes is the bitmap width and nbcol its height, since Rectangle and Bitmap take width
        ' first. For example, a 3 by 2 array with multi 2 gives a 6 by 4 bitmap.
        Dim nblignes As Integer = nbx * multi
        Dim nbcol As Integer = nby * multi

        Dim rect As New Rectangle(0, 0, nblignes, nbcol)
        premaptag = New Bitmap(nblignes, nbcol, PixelFormat.Format32bppArgb)

        Dim bmpData As System.Drawing.Imaging.BitmapData = premaptag.LockBits(rect, System.Drawing.Imaging.ImageLockMode.ReadWrite, premaptag.PixelFormat)

        Dim ptr As IntPtr = bmpData.Scan0
        ' At 32 bits per pixel the stride is the width times four, so the buffer holds exactly
        ' four bytes per pixel with no row padding, and imod can advance by four straight across
        ' row ends.
        Dim rgbvalues(bmpData.Stride * premaptag.Height - 1) As Byte
        Dim imod As Integer

        Marshal.Copy(ptr, rgbvalues, 0, rgbvalues.Length)

        If PGB Then debut_PGB("Plotting Map " & nommap, 0, 0)

        Select Case scaletype
            Case "DirectPlotGray"
                ' imod starts at -4 so the first += 4 lands on byte 0; it then walks the buffer
                ' row by row, matching the iy outer and ix inner loops.
                imod = -4
                intx = 0
                inty = 0
                For iy = 0 To nbcol - 1
                    If PGB Then active_PGB(iy, nbcol - 1, 0, 0)
                    ' Int floors the division, mapping each output pixel back to its data cell;
                    ' with multi 2, ix 5 gives intx Int(2.5) = 2.
                    inty = Int(iy / multi)
                    For ix = 0 To nblignes - 1
                        intx = Int(ix / multi)

                        imod += 4
                        ' The Single is stored straight into a byte, so values must already lie
                        ' between 0 and 255; fractions are rounded, and a value outside that range
                        ' raises OverflowException.
                        rgbvalues(imod) = array(intx, inty)
                        rgbvalues(imod + 1) = array(intx, inty)
                        rgbvalues(imod + 2) = array(intx, inty)
                        rgbvalues(imod + 3) = 255
                        lescouleurdelamap(intx, inty) = Color.FromArgb(255, array(intx, inty), array(intx, inty), array(intx, inty))
                    Next
                Next

            Case "Jet"
                imod = -4
                intx = 0
                inty = 0
                For iy = 0 To nbcol - 1
                    If PGB Then active_PGB(iy, nbcol - 1, 0, 0)
                    inty = Int(iy / multi)
                    For ix = 0 To nblignes - 1
                        intx = Int(ix / multi)

                        imod += 4
                        ' The bytes are written B, G, R because Format32bppArgb keeps pixels in
                        ' that order in memory, with alpha last.
                        tmpcol = jetcolorbar(minscale, maxscale, array(intx, inty))
                        rgbvalues(imod) = tmpcol.B
                        rgbvalues(imod + 1) = tmpcol.G
                        rgbvalues(imod + 2) = tmpcol.R
                        rgbvalues(imod + 3) = 255
                        lescouleurdelamap(intx, inty) = tmpcol
                    Next
                Next

            Case "Gray"
                Dim lacoul As Integer
                imod = -4
                intx = 0
                inty = 0
                For iy = 0 To nbcol - 1
                    If PGB Then active_PGB(iy, nbcol - 1, 0, 0)
                    inty = Int(iy / multi)
                    For ix = 0 To nblignes - 1
                        intx = Int(ix / multi)

                        imod += 4
                        ' Pixels are drawn black when maxscale is zero.
                        If maxscale = 0 Then
                            lacoul = 0
                        Else
                            ' When minscale equals a nonzero maxscale the division yields Infinity
                            ' or NaN, and converting that to Integer throws, so the Catch also
                            ' sends those cells to black.
                            Try
                                ' The value is scaled by the range from minscale to maxscale, and then
                                ' dimmed by lacouleur.B. For example, min 0, max 10, value 5 and B
                                ' 255 give 127.
                                lacoul = (((array(intx, inty) - minscale) * 254.99999) / (maxscale - minscale)) * lacouleur.B / 255
                            Catch ex As Exception
                                lacoul = 0
                            End Try

                        End If
                        ' Values outside minscale to maxscale give levels outside 0 to 255, which
                        ' are clamped here; min 0, max 10, value 12 and B 255 give 306, then 255.
                        If lacoul > 255 Then lacoul = 255
                        If lacoul < 0 Then lacoul = 0
                        rgbvalues(imod) = lacoul
                        rgbvalues(imod + 1) = lacoul
                        rgbvalues(imod + 2) = lacoul
                        rgbvalues(imod + 3) = 255
                        lescouleurdelamap(intx, inty) = Color.FromArgb(255, lacoul, lacoul, lacoul)

                    Next
                Next

            Case "Jetnonindex"
                imod = -4
                intx = 0
                inty = 0

                ' The colour stops and their intervals come from two calls with identical
                ' arguments taken from colorbar_patternanal. They are kept in MAP fields rather
                ' than locals, so they stay set after this call.
                scale_couleurs = Public_Functions.Get_Colorbars_Structure(300, 100, colorbar_patternanal.name,
                                                                           colorbar_patternanal.Reverse, colorbar_patternanal.custom_color1,
                                                                           colorbar_patternanal.custom_color2, colorbar_patternanal.mono_color,
                                                                           colorbar_patternanal.progression_type).couleurs
                scale_intervals = Public_Functions.Get_Colorbars_Structure(300, 100, colorbar_patternanal.name,
                                                                            colorbar_patternanal.Reverse, colorbar_patternanal.custom_color1,
                                                                            colorbar_patternanal.custom_color2, colorbar_patternanal.mono_color,
                                                                            colorbar_patternanal.progression_type).intervals
                progression_type = colorbar_patternanal.progression_type


                For iy = 0 To nbcol - 1
                    If PGB Then active_PGB(iy, nbcol - 1, 0, 0)
                    inty = Int(iy / multi)
                    For ix = 0 To nblignes - 1
                        intx = Int(ix / multi)

                        imod += 4

                        ' Map_colorbar places each value between minscale and maxscale on that
                        ' colour scale, using the stops, intervals and progression type just
                        ' loaded.
                        tmpcol = Map_colorbar(minscale, maxscale, array(intx, inty), scale_couleurs, scale_intervals, colorbar_patternanal.progression_type)
                        rgbvalues(imod) = tmpcol.B
                        rgbvalues(imod + 1) = tmpcol.G
                        rgbvalues(imod + 2) = tmpcol.R
                        rgbvalues(imod + 3) = 255
                        lescouleurdelamap(intx, inty) = tmpcol
                    Next
                Next

                ' Boundaries are drawn into the buffer after colouring so they lie on top of it.
                ' With CB_Custom_Bound_All_maps checked the all-map routine is used; otherwise
                ' plotlesTALLAZA3_NEW takes its angle range, colour and size from form controls.
                ' lo_EBSD.ifois is passed here where faitunemapcolor passes multi.
                If PatternAnal.CB_GB_custommap.Checked Then
                    If EBSD_Interface.CB_Custom_Bound_All_maps.Checked Then
                        plotlesTALLAZA_allmap(rgbvalues, nblignes, nbcol, lo_EBSD.ifois)
                    Else
                        plotlesTALLAZA3_NEW(rgbvalues, nblignes, nbcol, EBSD_Interface.NUD_MinBoundAngle.Value, EBSD_Interface.NUD_MaxBoundAngle.Value, lo_EBSD.ifois, PatternAnal.btn_tallaza_color_custommap.BackColor, PatternAnal.NUD_Size_Bound_custommap.Value)
                    End If

                End If


        End Select

        ' Runs after colouring and boundaries so it applies last. lemask_mapEBSD is read at output
        ' pixel coordinates, so it must span at least nblignes by nbcol. Where the mask is zero on
        ' columns that are multiples of lemod, newcoul is added to each colour byte. Elsewhere,
        ' pixels in the first 15 rows and columns of every 50 by 50 tile get 255, 144 and 30 added
        ' to blue, green and red. Sums are taken as Integer and capped at 255 by Math.Min, so the
        ' byte never overflows.
        If FULLVERSION = False Then
            imod = -4

            For iy = 0 To nbcol - 1
                For ix = 0 To nblignes - 1

                    imod = imod + 4


                    If lemask_mapEBSD(ix, iy) = 0 And (ix Mod lemod = 0) Then
                        rgbvalues(imod) = Math.Min(CInt(rgbvalues(imod)) + newcoul, 255)
                        rgbvalues(imod + 1) = Math.Min(CInt(rgbvalues(imod + 1)) + newcoul, 255)
                        rgbvalues(imod + 2) = Math.Min(CInt(rgbvalues(imod + 2)) + newcoul, 255)

                    ElseIf (iy Mod 50 < 15) And (ix Mod 50 < 15) Then
                        rgbvalues(imod) = Math.Min(CInt(rgbvalues(imod)) + 255, 255)
                        rgbvalues(imod + 1) = Math.Min(CInt(rgbvalues(imod + 1)) + 144, 255)
                        rgbvalues(imod + 2) = Math.Min(CInt(rgbvalues(imod + 2)) + 30, 255)

                    End If
                Next
            Next

        End If

        If PGB Then fin_PGB()

        ' Copying the buffer back before UnlockBits is what puts the pixels into the bitmap;
        ' writes made to rgbvalues after this point would not reach it.
        Marshal.Copy(rgbvalues, 0, ptr, rgbvalues.Length)
        premaptag.UnlockBits(bmpData)

        bmpData = Nothing
        rgbvalues = Nothing
        ptr = Nothing

        ' limage holds the finished bitmap for the rest of MAP.
        limage = premaptag

    End Sub
    ''' <summary>
    ''' Builds the bitmap from ready-made colours, copying each cell's alpha too, so transparent
    ''' cells stay transparent. pathmap and nommap come from nomcarto, with the same length rule as
    ''' in faitunemap_anal. The scale fields are reset to zero and empty because no scale applies.
    ''' i_step and n_step are passed to the progress calls so one bar can span several maps.
    ''' </summary>
    Public Sub faitunemapcolor(ByVal array(,) As Color, ByVal multi As Integer, ByRef nomcarto As String, ByVal tallaza As Boolean, ByVal colorTALLAZA As Color, Optional ByVal PGB As Boolean = True, Optional ByVal i_step As Integer = 0, Optional ByVal n_step As Integer = 0)

        Dim imod As Integer

        Dim nbx = array.GetLength(0)
        Dim nby = array.GetLength(1)
        Dim lamap(nbx, nby) As Single

        Dim nblignes As Integer = nbx * multi
        Dim nbcol As Integer = nby * multi
        Dim lamap2(nbcol, nblignes) As Single

        pathmap = nomcarto
        nommap = nomcarto.Substring(DirName_TORVATRO.Length + 1, 10)

        leMin = 0
        leMax = 0
        colorbartype = ""
        leMinABS = 0
        leMaxABS = 0
        ' Both data arrays are sized from lo_EBSD, and lescouleurdelamap is then pointed at the
        ' caller's array rather than a new one.
        ReDim lesdonneesdelamap(lo_EBSD.NbpixX - 1, lo_EBSD.NbpixY - 1)
        ReDim lesdonneesdelamap2(lo_EBSD.NbpixX - 1, lo_EBSD.NbpixY - 1)
        lescouleurdelamap = array

        Dim premaptag As Bitmap


        premaptag = New Bitmap(nblignes, nbcol, PixelFormat.Format32bppArgb)

        Dim rect As New Rectangle(0, 0, nblignes, nbcol)


        Dim bmpData As System.Drawing.Imaging.BitmapData = premaptag.LockBits(rect, System.Drawing.Imaging.ImageLockMode.ReadWrite, premaptag.PixelFormat)

        ' The address Of the first pixel data in the bitmap.
        Dim ptr As IntPtr = bmpData.Scan0
        Dim rgbvalues(bmpData.Stride * premaptag.Height - 1) As Byte

        Marshal.Copy(ptr, rgbvalues, 0, rgbvalues.Length)

        If PGB Then debut_PGB("Plotting Map " & nommap, i_step, n_step)


        imod = -4
        Dim intx As Integer = 0
        Dim inty As Integer = 0
        ' Same row-by-row walk and floor mapping as in faitunemap_anal, with imod starting at -4.
        For iy = 0 To nbcol - 1
            If PGB Then active_PGB(iy, nbcol - 1, i_step, n_step)
            inty = Int(iy / multi)
            For ix = 0 To nblignes - 1
                intx = Int(ix / multi)

                lescouleurdelamap(intx, inty) = array(intx, inty)
                imod = imod + 4
                rgbvalues(imod) = array(intx, inty).B
                rgbvalues(imod + 1) = array(intx, inty).G
                rgbvalues(imod + 2) = array(intx, inty).R
                rgbvalues(imod + 3) = array(intx, inty).A

            Next
        Next


        ' Boundaries are only overlaid for EBSD data, and only when tallaza is set.
        If TORVATRO_TYPE = "EBSD" Then
            ' Here the boundary routines get multi as their scale and the caller's colorTALLAZA,
            ' with the size taken from NUD_sizebound.
            If tallaza Then
                If EBSD_Interface.CB_Custom_Bound_All_maps.Checked Then
                    plotlesTALLAZA_allmap(rgbvalues, nblignes, nbcol, multi)
                Else
                    plotlesTALLAZA3_NEW(rgbvalues, nblignes, nbcol, EBSD_Interface.NUD_MinBoundAngle.Value, EBSD_Interface.NUD_MaxBoundAngle.Value, multi, colorTALLAZA, EBSD_Interface.NUD_sizebound.Value)
                End If

            End If
        End If

        ' The same overlay as in faitunemap_anal, drawn after any boundaries.
        If FULLVERSION = False Then
            imod = -4

            For iy = 0 To nbcol - 1
                For ix = 0 To nblignes - 1

                    imod = imod + 4


                    If lemask_mapEBSD(ix, iy) = 0 And (ix Mod lemod = 0) Then
                        rgbvalues(imod) = Math.Min(CInt(rgbvalues(imod)) + newcoul, 255)
                        rgbvalues(imod + 1) = Math.Min(CInt(rgbvalues(imod + 1)) + newcoul, 255)
                        rgbvalues(imod + 2) = Math.Min(CInt(rgbvalues(imod + 2)) + newcoul, 255)

                    ElseIf (iy Mod 50 < 15) And (ix Mod 50 < 15) Then
                        rgbvalues(imod) = Math.Min(CInt(rgbvalues(imod)) + 255, 255)
                        rgbvalues(imod + 1) = Math.Min(CInt(rgbvalues(imod + 1)) + 144, 255)
                        rgbvalues(imod + 2) = Math.Min(CInt(rgbvalues(imod + 2)) + 30, 255)

                    End If
                Next
            Next

        End If


        ' And binds tighter than Or. The bar is closed only when PGB is set, on the last step
        ' or when n_step is 0.
        If PGB And (n_step = i_step Or n_step = 0) Then fin_PGB()

        Marshal.Copy(rgbvalues, 0, ptr, rgbvalues.Length)
        premaptag.UnlockBits(bmpData)
        bmpData = Nothing
        rgbvalues = Nothing
        ptr = Nothing
        limage = premaptag

    End Sub


    ''' <summary>
    ''' Works like faitunemapcolor, but sizes its data arrays from lo_RAMA and draws no boundaries,
    ''' whatever tallaza holds.
    ''' </summary>
    Public Sub faitunemapcolor_RAMAN(ByVal array(,) As Color, ByVal multi As Integer, ByRef nomcarto As String, ByVal tallaza As Boolean, ByVal colorTALLAZA As Color, Optional ByVal PGB As Boolean = True, Optional ByVal i_step As Integer = 0, Optional ByVal n_step As Integer = 0)

        Dim imod As Integer

        Dim nbx = array.GetLength(0)
        Dim nby = array.GetLength(1)
        Dim lamap(nbx, nby) As Single

        Dim nblignes As Integer = nbx * multi
        Dim nbcol As Integer = nby * multi
        Dim lamap2(nbcol, nblignes) As Single

        pathmap = nomcarto
        nommap = nomcarto.Substring(DirName_TORVATRO.Length + 1, 10)

        leMin = 0
        leMax = 0
        colorbartype = ""
        leMinABS = 0
        leMaxABS = 0
        ReDim lesdonneesdelamap(lo_RAMA.NbpixX - 1, lo_RAMA.NbpixY - 1)
        ReDim lesdonneesdelamap2(lo_RAMA.NbpixX - 1, lo_RAMA.NbpixY - 1)
        lescouleurdelamap = array

        Dim premaptag As Bitmap

        premaptag = New Bitmap(nblignes, nbcol, PixelFormat.Format32bppArgb)

        Dim rect As New Rectangle(0, 0, nblignes, nbcol)


        Dim bmpData As System.Drawing.Imaging.BitmapData = premaptag.LockBits(rect, System.Drawing.Imaging.ImageLockMode.ReadWrite, premaptag.PixelFormat)

        ' The address Of the first pixel data in the bitmap.
        Dim ptr As IntPtr = bmpData.Scan0
        Dim rgbvalues(bmpData.Stride * premaptag.Height - 1) As Byte

        Marshal.Copy(ptr, rgbvalues, 0, rgbvalues.Length)

        If PGB Then debut_PGB("Plotting Map " & nommap, i_step, n_step)


        imod = -4
        Dim intx As Integer = 0
        Dim inty As Integer = 0
        ' Each output pixel copies the B, G, R and A of its data cell, found by flooring ix and iy
        ' by multi.
        For iy = 0 To nbcol - 1
            If PGB Then active_PGB(iy, nbcol - 1, i_step, n_step)
            inty = Int(iy / multi)
            For ix = 0 To nblignes - 1
                intx = Int(ix / multi)


                lescouleurdelamap(intx, inty) = array(intx, inty)
                imod = imod + 4
                rgbvalues(imod) = array(intx, inty).B
                rgbvalues(imod + 1) = array(intx, inty).G
                rgbvalues(imod + 2) = array(intx, inty).R
                rgbvalues(imod + 3) = array(intx, inty).A

            Next
        Next



        If FULLVERSION = False Then
            imod = -4

            For iy = 0 To nbcol - 1
                For ix = 0 To nblignes - 1

                    imod = imod + 4


                    ' The overlay still reads lemask_mapEBSD at output coordinates, so that mask
                    ' must cover this bitmap's size as well. CByte makes the Integer to Byte step
                    ' explicit after the cap at 255.
                    If lemask_mapEBSD(ix, iy) = 0 And (ix Mod lemod = 0) Then
                        rgbvalues(imod) = CByte(Math.Min(CInt(rgbvalues(imod)) + newcoul, 255))
                        rgbvalues(imod + 1) = CByte(Math.Min(CInt(rgbvalues(imod + 1)) + newcoul, 255))
                        rgbvalues(imod + 2) = CByte(Math.Min(CInt(rgbvalues(imod + 2)) + newcoul, 255))

                    ElseIf (iy Mod 50 < 15) And (ix Mod 50 < 15) Then
                        rgbvalues(imod) = CByte(Math.Min(CInt(rgbvalues(imod)) + 255, 255))
                        rgbvalues(imod + 1) = CByte(Math.Min(CInt(rgbvalues(imod + 1)) + 144, 255))
                        rgbvalues(imod + 2) = CByte(Math.Min(CInt(rgbvalues(imod + 2)) + 30, 255))

                    End If
                Next
            Next

        End If


        ' The bar is closed only on the last step, or when no step count was given.
        If PGB And (n_step = i_step Or n_step = 0) Then fin_PGB()

        ' The buffer is copied back before unlocking, so limage receives the finished pixels.
        Marshal.Copy(rgbvalues, 0, ptr, rgbvalues.Length)
        premaptag.UnlockBits(bmpData)
        bmpData = Nothing
        rgbvalues = Nothing
        ptr = Nothing
        limage = premaptag

    End Sub


End Class
