' Renders two EBSD pixel maps into bitmaps: one fills each grain from igrainTwins with a random
' colour, the other draws a chosen background with twinned grains in DodgerBlue and twin
' boundaries in red. Both methods take the same path: each measurement pixel is enlarged to an
' ifois × ifois block, a BGRA byte copy of a locked bitmap is filled, that buffer goes to a
' boundary-drawing routine, an overlay is applied when FULLVERSION is off, and the bytes are
' copied back, unlocked and stored in limage. Both also refill lescouleurdelamap with one colour
' per measurement pixel, while lesdonneesdelamap is only resized. Non-indexed pixels (phase 0)
' and, optionally, one chosen twin phase override the map-specific colouring.
Imports System.Drawing
Imports System.Windows.Forms.DataVisualization.Charting
Imports System.Runtime.InteropServices

Imports Accord.Controls
Imports Accord.Math
Imports Accord.Math.Optimization.Losses
Imports Accord.Statistics
Imports Accord.Statistics.Analysis
Imports Accord.Statistics.Models.Regression
Imports Accord.Statistics.Models.Regression.Fitting
Imports Accord.Statistics.Models.Regression.Linear


Imports TORVATRO.Public_Functions
Imports TORVATRO.Public_SubFunctions
Imports TORVATRO.ModulepublicDeclarations
Imports Accord.MachineLearning
Imports PureHDF
Imports PureHDF.VOLItems

Partial Public Class MAP
    ''' <summary>
    ''' Colours each indexed pixel by its igrainTwins number, paints non-indexed pixels grey or a
    ''' fixed colour, then adds grain boundaries and stores the bitmap in limage.
    ''' </summary>
    Sub plotlacarteGrainsSansTwins(ifois As Integer, ByRef nomcarto As String, Optional PGB As Boolean = True, Optional ByVal i_step As Integer = 0, Optional ByVal N_step As Integer = 0)
        pathmap = nomcarto

        ' Takes the 10 characters after DirName_TORVATRO and its separator. nomcarto must begin with
        ' that directory and have at least 10 more characters, or Substring throws.
        nommap = nomcarto.Substring(TORVATRO.DirName_TORVATRO.Length + 1, 10)
        leMin = 0
        leMax = 0
        leMinABS = 0
        leMaxABS = 0
        colorbartype = ""
        ' ReDim drops earlier contents; these arrays follow the measurement grid, not the enlarged
        ' bitmap.
        ReDim lesdonneesdelamap(TORVATRO.lo_EBSD.NbpixX - 1, TORVATRO.lo_EBSD.NbpixY - 1)
        ReDim lescouleurdelamap(TORVATRO.lo_EBSD.NbpixX - 1, TORVATRO.lo_EBSD.NbpixY - 1)
        Dim jord, le_pixX, le_pixY As Integer
        Dim lemap(TORVATRO.lo_EBSD.NbpixX, TORVATRO.lo_EBSD.NbpixY) As Single
        Dim bmp As Bitmap
        ' The bitmap is ifois times larger on each axis; with NbpixX = 100, NbpixY = 80 and ifois
        ' = 2 it is 200 × 160 pixels.
        le_pixX = TORVATRO.lo_EBSD.NbpixX * ifois
        le_pixY = TORVATRO.lo_EBSD.NbpixY * ifois
        Dim rect As New Rectangle(0, 0, le_pixX, le_pixY)
        bmp = New Bitmap(le_pixX, le_pixY, Imaging.PixelFormat.Format32bppArgb)
        Dim bmpData As Imaging.BitmapData = bmp.LockBits(rect, Imaging.ImageLockMode.ReadWrite, bmp.PixelFormat)
        Dim ptr As IntPtr = bmpData.Scan0

        ' With 32 bits per pixel the stride is 4 × le_pixX with no row padding, so stepping
        ' iprecedent by 4 walks the buffer row after row without gaps.
        Dim rgbValues As Byte() = New Byte(bmpData.Stride * bmp.Height - 1) {}
        Marshal.Copy(ptr, rgbValues, 0, rgbValues.Length)

        Dim k, iprecedent As Integer
        Dim ii, jj, le_iabs As Integer
        Dim ipixX, ipixY, ipixS As Integer

        ' Starts at -4 so the first += 4 in the loop lands on byte 0.
        iprecedent = -4
        Dim Couleur_grains(TORVATRO.nbgrainTwins - 1) As Color
        ' A new Random on every call gives each grain a different colour each time the map is
        ' drawn.
        Dim Random1 As New Random
        ' Next(32, 255) yields 32..254 per channel, so no grain colour is pure black, which marks
        ' pixels with no grain number.
        For k = 0 To TORVATRO.nbgrainTwins - 1
            Couleur_grains(k) = Color.FromArgb(255, Random1.Next(32, 255), Random1.Next(32, 255), Random1.Next(32, 255))
        Next
        If PGB Then debut_PGB("Plotting Map Gains without Twins", i_step, N_step)
        ' Maps output pixel to measurement pixel: with le_pixX = 200 and ifois = 2, ipixS = 450
        ' gives row 2, column 50, so ipixX = 25, ipixY = 1, and iprecedent = 1800.
        For ipixS = 0 To le_pixY * le_pixX - 1
            If PGB Then active_PGB(ipixS, le_pixY * le_pixX, i_step, N_step)
            jord = Int((ipixS) / (le_pixX))
            ipixX = Int((ipixS) Mod (le_pixX))
            ipixY = Int(jord / ifois)
            ipixX = Int(ipixX / ifois)
            le_iabs = ipixY * TORVATRO.lo_EBSD.NbpixX + ipixX
            iprecedent += 4
            ' Phase 0 marks a non-indexed pixel; it never takes a grain colour.
            If TORVATRO.lo_EBSD.Phase(ipixX, ipixY) = 0 Then
                If EBSD_Interface.RB_non_index_BC.Checked Then
                    ' Clamps band contrast to 0..255 before the Byte writes, e.g. BC = 300 gives
                    ' 255 and BC = -5 gives 0.
                    Dim le_coul As Integer = Math.Max(0.0F, Math.Min(255.0F, TORVATRO.lo_EBSD.BC(ipixX, ipixY)))
                    rgbValues(iprecedent) = le_coul
                    rgbValues(iprecedent + 1) = le_coul
                    rgbValues(iprecedent + 2) = le_coul
                    rgbValues(iprecedent + 3) = 255
                    lescouleurdelamap(ipixX, ipixY) = Color.FromArgb(255, le_coul, le_coul, le_coul)
                Else
                    ' Memory order is B, G, R, A; the alpha comes from Couleur_non_indexed, so
                    ' these pixels need not be opaque.
                    rgbValues(iprecedent) = TORVATRO.Couleur_non_indexed.B
                    rgbValues(iprecedent + 1) = TORVATRO.Couleur_non_indexed.G
                    rgbValues(iprecedent + 2) = TORVATRO.Couleur_non_indexed.R
                    rgbValues(iprecedent + 3) = TORVATRO.Couleur_non_indexed.A
                    lescouleurdelamap(ipixX, ipixY) = Color.FromArgb(TORVATRO.Couleur_non_indexed.A, TORVATRO.Couleur_non_indexed.R, TORVATRO.Couleur_non_indexed.G, TORVATRO.Couleur_non_indexed.B)
                End If
            Else
                ' Pixels whose phase equals the number set in NUD_Twin_phase_color take the button
                ' colour in place of their grain colour.
                If EBSD_Interface.CB_Twin_phase_color.Checked Then
                    Dim twin_color As Color = EBSD_Interface.btn_Twin_phase_color.BackColor
                    If TORVATRO.lo_EBSD.Phase(ipixX, ipixY) = CSng(EBSD_Interface.NUD_Twin_phase_color.Value) Then
                        rgbValues(iprecedent) = twin_color.B
                        rgbValues(iprecedent + 1) = twin_color.G
                        rgbValues(iprecedent + 2) = twin_color.R
                        rgbValues(iprecedent + 3) = 255
                        ' Continue For ends this pixel here, so lescouleurdelamap is written
                        ' first.
                        lescouleurdelamap(ipixX, ipixY) = Color.FromArgb(255, twin_color.R, twin_color.G, twin_color.B)
                        Continue For
                    End If
                End If
                ' Grain numbers are 1-based, so number k takes Couleur_grains(k - 1); values must
                ' not exceed nbgrainTwins.
                If TORVATRO.igrainTwins(ipixX, ipixY) > 0 Then
                    rgbValues(iprecedent) = Couleur_grains(TORVATRO.igrainTwins(ipixX, ipixY) - 1).B
                    rgbValues(iprecedent + 1) = Couleur_grains(TORVATRO.igrainTwins(ipixX, ipixY) - 1).G
                    rgbValues(iprecedent + 2) = Couleur_grains(TORVATRO.igrainTwins(ipixX, ipixY) - 1).R
                    rgbValues(iprecedent + 3) = 255
                Else
                    rgbValues(iprecedent) = 0
                    rgbValues(iprecedent + 1) = 0
                    rgbValues(iprecedent + 2) = 0
                    rgbValues(iprecedent + 3) = 255
                End If
                ' Built from the bytes just written, so the exported colour matches the bitmap.
                lescouleurdelamap(ipixX, ipixY) = Color.FromArgb(rgbValues(iprecedent + 3), rgbValues(iprecedent + 2), rgbValues(iprecedent + 1), rgbValues(iprecedent))
            End If
        Next
        ' The boundary routines draw into the same buffer before it is copied back, so their lines
        ' sit on top of the grain colours.
        If EBSD_Interface.CB_Custom_Bound_All_maps.Checked Then
            plotlesTALLAZA_allmap(rgbValues, le_pixX, le_pixY, ifois)
        Else
            plotlesTALLAZA3_NEW(rgbValues, le_pixX, le_pixY, CSng(EBSD_Interface.NUD_MinBoundAngle.Value), CSng(EBSD_Interface.NUD_MaxBoundAngle.Value), ifois, Color.FromArgb(255, 0, 0, 0), EBSD_Interface.NUD_sizebound.Value)
        End If

        ' Any exception in this block skips the copy-back and UnlockBits, so limage keeps the
        ' image it held before.
        Try
            iprecedent = -4
            ' Brightens every channel of the pixels where the mask is 0 on columns divisible by
            ' lemod, and otherwise tints a 15 × 15 block in each 50 × 50 tile; Math.Min keeps
            ' every sum at or below 255.
            If Not FULLVERSION Then
                For jj = 0 To le_pixY - 1
                    For ii = 0 To le_pixX - 1
                        iprecedent += 4
                        If lemask_mapEBSD(ii, jj) = 0 And ii Mod lemod = 0 Then
                            rgbValues(iprecedent) = Math.Min(rgbValues(iprecedent) + newcoul, 255)
                            rgbValues(iprecedent + 1) = Math.Min(rgbValues(iprecedent + 1) + newcoul, 255)
                            rgbValues(iprecedent + 2) = Math.Min(rgbValues(iprecedent + 2) + newcoul, 255)
                        ElseIf jj Mod 50 < 15 And ii Mod 50 < 15 Then
                            rgbValues(iprecedent) = Math.Min(rgbValues(iprecedent) + 255, 255)
                            rgbValues(iprecedent + 1) = Math.Min(rgbValues(iprecedent + 1) + 144, 255)
                            rgbValues(iprecedent + 2) = Math.Min(rgbValues(iprecedent + 2) + 30, 255)
                        End If
                    Next
                Next
            End If


            ' Copy the RGB values back to the bitmap
            Marshal.Copy(rgbValues, 0, ptr, rgbValues.Length)

            ' Unlock the bits.
            bmp.UnlockBits(bmpData)
            bmpData = Nothing
            rgbValues = Nothing
            ptr = IntPtr.Zero
            limage = bmp

        Catch ex As Exception

        End Try

        ' And binds tighter than Or, so fin_PGB runs when PGB is set on the last step, and also
        ' whenever N_step is 0, even without PGB.
        If PGB And i_step = N_step Or N_step = 0 Then fin_PGB()

    End Sub

    ''' <summary>
    ''' Paints a background chosen in ComboBoxColoringBG, colours grains flagged as twinned in
    ''' DodgerBlue, draws grain boundaries, then traces twin boundaries in red before storing the
    ''' bitmap in limage.
    ''' </summary>
    Sub plotlacarteTwins2(ifois As Integer, ByRef nomcarto As String, Optional PGB As Boolean = True, Optional ByVal i_step As Integer = 0, Optional ByVal N_step As Integer = 0)
        pathmap = nomcarto

        nommap = nomcarto.Substring(TORVATRO.DirName_TORVATRO.Length + 1, 10)
        leMin = 0
        leMax = 0
        leMinABS = 0
        leMaxABS = 0
        colorbartype = ""
        ReDim lesdonneesdelamap(TORVATRO.lo_EBSD.NbpixX - 1, TORVATRO.lo_EBSD.NbpixY - 1)
        ReDim lescouleurdelamap(TORVATRO.lo_EBSD.NbpixX - 1, TORVATRO.lo_EBSD.NbpixY - 1)
        Dim iabs, jord, le_pixX, le_pixY As Integer
        Dim lemap(TORVATRO.lo_EBSD.NbpixX, TORVATRO.lo_EBSD.NbpixY) As Single
        Dim bmp As Bitmap
        le_pixX = TORVATRO.lo_EBSD.NbpixX * ifois
        le_pixY = TORVATRO.lo_EBSD.NbpixY * ifois
        Dim rect As New Rectangle(0, 0, le_pixX, le_pixY)
        bmp = New Bitmap(le_pixX, le_pixY, Imaging.PixelFormat.Format32bppArgb)
        Dim bmpData As Imaging.BitmapData = bmp.LockBits(rect, Imaging.ImageLockMode.ReadWrite, bmp.PixelFormat)
        Dim ptr As IntPtr = bmpData.Scan0

        Dim rgbValues As Byte() = New Byte(bmpData.Stride * bmp.Height - 1) {}
        Marshal.Copy(ptr, rgbValues, 0, rgbValues.Length)

        Dim iprecedent As Integer
        Dim ii, jj, le_iabs As Integer
        Dim ipixX, ipixY, ipixS As Integer

        Dim itwinx, itwiny As Integer

        iprecedent = -4
        If PGB Then debut_PGB("Plotting map of twins", i_step, N_step)
        For ipixS = 0 To le_pixY * le_pixX - 1
            If PGB Then active_PGB(ipixS, le_pixY * le_pixX, i_step, N_step)
            jord = Int((ipixS) / (le_pixX))
            ipixX = Int((ipixS) Mod (le_pixX))
            ipixY = Int(jord / ifois)
            ipixX = Int(ipixX / ifois)
            le_iabs = ipixY * TORVATRO.lo_EBSD.NbpixX + ipixX
            iprecedent += 4
            ' If the selected item matches no case, the pixel keeps the bytes read from the fresh
            ' bitmap, and lescouleurdelamap keeps its value from the ReDim.
            Select Case EBSD_Interface.ComboBoxColoringBG.SelectedItem
                Case "Band Contrast"
                    ' Rounded band contrast goes straight into Bytes, so it must lie in 0..255; a
                    ' value outside that range makes the conversion throw, and nothing in this
                    ' loop catches it.
                    rgbValues(iprecedent) = Math.Round(TORVATRO.lo_EBSD.BC(ipixX, ipixY))
                    rgbValues(iprecedent + 1) = Math.Round(TORVATRO.lo_EBSD.BC(ipixX, ipixY))
                    rgbValues(iprecedent + 2) = Math.Round(TORVATRO.lo_EBSD.BC(ipixX, ipixY))
                    rgbValues(iprecedent + 3) = 255
                    lescouleurdelamap(ipixX, ipixY) = Color.FromArgb(255, Math.Round(TORVATRO.lo_EBSD.BC(ipixX, ipixY)), Math.Round(TORVATRO.lo_EBSD.BC(ipixX, ipixY)), Math.Round(TORVATRO.lo_EBSD.BC(ipixX, ipixY)))
                Case "Band Slope"
                    rgbValues(iprecedent) = Math.Round(TORVATRO.lo_EBSD.BS(ipixX, ipixY))
                    rgbValues(iprecedent + 1) = Math.Round(TORVATRO.lo_EBSD.BS(ipixX, ipixY))
                    rgbValues(iprecedent + 2) = Math.Round(TORVATRO.lo_EBSD.BS(ipixX, ipixY))
                    rgbValues(iprecedent + 3) = 255
                    lescouleurdelamap(ipixX, ipixY) = Color.FromArgb(255, Math.Round(TORVATRO.lo_EBSD.BS(ipixX, ipixY)), Math.Round(TORVATRO.lo_EBSD.BS(ipixX, ipixY)), Math.Round(TORVATRO.lo_EBSD.BS(ipixX, ipixY)))
                Case "M. A. D."
                    ' Scales MAD over its range to 0..255. For example, with MADMin = 0 and MADMax
                    ' = 2, MAD = 1 gives 127.499995, which rounds to 127. The 254.99999 factor
                    ' keeps MAD = MADMax at 255.
                    Dim le_mad As Integer = Math.Round((TORVATRO.lo_EBSD.MAD(ipixX, ipixY) - TORVATRO.lo_EBSD.MADMin) * 254.99999 / (TORVATRO.lo_EBSD.MADMax - TORVATRO.lo_EBSD.MADMin))
                    rgbValues(iprecedent) = le_mad
                    rgbValues(iprecedent + 1) = le_mad
                    rgbValues(iprecedent + 2) = le_mad
                    rgbValues(iprecedent + 3) = 255
                    ' The export colour uses the same scaled value written to the bitmap.
                    lescouleurdelamap(ipixX, ipixY) = Color.FromArgb(255, le_mad, le_mad, le_mad)
                ' Uses the per-pixel IPF colours already held in couleurIPF.
                Case "I. P. F."
                    rgbValues(iprecedent) = TORVATRO.couleurIPF(ipixX, ipixY).B
                    rgbValues(iprecedent + 1) = TORVATRO.couleurIPF(ipixX, ipixY).G
                    rgbValues(iprecedent + 2) = TORVATRO.couleurIPF(ipixX, ipixY).R
                    rgbValues(iprecedent + 3) = 255
                    lescouleurdelamap(ipixX, ipixY) = TORVATRO.couleurIPF(ipixX, ipixY)
                Case "Custom Color..."
                    rgbValues(iprecedent) = TORVATRO.lacouleurduBG.B
                    rgbValues(iprecedent + 1) = TORVATRO.lacouleurduBG.G
                    rgbValues(iprecedent + 2) = TORVATRO.lacouleurduBG.R
                    rgbValues(iprecedent + 3) = 255
                    lescouleurdelamap(ipixX, ipixY) = TORVATRO.lacouleurduBG

            End Select


            ' Non-indexed pixels replace whichever background was just written.
            If TORVATRO.lo_EBSD.Phase(ipixX, ipixY) = 0 Then
                If EBSD_Interface.RB_non_index_BC.Checked Then
                    Dim le_coul As Integer = Math.Max(0.0F, Math.Min(255.0F, TORVATRO.lo_EBSD.BC(ipixX, ipixY)))
                    rgbValues(iprecedent) = le_coul
                    rgbValues(iprecedent + 1) = le_coul
                    rgbValues(iprecedent + 2) = le_coul
                    rgbValues(iprecedent + 3) = 255
                    lescouleurdelamap(ipixX, ipixY) = Color.FromArgb(255, le_coul, le_coul, le_coul)
                Else
                    rgbValues(iprecedent) = TORVATRO.Couleur_non_indexed.B
                    rgbValues(iprecedent + 1) = TORVATRO.Couleur_non_indexed.G
                    rgbValues(iprecedent + 2) = TORVATRO.Couleur_non_indexed.R
                    rgbValues(iprecedent + 3) = TORVATRO.Couleur_non_indexed.A
                    lescouleurdelamap(ipixX, ipixY) = Color.FromArgb(TORVATRO.Couleur_non_indexed.A, TORVATRO.Couleur_non_indexed.R, TORVATRO.Couleur_non_indexed.G, TORVATRO.Couleur_non_indexed.B)
                End If
            Else
                ' The twin phase colour has priority over the DodgerBlue flag; Continue For skips
                ' the grain check.
                If EBSD_Interface.CB_Twin_phase_color.Checked Then
                    Dim twin_color As Color = EBSD_Interface.btn_Twin_phase_color.BackColor
                    If TORVATRO.lo_EBSD.Phase(ipixX, ipixY) = CSng(EBSD_Interface.NUD_Twin_phase_color.Value) Then
                        rgbValues(iprecedent) = twin_color.B
                        rgbValues(iprecedent + 1) = twin_color.G
                        rgbValues(iprecedent + 2) = twin_color.R
                        rgbValues(iprecedent + 3) = 255
                        lescouleurdelamap(ipixX, ipixY) = Color.FromArgb(255, twin_color.R, twin_color.G, twin_color.B)
                        Continue For
                    End If
                End If
                ' Flag_Gr_Twin is indexed by the grain number itself, unlike Couleur_grains;
                ' AndAlso keeps it from being read for grain numbers of 0 or below. Unflagged
                ' indexed pixels keep the background.
                If TORVATRO.igrain(ipixX, ipixY) > 0 AndAlso TORVATRO.Flag_Gr_Twin(TORVATRO.igrain(ipixX, ipixY)) = 1 Then
                    rgbValues(iprecedent) = Color.DodgerBlue.B
                    rgbValues(iprecedent + 1) = Color.DodgerBlue.G
                    rgbValues(iprecedent + 2) = Color.DodgerBlue.R
                    rgbValues(iprecedent + 3) = 255
                    lescouleurdelamap(ipixX, ipixY) = Color.DodgerBlue
                End If
            End If
        Next
        ' Grain boundaries come before the twin pass, so red twin lines are drawn over them.
        If EBSD_Interface.CB_Custom_Bound_All_maps.Checked Then
            plotlesTALLAZA_allmap(rgbValues, le_pixX, le_pixY, ifois)
        Else
            plotlesTALLAZA3_NEW(rgbValues, le_pixX, le_pixY, CSng(EBSD_Interface.NUD_MinBoundAngle.Value), CSng(EBSD_Interface.NUD_MaxBoundAngle.Value), ifois, Color.FromArgb(255, 0, 0, 0), EBSD_Interface.NUD_sizebound.Value)
        End If


        ' Second pass over the enlarged image; tthetatwins is indexed by the measurement pixel
        ' number le_iabs, with column 0 for a twin edge along x and column 1 along y.
        iprecedent = -4
        For ipixS = 0 To le_pixY * le_pixX - 1
            jord = Int((ipixS) / (le_pixX))
            iabs = Int((ipixS) Mod (le_pixX))
            ipixY = Int(jord / ifois)
            ipixX = Int(iabs / ifois)
            le_iabs = ipixY * TORVATRO.lo_EBSD.NbpixX + ipixX
            iprecedent += 4
            ' TAI is read from NUD_sizebound and then set to 1, so each loop below paints only the
            ' current pixel.
            Dim TAI As Integer = CInt(EBSD_Interface.NUD_sizebound.Value)
            TAI = 1
            ' Only the last column of each block is painted, e.g. with ifois = 3 the columns 2, 5,
            ' 8, giving a one-pixel line on the block's right edge.
            If TORVATRO.tthetatwins(le_iabs, 0) = 1 And (iabs + 1) Mod ifois = 0 Then
                For itwinx = 0 To TAI - 1
                    Try
                        ' 0, 0, 255, 255 in B, G, R, A order is opaque red; the Try skips writes
                        ' that would fall outside the buffer.
                        rgbValues(iprecedent + itwinx * 4) = 0
                        rgbValues(iprecedent + itwinx * 4 + 1) = 0
                        rgbValues(iprecedent + itwinx * 4 + 2) = 255
                        rgbValues(iprecedent + itwinx * 4 + 3) = 255
                    Catch ex As Exception

                    End Try

                Next
            End If
            ' Same rule on rows: only the last row of each block is painted; each itwiny step
            ' moves 4 × le_pixX bytes, one image row down.
            If TORVATRO.tthetatwins(le_iabs, 1) = 1 And (jord + 1) Mod ifois = 0 Then
                For itwiny = 0 To TAI - 1
                    Try
                        rgbValues(iprecedent + itwiny * 4 * le_pixX) = 0
                        rgbValues(iprecedent + itwiny * 4 * le_pixX + 1) = 0
                        rgbValues(iprecedent + itwiny * 4 * le_pixX + 2) = 255
                        rgbValues(iprecedent + itwiny * 4 * le_pixX + 3) = 255
                    Catch ex As Exception

                    End Try

                Next
            End If
        Next



        ' Same overlay and copy-back as the grain map; an exception here leaves the bitmap locked
        ' and limage unchanged.
        Try
            iprecedent = -4
            If Not FULLVERSION Then
                For jj = 0 To le_pixY - 1
                    For ii = 0 To le_pixX - 1
                        iprecedent += 4
                        If lemask_mapEBSD(ii, jj) = 0 And ii Mod lemod = 0 Then
                            rgbValues(iprecedent) = Math.Min(rgbValues(iprecedent) + newcoul, 255)
                            rgbValues(iprecedent + 1) = Math.Min(rgbValues(iprecedent + 1) + newcoul, 255)
                            rgbValues(iprecedent + 2) = Math.Min(rgbValues(iprecedent + 2) + newcoul, 255)
                        ElseIf jj Mod 50 < 15 And ii Mod 50 < 15 Then
                            rgbValues(iprecedent) = Math.Min(rgbValues(iprecedent) + 255, 255)
                            rgbValues(iprecedent + 1) = Math.Min(rgbValues(iprecedent + 1) + 144, 255)
                            rgbValues(iprecedent + 2) = Math.Min(rgbValues(iprecedent + 2) + 30, 255)
                        End If
                    Next
                Next
            End If


            ' Copy the RGB values back to the bitmap
            Marshal.Copy(rgbValues, 0, ptr, rgbValues.Length)

            ' Unlock the bits.
            bmp.UnlockBits(bmpData)
            bmpData = Nothing
            rgbValues = Nothing
            ptr = IntPtr.Zero
            limage = bmp

        Catch ex As Exception

        End Try

        ' As in the grain map, this is (PGB And last step) Or N_step = 0.
        If PGB And i_step = N_step Or N_step = 0 Then fin_PGB()

    End Sub

End Class
