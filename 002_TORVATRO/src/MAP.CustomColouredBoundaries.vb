' Renders an EBSD map as a bitmap enlarged by an integer factor: it draws a chosen background and
' then overlays misorientation boundaries in up to six user-defined angle classes, each with its
' own colour and thickness. The work happens in passes over a managed copy of a locked 32-bit
' pixel buffer. The first pass fills each enlarged block with the background, non-indexed or phase
' colour and records that colour per source pixel in lescouleurdelamap. The second paints boundary
' strokes from the ttheta table using limits read from the interface controls, and an optional
' third pass brightens a pixel pattern when FULLVERSION is False. The result is stored in limage,
' and the shared legend fields are set for a "boundaries" map.
Imports TORVATRO.ModulepublicDeclarations
Imports System.Drawing.Drawing2D
Imports System.Drawing.Imaging
Imports System.Net.Mime.MediaTypeNames
Imports Accord.Math
Imports HDF5DotNet
Imports NationalInstruments.DAQmx

Partial Public Class MAP

    ''' <summary>
    ''' Each source pixel becomes an ifois by ifois block of output pixels; an ifois of zero gives a
    ''' zero-sized Bitmap, which the constructor rejects. nomcarto is only read here although it is
    ''' passed ByRef.
    ''' </summary>
    Public Sub faitunemapboundcol(ByVal backgroungmap As String, ByVal thickness As Integer, ByVal nonindex As Boolean, ByVal phascol As Boolean, ByVal quelphase As Integer, ByVal phlacol As Color, ByVal ifois As Integer, ByRef nomcarto As String, Optional ByVal PGB As Boolean = True)
        pathmap = nomcarto
        ' This needs nomcarto to start with DirName_TORVATRO plus one separator character and to have
        ' at least 10 more characters; otherwise Substring throws.
        nommap = nomcarto.Substring(DirName_TORVATRO.Length + 1, 10)
        ' Clearing these shared legend fields and setting legendetype to "boundaries" leaves no
        ' colour-scale state from a previously drawn map.
        leMin = 0.0
        leMax = 0.0
        leMinABS = 0.0
        leMaxABS = 0.0
        colorbartype = ""
        legendetype = "boundaries"

        ' ReDim without Preserve reallocates both grids at source resolution and zeroes them;
        ' lescouleurdelamap is then refilled per source pixel in the first pass.
        ReDim lesdonneesdelamap(lo_EBSD.NbpixX - 1, lo_EBSD.NbpixY - 1)
        ReDim lescouleurdelamap(lo_EBSD.NbpixX - 1, lo_EBSD.NbpixY - 1)
        ' Index i of lacouleurbound, colorboundminangle and colorboundmaxangle describes one
        ' class, which pairs with checkbox CB_colorbound(i+1) and thickness NUD_Th_(i+1) in the
        ' second pass.
        ReDim lacouleurbound(5)
        lacouleurbound(0) = EBSD_Interface.btn_color1.BackColor
        lacouleurbound(1) = EBSD_Interface.btn_color2.BackColor
        lacouleurbound(2) = EBSD_Interface.btn_color3.BackColor
        lacouleurbound(3) = EBSD_Interface.btn_color4.BackColor
        lacouleurbound(4) = EBSD_Interface.btn_color5.BackColor
        lacouleurbound(5) = EBSD_Interface.btn_color6.BackColor

        ' Limits are entered in degrees and converted to radians, so ttheta must hold radians for
        ' the class test to match; 15 degrees becomes 0.2618.
        ReDim colorboundminangle(5)
        colorboundminangle(0) = CDbl(EBSD_Interface.NUD_colorboundmin1.Value) * Math.PI / 180.0
        colorboundminangle(1) = CDbl(EBSD_Interface.NUD_colorboundmin2.Value) * Math.PI / 180.0
        colorboundminangle(2) = CDbl(EBSD_Interface.NUD_colorboundmin3.Value) * Math.PI / 180.0
        colorboundminangle(3) = CDbl(EBSD_Interface.NUD_colorboundmin4.Value) * Math.PI / 180.0
        colorboundminangle(4) = CDbl(EBSD_Interface.NUD_colorboundmin5.Value) * Math.PI / 180.0
        colorboundminangle(5) = CDbl(EBSD_Interface.NUD_colorboundmin6.Value) * Math.PI / 180.0
        ReDim colorboundmaxangle(5)
        colorboundmaxangle(0) = CDbl(EBSD_Interface.NUD_colorboundmax1.Value) * Math.PI / 180.0
        colorboundmaxangle(1) = CDbl(EBSD_Interface.NUD_colorboundmax2.Value) * Math.PI / 180.0
        colorboundmaxangle(2) = CDbl(EBSD_Interface.NUD_colorboundmax3.Value) * Math.PI / 180.0
        colorboundmaxangle(3) = CDbl(EBSD_Interface.NUD_colorboundmax4.Value) * Math.PI / 180.0
        colorboundmaxangle(4) = CDbl(EBSD_Interface.NUD_colorboundmax5.Value) * Math.PI / 180.0
        colorboundmaxangle(5) = CDbl(EBSD_Interface.NUD_colorboundmax6.Value) * Math.PI / 180.0

        Dim LARGEUR As Integer = lo_EBSD.NbpixX
        Dim HAUTEUR As Integer = lo_EBSD.NbpixY
        Dim lefacteur As Integer = ifois
        ' With NbpixX = 100 and ifois = 3 the output image is 300 pixels wide.
        Dim largeurImageFinale As Integer = LARGEUR * lefacteur
        Dim hauteurImageFinale As Integer = HAUTEUR * lefacteur
        Dim ang1, ang2 As Single
        Dim lacouleur As Color
        Dim BC_S(LARGEUR, HAUTEUR) As Single

        Dim indicegrain As Integer
        Dim epaisseur As Integer
        Dim rect As Rectangle = New Rectangle(0, 0, largeurImageFinale, hauteurImageFinale)
        ' Create a new bitmap.
        Dim finalBitmap As Bitmap = New Bitmap(largeurImageFinale, hauteurImageFinale, Imaging.PixelFormat.Format32bppArgb)
        ' The buffer is copied into a managed array, edited there and copied back at the end. With
        ' Format32bppArgb the stride is exactly width times 4, so stepping pointfinal by 4 per
        ' pixel in scan order never drifts off a row.
        Dim Finalbmd As BitmapData = finalBitmap.LockBits(rect, ImageLockMode.ReadWrite, finalBitmap.PixelFormat)
        Dim iXF, iYF, iX, iY As Integer
        Dim ptrFinal As IntPtr = Finalbmd.Scan0
        Dim RGBValuesFinal(Finalbmd.Stride * finalBitmap.Height - 1) As Byte
        Runtime.InteropServices.Marshal.Copy(ptrFinal, RGBValuesFinal, 0, RGBValuesFinal.Length)
        ' Starting at -4 makes the first increment land on byte 0; the same reset is repeated
        ' before each later pass.
        Dim pointfinal As Integer = -4
        ' IPF_EBSD is called once before the loop, with the three NUD_IPF values and IPF_NUDPhase,
        ' rather than per pixel; the "I. P. F." case below then reads couleurIPF.
        If backgroungmap = "I. P. F." Then lo_EBSD.IPF_EBSD(CSng(EBSD_Interface.NUD_IPF_1.Value), CSng(EBSD_Interface.NUD_IPF_2.Value), CSng(EBSD_Interface.NUD_IPF_3.Value), CSng(EBSD_Interface.IPF_NUDPhase.Value), True)
        If PGB = True Then debut_PGB("Plotting Map " & Me.nommap, 0, 0)
        ' Worked trace with ifois = 3 and NbpixX = 100 (width 300): ipix = 650 gives iY =
        ' Int(2.1667) = 2 and iX = 50, then iYF = Int(0.667) = 0 and iXF = Int(16.67) = 16, so
        ' indicegrain = 16.
        For ipix As Integer = 0 To (hauteurImageFinale * largeurImageFinale - 1)
            If PGB = True Then active_PGB(ipix, hauteurImageFinale * largeurImageFinale, 0, 0)
            iY = Int(ipix / largeurImageFinale)
            iX = Int(ipix Mod largeurImageFinale)
            iYF = Int(iY / ifois)
            iXF = Int(iX / ifois)
            ' indicegrain is the row-major index of the source pixel and is used as the first
            ' subscript of ttheta.
            indicegrain = iYF * lo_EBSD.NbpixX + iXF

            pointfinal += 4
            ' Bytes are written in B, G, R, A order, the in-memory layout of Format32bppArgb. A
            ' backgroungmap matching no case leaves the buffer bytes untouched and
            ' lescouleurdelamap at its zeroed default.
            Select Case backgroungmap
                Case "Band Contrast"
                    ' CByte rounds and throws OverflowException if BC is outside 0 to 255; the
                    ' same holds for BS below.
                    RGBValuesFinal(pointfinal) = CByte(lo_EBSD.BC(iXF, iYF))
                    RGBValuesFinal(pointfinal + 1) = CByte(lo_EBSD.BC(iXF, iYF))
                    RGBValuesFinal(pointfinal + 2) = CByte(lo_EBSD.BC(iXF, iYF))
                    RGBValuesFinal(pointfinal + 3) = 255
                    ' lescouleurdelamap is indexed by source pixel, so it is written ifois squared
                    ' times with the same colour.
                    lescouleurdelamap(iXF, iYF) = Color.FromArgb(255, CInt(lo_EBSD.BC(iXF, iYF)), CInt(lo_EBSD.BC(iXF, iYF)), CInt(lo_EBSD.BC(iXF, iYF)))
                Case "Band Slope"
                    RGBValuesFinal(pointfinal) = CByte(lo_EBSD.BS(iXF, iYF))
                    RGBValuesFinal(pointfinal + 1) = CByte(lo_EBSD.BS(iXF, iYF))
                    RGBValuesFinal(pointfinal + 2) = CByte(lo_EBSD.BS(iXF, iYF))
                    RGBValuesFinal(pointfinal + 3) = 255
                    lescouleurdelamap(iXF, iYF) = Color.FromArgb(255, CInt(lo_EBSD.BS(iXF, iYF)), CInt(lo_EBSD.BS(iXF, iYF)), CInt(lo_EBSD.BS(iXF, iYF)))
                Case "M. A. D."
                    ' The value is scaled by the MAD range. For MADMin = 0, MADMax = 2 and MAD = 1
                    ' this gives 127.499995, which CByte rounds to 127. A zero range makes CByte
                    ' throw.
                    RGBValuesFinal(pointfinal) = CByte((lo_EBSD.MAD(iXF, iYF) - lo_EBSD.MADMin) * 254.99999 / (lo_EBSD.MADMax - lo_EBSD.MADMin))
                    RGBValuesFinal(pointfinal + 1) = CByte((lo_EBSD.MAD(iXF, iYF) - lo_EBSD.MADMin) * 254.99999 / (lo_EBSD.MADMax - lo_EBSD.MADMin))
                    RGBValuesFinal(pointfinal + 2) = CByte((lo_EBSD.MAD(iXF, iYF) - lo_EBSD.MADMin) * 254.99999 / (lo_EBSD.MADMax - lo_EBSD.MADMin))
                    RGBValuesFinal(pointfinal + 3) = 255
                    ' The stored colour is rebuilt from the bytes just written, taking R from
                    ' offset 2 and B from offset 0.
                    lescouleurdelamap(iXF, iYF) = Color.FromArgb(255, CInt(RGBValuesFinal(pointfinal + 2)), CInt(RGBValuesFinal(pointfinal + 1)), CInt(RGBValuesFinal(pointfinal)))
                Case "I. P. F."
                    RGBValuesFinal(pointfinal) = couleurIPF(iXF, iYF).B
                    RGBValuesFinal(pointfinal + 1) = couleurIPF(iXF, iYF).G
                    RGBValuesFinal(pointfinal + 2) = couleurIPF(iXF, iYF).R
                    RGBValuesFinal(pointfinal + 3) = 255
                    lescouleurdelamap(iXF, iYF) = couleurIPF(iXF, iYF)

                Case "Custom Color..."
                    RGBValuesFinal(pointfinal) = lacouleurduBG.B
                    RGBValuesFinal(pointfinal + 1) = lacouleurduBG.G
                    RGBValuesFinal(pointfinal + 2) = lacouleurduBG.R
                    RGBValuesFinal(pointfinal + 3) = 255
                    lescouleurdelamap(iXF, iYF) = lacouleurduBG
            End Select
            ' Phase = 0 marks a non-indexed point. When nonindex is True it gets either a
            ' band-contrast grey, clamped to 0..255 so the conversions cannot overflow, or
            ' Couleur_non_indexed with its own alpha.
            If nonindex = True AndAlso lo_EBSD.Phase(iXF, iYF) = 0.0F Then
                If EBSD_Interface.RB_non_index_BC.Checked = True Then
                    Dim grisnonindex As Integer = CInt(Math.Max(0, Math.Min(255, lo_EBSD.BC(iXF, iYF))))
                    RGBValuesFinal(pointfinal) = grisnonindex
                    RGBValuesFinal(pointfinal + 1) = grisnonindex
                    RGBValuesFinal(pointfinal + 2) = grisnonindex
                    RGBValuesFinal(pointfinal + 3) = 255
                    lescouleurdelamap(iXF, iYF) = Color.FromArgb(255, grisnonindex, grisnonindex, grisnonindex)
                Else
                    RGBValuesFinal(pointfinal) = Couleur_non_indexed.B
                    RGBValuesFinal(pointfinal + 1) = Couleur_non_indexed.G
                    RGBValuesFinal(pointfinal + 2) = Couleur_non_indexed.R
                    RGBValuesFinal(pointfinal + 3) = Couleur_non_indexed.A
                    lescouleurdelamap(iXF, iYF) = Color.FromArgb(Couleur_non_indexed.A, Couleur_non_indexed.R, Couleur_non_indexed.G, Couleur_non_indexed.B)
                End If
            End If
            ' The chosen-phase colour is applied last, so it overrides both the background and the
            ' non-indexed colour; with quelphase = 0 it would recolour non-indexed points too.
            If phascol = True AndAlso lo_EBSD.Phase(iXF, iYF) = quelphase Then
                RGBValuesFinal(pointfinal) = phlacol.B
                RGBValuesFinal(pointfinal + 1) = phlacol.G
                RGBValuesFinal(pointfinal + 2) = phlacol.R
                RGBValuesFinal(pointfinal + 3) = 255
                lescouleurdelamap(iXF, iYF) = phlacol
            End If
        Next
        pointfinal = -4
        ' nbcolorbound stores the count of checked classes in a shared field; the loop below still
        ' tests each checkbox itself.
        nbcolorbound = 0
        If EBSD_Interface.CB_colorbound1.Checked = True Then nbcolorbound += 1
        If EBSD_Interface.CB_colorbound2.Checked = True Then nbcolorbound += 1
        If EBSD_Interface.CB_colorbound3.Checked = True Then nbcolorbound += 1
        If EBSD_Interface.CB_colorbound4.Checked = True Then nbcolorbound += 1
        If EBSD_Interface.CB_colorbound5.Checked = True Then nbcolorbound += 1
        If EBSD_Interface.CB_colorbound6.Checked = True Then nbcolorbound += 1

        ' Strokes are written at and beyond the current pixel, so pixels later in scan order can
        ' overwrite earlier strokes. Within one pixel, later classes overwrite earlier ones.
        For ipix As Integer = 0 To (hauteurImageFinale * largeurImageFinale - 1)
            iY = Int(ipix / largeurImageFinale)
            iX = Int(ipix Mod largeurImageFinale)
            iYF = Int(iY / ifois)
            iXF = Int(iX / ifois)
            indicegrain = iYF * lo_EBSD.NbpixX + iXF
            pointfinal += 4

            For icol As Integer = 0 To 5
                ' Cells whose ttheta is above 998 get the phase-boundary colour instead of a range
                ' colour. This block sits inside the class loop, so it repaints once for each
                ' class.
                If EBSD_Interface.CB_colorbound_phase.Checked = True Then 'Color bound between misoriented area and non-indexed phase
                    Dim lacouleurbound_phase As Color = EBSD_Interface.btn_color_phase.BackColor
                    ' A stroke for the boundary with the right neighbour starts only at the last
                    ' output column of a source block, when that neighbour exists and at least one
                    ' side is indexed. And and AndAlso share precedence and evaluate left to
                    ' right, so Phase(iXF + 1, iYF) is read only after the bounds check passes.
                    If lo_EBSD.ttheta(indicegrain, 0) > 998.0 And Int((iX + 1) Mod ifois) = 0 AndAlso iXF + 1 < lo_EBSD.NbpixX AndAlso (lo_EBSD.Phase(iXF + 1, iYF) <> 0.0 Or lo_EBSD.Phase(iXF, iYF) <> 0.0) Then
                        ' kf is Decimal here, so the subscript arithmetic goes through Decimal. A
                        ' thickness of 0 runs no iterations, and writes past the array end are
                        ' caught and dropped.
                        For kf As Decimal = 0 To EBSD_Interface.NUD_Th_phase.Value - 1
                            Try
                                RGBValuesFinal(pointfinal + kf * 4) = CByte(lacouleurbound_phase.B)
                                RGBValuesFinal(pointfinal + kf * 4 + 1) = CByte(lacouleurbound_phase.G)
                                RGBValuesFinal(pointfinal + kf * 4 + 2) = CByte(lacouleurbound_phase.R)
                                RGBValuesFinal(pointfinal + kf * 4 + 3) = 255
                            Catch ex As Exception
                            End Try
                        Next
                    End If
                    ' This applies the same test to the neighbour below using ttheta(...,1). Each
                    ' kf step adds one full row (4 times largeurImageFinale bytes), so the stroke
                    ' grows downward.
                    If lo_EBSD.ttheta(indicegrain, 1) > 998.0 And Int((iY + 1) Mod ifois) = 0 AndAlso iYF + 1 < lo_EBSD.NbpixY AndAlso (lo_EBSD.Phase(iXF, iYF + 1) <> 0.0 Or lo_EBSD.Phase(iXF, iYF) <> 0.0) Then
                        For kf As Decimal = 0 To EBSD_Interface.NUD_Th_phase.Value - 1
                            Try
                                RGBValuesFinal(pointfinal + kf * 4 * largeurImageFinale) = CByte(lacouleurbound_phase.B)
                                RGBValuesFinal(pointfinal + kf * 4 * largeurImageFinale + 1) = CByte(lacouleurbound_phase.G)
                                RGBValuesFinal(pointfinal + kf * 4 * largeurImageFinale + 2) = CByte(lacouleurbound_phase.R)
                                RGBValuesFinal(pointfinal + kf * 4 * largeurImageFinale + 3) = 255
                            Catch ex As Exception

                            End Try
                        Next
                    End If
                End If

                ' epaisseur is set before the checkbox test, so even for an unchecked class the
                ' jump to bidule carries that class's thickness into the border block.
                Select Case icol
                    Case 0
                        epaisseur = CInt(EBSD_Interface.NUD_Th_1.Value)
                        If EBSD_Interface.CB_colorbound1.Checked = False Then GoTo bidule
                    Case 1
                        epaisseur = CInt(EBSD_Interface.NUD_Th_2.Value)
                        If EBSD_Interface.CB_colorbound2.Checked = False Then GoTo bidule
                    Case 2
                        epaisseur = CInt(EBSD_Interface.NUD_Th_3.Value)
                        If EBSD_Interface.CB_colorbound3.Checked = False Then GoTo bidule
                    Case 3
                        epaisseur = CInt(EBSD_Interface.NUD_Th_4.Value)
                        If EBSD_Interface.CB_colorbound4.Checked = False Then GoTo bidule
                    Case 4
                        epaisseur = CInt(EBSD_Interface.NUD_Th_5.Value)
                        If EBSD_Interface.CB_colorbound5.Checked = False Then GoTo bidule
                    Case 5
                        epaisseur = CInt(EBSD_Interface.NUD_Th_6.Value)
                        If EBSD_Interface.CB_colorbound6.Checked = False Then GoTo bidule
                End Select
                lacouleur = lacouleurbound(icol)

                ang1 = colorboundminangle(icol)
                ang2 = colorboundmaxangle(icol)

                ' The range is half-open: a class of 15 to 180 degrees takes ttheta from 0.2618 up
                ' to but not including 3.1416. ang1 and ang2 are Single, so the radian limits are
                ' rounded to single precision before comparing.
                If lo_EBSD.ttheta(indicegrain, 0) >= ang1 And lo_EBSD.ttheta(indicegrain, 0) < ang2 And Int((iX + 1) Mod ifois) = 0 AndAlso iXF + 1 < lo_EBSD.NbpixX AndAlso (lo_EBSD.Phase(iXF + 1, iYF) <> 0.0 Or lo_EBSD.Phase(iXF, iYF) <> 0.0) Then
                    ' Starting from the block's last column, the stroke extends rightward into the
                    ' neighbour's block by epaisseur pixels.
                    For kf As Integer = 0 To epaisseur - 1
                        Try
                            RGBValuesFinal(pointfinal + kf * 4) = CByte(lacouleur.B)
                            RGBValuesFinal(pointfinal + kf * 4 + 1) = CByte(lacouleur.G)
                            RGBValuesFinal(pointfinal + kf * 4 + 2) = CByte(lacouleur.R)
                            RGBValuesFinal(pointfinal + kf * 4 + 3) = 255
                        Catch ex As Exception

                        End Try
                    Next
                End If
                If lo_EBSD.ttheta(indicegrain, 1) >= ang1 And lo_EBSD.ttheta(indicegrain, 1) < ang2 And Int((iY + 1) Mod ifois) = 0 AndAlso iYF + 1 < lo_EBSD.NbpixY AndAlso (lo_EBSD.Phase(iXF, iYF + 1) <> 0.0 Or lo_EBSD.Phase(iXF, iYF) <> 0.0) Then
                    For kf As Integer = 0 To epaisseur - 1
                        Try
                            RGBValuesFinal(pointfinal + kf * 4 * largeurImageFinale) = CByte(lacouleur.B)
                            RGBValuesFinal(pointfinal + kf * 4 * largeurImageFinale + 1) = CByte(lacouleur.G)
                            RGBValuesFinal(pointfinal + kf * 4 * largeurImageFinale + 2) = CByte(lacouleur.R)
                            RGBValuesFinal(pointfinal + kf * 4 * largeurImageFinale + 3) = 255
                        Catch ex As Exception

                        End Try
                    Next
                End If
bidule:
                ' For an indexed pixel on the outer image edge, a frame in btn_color_phase is
                ' painted inward, whether or not CB_colorbound_phase is checked. It repeats for
                ' all six classes with each class's epaisseur, so the frame ends as wide as the
                ' largest of the six thicknesses.
                If lo_EBSD.Phase(iXF, iYF) > 0 Then 'color bound between Non-indexed points and others
                    Dim lacouleurbound_phase As Color = EBSD_Interface.btn_color_phase.BackColor
                    ' NbpixX * ifois - 1 is the last output column, equal to largeurImageFinale -
                    ' 1; from here the frame is painted leftward.
                    If iX = lo_EBSD.NbpixX * ifois - 1 Then
                        For kf As Integer = 0 To epaisseur - 1
                            Try
                                RGBValuesFinal(pointfinal - kf * 4) = CByte(lacouleurbound_phase.B)
                                RGBValuesFinal(pointfinal - kf * 4 + 1) = CByte(lacouleurbound_phase.G)
                                RGBValuesFinal(pointfinal - kf * 4 + 2) = CByte(lacouleurbound_phase.R)
                                RGBValuesFinal(pointfinal - kf * 4 + 3) = 255
                            Catch ex As Exception

                            End Try
                        Next
                    End If
                    If iX = 0 Then
                        For kf As Integer = 0 To epaisseur - 1
                            Try
                                RGBValuesFinal(pointfinal + kf * 4) = CByte(lacouleurbound_phase.B)
                                RGBValuesFinal(pointfinal + kf * 4 + 1) = CByte(lacouleurbound_phase.G)
                                RGBValuesFinal(pointfinal + kf * 4 + 2) = CByte(lacouleurbound_phase.R)
                                RGBValuesFinal(pointfinal + kf * 4 + 3) = 255
                            Catch ex As Exception

                            End Try
                        Next
                    End If
                    ' At the top row the frame grows downward one full row per kf step.
                    If iY = 0 Then
                        For kf As Integer = 0 To epaisseur - 1
                            Try
                                RGBValuesFinal(pointfinal + kf * 4 * largeurImageFinale) = CByte(lacouleurbound_phase.B)
                                RGBValuesFinal(pointfinal + kf * 4 * largeurImageFinale + 1) = CByte(lacouleurbound_phase.G)
                                RGBValuesFinal(pointfinal + kf * 4 * largeurImageFinale + 2) = CByte(lacouleurbound_phase.R)
                                RGBValuesFinal(pointfinal + kf * 4 * largeurImageFinale + 3) = 255
                            Catch ex As Exception

                            End Try
                        Next
                    End If
                    ' At the bottom row the frame grows upward, subtracting one row of bytes per
                    ' kf step.
                    If iY = lo_EBSD.NbpixY * ifois - 1 Then
                        For kf As Integer = 0 To epaisseur - 1
                            Try
                                RGBValuesFinal(pointfinal - kf * 4 * largeurImageFinale) = CByte(lacouleurbound_phase.B)
                                RGBValuesFinal(pointfinal - kf * 4 * largeurImageFinale + 1) = CByte(lacouleurbound_phase.G)
                                RGBValuesFinal(pointfinal - kf * 4 * largeurImageFinale + 2) = CByte(lacouleurbound_phase.R)
                                RGBValuesFinal(pointfinal - kf * 4 * largeurImageFinale + 3) = 255
                            Catch ex As Exception

                            End Try
                        Next
                    End If

                End If
            Next

        Next

        pointfinal = -4
        ' When FULLVERSION is False, a third pass lightens pixels by adding to their B, G and R
        ' bytes while leaving alpha as it is.
        If FULLVERSION = False Then
            For jy As Integer = 0 To hauteurImageFinale - 1
                For jx As Integer = 0 To largeurImageFinale - 1
                    pointfinal += 4

                    ' lemask_mapEBSD is indexed by output coordinates jx and jy, so it must cover
                    ' at least largeurImageFinale by hauteurImageFinale.
                    If lemask_mapEBSD(jx, jy) = 0 And jx Mod lemod = 0 Then
                        RGBValuesFinal(pointfinal) = CByte(Math.Min(RGBValuesFinal(pointfinal) + newcoul, 255))
                        RGBValuesFinal(pointfinal + 1) = CByte(Math.Min(RGBValuesFinal(pointfinal + 1) + newcoul, 255))
                        RGBValuesFinal(pointfinal + 2) = CByte(Math.Min(RGBValuesFinal(pointfinal + 2) + newcoul, 255))
                    Else
                        ' With jx = 60 and jy = 110, both remainders mod 50 are 10, which is below
                        ' 15, so the pixel gains 255, 144 and 30 on B, G and R. The literals make
                        ' the sums Integer, and Math.Min caps them at 255 before CByte.
                        If jy Mod 50 < 15 And jx Mod 50 < 15 Then
                            RGBValuesFinal(pointfinal) = CByte(Math.Min(RGBValuesFinal(pointfinal) + 255, 255))
                            RGBValuesFinal(pointfinal + 1) = CByte(Math.Min(RGBValuesFinal(pointfinal + 1) + 144, 255))
                            RGBValuesFinal(pointfinal + 2) = CByte(Math.Min(RGBValuesFinal(pointfinal + 2) + 30, 255))
                        End If
                    End If
                Next
            Next
        End If

        ' Copying back before UnlockBits is what commits the edits to the bitmap; the bitmap is
        ' not disposed here because limage keeps it.
        Runtime.InteropServices.Marshal.Copy(RGBValuesFinal, 0, ptrFinal, RGBValuesFinal.Length)
        finalBitmap.UnlockBits(Finalbmd)
        Finalbmd = Nothing
        RGBValuesFinal = Nothing
        ptrFinal = Nothing
        limage = finalBitmap
        If PGB = True Then fin_PGB()
    End Sub


End Class
