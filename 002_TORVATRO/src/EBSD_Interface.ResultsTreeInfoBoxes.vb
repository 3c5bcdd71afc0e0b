' Fills a results tree with map statistics, shifts the colour intensity of a bitmap, and
' highlights either the grain or the boundary segment under a mouse position. Every tree entry is
' read from form-level values, and the phase selector RES_NUDPhase decides whether per-phase or
' whole-map figures are shown. The intensity change always starts from BytesIni, so that array
' must hold the unmodified bitmap bytes before rescale is called. The two mouse handlers look up
' the grain at a pixel with igrain and then draw over PictureBox1 and Panel43 through temporary
' Graphics objects.
Imports TORVATRO.ModulepublicDeclarations
Imports System.Runtime.InteropServices
Imports System.Windows.Forms.DataVisualization.Charting
Imports System.Drawing.Imaging
Imports System.Drawing.Drawing2D
Imports System.Runtime.CompilerServices
Imports System.Math

Partial Public Class EBSD_Interface
    Inherits System.Windows.Forms.Form

#Region "Variable definitions"


    ' The bytes of the original image
    Private BytesIni() As Byte

    ''' <summary>
    ''' Colour offset used by rescale. Its B, G and R components are added to bytes 0, 1 and 2 of
    ''' each pixel, which in 32bpp ARGB memory order are blue, green and red.
    ''' </summary>
    Private rescalelacouleur As Color
#End Region

    ''' <summary>
    ''' Rebuilds TW_Results from scratch in a fixed section order: Data, Noise Reduction, Grains,
    ''' Neighbors, Boundaries, GND / DCL.
    ''' </summary>
    Private Sub acturesult()

        TW_Results.Nodes.Clear()
        ' nb holds the index of the last top-level node added. Each section raises it and then
        ' adds one node, so Nodes.Item(nb) in the following With block always refers to that new
        ' node.
        Dim nb = -1

        nb = nb + 1
        TW_Results.Nodes.Add("Data")
        With TW_Results.Nodes.Item(nb)
            .Nodes.Add("Nb of pixels: " & lo_EBSD.NbpixX.ToString & " x " & lo_EBSD.NbpixY.ToString & " = " & (lo_EBSD.NbpixX * lo_EBSD.NbpixY).ToString)
            ' Area is pixel count times step size in each direction, in the step's length unit.
            ' For example, 200 pixels at a step of 0.5 gives 100.
            .Nodes.Add("map area: " & (lo_EBSD.NbpixX * lo_EBSD.stepX).ToString & " x " & (lo_EBSD.NbpixY * lo_EBSD.stepY).ToString)
            .Nodes.Add("Step size: " & lo_EBSD.stepX.ToString & " x " & lo_EBSD.stepY.ToString)
            .Nodes.Add("index. rate: " & Math.Round(indexrate, 2).ToString & "%")
            .Nodes.Add("Nb of phases: " & lo_EBSD.Nbphase.ToString)
            ' This node carries one child per phase, listing the lattice lengths a, b and c, then
            ' the angles alpha, beta and gamma.
            Dim wi As TreeNode = .Nodes.Add("Nb. Phases: " & lo_EBSD.Nbphase.ToString())
            ' Phases are indexed from 0 but displayed from 1. With Nbphase = 0 the loop adds no
            ' children.
            For ori = 0 To lo_EBSD.Nbphase - 1
                wi.Nodes.Add((ori + 1).ToString() & ": " & lo_EBSD.les_phases(ori).latt_a.ToString & " ; " & lo_EBSD.les_phases(ori).Latt_b.ToString & " ; " & lo_EBSD.les_phases(ori).latt_c.ToString & "  " & lo_EBSD.les_phases(ori).latt_al.ToString & " ; " & lo_EBSD.les_phases(ori).latt_be.ToString & " ; " & lo_EBSD.les_phases(ori).latt_ga.ToString)
            Next
        End With

        '-----------------
        nb = nb + 1
        TW_Results.Nodes.Add("Noise Reduction")
        With TW_Results.Nodes.Item(nb)
            .Nodes.Add("index. rate after noise red.:")
            .Nodes.Add("Corrected spikes:")
        End With



        '-----------------
        Try
            ' An exception in the Grains or Neighbors sections ends both sections at that point.
            ' Building then resumes at Boundaries, and the tree keeps whatever was already added.
            nb = nb + 1
            TW_Results.Nodes.Add("Grains")
            With TW_Results.Nodes.Item(nb)
                ' A phase value above 0 selects arrays indexed by that phase number. A value of 0
                ' shows the totals for all phases.
                If RES_NUDPhase.Value > 0 Then
                    .Nodes.Add("Nb of grains (Phases:" & RES_NUDPhase.Value.ToString & "): " & nbgrainhase(RES_NUDPhase.Value).ToString)
                    .Nodes.Add("av. grain size (EqCA) (Phases:" & RES_NUDPhase.Value.ToString & ") :   " & Math.Round(AverageGrainSize_phase(RES_NUDPhase.Value), 3).ToString)
                    .Nodes.Add("av. grain size (Surf) (Phases:" & RES_NUDPhase.Value.ToString & "): " & Math.Round(AverageGrainSizeSurf_phase(RES_NUDPhase.Value), 3).ToString)
                Else
                    .Nodes.Add("Nb of grains (All Phases): " & nbgrain.ToString)
                    .Nodes.Add("av. grain size (EqCA) (All Phases): " & Math.Round(AverageGrainSize, 3).ToString)
                    .Nodes.Add("av. grain size (Surf) (All Phases): " & Math.Round(AverageGrainSizeSurf, 3).ToString)
                End If

                ' Line-intercept values for the 3°, 5°, 10° and 15° thresholds, along X and along
                ' Y. They are shown whatever the phase selection.
                .Nodes.Add("Line inter. 3° X/Y: " & Math.Round(Somline3X, 3).ToString & " / " & Math.Round(Somline3Y, 3).ToString)
                .Nodes.Add("Line inter. 5° X/Y: " & Math.Round(somline5X, 3).ToString & " / " & Math.Round(somline5Y, 3).ToString)
                .Nodes.Add("Line inter. 10° X/Y: " & Math.Round(somline10X, 3).ToString & " / " & Math.Round(somline10Y, 3).ToString)
                .Nodes.Add("Line inter. 15° X/Y: " & Math.Round(somline15X, 3).ToString & " / " & Math.Round(somline15Y, 3).ToString)
            End With


        '-----------------
        nb = nb + 1
        TW_Results.Nodes.Add("Neighbors")
        With TW_Results.Nodes.Item(nb)
                .Nodes.Add("Nb of pairs: " & nbpairs.ToString())
                .Nodes.Add("av. nb of Neighbors: " & Math.Round(AvNbNbg, 2).ToString)
                .Nodes.Add("number of triple points: " & nbtriple.ToString)
            .Nodes.Add("number of quadruple points: " & nbquadruple.ToString)
        End With
        Catch ex As Exception
        End Try
        '-----------------
        nb = nb + 1
        TW_Results.Nodes.Add("Boundaries")
        With TW_Results.Nodes.Item(nb)
            .Nodes.Add("av. boundary length:")
            ' Share of boundaries in each misorientation band, rounded to two decimals.
            .Nodes.Add("3° < boundaries < 5° (%): " & Math.Round(bound35, 2).ToString & "%")
            .Nodes.Add("5° < boundaries < 15° (%): " & Math.Round(bound515, 2).ToString & "%")
            .Nodes.Add("boundaries > 15° (%): " & Math.Round(bound15, 2).ToString & "%")
        End With

        '-----------------

        nb = nb + 1
        TW_Results.Nodes.Add("GND / DCL")
        With TW_Results.Nodes.Item(nb)
            ' The per-phase branch runs only when a phase is selected and the per-phase GND
            ' averages exist. Otherwise the whole-map values are shown.
            If RES_NUDPhase.Value > 0 And avGND12_p IsNot Nothing Then

                Dim ob As TreeNode = .Nodes.Add("Average alpha (/[L]):")
                ' "0.##e0" gives one leading digit, up to two decimals and an exponent. For
                ' example, 0.000123456 is shown as "1.23e-4".
                ob.Nodes.Add("a12 / |a12|: " & avGND12_p(RES_NUDPhase.Value).ToString("0.##e0") & " / " & avabsGND12_p(RES_NUDPhase.Value).ToString("0.##e0"))
                ob.Nodes.Add("a13 / |a13|: " & avGND13_p(RES_NUDPhase.Value).ToString("0.##e0") & " / " & avabsGND13_p(RES_NUDPhase.Value).ToString("0.##e0"))
                ob.Nodes.Add("a21 / |a21|: " & avGND21_p(RES_NUDPhase.Value).ToString("0.##e0") & " / " & avabsGND21_p(RES_NUDPhase.Value).ToString("0.##e0"))
                ob.Nodes.Add("a23 / |a23|: " & avGND23_p(RES_NUDPhase.Value).ToString("0.##e0") & " / " & avabsGND23_p(RES_NUDPhase.Value).ToString("0.##e0"))
                ob.Nodes.Add("a33 / |a33|: " & avGND33_p(RES_NUDPhase.Value).ToString("0.##e0") & " / " & avabsGND33_p(RES_NUDPhase.Value).ToString("0.##e0"))
                ob.Nodes.Add("Entrywise norme: " & avnormGND_p(RES_NUDPhase.Value).ToString("0.##e0"))

                Dim mioa As TreeNode = .Nodes.Add("Min / Max alpha (/[L]):")
                mioa.Nodes.Add("a12: " & GND12Min_p(RES_NUDPhase.Value).ToString("0.##e0") & " / " & GND12Max_p(RES_NUDPhase.Value).ToString("0.##e0"))
                mioa.Nodes.Add("a13: " & GND13Min_p(RES_NUDPhase.Value).ToString("0.##e0") & " / " & GND13Max_p(RES_NUDPhase.Value).ToString("0.##e0"))
                mioa.Nodes.Add("a21: " & GND21Min_p(RES_NUDPhase.Value).ToString("0.##e0") & " / " & GND21Max_p(RES_NUDPhase.Value).ToString("0.##e0"))
                mioa.Nodes.Add("a23: " & GND23Min_p(RES_NUDPhase.Value).ToString("0.##e0") & " / " & GND23Max_p(RES_NUDPhase.Value).ToString("0.##e0"))
                mioa.Nodes.Add("a33: " & GND33Min_p(RES_NUDPhase.Value).ToString("0.##e0") & " / " & GND33Max_p(RES_NUDPhase.Value).ToString("0.##e0"))
                mioa.Nodes.Add("Entrywise norme: " & normGNDMin_p(RES_NUDPhase.Value).ToString("0.##e0") & " / " & normGNDMax_p(RES_NUDPhase.Value).ToString("0.##e0"))

                ' Converts the stored fraction to a percentage with three decimals. For example,
                ' 0.12345 becomes "12.345".
                .Nodes.Add("Surface Frac. (%): " & (pourcent_carte_avGND_p(RES_NUDPhase.Value) * 100.0F).ToString("0.000"))

                ' Disclination densities are whole-map values in both branches, so the phase
                ' selection does not change them.
                Dim thor As TreeNode = .Nodes.Add("average disclinations densities (/[L]):")
                thor.Nodes.Add("D13: " & avDCL13_carto.ToString("0.##e0"))
                thor.Nodes.Add("D23: " & avDCL23_carto.ToString("0.##e0"))
                thor.Nodes.Add("D33: " & avDCL33_carto.ToString("0.##e0"))
                ' The norm is sqrt(D13² + D23² + D33²). For example, values of 3, 4 and 0 give 5,
                ' displayed as "5e0".
                thor.Nodes.Add("Entrywise norme: " & Math.Sqrt(Math.Pow(avDCL13_carto, 2) + Math.Pow(avDCL23_carto, 2) + Math.Pow(avDCL33_carto, 2)).ToString("0.##e0"))


            Else
                Dim toti As TreeNode = .Nodes.Add("Average alpha (/[L]):")
                toti.Nodes.Add("a12 / |a12|: " & avGND12.ToString("0.##e0") & " / " & avabsGND12.ToString("0.##e0"))
                toti.Nodes.Add("a13 / |a13|: " & avGND13.ToString("0.##e0") & " / " & avabsGND13.ToString("0.##e0"))
                toti.Nodes.Add("a21 / |a21|: " & avGND21.ToString("0.##e0") & " / " & avabsGND21.ToString("0.##e0"))
                toti.Nodes.Add("a23 / |a23|: " & avGND23.ToString("0.##e0") & " / " & avabsGND23.ToString("0.##e0"))
                toti.Nodes.Add("a33 / |a33|: " & avGND33.ToString("0.##e0") & " / " & avabsGND33.ToString("0.##e0"))
                toti.Nodes.Add("Entrywise norme: " & avnormGND.ToString("0.##e0"))

                Dim coti As TreeNode = .Nodes.Add("Min / Max alpha (/[L]):")
                coti.Nodes.Add("a12: " & GND12Min.ToString("0.##e0") & " / " & GND12Max.ToString("0.##e0"))
                coti.Nodes.Add("a13: " & GND13Min.ToString("0.##e0") & " / " & GND13Max.ToString("0.##e0"))
                coti.Nodes.Add("a21: " & GND21Min.ToString("0.##e0") & " / " & GND21Max.ToString("0.##e0"))
                coti.Nodes.Add("a23: " & GND23Min.ToString("0.##e0") & " / " & GND23Max.ToString("0.##e0"))
                coti.Nodes.Add("a33: " & GND33Min.ToString("0.##e0") & " / " & GND33Max.ToString("0.##e0"))
                coti.Nodes.Add("Entrywise norme: " & normGNDMin.ToString("0.##e0") & " / " & normGNDMax.ToString("0.##e0"))

                .Nodes.Add("Surface Frac. (%): " & (pourcent_carte_avGND * 100.0F).ToString("0.000"))

                Dim thor As TreeNode = .Nodes.Add("average disclinations densities (/[L]):")
                thor.Nodes.Add("D13: " & avDCL13_carto.ToString("0.##e0"))
                thor.Nodes.Add("D23: " & avDCL23_carto.ToString("0.##e0"))
                thor.Nodes.Add("D33: " & avDCL33_carto.ToString("0.##e0"))
                thor.Nodes.Add("Entrywise norme: " & Math.Sqrt(Math.Pow(avDCL13_carto, 2) + Math.Pow(avDCL23_carto, 2) + Math.Pow(avDCL33_carto, 2)).ToString("0.##e0"))

            End If

        End With

        ' nb now equals the index of the last top-level node, so this expands every section.
        For zz = 0 To nb
            If Not TW_Results.Nodes.Item(zz).IsExpanded Then
                TW_Results.Nodes.Item(zz).Expand()
            End If

        Next

    End Sub


    Public Sub initi()

    End Sub

#Region "general change of the intensity of the colors of the image"

    ' changes the intensity of the colors of the image
    Public Sub rescale(ByRef bitmap As Bitmap, ByRef alpha As Single)
        ' Rewrites the blue, green and red bytes of the bitmap as the original bytes plus an
        ' offset, clamped to 0–255.
        Try
            ' Only 32bpp ARGB bitmaps are handled. Other formats, and a null bitmap, return with
            ' no change.
            If bitmap Is Nothing OrElse bitmap.PixelFormat <> PixelFormat.Format32bppArgb Then Exit Sub
            ' BytesIni must hold exactly 4 bytes per pixel. Because every call adds the offset to
            ' these saved bytes, repeated calls do not accumulate.
            If bitmap.Width * bitmap.Height * 4 <> BytesIni.Length Then Exit Sub

            ' Alpha is capped at 255 but has no lower bound, so a negative alpha darkens the
            ' image.
            If alpha > 255 Then alpha = 255

            Dim DonneesBmp As Rectangle = New Rectangle(0, 0, bitmap.Width, bitmap.Height)
            ' Locking gives direct access to the pixel memory. The buffer below is sized from
            ' Stride times height, so its layout matches what is copied back.
            Dim PixelMap As BitmapData = bitmap.LockBits(DonneesBmp, ImageLockMode.ReadWrite, bitmap.PixelFormat)
            Dim bmpNative As IntPtr = PixelMap.Scan0
            Dim Bytes() As Byte = New Byte(PixelMap.Stride * bitmap.Height - 1) {}
            Dim c As Integer
            Marshal.Copy(bmpNative, Bytes, 0, Bytes.Length)

            ' The base offset is alpha scaled by 255 and rounded by CInt. For example, alpha 0.2
            ' gives 51.
            Dim rtmp As Integer = CInt(alpha * 255)
            Dim gtmp As Integer = CInt(alpha * 255)
            Dim btmp As Integer = CInt(alpha * 255)

            ' With alpha 0.2 and a colour B of 10, the byte-0 offset is 61. An original byte of
            ' 200 then gives 261, which is clamped to 255.
            rtmp = rtmp + rescalelacouleur.B
            gtmp = gtmp + rescalelacouleur.G
            btmp = btmp + rescalelacouleur.R

            ' Each of the three loops steps through one channel at byte offsets 0, 1 and 2. Byte
            ' 3, the alpha channel, keeps the value just read from the bitmap.
            For i As Integer = 0 To UBound(Bytes) Step 4
                c = BytesIni(i) + rtmp
                If c > 255 Then c = 255
                If c < 0 Then c = 0
                Bytes(i) = CByte(c)
            Next
            For i As Integer = 1 To UBound(Bytes) Step 4
                c = BytesIni(i) + gtmp
                If c > 255 Then c = 255
                If c < 0 Then c = 0
                Bytes(i) = CByte(c)
            Next
            For i As Integer = 2 To UBound(Bytes) Step 4
                c = BytesIni(i) + btmp
                If c > 255 Then c = 255
                If c < 0 Then c = 0
                Bytes(i) = CByte(c)
            Next

            ' The changed bytes must be copied back before UnlockBits, or the bitmap keeps its old
            ' pixels.
            Marshal.Copy(Bytes, 0, bmpNative, Bytes.Length)
            bitmap.UnlockBits(PixelMap)
            PixelMap = Nothing
            Bytes = Nothing
            bmpNative = IntPtr.Zero
        Catch ex As Exception

        End Try
    End Sub
#End Region

    ''' <summary>
    ''' Tells the JIT compiler neither to inline nor to optimize this method.
    ''' </summary>
    <MethodImpl(MethodImplOptions.NoInlining Or MethodImplOptions.NoOptimization)>
    Public Sub drawinfograin2(ByRef NumPixXlocMouse As Integer, ByRef NumPixYlocMouse As Integer, ByRef ratioInfoGrain As Single)

        Try
            If lo_EBSD.stepX <> 0 Then
                ' Border pixels are excluded, because the coordinate must lie strictly between 0
                ' and Nbpix - 1. For example, with NbpixX = 100, X may range from 1 to 98.
                If NumPixXlocMouse > 0 And NumPixXlocMouse < lo_EBSD.NbpixX - 1 And NumPixYlocMouse > 0 And NumPixYlocMouse < lo_EBSD.NbpixY - 1 Then
                    Me.Cursor = Cursors.WaitCursor
                    '---------------------------------------------------------------
                    Dim myBrushNvxCenter As New SolidBrush(Color.FromArgb(96, 173, 255, 47))
                    Dim myBrushOldCenter As New SolidBrush(Color.FromArgb(255, 255, 0, 0))
                    Dim myPenBordsGrainCour As New Pen(Color.FromArgb(255, 173, 255, 47), 2)

                    Dim myPenBordsGrainCour2 As New Pen(Color.FromArgb(255, 173, 255, 47), 2)


                    ' igrain maps a pixel to a grain number, and 0 means no grain. In that case no
                    ' grain outline or info is drawn.
                    Dim NGr = igrain(NumPixXlocMouse, NumPixYlocMouse)
                    ' Drawing through CreateGraphics goes straight onto the control surface. It
                    ' lasts only until the control next repaints.
                    Dim g1 As Drawing.Graphics = PictureBox1.CreateGraphics
                    If NGr <> 0 Then

                        ' Outlines the grain, marks its cross and number, then writes its info on
                        ' both the picture and Panel43.
                        draw_bord_un_grain(g1, NGr, Color.GhostWhite, True)
                        draw_grain_croix_et_numero(g1, NGr, Color.GhostWhite)
                        Dim g12 As Drawing.Graphics = Panel43.CreateGraphics
                        write_info_grain(g1, NGr, Color.GhostWhite)
                        write_info_grain(g12, NGr, Color.GhostWhite)
                        g12.Dispose()
                    End If

                    If ToolStripBtnNeigh.Checked Then


                        Dim ra = CSng(PictureBox1.BackgroundImage.Width / lo_EBSD.NbpixX)

                        If NbNbg IsNot Nothing Then
                            ' Neighbors.Bin is read in order. Each grain's record holds two
                            ' integers followed by that grain's NbNbg entries. Reading records 1
                            ' through NGr leaves nbb holding the neighbour list of grain NGr; for
                            ' NGr = 3, the records of grains 1, 2 and 3 are read and nbb ends as
                            ' grain 3's list.
                            FileOpen(66, mypath & "\Neighbors.Bin", OpenMode.Binary)

                            Dim dumm As Integer
                            Dim nbb As Integer()

                            For i = 1 To NGr
                                FileGet(66, dumm)
                                FileGet(66, dumm)
                                ' Resizing nbb to the grain's neighbour count makes FileGet read
                                ' exactly that many integers, so the next record starts at the
                                ' right position.
                                ReDim nbb(NbNbg(i) - 1)
                                FileGet(66, nbb)
                            Next

                            FileClose(66)

                            ' Draws each neighbour of the selected grain in the same colour as the
                            ' grain.
                            For i = 1 To NbNbg(NGr)
                                Dim rnd As New Random
                                Dim NLgr = nbb(i - 1)
                                draw_bord_un_grain(g1, NLgr, Color.GhostWhite, True)
                                draw_grain_croix_et_numero(g1, NLgr, Color.GhostWhite)

                            Next


                        End If

                    End If

                    Dim ras = CSng(PictureBox1.BackgroundImage.Height / lo_EBSD.NbpixY / lo_EBSD.stepY)

                    ' Releases the Graphics object and the drawing tools created above. The cursor
                    ' is restored only on this success path.
                    g1.Dispose()
                    myBrushNvxCenter.Dispose()
                    myBrushOldCenter.Dispose()
                    myPenBordsGrainCour.Dispose()
                    myPenBordsGrainCour2.Dispose()
                    Me.Cursor = Cursors.Default
                End If
            End If
        Catch ex As Exception

        End Try

    End Sub


    ''' <summary>
    ''' Finds the boundary segment of the grain under the mouse that passes near the cursor, then
    ''' draws that segment.
    ''' </summary>
    Public Sub drawinfobound(ByRef NumPixXlocMouse As Integer, ByRef NumPixYlocMouse As Integer, ByRef ratioInfoGrain As Single)

        Try
            If lo_EBSD.stepX <> 0 Then
                ' Uses the same border exclusion as drawinfograin2.
                If NumPixXlocMouse > 0 And NumPixXlocMouse < lo_EBSD.NbpixX - 1 And NumPixYlocMouse > 0 And NumPixYlocMouse < lo_EBSD.NbpixY - 1 Then
                    Me.Cursor = Cursors.WaitCursor
                    '---------------------------------------------------------------
                    Dim myBrushNvxCenter As New SolidBrush(Color.FromArgb(96, 173, 255, 47))
                    Dim myBrushOldCenter As New SolidBrush(Color.FromArgb(255, 255, 0, 0))
                    Dim myPenBordsGrainCour As New Pen(Color.FromArgb(255, 173, 255, 47), 2)

                    Dim myPenBordsGrainCour2 As New Pen(Color.FromArgb(255, 173, 255, 47), 2)


                    Dim NGr = igrain(NumPixXlocMouse, NumPixYlocMouse)
                    Dim numjd As Integer
                    Dim trouve As Boolean = False
                    If NGr <> 0 Then
                        ' Scans each boundary segment of grain NGr for a point within ±1 pixel of
                        ' the cursor in both X and Y, which is a 3×3 window. For example, a point
                        ' at (10,20) matches a cursor at (11,19).
                        For i2 = 0 To lesjdg(NGr).Count - 1

                            For i3 = 0 To lesjdg(NGr)(i2).les_points.Count - 1
                                If NumPixXlocMouse <= lesjdg(NGr)(i2).les_points(i3).X + 1 And NumPixXlocMouse >= lesjdg(NGr)(i2).les_points(i3).X - 1 _
                                   And (NumPixYlocMouse <= lesjdg(NGr)(i2).les_points(i3).Y + 1 And NumPixYlocMouse >= lesjdg(NGr)(i2).les_points(i3).Y - 1) Then
                                    numjd = i2
                                    trouve = True
                                    Exit For
                                End If
                            Next
                            ' The inner Exit For leaves only the point loop. trouve then stops the
                            ' segment loop, so numjd keeps the first matching segment.
                            If trouve Then Exit For
                        Next
                    End If


                    ' Nothing is drawn unless a segment was found. The temporary Graphics objects
                    ' are created only in that case.
                    If trouve Then
                        Dim g1 As Drawing.Graphics = PictureBox1.CreateGraphics
                        Dim g12 As Drawing.Graphics = Panel43.CreateGraphics
                        If NGr <> 0 Then
                            draw_grain_croix_et_numero(g1, NGr, Color.GreenYellow)
                        End If


                        Dim ra = CSng(PictureBox1.BackgroundImage.Width / lo_EBSD.NbpixX)


                        If NbNbg IsNot Nothing Then
                            ' Draws segment numjd of grain NGr on both the picture and Panel43,
                            ' but only when neighbour counts are loaded.
                            draw_un_tallaza(g1, g12, NGr, numjd, True)
                        End If

                        g1.Dispose()
                        g12.Dispose()
                    End If
                    ' The brushes and pens are disposed whether or not a segment was found.
                    myBrushNvxCenter.Dispose()
                    myBrushOldCenter.Dispose()
                    myPenBordsGrainCour.Dispose()
                    myPenBordsGrainCour2.Dispose()
                    Me.Cursor = Cursors.Default
                End If
            End If
        Catch ex As Exception

        End Try


    End Sub
End Class
