' Scatters random seed pixels over an nbpixX × nbpixY grid, grows each seed into an ellipse,
' measures the grains and draws the result on PB_map. selectnodes picks the seeds and records each
' one's colour, grain ID and phase in tabpixflag, tabpixgrainID and tabphase. growth or
' growth_periodic then claims free pixels around each seed inside an ellipse whose radii scale
' with iteration; the periodic version wraps across the map edges. grainsize turns the per-grain
' pixel counts into equivalent circle diameters, plotmap paints the grid state, and plotmap2 turns
' a colour array into an enlarged bitmap. Seeds are kept as linear indices, converted everywhere
' with x = index Mod nbpixX and y = Int(index / nbpixX).
Imports System.Drawing.Imaging
Imports System.Runtime.InteropServices
Imports System.Windows.Forms.VisualStyles.VisualStyleElement.Menu
Imports System.Windows.Forms.VisualStyles.VisualStyleElement.ProgressBar

Partial Public Class Creator
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Paints the grid in two passes: first every cell from its flag and colour state, then every
    ''' seed cell on top in its node colour.
    ''' </summary>
    Private Sub plotmap()
        Dim cx, cy, c12, v1, v2 As Integer
        Dim cr As Integer
        Dim monGraphic As System.Drawing.Graphics
        Dim monBrush As System.Drawing.SolidBrush
        Dim monRectangle As System.Drawing.Rectangle

        ' Drawing goes straight to the control surface rather than into PB_map.Image, so a repaint
        ' of the control can erase it.
        monGraphic = PB_map.CreateGraphics
        monGraphic.InterpolationMode = Drawing2D.InterpolationMode.NearestNeighbor
        monGraphic.PixelOffsetMode = Drawing2D.PixelOffsetMode.HighQuality

        ' The dark background fills the whole box, including any margin left over after the square
        ' cells are laid out.
        monGraphic.FillRectangle(
                       New System.Drawing.SolidBrush _
                       (System.Drawing.Color.FromArgb(255, 38, 46, 54)), _
                       New System.Drawing.Rectangle(0, 0, PB_map.Width, _
                       PB_map.Height))

        monRectangle = New System.Drawing.Rectangle
        ' Dividing by one more than the cell count leaves a margin; with Width 500 and nbpixX 99,
        ' 500 / 100 gives cells 5 pixels wide.
        monRectangle.Width = PB_map.Width / (nbpixX + 1)
        monRectangle.Height = PB_map.Height / (nbpixY + 1)
        ' The smaller side is used for both dimensions so cells stay square when the box and the
        ' grid have different aspect ratios.
        If monRectangle.Width < monRectangle.Height Then
            monRectangle.Height = monRectangle.Width
        Else
            monRectangle.Width = monRectangle.Height
        End If

        c12 = 0
        For cy = 1 To nbpixY
            For cx = 1 To nbpixX
                c12 += 1
                ' Pixels already claimed by a grain use their stored colour; unclaimed ones are
                ' shown as noise.
                If tabpixflag(cx - 1, cy - 1) Then
                    monBrush = New System.Drawing.SolidBrush _
                           (tabpixcolor(cx - 1, cy - 1))
                Else
                    ' Only cr is used for the brush, so each unclaimed cell gets a random grey
                    ' with all three channels set from a value between 0 and 255.
                    cr = Math.Ceiling(Rnd() * 255)
                    v1 = Math.Ceiling(Rnd() * 255)
                    v2 = Math.Ceiling(Rnd() * 255)
                    monBrush = New System.Drawing.SolidBrush _
                           (System.Drawing.Color.FromArgb(255, cr, cr, cr))
                End If
                ' Grid indices are zero-based, so cell (1,1) sits at the top-left corner.
                monRectangle.X = (cx - 1) * monRectangle.Width
                monRectangle.Y = (cy - 1) * monRectangle.Height
                monGraphic.FillRectangle(monBrush, monRectangle)
                monBrush.Dispose()
            Next
        Next

        ' Seed cells are drawn last, over whatever the first pass put in those cells.
        For cr = 0 To nbnodes_total - 1
            ' Linear index to grid position: with nbpixX = 100, index 250 gives column 50 and row
            ' 2.
            v1 = (Int(tabnodes(cr) Mod nbpixX))
            v2 = Int(tabnodes(cr) / nbpixX)
            monBrush = New System.Drawing.SolidBrush _
                           (tabcolornodes(cr))
            monRectangle.X = v1 * monRectangle.Width
            monRectangle.Y = v2 * monRectangle.Height
            monGraphic.FillRectangle(monBrush, monRectangle)
            monBrush.Dispose()
        Next
        ' Flush pushes pending drawing before the Graphics object is released.
        monGraphic.Flush()
        monGraphic.Dispose()

    End Sub
    ''' <summary>
    ''' Builds a new bitmap (mapx·multi) × (mapy·multi) pixels in size from a colour array indexed
    ''' (x, y), with every source entry becoming a multi × multi block of one colour; the caller
    ''' receives the bitmap.
    ''' </summary>
    Private Function plotmap2(array As Color(,), multi As Integer) As Image
        Dim sx, sy, xa As Integer
        Dim index As Integer
        Dim bmp As System.Drawing.Bitmap
        Dim rect6 As Rectangle
        Dim ptr6 As System.IntPtr ' address of the pixel data
        Dim totalpix As Integer
        Dim buffer() As Byte
        Dim stride As Integer
        Dim offset As Integer
        Dim bmd6 As System.Drawing.Imaging.BitmapData
        Dim mapx As Integer = array.GetLength(0)
        Dim mapy As Integer = array.GetLength(1)
        Dim map2x(mapx, mapy) As Single
        Dim afterx As Integer = mapx * multi
        Dim aftery As Integer = mapy * multi
        Dim mapx2y(aftery, afterx) As Single
        rect6 = New Rectangle(0, 0, afterx, aftery)
        bmp = New Bitmap(afterx, aftery, PixelFormat.Format32bppArgb)
        ' Locking the full rect gives direct access to the raw pixel bytes; UnlockBits must be
        ' called before the bitmap is used.
        bmd6 = bmp.LockBits(rect6, Imaging.ImageLockMode.ReadWrite, bmp.PixelFormat)
        ptr6 = bmd6.Scan0
        stride = bmd6.Stride
        ' totalpix is the upper bound passed to ReDim, so the buffer holds exactly stride × height
        ' bytes.
        totalpix = stride * bmp.Height - 1
        ReDim buffer(totalpix)
        Runtime.InteropServices.Marshal.Copy(ptr6, buffer, 0, buffer.Length)
        ' Starting at -4 makes the first pre-increment land on byte 0. At four bytes per pixel,
        ' rows in this format need no padding, so a running offset stays in step with the row
        ' layout.
        offset = -4
        sy = 0
        sx = 0
        For y = 0 To (aftery - 1)
            ' Nearest-neighbour mapping: with multi = 3, output columns 0–2 read source column 0
            ' and columns 3–5 read source column 1.
            sy = Int(y / multi)
            For x = 0 To (afterx - 1)
                sx = Int(x / multi)
                offset += 4
                ' Format32bppArgb stores each pixel in memory as blue, green, red, alpha; alpha is
                ' forced to 255 so every pixel is opaque.
                buffer(offset) = array(sx, sy).B
                buffer(offset + 1) = array(sx, sy).G
                buffer(offset + 2) = array(sx, sy).R
                buffer(offset + 3) = 255
            Next
        Next
        ' The edited bytes must be copied back before UnlockBits, or the bitmap keeps its previous
        ' contents.
        Runtime.InteropServices.Marshal.Copy(buffer, 0, ptr6, buffer.Length)
        bmp.UnlockBits(bmd6)
        bmd6 = Nothing
        buffer = Nothing
        ptr6 = Nothing
        Return bmp
    End Function
    ''' <summary>
    ''' Reseeds the map and redraws it: parameters are loaded first, because selectnodes and plotmap
    ''' read the node counts and grid size.
    ''' </summary>
    Private Sub btn_selectnodes_Click(sender As Object, e As EventArgs) Handles btn_selectnodes.Click
        bring_param()
        ' With iteration at 0 the ellipse radii computed in growth are zero, so growth starts
        ' again from bare seeds.
        iteration = 0
        selectnodes()
        plotmap()
    End Sub
    ''' <summary>
    ''' Places nbnodes_total seeds at random, gives them first-phase colours and phases, then
    ''' reassigns evenly spaced subsets to phases 2 and 3 and lists the grain IDs of each phase.
    ''' </summary>
    Private Sub selectnodes()
        Dim rr, rv, rb As Integer
        Dim x, y, z, c, f2, xp, yp As Integer

        For cr = 0 To nbnodes_total - 1
            ' Seeds are drawn independently, so two can land on the same index; the later one then
            ' overwrites that pixel's grain ID and phase.
            tabnodes(cr) = (Math.Ceiling(Rnd() * nbpix)) ' 1 to nbpix
            x = (Int(tabnodes(cr) Mod nbpixX))
            y = Int(tabnodes(cr) / nbpixX)

            x = Math.Ceiling(Rnd() * nbpixX)
            y = Math.Ceiling(Rnd() * nbpixY)
            ' With one phase, seeds get a random full colour; otherwise phase-1 seeds are shades
            ' of red, so phases can be told apart by hue.
            If nbphase = 1 Then
                rr = Math.Ceiling(Rnd() * 255)
                rv = Math.Ceiling(Rnd() * 255)
                rb = Math.Ceiling(Rnd() * 255)
            Else
                rr = Math.Ceiling(Rnd() * 255)
                rv = 0
                rb = 0
            End If
            tabcolornodes(cr) = Color.FromArgb(255, rr, rv, rb)
            ' The seed pixel is marked as claimed so growth never reassigns it, and it carries
            ' grain ID cr + 1.
            tabflagselect(tabnodes(cr)) = True
            x = (Int(tabnodes(cr) Mod nbpixX))
            y = Int(tabnodes(cr) / nbpixX)
            tabpixflag(x, y) = True
            tabpixgrainID(x, y) = (cr + 1) '1 to nbnodes_total
            tabphasenodes(cr) = tabphasetrier(NUD_phase_mic1.Value - 1)
            tabphase(x, y) = tabphasetrier(NUD_phase_mic1.Value - 1)
        Next


        ' Every k-th node, with k = nbnodes_total / nbnodes_ph2, is moved to phase 2 in green. For
        ' example, 100 nodes with 25 in phase 2 gives step 4, so nodes 1, 5, 9, …, 97 change.
        If nbphase = 2 Then
            For ccr = 1 To nbnodes_total - 1 Step (nbnodes_total / nbnodes_ph2)
                rr = 0
                rv = Math.Ceiling(Rnd() * 255)
                rb = 0
                tabcolornodes(ccr) = Color.FromArgb(255, rr, rv, rb)
                tabphasenodes(ccr) = tabphasetrier(NUD_phase_mic2.Value - 1)
                tabflagselect(tabnodes(ccr)) = True
                x = (Int(tabnodes(ccr) Mod nbpixX))
                y = Int(tabnodes(ccr) / nbpixX)
                tabpixflag(x, y) = True
                tabpixgrainID(x, y) = (ccr + 1) '1 to nbnodes_total
                tabphase(x, y) = tabphasetrier(NUD_phase_mic2.Value - 1)
            Next
        End If
        ' Phase-2 nodes are reassigned as in the two-phase case, then a second stride starting at
        ' node 2 moves nodes to phase 3 in blue.
        If nbphase = 3 Then
            For ccr = 1 To nbnodes_total - 1 Step (nbnodes_total / nbnodes_ph2)
                rr = 0
                rv = Math.Ceiling(Rnd() * 255)
                rb = 0
                tabcolornodes(ccr) = Color.FromArgb(255, rr, rv, rb)
                tabphasenodes(ccr) = tabphasetrier(NUD_phase_mic2.Value - 1)
                tabflagselect(tabnodes(ccr)) = True
                x = (Int(tabnodes(ccr) Mod nbpixX))
                y = Int(tabnodes(ccr) / nbpixX)
                tabpixflag(x, y) = True
                tabpixgrainID(x, y) = (ccr + 1) '1 to nbnodes_total
                tabphase(x, y) = tabphasetrier(NUD_phase_mic2.Value - 1)
            Next
            ' This loop runs after the phase-2 loop, so an index hit by both strides ends up in
            ' phase 3.
            For ccr = 2 To nbnodes_total - 1 Step (nbnodes_total / nbnodes_ph3)
                rr = 0
                rv = 0
                rb = Math.Ceiling(Rnd() * 255)
                tabcolornodes(ccr) = Color.FromArgb(255, rr, rv, rb)
                tabphasenodes(ccr) = tabphasetrier(NUD_phase_mic3.Value - 1)
                tabflagselect(tabnodes(ccr)) = True
                x = (Int(tabnodes(ccr) Mod nbpixX))
                y = Int(tabnodes(ccr) / nbpixX)
                tabpixflag(x, y) = True
                tabpixgrainID(x, y) = (ccr + 1) '1 to nbnodes_total
                tabphase(x, y) = tabphasetrier(NUD_phase_mic3.Value - 1)
            Next
        End If
        ' The counters start at -1 so that the first grain of each phase is stored at index 0.
        xp = -1
        yp = -1
        z = -1
        ' build the grain number table with the phases.
        For cr = 0 To nbnodes_total - 1
            x = (Int(tabnodes(cr) Mod nbpixX))
            y = Int(tabnodes(cr) / nbpixX)
            If tabphasenodes(cr) = 1 Then
                xp = xp + 1
                ' The ID is read back from the seed pixel, so where two seeds share a pixel both
                ' entries get the later seed's ID.
                tab_grain_ph1(xp) = tabpixgrainID(x, y)
            End If
            If tabphasenodes(cr) = 2 Then
                yp = yp + 1
                tab_grain_ph2(yp) = tabpixgrainID(x, y)
            End If
            If tabphasenodes(cr) = 3 Then
                z = z + 1
                tab_grain_ph3(z) = tabpixgrainID(x, y)
            End If
        Next

        ' The label reports the configured per-phase counts, not the counts gathered in the lists
        ' above.
        If nbphase = 1 Then
            lbl_Ngrains.Text = "Number of grains: " + nbnodes_ph1.ToString
        End If
        If nbphase = 2 Then
            lbl_Ngrains.Text = "Number of grains ph.1: " + nbnodes_ph1.ToString + " | " & "ph.2: " + nbnodes_ph2.ToString
        End If
        If nbphase = 3 Then
            lbl_Ngrains.Text = "Number of grains ph.1: " + nbnodes_ph1.ToString + " | " & "ph.2: " + nbnodes_ph2.ToString & " | ph.3: " + nbnodes_ph3.ToString
        End If
    End Sub
    ''' <summary>
    ''' Computes each grain's equivalent circle diameter and the averages, overall and per phase.
    ''' Every pixel is scanned once per grain, so the cost is nodes × nbpixX × nbpixY.
    ''' </summary>
    Private Sub grainsize()
        Dim area As Double = 3.141592653589793
        Dim GrSizePh1, GrSizePh2, GrSizePh3 As Single
        ' ReDim without Preserve clears these arrays, so each call's area sums start at zero.
        If nbphase = 1 Then
            ReDim grsize_gen_ph1(nbnodes_total - 1)
        End If
        If nbphase = 2 Then
            ReDim grsize_gen_ph1(nbnodes_total - 1)
            ReDim grsize_gen_ph2(nbnodes_total - 1)
        End If
        If nbphase = 3 Then
            ReDim grsize_gen_ph1(nbnodes_total - 1)
            ReDim grsize_gen_ph2(nbnodes_total - 1)
            ReDim grsize_gen_ph3(nbnodes_total - 1)
        End If
        ReDim grsize_gen(nbnodes_total - 1)
        For index = 0 To nbnodes_total - 1 ' grains
            For x = 0 To nbpixX - 1 ' scan x
                For y = 0 To nbpixY - 1 ' scan y
                    ' Pixels of grain index + 1 add surfacepix to the grain's area and to the area
                    ' of the phase they belong to.
                    If tabpixgrainID(x, y) = index + 1 Then
                        grsize_gen(index) = grsize_gen(index) + surfacepix
                        If tabphase(x, y) = 1 Then
                            grsize_gen_ph1(index) = grsize_gen_ph1(index) + surfacepix
                        End If
                        If tabphase(x, y) = 2 Then
                            grsize_gen_ph2(index) = grsize_gen_ph2(index) + surfacepix
                        End If
                        If tabphase(x, y) = 3 Then
                            grsize_gen_ph3(index) = grsize_gen_ph3(index) + surfacepix
                        End If
                    End If
                Next
            Next
            ' end scan
            grsize_gen(index) = 2 * Math.Sqrt(grsize_gen(index) / area)
            ' grsize_gen(index) now holds 2·sqrt(A/π); an area of 78.54 gives a diameter of 10.
            ' The running sum builds on AverageGrainSize's current value, so that value must be
            ' zero before the call.
            ModulepublicDeclarations.AverageGrainSize = ModulepublicDeclarations.AverageGrainSize + grsize_gen(index)
            ' A grain whose pixels all belong to another phase gets a per-phase diameter of
            ' sqrt(0) = 0, so it adds nothing to the per-phase sums.
            If nbphase >= 1 Then
                grsize_gen_ph1(index) = 2 * Math.Sqrt(grsize_gen_ph1(index) / area)
            End If
            If nbphase >= 1 Then
                GrSizePh1 = GrSizePh1 + grsize_gen_ph1(index)
            End If
            If nbphase >= 2 Then
                grsize_gen_ph2(index) = 2 * Math.Sqrt(grsize_gen_ph2(index) / area)
            End If
            If nbphase >= 2 Then
                GrSizePh2 = GrSizePh2 + grsize_gen_ph2(index)
            End If
            If nbphase = 3 Then
                grsize_gen_ph3(index) = 2 * Math.Sqrt(grsize_gen_ph3(index) / area)
            End If
            If nbphase = 3 Then
                GrSizePh3 = GrSizePh3 + grsize_gen_ph3(index)
            End If
        Next
        ModulepublicDeclarations.AverageGrainSize = ModulepublicDeclarations.AverageGrainSize / nbnodes_total
        If nbphase = 1 Then
            ' Because grains of other phases contributed 0, dividing by the phase's node count
            ' gives the mean diameter over that phase's grains.
            GrSizePh1 = GrSizePh1 / (nbnodes_ph1)
        End If
        If nbphase = 2 Then
            GrSizePh1 = GrSizePh1 / (nbnodes_ph1)
            GrSizePh2 = GrSizePh2 / (nbnodes_ph2)
        End If
        If nbphase = 3 Then
            GrSizePh1 = GrSizePh1 / (nbnodes_ph1)
            GrSizePh2 = GrSizePh2 / (nbnodes_ph2)
            GrSizePh3 = GrSizePh3 / (nbnodes_ph3)
        End If
        If nbphase = 1 Then
            lbl_AvGrSize.Text = "Gr. Size: " + Math.Round(ModulepublicDeclarations.AverageGrainSize, 3).ToString
        End If
        If nbphase = 2 Then
            lbl_AvGrSize.Text = "Gr. Size ph.1: " + Math.Round(GrSizePh1, 3).ToString + " | " & "ph.2: " + Math.Round(GrSizePh2, 3).ToString
        End If
        If nbphase = 3 Then
            lbl_AvGrSize.Text = "Gr. Size ph.1: " + Math.Round(GrSizePh1, 3).ToString + " | " & "ph.2: " + Math.Round(GrSizePh2, 3).ToString + " | ph.3: " + Math.Round(GrSizePh3, 3).ToString
        End If

    End Sub

    ''' <summary>
    ''' Grows every seed for the current iteration: each free pixel within the seed's rotated
    ''' ellipse is claimed for its grain, and pixels outside the map are ignored.
    ''' </summary>
    Private Sub growth()

        Dim x, y, v As Integer
        Dim a, b, c, a2, b2 As Single
        Dim angle As Single = 0
        Dim inc As Single

        ' Nodes are processed in index order and a claimed pixel is never reassigned, so where
        ' ellipses overlap the lower-numbered node wins.
        For cnode = 0 To nbnodes_total - 1
            x = (Int(tabnodes(cnode) Mod nbpixX))
            y = Int(tabnodes(cnode) / nbpixX)
            ' Each phase supplies its own inclination (converted to radians), speed v and aspect
            ' ratio.
            Select Case tabphasenodes(cnode)
                Case 1
                    inc = NUD_Incl_ph1.Value * Math.PI / 180
                    v = vitesse_ph1 ' scan vitesse = pixel per iteration
                    a = iteration * NUD_Aspe_ph1.Value
                Case 2
                    inc = NUD_Incl_ph2.Value * Math.PI / 180 ' from degree to radiant
                    v = vitesse_ph2 ' scan vitesse = pixel per iteration
                    a = iteration * NUD_Aspe_ph2.Value
                Case 3
                    inc = NUD_Incl_ph3.Value * Math.PI / 180 ' from degree to radiant
                    v = vitesse_ph3 ' scan vitesse = pixel per iteration
                    a = iteration * NUD_Aspe_ph3.Value
            End Select

            ' Semi-axes: a = iteration·aspect·v lies along the inclination and b = iteration·v
            ' across it. With iteration 2, aspect 1.5 and v 1, a = 3 and b = 2.
            a = a * v
            b = iteration * v
            ' c holds a² and a2 holds b², as used by the polar formula below.
            c = a * a
            a2 = b * b

            For r = 0 To v - 1
                ' The square window reaches a + v past the seed in half-pixel steps. The
                ' fractional coordinates are rounded when used as array indices, so most cells are
                ' visited several times.
                For x2 = x - a - v To x + a + v Step 0.5
                    For y2 = y - a - v To y + a + v Step 0.5
                        If x2 >= 0 And y2 >= 0 And x2 <= nbpixX - 1 And y2 <= nbpixY - 1 Then ' in case the vitesse is higher than the size of the grain
                            If tabpixflag(x2, y2) = False Then
                                ' A vertical offset divides by zero in floating point, giving
                                ' ±Infinity, and Atan returns ±π/2, so that direction still works.
                                angle = Math.Atan((y2 - y) / (x2 - x)) + inc
                                ' Polar radius of an ellipse, ab / sqrt(b²cos²θ + a²sin²θ); at θ =
                                ' 0 it equals a, so with a = 3 and b = 2 the reach along the
                                ' inclination is 3.
                                b2 = a * b / Math.Sqrt(a2 * Math.Cos(angle) * Math.Cos(angle) + c * Math.Sin(angle) * Math.Sin(angle))
                                ' The comparison is strict, so a pixel exactly on the boundary
                                ' stays free for a later iteration.
                                If CSng(Math.Sqrt(Math.Pow(x - x2, 2) + Math.Pow(y - y2, 2))) < b2 Then
                                    tabpixcolor(x2, y2) = tabcolornodes(cnode)
                                    tabpixflag(x2, y2) = True
                                    ' The grain ID is copied from the seed pixel rather than
                                    ' derived from cnode, so grown pixels match whatever ID that
                                    ' pixel holds.
                                    tabpixgrainID(x2, y2) = tabpixgrainID(x, y)
                                    ' nbindex counts the pixels claimed across all calls.
                                    nbindex = nbindex + 1
                                    tabphase(x2, y2) = tabphasenodes(cnode)
                                End If
                            End If
                        End If
                    Next
                Next
            Next
        Next
    End Sub
    ''' <summary>
    ''' Same growth as growth, but coordinates past an edge wrap to the opposite side, so grains can
    ''' cross the borders of a tiling map.
    ''' </summary>
    Private Sub growth_periodic()
        Dim x, y, v As Integer
        Dim a, b, c, a2, b2 As Single
        Dim angle As Single = 0
        Dim inc As Single

        For cnode = 0 To nbnodes_total - 1
            x = (Int(tabnodes(cnode) Mod nbpixX))
            y = Int(tabnodes(cnode) / nbpixX)
            Select Case tabphasenodes(cnode)
                Case 1
                    inc = NUD_Incl_ph1.Value * Math.PI / 180
                    v = vitesse_ph1 ' scan vitesse = pixel per iteration
                    a = iteration * NUD_Aspe_ph1.Value
                Case 2
                    inc = NUD_Incl_ph2.Value * Math.PI / 180 ' from degree to radiant
                    v = vitesse_ph2 ' scan vitesse = pixel per iteration
                    a = iteration * NUD_Aspe_ph2.Value
                Case 3
                    inc = NUD_Incl_ph3.Value * Math.PI / 180 ' from degree to radiant
                    v = vitesse_ph3 ' scan vitesse = pixel per iteration
                    a = iteration * NUD_Aspe_ph3.Value
            End Select

            a = a * v
            b = iteration * v
            c = a * a
            a2 = b * b

            For r = 0 To v - 1
                For x2 = x - a - v To x + a + v Step 0.5
                    For y2 = y - a - v To y + a + v Step 0.5
                        ' The *_periodic coordinates are the wrapped array position; x_periodic
                        ' and y_periodic record the shift applied so the unwrapped offset can be
                        ' recovered.
                        Dim x2_periodic As Single = x2
                        Dim y2_periodic As Single = y2
                        Dim x_periodic As Single = 0
                        Dim y_periodic As Single = 0

                        ' px[0] modified because of periodicity if needed
                        If CInt(x2) < 0 Then
                            ' Wraps by nbpixX: with nbpixX = 100, x2 = -1
                            ' maps to 99 and x2 = 100 maps to 0. Only one shift is applied, so a +
                            ' v must stay below about one map width or the index leaves the array.
                            x2_periodic = x2_periodic + nbpixX
                            ' The shift is stored so that x2_periodic - x_periodic gives back the
                            ' original x2 for the angle and distance.
                            x_periodic = nbpixX
                        End If
                        If CInt(x2) > nbpixX - 1 Then
                            x2_periodic = x2_periodic - nbpixX
                            x_periodic = -nbpixX
                        End If
                        ' py[0] modified because of periodicity if needed
                        If CInt(y2) < 0 Then
                            ' Rows wrap the same way, by nbpixY.
                            y2_periodic = y2_periodic + nbpixY
                            y_periodic = nbpixY
                        End If
                        If CInt(y2) > nbpixY - 1 Then
                            y2_periodic = y2_periodic - nbpixY
                            y_periodic = -nbpixY
                        End If
                        'now obove the if not needed since periodic is checked

                        If tabpixflag(x2_periodic, y2_periodic) = False Then
                            ' Angle and distance use the unwrapped offset; with nbpixX = 100, seed
                            ' x = 98 and x2 = 101, x2_periodic = 1 and x_periodic = -100, giving
                            ' dx = 1 + 100 - 98 = 3.
                            angle = Math.Atan((y2_periodic - y_periodic - y) / (x2_periodic - x_periodic - x)) + inc
                            b2 = a * b / Math.Sqrt(a2 * Math.Cos(angle) * Math.Cos(angle) + c * Math.Sin(angle) * Math.Sin(angle))
                            If CSng(Math.Sqrt((x - x2_periodic + x_periodic) ^ 2 + (y - y2_periodic + y_periodic) ^ 2)) < b2 Then
                                tabpixcolor(x2_periodic, y2_periodic) = tabcolornodes(cnode)
                                tabpixflag(x2_periodic, y2_periodic) = True
                                tabpixgrainID(x2_periodic, y2_periodic) = tabpixgrainID(x, y)
                                nbindex = nbindex + 1
                                tabphase(x2_periodic, y2_periodic) = tabphasenodes(cnode)
                            End If
                        End If

                    Next
                Next
            Next
        Next
    End Sub
    Private Sub btn_RAZ_Click(sender As Object, e As EventArgs) Handles btn_RAZ.Click

    End Sub
End Class
