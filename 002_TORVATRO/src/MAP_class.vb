' Draws a misorientation-boundary map of the loaded EBSD scan into a bitmap magnified ifois times,
' then stores it in limage, with its name, path and title in shared fields. A first pass over
' every output pixel paints the chosen background, the non-indexed colour and the highlighted
' phase. A second pass overlays, in colorbar colour, boundaries whose angle lies strictly between
' minbound and maxbound and whose rotation axis lies within ax_tol degrees of the requested axis
' under any symmetry operator of the pixel's phase. Per-pixel flags then give the share of such
' boundaries shown in the title, and a pattern is added when FULLVERSION is False. Pixels are
' edited in a byte copy of the locked bitmap, which is written back before unlocking.
Imports System.Drawing.Imaging
Imports System.Runtime.InteropServices

Partial Public Class MAP


    'Cette sub permet de faire la carte de Bound-PAr

    Public Sub faitunemapboundpar(ByVal minbound As Single, ByVal maxbound As Single, ByVal ax_u As Single, ByVal ax_v As Single, ByVal ax_w As Single, ByVal ax_tol As Single, ByVal colortype As String, ByVal backgroungmap As String, ByVal thickness As Integer, ByVal nonindex As Boolean, ByVal phascol As Boolean, ByVal quelphase As Integer, ByVal phlacol As Color, ByVal ifois As Integer, ByRef nomcarto As String, Optional ByVal PGB As Boolean = True)

        Dim x, y As Integer
        Dim pixx, pixy, ppixel As Integer
        Dim indexminusx, indexplusx As Integer
        Dim indexminusy, indexplusy As Integer

        Dim comptlignepascouleur, countbound As Single
        Dim pas_de_boundx, pas_de_boundy As Boolean
        Dim valmap, NORME As Single

        pathmap = nomcarto
        ' nomcarto must start with DirName_TORVATRO plus one separator and have at least 10 more
        ' characters, or Substring throws.
        nommap = nomcarto.Substring(DirName_TORVATRO.Length + 1, 10)

        ' The bounds are kept in degrees for the shared fields before being converted to radians
        ' below, since ttheta is compared in radians here and in the counting loop.
        leMin = minbound
        leMax = maxbound
        colorbartype = colortype

        Dim thetamin As Single
        Dim thetamax As Single
        minbound = CType(minbound * Math.PI / 180, Single)
        maxbound = CType(maxbound * Math.PI / 180, Single) 'Convertion en radian

        ReDim lesdonneesdelamap(lo_EBSD.NbpixX - 1, lo_EBSD.NbpixY - 1) 'on ne sait pas a quoi ca sers réellement
        ReDim lescouleurdelamap(lo_EBSD.NbpixX - 1, lo_EBSD.NbpixY - 1)
        Dim nbpixactu As Integer = lo_EBSD.NbpixX
        Dim nblignactu As Integer = lo_EBSD.NbpixY

        Dim valeurdesmap(nbpixactu, nblignactu) As Single
        ' Each EBSD pixel becomes an ifois × ifois block; for example a 200 × 150 scan with ifois
        ' = 3 gives a 600 × 450 image.
        Dim newnbpix As Integer = nbpixactu * ifois
        Dim newnblign As Integer = nblignactu * ifois
        Dim recti As New Rectangle(0, 0, newnbpix, newnblign)
        Dim image As New Bitmap(newnbpix, newnblign, Imaging.PixelFormat.Format32bppArgb)

        Dim BitmapData As System.Drawing.Imaging.BitmapData 'new way

        BitmapData = image.LockBits(recti, Imaging.ImageLockMode.ReadWrite, image.PixelFormat) ' la lock bits class et pas la namespace.class

        Dim ptrimage As System.IntPtr = BitmapData.Scan0 'new way
        ' Format32bppArgb stores four bytes per pixel in blue, green, red, alpha order, so the
        ' index i below steps by 4 per output pixel and every write goes B, G, R, A.
        Dim ImageBytes(BitmapData.Stride * image.Height - 1) As Byte 'new way
        System.Runtime.InteropServices.Marshal.Copy(ptrimage, ImageBytes, 0, ImageBytes.Length) 'new way

        Dim i, j As Integer
        ' Starting at -4 lets the increment at the top of each iteration give 0 for the first
        ' pixel.
        i = -4

        ' The IPF routine is run once before the pixel loop, whose I. P. F. case reads couleurIPF.
        If backgroungmap = "I. P. F." Then
            lo_EBSD.IPF_EBSD(CType(EBSD_Interface.NUD_IPF_1.Value, Single), CType(EBSD_Interface.NUD_IPF_2.Value, Single), CType(EBSD_Interface.NUD_IPF_3.Value, Single), CType(CType(EBSD_Interface.IPF_NUDPhase.Value, Single), Integer), True)
        End If


        Dim ax_s As Single

        ' Only the first symmetry entry and the lattice parameters of phase 0 decide this
        ' conversion. The direction is turned into Cartesian components, the two branches swapping
        ' the roles of hx and hy according to RB_x_in_a, and w is scaled by c/a. Example, first
        ' branch with [1 0 0]: hx = 2, hy = 1, so ax_u = 3 and ax_v = 4·√3/2 ≈ 3.46.
        If lo_EBSD.LesSyms(0) = "Hexagonal" Then
            Dim hx As Single = 2 * ax_u + ax_v
            Dim hy As Single = 2 * ax_v + ax_u
            Dim hz As Single = ax_w
            If EBSD_Interface.RB_x_in_a.Checked = True Then
                ax_u = CType(1.5 * hx, Single)
                ax_v = CType((2 * hy + hx) * Math.Sqrt(3) / 2, Single)
                ax_w = hz * lo_EBSD.les_phases(0).latt_c / lo_EBSD.les_phases(0).latt_a
            Else
                ax_u = CType((2 * hx + hy) * Math.Sqrt(3) / 2, Single)
                ax_v = CType(1.5 * hy, Single)
                ax_w = hz * lo_EBSD.les_phases(0).latt_c / lo_EBSD.les_phases(0).latt_a
            End If
        End If

        ' Normalising makes u a unit vector, as the Acos test needs; a zero axis gives 0/0 = NaN
        ' components, so the angle test is never passed and no boundary is drawn.
        ax_s = CType(Math.Sqrt(CType(ax_u * ax_u + ax_v * ax_v + ax_w * ax_w, Double)), Single)

        ax_u /= ax_s
        ax_v /= ax_s
        ax_w /= ax_s
        Dim dirtol(0 To 2), normadirtol As Single
        Dim u(0 To 2) As Single
        u(0) = ax_u
        u(1) = ax_v
        u(2) = ax_w
        Dim dirtol2(0 To 2), normadirtol2 As Single

        ' One flag per EBSD pixel: flagboundparD marks a matching boundary with the right-hand
        ' neighbour (ttheta column 0), flagboundparG one with the pixel below (column 1). ReDim
        ' clears flags left from any earlier map.
        ReDim flagboundparG(0 To lo_EBSD.nbpix - 1)
        ReDim flagboundparD(0 To lo_EBSD.nbpix - 1)

        Dim circuitcol As Color
        ' Colours and their intervals come from the same colorbar settings and are later passed to
        ' Map_colorbar to colour each boundary by its angle.
        scale_couleurs = Get_Colorbars_Structure(300, 100, colorbar_TALLAZA.name, colorbar_TALLAZA.Reverse, colorbar_TALLAZA.custom_color1, colorbar_TALLAZA.custom_color2, colorbar_TALLAZA.mono_color, colorbar_TALLAZA.progression_type).couleurs
        scale_intervals = Get_Colorbars_Structure(300, 100, colorbar_TALLAZA.name, colorbar_TALLAZA.Reverse, colorbar_TALLAZA.custom_color1, colorbar_TALLAZA.custom_color2, colorbar_TALLAZA.mono_color, colorbar_TALLAZA.progression_type).intervals
        progression_type = colorbar_TALLAZA.progression_type
        ' I_Step_G and N_Step_G are shared progress counters; both are set back to zero once the
        ' map is finished.
        I_Step_G += 1
        If PGB = True Then debut_PGB("Plotting Map " & nommap, I_Step_G, N_Step_G)

        For i1 = 0 To newnbpix * newnblign - 1
            If PGB = True Then active_PGB(i1, newnbpix * newnblign, I_Step_G, N_Step_G)

            ' Output coordinates come from the flat index, then integer division by ifois finds
            ' the source EBSD pixel. Example with newnbpix = 600 and ifois = 3: i1 = 1207 gives y
            ' = 2, x = 7, so pixy = 0, pixx = 2 and ppixel = 2.
            y = CType(Int(i1 / newnbpix), Integer)
            x = Int(i1 Mod newnbpix)
            pixy = CType(Int(y / ifois), Integer)
            pixx = CType(Int(x / ifois), Integer)
            ppixel = pixy * lo_EBSD.NbpixX + pixx

            i += 4
            ' Each case also records the colour in lescouleurdelamap at EBSD resolution; a name
            ' matching no case leaves the bytes copied from the new bitmap unchanged.
            Select Case backgroungmap
                Case "Band Contrast"
                    ' CType to Byte throws an OverflowException for values outside 0–255; unlike
                    ' the non-indexed branch below, BC is not clamped here.
                    ImageBytes(i) = CType(lo_EBSD.BC(pixx, pixy), Byte)
                    ImageBytes(i + 1) = CType(lo_EBSD.BC(pixx, pixy), Byte)
                    ImageBytes(i + 2) = CType(lo_EBSD.BC(pixx, pixy), Byte)
                    ImageBytes(i + 3) = CType(255, Byte)
                    lescouleurdelamap(pixx, pixy) = Color.FromArgb(255, CType(lo_EBSD.BC(pixx, pixy), Integer), CType(lo_EBSD.BC(pixx, pixy), Integer), CType(lo_EBSD.BC(pixx, pixy), Integer))
                Case "Band Slope"
                    ImageBytes(i) = CType(lo_EBSD.BS(pixx, pixy), Byte)
                    ImageBytes(i + 1) = CType(lo_EBSD.BS(pixx, pixy), Byte)
                    ImageBytes(i + 2) = CType(lo_EBSD.BS(pixx, pixy), Byte)
                    ImageBytes(i + 3) = CType(255, Byte)
                    lescouleurdelamap(pixx, pixy) = Color.FromArgb(255, CType(lo_EBSD.BS(pixx, pixy), Integer), CType(lo_EBSD.BS(pixx, pixy), Integer), CType(lo_EBSD.BS(pixx, pixy), Integer))
                Case "M. A. D."
                    ' MAD is stretched linearly so MADMin maps to 0 and MADMax to 254.99999, which
                    ' the Byte conversion rounds to 255; if MADMax equals MADMin the division is
                    ' by zero and the conversion throws.
                    ImageBytes(i) = CType(CType(lo_EBSD.MAD(pixx, pixy) - lo_EBSD.MADMin, Single) * 254.99999 / (lo_EBSD.MADMax - lo_EBSD.MADMin), Byte)
                    ImageBytes(i + 1) = CType(CType(lo_EBSD.MAD(pixx, pixy) - lo_EBSD.MADMin, Single) * 254.99999 / (lo_EBSD.MADMax - lo_EBSD.MADMin), Byte)
                    ImageBytes(i + 2) = CType(CType(lo_EBSD.MAD(pixx, pixy) - lo_EBSD.MADMin, Single) * 254.99999 / (lo_EBSD.MADMax - lo_EBSD.MADMin), Byte)
                    ImageBytes(i + 3) = CType(255, Byte)
                    ' The stored colour is rebuilt from the bytes just written, with red taken
                    ' from i + 2 and blue from i.
                    lescouleurdelamap(pixx, pixy) = Color.FromArgb(255, CType(ImageBytes(i + 2), Integer), CType(ImageBytes(i + 1), Integer), CType(ImageBytes(i), Integer))
                Case "I. P. F."
                    ImageBytes(i) = CType(couleurIPF(pixx, pixy).B, Byte)
                    ImageBytes(i + 1) = CType(couleurIPF(pixx, pixy).G, Byte)
                    ImageBytes(i + 2) = CType(couleurIPF(pixx, pixy).R, Byte)
                    ImageBytes(i + 3) = CType(255, Byte)
                    lescouleurdelamap(pixx, pixy) = couleurIPF(pixx, pixy)
                Case "Custom Color..."
                    ImageBytes(i) = CType(lacouleurduBG.B, Byte)
                    ImageBytes(i + 1) = CType(lacouleurduBG.G, Byte)
                    ImageBytes(i + 2) = CType(lacouleurduBG.R, Byte)
                    ImageBytes(i + 3) = CType(255, Byte)
                    lescouleurdelamap(pixx, pixy) = lacouleurduBG
            End Select

            ' These overrides come after the background, so they win: non-indexed pixels (phase 0)
            ' get either their clamped band contrast or Couleur_non_indexed with its own alpha,
            ' and the phase colour applied next replaces either.
            If nonindex = True AndAlso lo_EBSD.Phase(pixx, pixy) = 0 Then
                If EBSD_Interface.RB_non_index_BC.Checked = True Then

                    ' Clamping to 0–255 keeps the Byte conversions below from overflowing.
                    Dim lenormbc As Integer = CType(Math.Max(0.0F, Math.Min(255.0F, lo_EBSD.BC(pixx, pixy))), Integer)

                    ImageBytes(i) = CType(lenormbc, Byte)
                    ImageBytes(i + 1) = CType(lenormbc, Byte)
                    ImageBytes(i + 2) = CType(lenormbc, Byte)
                    ImageBytes(i + 3) = CType(255, Byte)
                    lescouleurdelamap(pixx, pixy) = Color.FromArgb(255, lenormbc, lenormbc, lenormbc)
                Else
                    ImageBytes(i) = CType(Couleur_non_indexed.B, Byte)
                    ImageBytes(i + 1) = CType(Couleur_non_indexed.G, Byte)
                    ImageBytes(i + 2) = CType(Couleur_non_indexed.R, Byte)
                    ImageBytes(i + 3) = CType(Couleur_non_indexed.A, Byte)
                    lescouleurdelamap(pixx, pixy) = Color.FromArgb(CType(Couleur_non_indexed.A, Integer), CType(Couleur_non_indexed.R, Integer), CType(Couleur_non_indexed.G, Integer), CType(Couleur_non_indexed.B, Integer))
                End If
            End If

            ' With quelphase = 0 this also recolours non-indexed pixels, because it runs after the
            ' block above.
            If phascol = True AndAlso lo_EBSD.Phase(pixx, pixy) = quelphase Then

                ImageBytes(i) = CType(phlacol.B, Byte)
                ImageBytes(i + 1) = CType(phlacol.G, Byte)
                ImageBytes(i + 2) = CType(phlacol.R, Byte)
                ImageBytes(i + 3) = CType(255, Byte)
                lescouleurdelamap(pixx, pixy) = phlacol
            End If
        Next i1

        'Boucle avec le taux d'agrandissement
        i = -4
        ' These counters feed the title: nbtotalboundpar for boundaries matching the axis,
        ' sommecountboundpar for all boundaries in the interface's angle range.
        Dim nbtotalboundpar As Single = 0
        Dim sommecountboundpar As Single = 0
        For i1 = 0 To newnbpix * newnblign - 1
            y = CType(Int(i1 / newnbpix), Integer)
            x = Int(i1 Mod newnbpix)
            pixy = CType(Int(y / ifois), Integer)
            pixx = CType(Int(x / ifois), Integer)
            ppixel = pixy * lo_EBSD.NbpixX + pixx

            i += 4
            ' Boundaries are drawn only from indexed pixels, using the symmetry operators of this
            ' pixel's phase, taken at index Phase - 1.
            If lo_EBSD.Phase(pixx, pixy) <> 0 Then 'rajouter

                Dim nbsym As Integer = lo_EBSD.LesMatSyms(CType(lo_EBSD.Phase(pixx, pixy) - 1, Integer)).Rows.Count
                Dim trouvequelquechosetrem, trouvequelquechosetgau As Boolean

                trouvequelquechosetrem = False
                trouvequelquechosetgau = False

                ' The right-hand boundary (ttheta column 0) is tested on the last output column of
                ' each block, and only when a right neighbour exists. Example with ifois = 3: only
                ' x = 2, 5, 8 … qualify, so the line starts at the block edge.
                If lo_EBSD.ttheta(ppixel, 0) > minbound And lo_EBSD.ttheta(ppixel, 0) < maxbound And Int((x + 1) Mod ifois) = 0 AndAlso pixx + 1 < lo_EBSD.NbpixX AndAlso (lo_EBSD.Phase(pixx + 1, pixy) <> 0 Or lo_EBSD.Phase(pixx, pixy) <> 0) Then
                    ' The stored axis is normalised in place in lo_EBSD, so later rows of the same
                    ' block and later calls see a unit vector; a zero axis stays zero, gives a 90°
                    ' angle, and matches only if ax_tol exceeds 90.
                    NORME = CType(Math.Sqrt(CType(lo_EBSD.AxeDeso1(ppixel, 0) * lo_EBSD.AxeDeso1(ppixel, 0) + lo_EBSD.AxeDeso2(ppixel, 0) * lo_EBSD.AxeDeso2(ppixel, 0) + lo_EBSD.AxeDeso3(ppixel, 0) * lo_EBSD.AxeDeso3(ppixel, 0), Double)), Single)
                    If NORME > 0 Then
                        lo_EBSD.AxeDeso1(ppixel, 0) = lo_EBSD.AxeDeso1(ppixel, 0) / NORME
                        lo_EBSD.AxeDeso2(ppixel, 0) = lo_EBSD.AxeDeso2(ppixel, 0) / NORME
                        lo_EBSD.AxeDeso3(ppixel, 0) = lo_EBSD.AxeDeso3(ppixel, 0) / NORME
                    End If
                    trouvequelquechosetgau = False
                    ' Every operator is tried even after a match, so one boundary can add several
                    ' times to nbtotalboundpar here; that count is reset and rebuilt from the
                    ' flags after the loop.
                    For ksym As Integer = 0 To nbsym - 1

                        dirtol = CType(MULTVECtable(u, lo_EBSD.LesMatSyms(CType(lo_EBSD.Phase(pixx, pixy) - 1, Integer)), ksym), Single())
                        ' Both vectors are unit length here, so Acos of the dot product is the
                        ' angle between the sought axis and the boundary's rotation axis. The dot
                        ' product is kept within ±1, since rounding can push it past and Acos then
                        ' gives NaN.
                        If Math.Abs(CType(Math.Acos(Math.Max(-1.0, Math.Min(1.0, dirtol(0) * lo_EBSD.AxeDeso1(ppixel, 0) + dirtol(1) * lo_EBSD.AxeDeso2(ppixel, 0) + dirtol(2) * lo_EBSD.AxeDeso3(ppixel, 0)))), Single)) < ax_tol * Math.PI / 180 Then
                            trouvequelquechosetgau = True
                            flagboundparD(ppixel) = True
                            nbtotalboundpar += 1
                        End If
                    Next ksym

                    If trouvequelquechosetgau = True Then
                        ' Map_colorbar gets the radian bounds and the boundary's angle, so the
                        ' colour reflects where the angle sits between minbound and maxbound.
                        circuitcol = Map_colorbar(minbound, maxbound, lo_EBSD.ttheta(ppixel, 0), scale_couleurs, scale_intervals, colorbar_TALLAZA.progression_type)

                        ' The line is widened to the right by thickness pixels, starting at the
                        ' block's last column; writes past the end of the byte array are skipped
                        ' by the empty Catch.
                        For nbcol As Integer = 0 To thickness - 1
                            Try
                                ImageBytes(i + nbcol * 4) = CType(circuitcol.B, Byte)
                                ImageBytes(i + nbcol * 4 + 1) = CType(circuitcol.G, Byte)
                                ImageBytes(i + nbcol * 4 + 2) = CType(circuitcol.R, Byte)
                                ImageBytes(i + nbcol * 4 + 3) = CType(255, Byte)
                            Catch ex As Exception


                            End Try


                        Next nbcol
                    End If
                End If
                ' Same test for the boundary with the pixel below (ttheta column 1), drawn on the
                ' last output row of each block.
                If lo_EBSD.ttheta(ppixel, 1) > minbound And lo_EBSD.ttheta(ppixel, 1) < maxbound And Int((y + 1) Mod ifois) = 0 AndAlso pixy + 1 < lo_EBSD.NbpixY AndAlso (lo_EBSD.Phase(pixx, pixy + 1) <> 0 Or lo_EBSD.Phase(pixx, pixy) <> 0) Then
                    NORME = CType(Math.Sqrt(CType(lo_EBSD.AxeDeso1(ppixel, 1) * lo_EBSD.AxeDeso1(ppixel, 1) + lo_EBSD.AxeDeso2(ppixel, 1) * lo_EBSD.AxeDeso2(ppixel, 1) + lo_EBSD.AxeDeso3(ppixel, 1) * lo_EBSD.AxeDeso3(ppixel, 1), Double)), Single)
                    If NORME > 0 Then
                        lo_EBSD.AxeDeso1(ppixel, 1) = lo_EBSD.AxeDeso1(ppixel, 1) / NORME
                        lo_EBSD.AxeDeso2(ppixel, 1) = lo_EBSD.AxeDeso2(ppixel, 1) / NORME
                        lo_EBSD.AxeDeso3(ppixel, 1) = lo_EBSD.AxeDeso3(ppixel, 1) / NORME
                    End If
                    trouvequelquechosetrem = False
                    For ksym As Integer = 0 To nbsym - 1

                        dirtol = CType(MULTVECtable(u, lo_EBSD.LesMatSyms(CType(lo_EBSD.Phase(pixx, pixy) - 1, Integer)), ksym), Single())
                        If Math.Abs(CType(Math.Acos(Math.Max(-1.0, Math.Min(1.0, dirtol(0) * lo_EBSD.AxeDeso1(ppixel, 1) + dirtol(1) * lo_EBSD.AxeDeso2(ppixel, 1) + dirtol(2) * lo_EBSD.AxeDeso3(ppixel, 1)))), Single)) < ax_tol * Math.PI / 180 Then
                            flagboundparG(ppixel) = True
                            nbtotalboundpar += 1
                            trouvequelquechosetrem = True
                        End If
                    Next ksym

                    If trouvequelquechosetrem = True Then
                        circuitcol = Map_colorbar(minbound, maxbound, lo_EBSD.ttheta(ppixel, 1), scale_couleurs, scale_intervals, colorbar_TALLAZA.progression_type)

                        ' A step of 4 × newnbpix bytes is one output row, so this line grows
                        ' downwards by thickness rows.
                        For nbcol As Integer = 0 To thickness - 1
                            Try
                                ImageBytes(i + nbcol * 4 * newnbpix) = CType(circuitcol.B, Byte)
                                ImageBytes(i + nbcol * 4 * newnbpix + 1) = CType(circuitcol.G, Byte)
                                ImageBytes(i + nbcol * 4 * newnbpix + 2) = CType(circuitcol.R, Byte)
                                ImageBytes(i + nbcol * 4 * newnbpix + 3) = CType(255, Byte)
                            Catch ex As Exception

                            End Try
                        Next nbcol
                    End If
                End If
            End If
        Next i1

        'comptage des boundaries
        nbtotalboundpar = 0
        ' After nbtotalboundpar is reset, each source pixel adds at most one per direction from
        ' its flags, whatever the magnification or number of matching operators.
        ' sommecountboundpar uses the interface's angle range, upper bound included, not minbound
        ' and maxbound.
        For q = 0 To lo_EBSD.NbpixY - 1
            For k = 0 To lo_EBSD.NbpixX - 1
                ppixel = q * lo_EBSD.NbpixX + k
                If flagboundparD(ppixel) = True Then nbtotalboundpar += 1
                If flagboundparG(ppixel) = True Then nbtotalboundpar += 1

                If lo_EBSD.ttheta(ppixel, 0) > CType(EBSD_Interface.NUD_MinBoundAngle.Value, Double) * Math.PI / 180 And lo_EBSD.ttheta(ppixel, 0) <= CType(EBSD_Interface.NUD_MaxBoundAngle.Value, Double) * Math.PI / 180 Then
                    sommecountboundpar += 1
                End If
                If lo_EBSD.ttheta(ppixel, 1) > CType(EBSD_Interface.NUD_MinBoundAngle.Value, Double) * Math.PI / 180 And lo_EBSD.ttheta(ppixel, 1) <= CType(EBSD_Interface.NUD_MaxBoundAngle.Value, Double) * Math.PI / 180 Then
                    sommecountboundpar += 1
                End If
            Next k
        Next q



        ' The title gives flagged boundaries as a percentage of all boundaries in the interface
        ' range, for example 30 of 120 gives 25%; with none in range the division is by zero and
        ' the value is not finite.
        map_BOUNDPAR.titre = _sigmaG & EBSD_Interface.nom_csl & " | " & Math.Round(nbtotalboundpar / sommecountboundpar * 100, 0).ToString & "%"

        ' And binds tighter than Or, so the bar closes when PGB is on and the counters meet, or
        ' whenever N_Step_G is 0.
        If PGB = True And N_Step_G = I_Step_G Or N_Step_G = 0 Then fin_PGB()
        N_Step_G = 0
        I_Step_G = 0

        If FULLVERSION = False Then

            ' Output pixels where lemask_mapEBSD is 0, on columns that are multiples of lemod, are
            ' lightened by newcoul; elsewhere 15 × 15 squares repeating every 50 pixels get fixed
            ' amounts added to blue, green and red. Math.Min caps each channel at 255 before the
            ' Byte conversion.
            i = -4
            For yy = 0 To newnblign - 1
                For xx2 = 0 To newnbpix - 1
                    i += 4

                    If lemask_mapEBSD(xx2, yy) = 0 And (xx2 Mod lemod) = 0 Then
                        ImageBytes(i) = CType(Math.Min(ImageBytes(i) + newcoul, 255), Byte)
                        ImageBytes(i + 1) = CType(Math.Min(ImageBytes(i + 1) + newcoul, 255), Byte)
                        ImageBytes(i + 2) = CType(Math.Min(ImageBytes(i + 2) + newcoul, 255), Byte)
                    ElseIf yy Mod 50 < 15 And xx2 Mod 50 < 15 Then
                        ImageBytes(i) = CType(Math.Min(ImageBytes(i) + 255, 255), Byte)
                        ImageBytes(i + 1) = CType(Math.Min(ImageBytes(i + 1) + 144, 255), Byte)
                        ImageBytes(i + 2) = CType(Math.Min(ImageBytes(i + 2) + 30, 255), Byte)
                    End If
                Next xx2
            Next yy

        End If
        ' The edits exist only in the managed copy until this copy back, which must come before
        ' UnlockBits or the bitmap keeps its original pixels.
        System.Runtime.InteropServices.Marshal.Copy(ImageBytes, 0, ptrimage, ImageBytes.Length)

        image.UnlockBits(BitmapData)
        BitmapData = Nothing
        ImageBytes = Nothing

        ptrimage = IntPtr.Zero
        ' The finished bitmap is kept in limage; lescouleurdelamap holds only the background
        ' colours per EBSD pixel, without the boundary lines.
        limage = image

    End Sub

End Class
