' Renders grain maps as 32-bit ARGB bitmaps, enlarged by an integer factor, in three variants. The
' first uses the class's own grain labels and random per-grain colours. The PCA variant colours
' grains by cluster label and can also shade them by a per-grain quality value, and the batch
' variant takes all arrays as arguments and writes a PNG. Each method locks a new bitmap, copies
' its bytes into a managed BGRA buffer, maps every output pixel back to a source pixel and picks
' its colour from phase, band contrast and grain label under interface options. It then overlays
' boundaries and, outside FULLVERSION, a grid, copies the buffer back and unlocks it before the
' bitmap becomes limage; lesdonneesdelamap and lescouleurdelamap keep the label and colour per
' source pixel.
Imports System.Drawing.Imaging
Imports System.Runtime.InteropServices

Partial Public Class MAP

    ''' <summary>
    ''' Builds the grain-label map for the current data: ifois is the pixel magnification, nomcarto
    ''' the map path, and PGB, i_step and N_step drive the progress bar across a multi-step run.
    ''' Colours come from a new Random on each call, so the same grain gets a different colour each
    ''' time the map is redrawn.
    ''' </summary>
    Public Sub faitunemapgrain(ByVal ifois As Integer, ByRef nomcarto As String, Optional ByVal PGB As Boolean = True, Optional i_step As Integer = 0, Optional N_step As Integer = 0)

        Dim ConvTmp As Byte
        Dim couleur2 As System.Drawing.Color
        Dim couleur3 As System.Drawing.Color = System.Drawing.Color.White

        pathmap = nomcarto
        ' Skips DirName_TORVATRO plus one character and keeps the next 10. nomcarto must be at least
        ' DirName_TORVATRO.Length + 11 characters long, or Substring throws
        ' ArgumentOutOfRangeException.
        nommap = nomcarto.Substring(DirName_TORVATRO.Length + 1, 10)
        ' Min, max and colour-bar type are cleared so no value scale from a previous map stays
        ' attached to this one.
        Me.leMin = 0
        Me.leMax = 0
        Me.leMinABS = 0
        Me.leMaxABS = 0
        colorbartype = ""

        ' Both per-pixel arrays are at source resolution and indexed (column, row), not at the
        ' magnified size of the bitmap.
        ReDim Me.lesdonneesdelamap(lo_EBSD.NbpixX - 1, lo_EBSD.NbpixY - 1)
        ReDim Me.lescouleurdelamap(lo_EBSD.NbpixX - 1, lo_EBSD.NbpixY - 1)
        ' --------  preparation de l'objet map et de son bitmap ---------------

        Dim laveleurX As Integer = lo_EBSD.NbpixX
        Dim laveleurY As Integer = lo_EBSD.NbpixY
        Dim CarteDensite(laveleurX, laveleurY) As Single

        ' Each source pixel becomes an ifois by ifois block; for example a 200 by 150 scan with
        ' ifois 3 gives a 600 by 450 bitmap.
        Dim SizeX As Integer = laveleurX * ifois
        Dim SizeY As Integer = laveleurY * ifois
        Dim monRectangle As New Rectangle(0, 0, SizeX, SizeY)


        Dim MonBitMap As New Bitmap(SizeX, SizeY, PixelFormat.Format32bppArgb)

        Dim Dataimage As BitmapData =
      MonBitMap.LockBits(monRectangle, ImageLockMode.ReadWrite,
      MonBitMap.PixelFormat)

        Dim CarteNewCouleur As IntPtr =
         Dataimage.Scan0

        ' For Format32bppArgb each row is exactly 4 × SizeX bytes, so the buffer holds SizeX ×
        ' SizeY pixels packed back to back in B, G, R, A order, which is why compteurpix can
        ' simply advance by 4 per pixel.
        Dim Octet(((Dataimage.Stride * MonBitMap.Height)) - 1) As Byte

        ' The copy-in fills the buffer from the new bitmap; the pixel loop then overwrites all
        ' four bytes of every pixel.
        Marshal.Copy(CarteNewCouleur, Octet, 0, Octet.Length)

        Dim i, j, i_orig, j_orig As Integer


        ' associate a color to each grain for bc plots
        Dim compteurpix As Integer = -4
        ' One colour per grain, indexed by grain label minus one, so labels are expected in
        ' 1..nbgrain; a label above nbgrain raises IndexOutOfRangeException in the pixel loop.
        Dim labelscolor(nbgrain - 1) As Color
        Dim generateur As New Random
        Dim couleur As Color

        For m = 0 To nbgrain - 1
            ' Random.Next excludes its upper bound, so each channel lies in 32..254 and the base
            ' colour is never pure black.
            couleur = Color.FromArgb(255, generateur.Next(32, 255), generateur.Next(32, 255), generateur.Next(32, 255))
            ' The alpha channel of this result is used in the pixel loop as the weight of the
            ' grain colour against band contrast.
            labelscolor(m) = degradecolorbarideal(0, 1, 3 / 4, couleur, 2)
        Next

        ' The bar is advanced once per output pixel, so its total is SizeX × SizeY, not the source
        ' pixel count.
        If PGB Then debut_PGB("Plotting Grains Map", i_step, N_step)
        For ipix As Integer = 0 To SizeY * SizeX - 1

            If PGB Then active_PGB(ipix, SizeY * SizeX, i_step, N_step)
            ' Output pixel ipix lies on row j and column tempint; Int of a floating division
            ' floors, and dividing both by ifois gives source row i and source column i_orig.
            ' Example: SizeX 600, ifois 3, ipix 1805 gives j 3 and tempint 5, hence source row 1,
            ' column 1.
            j = Int(ipix / SizeX)
            Dim tempint As Integer = Int(ipix Mod (SizeX))
            i = Int(j / ifois)
            i_orig = Int(tempint / ifois)


            Dim wdata As Integer = lo_EBSD.NbpixX
            compteurpix += 4

            ' Written ifois² times per source pixel with the same value, since nothing stored here
            ' depends on the position inside the block.
            Me.lesdonneesdelamap(i_orig, i) = igrain(i_orig, i)

            ' Colour precedence per pixel: phase 0 is non-indexed; then the highlighted phase;
            ' then phases other than the one chosen in NUD_phase_grains fall back to grey band
            ' contrast; then grains with a label above 0 get their blended colour; any other label
            ' is black.
            If lo_EBSD.Phase(i_orig, i) = 0 Then
                If EBSD_Interface.RB_non_index_BC.Checked Then
                    ' Band contrast is clamped to 0..255 before narrowing to Byte, so 300 becomes
                    ' 255 and -5 becomes 0 and the conversion cannot overflow.
                    ConvTmp = Math.Max(0, Math.Min(255, lo_EBSD.BC(i_orig, i)))
                    Octet(compteurpix) = ConvTmp    'b
                    Octet(compteurpix + 1) = ConvTmp    'g
                    Octet(compteurpix + 2) = ConvTmp    'r
                    Octet(compteurpix + 3) = 255    'a
                    Me.lescouleurdelamap(i_orig, i) = System.Drawing.Color.FromArgb(255, ConvTmp, ConvTmp, ConvTmp) ' a r g b
                Else
                    ' The non-indexed colour keeps its own alpha, so these pixels can be partly
                    ' transparent while the other branches write alpha 255.
                    Octet(compteurpix) = Couleur_non_indexed.B
                    Octet(compteurpix + 1) = Couleur_non_indexed.G
                    Octet(compteurpix + 2) = Couleur_non_indexed.R
                    Octet(compteurpix + 3) = Couleur_non_indexed.A
                    Me.lescouleurdelamap(i_orig, i) = System.Drawing.Color.FromArgb(Couleur_non_indexed.A, Couleur_non_indexed.R, Couleur_non_indexed.G, Couleur_non_indexed.B) ' a r g b
                End If
            Else ' pixel indexed 

                'if we to show one phase (then make mesgrain 
                If EBSD_Interface.CB_show_phase_grain.Checked Then
                    Dim Couleurofphase_to_show As Color = EBSD_Interface.btn_show_phase_grain.BackColor

                    If lo_EBSD.Phase(i_orig, i) = EBSD_Interface.NUD_show_phase_grain.Value Then
                        Octet(compteurpix) = Couleurofphase_to_show.B    'b
                        Octet(compteurpix + 1) = Couleurofphase_to_show.G    'g
                        Octet(compteurpix + 2) = Couleurofphase_to_show.R    'r
                        Octet(compteurpix + 3) = 255    'a
                        ' A match paints the button colour and jumps past every later rule, so the
                        ' highlight wins over the phase filter and the grain colours.
                        GoTo FINTRAITEMENTPIXEL
                    End If
                End If

                ' Zero in NUD_phase_grains means no filter; otherwise pixels of any other phase
                ' are shown as grey band contrast. AndAlso skips the phase comparison when the
                ' filter is zero.
                If EBSD_Interface.NUD_phase_grains.Value > 0 AndAlso lo_EBSD.Phase(i_orig, i) <> EBSD_Interface.NUD_phase_grains.Value Then
                    ConvTmp = Math.Max(0, Math.Min(255, lo_EBSD.BC(i_orig, i)))
                    Octet(compteurpix) = ConvTmp    'b
                    Octet(compteurpix + 1) = ConvTmp    'g
                    Octet(compteurpix + 2) = ConvTmp    'r
                    Octet(compteurpix + 3) = 255    'a

                ElseIf igrain(i_orig, i) > 0 Then
                    couleur2 = labelscolor(igrain(i_orig, i) - 1)

                    ' Weight poids = alpha / 255 of the grain colour: alpha 255 shows the pure
                    ' grain colour, alpha 0 shows pure grey at BC + 1.
                    Dim poids As Single = couleur2.A / 255
                    Dim az As Single = lo_EBSD.BC(i_orig, i) + 1
                    Dim bz As Single = couleur2.G
                    Dim cz As Single = couleur2.R
                    Dim dz As Single = couleur2.B

                    ' Each channel mixes with the same grey; r32 carries the blue channel and b32
                    ' the red, matching the byte slots they fill. Example with poids 0.75, grain B
                    ' 200 and BC 99: 200 × 0.75 + 100 × 0.25 = 175.
                    Dim r32 As Int32 = dz * poids + az * (1 - poids)
                    Dim g32 As Int32 = bz * poids + az * (1 - poids)
                    Dim b32 As Int32 = cz * poids + az * (1 - poids)

                    ' Values above 255, which occur when BC + 1 exceeds 255, are replaced by the
                    ' channel of white, which is 255.
                    If r32 > 255 Then
                        Octet(compteurpix) = couleur3.B
                    Else
                        Octet(compteurpix) = r32 'b
                    End If
                    If g32 > 255 Then
                        Octet(compteurpix + 1) = couleur3.G
                    Else
                        Octet(compteurpix + 1) = g32 'g 
                    End If
                    If b32 > 255 Then
                        Octet(compteurpix + 2) = couleur3.R
                    Else
                        Octet(compteurpix + 2) = b32 'r
                    End If

                    Octet(compteurpix + 3) = 255 'a
                Else
                    ' An indexed pixel whose label is 0 or below is drawn opaque black.
                    Octet(compteurpix) = 0 'b
                    Octet(compteurpix + 1) = 0  'g
                    Octet(compteurpix + 2) = 0  'r
                    Octet(compteurpix + 3) = 255    'a
                End If

            End If
FINTRAITEMENTPIXEL:

            ' Rebuilds the colour from the final BGRA bytes for every branch, including the GoTo
            ' jump, so lescouleurdelamap matches the bitmap before boundaries and grid are added
            ' on top.
            Me.lescouleurdelamap(i_orig, i) = System.Drawing.Color.FromArgb(Octet(compteurpix + 3), Octet(compteurpix + 2), Octet(compteurpix + 1), Octet(compteurpix)) ' a r g b


        Next

        'plot custom bound !!!!!!!!!!!!!
        If EBSD_Interface.CB_Custom_Bound_All_maps.Checked Then
            ' Boundaries are drawn into the same byte buffer after the colour pass, so they cover
            ' grain colours; the custom boundary option takes precedence over the grain-size
            ' boundary option.
            plotlesTALLAZA_allmap(Octet, SizeX, SizeY, ifois)
        ElseIf EBSD_Interface.CB_GB_GRAINSIZE.Checked Then
            plotlesTALLAZA3_NEW(Octet, SizeX, SizeY, EBSD_Interface.NUD_minAngleGrain.Value, EBSD_Interface.NUD_MaxBoundAngle.Value, ifois, EBSD_Interface.btn_tallaza_color_GRAINSIZE.BackColor, EBSD_Interface.NUD_sizebound.Value)
        End If

        ' ----------------------print the grid 
        Dim comptoctet As Integer = -4
        ' The grid works in output-bitmap coordinates and reuses the loop variables: here j is the
        ' column and i the row.
        If FULLVERSION = False Then
            For i = 0 To SizeY - 1
                For j = 0 To SizeX - 1
                    comptoctet += 4
                    ' Where the mask is 0, every lemod-th column is lightened by newcoul per
                    ' channel; Math.Min caps the sum at 255 before it is stored back into the
                    ' byte. lemask_mapEBSD must span at least SizeX by SizeY.
                    If lemask_mapEBSD(j, i) = 0 And j Mod lemod = 0 Then
                        Octet(comptoctet) = Math.Min(Octet(comptoctet) + newcoul, 255) 'b
                        Octet(comptoctet + 1) = Math.Min(Octet(comptoctet + 1) + newcoul, 255) 'g
                        Octet(comptoctet + 2) = Math.Min(Octet(comptoctet + 2) + newcoul, 255) 'r
                    Else
                        ' Elsewhere, 15 by 15 squares repeating every 50 pixels get B +255, G
                        ' +144, R +30, capped; for example row 60, column 10 is tinted because 60
                        ' mod 50 = 10 and 10 mod 50 = 10 are both below 15.
                        If i Mod 50 < 15 And j Mod 50 < 15 Then
                            Octet(comptoctet) = Math.Min(Octet(comptoctet) + 255, 255) 'b
                            Octet(comptoctet + 1) = Math.Min(Octet(comptoctet + 1) + 144, 255) 'g
                            Octet(comptoctet + 2) = Math.Min(Octet(comptoctet + 2) + 30, 255) 'r
                        End If
                    End If
                Next
            Next
        End If

        ' And binds tighter than Or, so this reads (PGB And N_step = i_step) Or N_step = 0: with
        ' N_step 0 the bar is closed even when PGB is False.
        If PGB And N_step = i_step Or N_step = 0 Then fin_PGB()
        ' ---------------------- application des couleurs propres à la colormap-------------------------
        Try

            ' The buffer must be copied back before UnlockBits, because Scan0 is only valid while
            ' the bits are locked.
            Marshal.Copy(Octet, 0, CarteNewCouleur, Octet.Length)

            ' If the copy-back or unlock throws, the exception is discarded and limage keeps its
            ' previous value.
            MonBitMap.UnlockBits(Dataimage)
            Dataimage = Nothing
            Octet = Nothing
            CarteNewCouleur = Nothing

            'ippBitMap ,-----> copie dans la grande image
            Me.limage = MonBitMap
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Batch variant that receives labels, phase, band contrast, dimensions and per-grain cluster
    ''' labels letab as arguments instead of reading lo_EBSD and the class's arrays, and saves the
    ''' result as a PNG at nomcarto. The nbgrain and igrain parameters shadow any class members of
    ''' the same names for the whole body.
    ''' </summary>
    Public Sub faitunemapgrain_PCA_batch(ByVal nbgrain As Integer, ByVal igrain(,) As Integer, ByVal Phase(,) As Single,
                                         ByVal BC(,) As Single, ByVal nbpixX As Integer, ByVal nbpixY As Integer,
                                         ByVal letab() As Integer, ByVal ifois As Integer, ByRef nomcarto As String, Optional ByVal PGB As Boolean = True,
                                         Optional i_step As Integer = 0, Optional N_step As Integer = 0)

        Dim ConvTmp As Byte
        Dim couleur2 As System.Drawing.Color
        Dim couleur3 As System.Drawing.Color = System.Drawing.Color.White

        pathmap = nomcarto
        ' Same length rule as in faitunemapgrain: nomcarto needs at least DirName_TORVATRO.Length
        ' + 11 characters.
        nommap = nomcarto.Substring(DirName_TORVATRO.Length + 1, 10)
        Me.leMin = 0
        Me.leMax = 0
        Me.leMinABS = 0
        Me.leMaxABS = 0
        colorbartype = ""

        ' Sized from the nbpixX and nbpixY arguments; igrain, Phase and BC must be at least that
        ' large and are indexed (column, row).
        ReDim Me.lesdonneesdelamap(nbpixX - 1, nbpixY - 1)
        ReDim Me.lescouleurdelamap(nbpixX - 1, nbpixY - 1)
        ' --------  preparation de l'objet map et de son bitmap ---------------

        Dim laveleurX As Integer = nbpixX
        Dim laveleurY As Integer = nbpixY
        Dim CarteDensite(laveleurX, laveleurY) As Single

        Dim SizeX As Integer = laveleurX * ifois
        Dim SizeY As Integer = laveleurY * ifois
        Dim monRectangle As New Rectangle(0, 0, SizeX, SizeY)


        Dim MonBitMap As New Bitmap(SizeX, SizeY, PixelFormat.Format32bppArgb)

        Dim Dataimage As BitmapData =
      MonBitMap.LockBits(monRectangle, ImageLockMode.ReadWrite,
      MonBitMap.PixelFormat)

        Dim CarteNewCouleur As IntPtr =
         Dataimage.Scan0

        Dim Octet(((Dataimage.Stride * MonBitMap.Height)) - 1) As Byte

        Marshal.Copy(CarteNewCouleur, Octet, 0, Octet.Length)

        Dim i, j, i_orig, j_orig As Integer


        ' associate a color to each grain for bc plots
        Dim compteurpix As Integer = -4
        Dim labelscolor(nbgrain - 1) As Color
        Dim generateur As New Random
        Dim couleur As Color

        For m = 0 To nbgrain - 1
            couleur = Color.FromArgb(255, generateur.Next(32, 255), generateur.Next(32, 255), generateur.Next(32, 255))
            labelscolor(m) = degradecolorbarideal(0, 1, 3 / 4, couleur, 2)

            ' The colour used is the one from the cluster label letab(m), so letab needs at least
            ' nbgrain entries and each value must be a valid index into labels_clusters_couleurs.
            labelscolor(m) = labels_clusters_couleurs(letab(m))
            labelscolor(m) = labels_clusters_couleurs(letab(m))
        Next

        If PGB Then debut_PGB("Plotting Grains Map", i_step, N_step)
        For ipix As Integer = 0 To SizeY * SizeX - 1

            If PGB Then active_PGB(ipix, SizeY * SizeX, i_step, N_step)
            j = Int(ipix / SizeX)
            Dim tempint As Integer = Int(ipix Mod (SizeX))
            i = Int(j / ifois)
            i_orig = Int(tempint / ifois)


            compteurpix += 4

            Me.lesdonneesdelamap(i_orig, i) = igrain(i_orig, i)

            ' Same colour precedence as faitunemapgrain, but reading the Phase, BC and igrain
            ' arguments.
            If Phase(i_orig, i) = 0 Then
                If EBSD_Interface.RB_non_index_BC.Checked Then
                    ConvTmp = Math.Max(0, Math.Min(255, BC(i_orig, i)))
                    Octet(compteurpix) = ConvTmp    'b
                    Octet(compteurpix + 1) = ConvTmp    'g
                    Octet(compteurpix + 2) = ConvTmp    'r
                    Octet(compteurpix + 3) = 255    'a
                    Me.lescouleurdelamap(i_orig, i) = System.Drawing.Color.FromArgb(255, ConvTmp, ConvTmp, ConvTmp) ' a r g b
                Else
                    Octet(compteurpix) = Couleur_non_indexed.B
                    Octet(compteurpix + 1) = Couleur_non_indexed.G
                    Octet(compteurpix + 2) = Couleur_non_indexed.R
                    Octet(compteurpix + 3) = Couleur_non_indexed.A
                    Me.lescouleurdelamap(i_orig, i) = System.Drawing.Color.FromArgb(Couleur_non_indexed.A, Couleur_non_indexed.R, Couleur_non_indexed.G, Couleur_non_indexed.B) ' a r g b
                End If
            Else ' pixel indexed 


                'if we to show one phase (then make mesgrain 
                If EBSD_Interface.CB_show_phase_grain.Checked Then
                    Dim Couleurofphase_to_show As Color = EBSD_Interface.btn_show_phase_grain.BackColor

                    If Phase(i_orig, i) = EBSD_Interface.NUD_show_phase_grain.Value Then
                        Octet(compteurpix) = Couleurofphase_to_show.B    'b
                        Octet(compteurpix + 1) = Couleurofphase_to_show.G    'g
                        Octet(compteurpix + 2) = Couleurofphase_to_show.R    'r
                        Octet(compteurpix + 3) = 255    'a
                        GoTo FINTRAITEMENTPIXEL
                    End If
                End If

                If EBSD_Interface.NUD_phase_grains.Value > 0 AndAlso Phase(i_orig, i) <> EBSD_Interface.NUD_phase_grains.Value Then
                    ConvTmp = Math.Max(0, Math.Min(255, BC(i_orig, i)))
                    Octet(compteurpix) = ConvTmp    'b
                    Octet(compteurpix + 1) = ConvTmp    'g
                    Octet(compteurpix + 2) = ConvTmp    'r
                    Octet(compteurpix + 3) = 255    'a

                ElseIf igrain(i_orig, i) > 0 And EBSD_PCA.cb_bcsuper_phase.Checked Then
                    couleur2 = labelscolor(igrain(i_orig, i) - 1)

                    ' Blending happens only when cb_bcsuper_phase is checked, with a fixed weight
                    ' of one half; for example cluster B 200 and BC 99 give 200 × 0.5 + 100 × 0.5
                    ' = 150.
                    Dim poids As Single = 1 / 2
                    Dim az As Single = BC(i_orig, i) + 1
                    Dim bz As Single = couleur2.G
                    Dim cz As Single = couleur2.R
                    Dim dz As Single = couleur2.B

                    Dim r32 As Int32 = dz * poids + az * (1 - poids)
                    Dim g32 As Int32 = bz * poids + az * (1 - poids)
                    Dim b32 As Int32 = cz * poids + az * (1 - poids)

                    If r32 > 255 Then
                        Octet(compteurpix) = couleur3.B
                    Else
                        Octet(compteurpix) = r32 'b
                    End If
                    If g32 > 255 Then
                        Octet(compteurpix + 1) = couleur3.G
                    Else
                        Octet(compteurpix + 1) = g32 'g 
                    End If
                    If b32 > 255 Then
                        Octet(compteurpix + 2) = couleur3.R
                    Else
                        Octet(compteurpix + 2) = b32 'r
                    End If

                    Octet(compteurpix + 3) = 255 'a

                ElseIf igrain(i_orig, i) > 0 Then
                    ' Without the blend option, labelled grains show their flat cluster colour at
                    ' full opacity.
                    Octet(compteurpix) = labelscolor(igrain(i_orig, i) - 1).B 'b
                    Octet(compteurpix + 1) = labelscolor(igrain(i_orig, i) - 1).G 'g
                    Octet(compteurpix + 2) = labelscolor(igrain(i_orig, i) - 1).R 'r
                    Octet(compteurpix + 3) = 255    'a
                Else
                    Octet(compteurpix) = 0 'b
                    Octet(compteurpix + 1) = 0  'g
                    Octet(compteurpix + 2) = 0  'r
                    Octet(compteurpix + 3) = 255    'a
                End If

            End If
FINTRAITEMENTPIXEL:

            Me.lescouleurdelamap(i_orig, i) = Color.FromArgb(Octet(compteurpix + 3), Octet(compteurpix + 2), Octet(compteurpix + 1), Octet(compteurpix)) ' a r g b


        Next

        'plot custom bound !!!!!!!!!!!!!
        If EBSD_Interface.CB_Custom_Bound_All_maps.Checked Then
            ' As in faitunemapgrain, boundaries are drawn over the colours, with the custom option
            ' taking precedence.
            plotlesTALLAZA_allmap(Octet, SizeX, SizeY, ifois)
        ElseIf EBSD_Interface.CB_GB_GRAINSIZE.Checked Then
            plotlesTALLAZA3_NEW(Octet, SizeX, SizeY, EBSD_Interface.NUD_minAngleGrain.Value, EBSD_Interface.NUD_MaxBoundAngle.Value, ifois, EBSD_Interface.btn_tallaza_color_GRAINSIZE.BackColor, EBSD_Interface.NUD_sizebound.Value)
        End If

        ' ----------------------print the grid 
        Dim comptoctet As Integer = -4
        If FULLVERSION = False Then
            For i = 0 To SizeY - 1
                For j = 0 To SizeX - 1
                    comptoctet += 4
                    If lemask_mapEBSD(j, i) = 0 And j Mod lemod = 0 Then
                        Octet(comptoctet) = Math.Min(Octet(comptoctet) + newcoul, 255) 'b
                        Octet(comptoctet + 1) = Math.Min(Octet(comptoctet + 1) + newcoul, 255) 'g
                        Octet(comptoctet + 2) = Math.Min(Octet(comptoctet + 2) + newcoul, 255) 'r
                    Else
                        If i Mod 50 < 15 And j Mod 50 < 15 Then
                            Octet(comptoctet) = Math.Min(Octet(comptoctet) + 255, 255) 'b
                            Octet(comptoctet + 1) = Math.Min(Octet(comptoctet + 1) + 144, 255) 'g
                            Octet(comptoctet + 2) = Math.Min(Octet(comptoctet + 2) + 30, 255) 'r
                        End If
                    End If
                Next
            Next
        End If

        ' Reads as (PGB And N_step = i_step) Or N_step = 0, as in faitunemapgrain.
        If PGB And N_step = i_step Or N_step = 0 Then fin_PGB()

        ' ---------------------- application des couleurs propres à la colormap-------------------------

        Try
            Marshal.Copy(Octet, 0, CarteNewCouleur, Octet.Length)

            MonBitMap.UnlockBits(Dataimage)
            Dataimage = Nothing
            Octet = Nothing
            CarteNewCouleur = Nothing

            'ippBitMap ,-----> copie dans la grande image
            Me.limage = MonBitMap
            ' The PNG is written inside the Try, so a failure to save at nomcarto is discarded
            ' along with any copy or unlock error.
            Me.limage.Save(nomcarto, ImageFormat.Png)
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' PCA variant on the class's own data: grain m is coloured from cluster letab(m) and, when the
    ''' quality or contribution option is on, shaded by its value letabqual(m). letab and letabqual
    ''' are indexed by grain label minus one and need at least nbgrain entries.
    ''' </summary>
    Public Sub faitunemapgrain_PCA(ByVal letab() As Integer, ByVal letabqual() As Single, ByVal ifois As Integer, ByRef nomcarto As String, Optional ByVal PGB As Boolean = True, Optional i_step As Integer = 0, Optional N_step As Integer = 0)

        Dim ConvTmp As Byte
        Dim couleur2 As System.Drawing.Color
        Dim couleur3 As System.Drawing.Color = System.Drawing.Color.White

        pathmap = nomcarto
        nommap = nomcarto.Substring(DirName_TORVATRO.Length + 1, 10)
        Me.leMin = 0
        Me.leMax = 0
        Me.leMinABS = 0
        Me.leMaxABS = 0
        colorbartype = ""

        ReDim Me.lesdonneesdelamap(lo_EBSD.NbpixX - 1, lo_EBSD.NbpixY - 1)
        ReDim Me.lescouleurdelamap(lo_EBSD.NbpixX - 1, lo_EBSD.NbpixY - 1)
        ' --------  preparation de l'objet map et de son bitmap ---------------

        Dim laveleurX As Integer = lo_EBSD.NbpixX
        Dim laveleurY As Integer = lo_EBSD.NbpixY
        Dim CarteDensite(laveleurX, laveleurY) As Single

        Dim SizeX As Integer = laveleurX * ifois
        Dim SizeY As Integer = laveleurY * ifois
        Dim monRectangle As New Rectangle(0, 0, SizeX, SizeY)


        Dim MonBitMap As New Bitmap(SizeX, SizeY, PixelFormat.Format32bppArgb)

        Dim Dataimage As BitmapData =
      MonBitMap.LockBits(monRectangle, ImageLockMode.ReadWrite,
      MonBitMap.PixelFormat)

        Dim CarteNewCouleur As IntPtr =
         Dataimage.Scan0

        Dim Octet(((Dataimage.Stride * MonBitMap.Height)) - 1) As Byte

        Marshal.Copy(CarteNewCouleur, Octet, 0, Octet.Length)

        Dim i, j, i_orig, j_orig As Integer


        ' associate a color to each grain for bc plots
        Dim compteurpix As Integer = -4
        Dim labelscolor(nbgrain - 1) As Color
        Dim generateur As New Random
        Dim couleur As Color
        ' The range of the per-grain values is computed once and used as the colour-scale bounds
        ' for every grain.
        Dim leminquali As Single = Minifromarray1D(letabqual)
        Dim lemaxquali As Single = Maxifromarray1D(letabqual)

        For m = 0 To nbgrain - 1
            couleur = Color.FromArgb(255, generateur.Next(32, 255), generateur.Next(32, 255), generateur.Next(32, 255))
            labelscolor(m) = degradecolorbarideal(0, 1, 3 / 4, couleur, 2)

            labelscolor(m) = labels_clusters_couleurs(letab(m))

            ' plotting color in function of quality map
            If EBSD_PCA.CB_map_quality.Checked Or EBSD_PCA.CB_map_contrib.Checked Then
                ' scale_couleurs and scale_intervals are not local: they are redimensioned to two
                ' entries for each grain, replacing whatever they held before this call, and keep
                ' the last grain's scale afterwards.
                ReDim scale_couleurs(1)
                ReDim scale_intervals(1)

                ' A two-stop scale from opaque black at interval 0 to the grain's cluster colour
                ' at interval 1.
                scale_couleurs(0) = Color.FromArgb(255, 0, 0, 0)
                scale_couleurs(1) = labels_clusters_couleurs(letab(m))
                scale_intervals(0) = 0
                scale_intervals(1) = 1

                ' Map_colorbar gets letabqual(m) with the min and max of letabqual as its range,
                ' the two-stop scale above and linear mode.
                labelscolor(m) = Map_colorbar(leminquali, lemaxquali, letabqual(m), scale_couleurs, scale_intervals, "linear")
            Else
                ' With neither option checked, the flat cluster colour is kept.
                labelscolor(m) = labels_clusters_couleurs(letab(m))
            End If
        Next

        If PGB Then debut_PGB("Plotting Grains Map", i_step, N_step)
        For ipix As Integer = 0 To SizeY * SizeX - 1

            If PGB Then active_PGB(ipix, SizeY * SizeX, i_step, N_step)
            j = Int(ipix / SizeX)
            Dim tempint As Integer = Int(ipix Mod (SizeX))
            i = Int(j / ifois)
            i_orig = Int(tempint / ifois)


            Dim wdata As Integer = lo_EBSD.NbpixX
            compteurpix += 4

            ' Labels, phase and band contrast come from the class and lo_EBSD, as in
            ' faitunemapgrain, so letab must follow the same grain numbering as igrain.
            Me.lesdonneesdelamap(i_orig, i) = igrain(i_orig, i)

            If lo_EBSD.Phase(i_orig, i) = 0 Then
                If EBSD_Interface.RB_non_index_BC.Checked Then
                    ConvTmp = Math.Max(0, Math.Min(255, lo_EBSD.BC(i_orig, i)))
                    Octet(compteurpix) = ConvTmp    'b
                    Octet(compteurpix + 1) = ConvTmp    'g
                    Octet(compteurpix + 2) = ConvTmp    'r
                    Octet(compteurpix + 3) = 255    'a
                    Me.lescouleurdelamap(i_orig, i) = System.Drawing.Color.FromArgb(255, ConvTmp, ConvTmp, ConvTmp) ' a r g b
                Else
                    Octet(compteurpix) = Couleur_non_indexed.B
                    Octet(compteurpix + 1) = Couleur_non_indexed.G
                    Octet(compteurpix + 2) = Couleur_non_indexed.R
                    Octet(compteurpix + 3) = Couleur_non_indexed.A
                    Me.lescouleurdelamap(i_orig, i) = System.Drawing.Color.FromArgb(Couleur_non_indexed.A, Couleur_non_indexed.R, Couleur_non_indexed.G, Couleur_non_indexed.B) ' a r g b
                End If
            Else ' pixel indexed 


                'if we to show one phase (then make mesgrain 
                If EBSD_Interface.CB_show_phase_grain.Checked Then
                    Dim Couleurofphase_to_show As Color = EBSD_Interface.btn_show_phase_grain.BackColor

                    If lo_EBSD.Phase(i_orig, i) = EBSD_Interface.NUD_show_phase_grain.Value Then
                        Octet(compteurpix) = Couleurofphase_to_show.B    'b
                        Octet(compteurpix + 1) = Couleurofphase_to_show.G    'g
                        Octet(compteurpix + 2) = Couleurofphase_to_show.R    'r
                        Octet(compteurpix + 3) = 255    'a
                        GoTo FINTRAITEMENTPIXEL
                    End If
                End If

                If EBSD_Interface.NUD_phase_grains.Value > 0 AndAlso lo_EBSD.Phase(i_orig, i) <> EBSD_Interface.NUD_phase_grains.Value Then
                    ConvTmp = Math.Max(0, Math.Min(255, lo_EBSD.BC(i_orig, i)))
                    Octet(compteurpix) = ConvTmp    'b
                    Octet(compteurpix + 1) = ConvTmp    'g
                    Octet(compteurpix + 2) = ConvTmp    'r
                    Octet(compteurpix + 3) = 255    'a

                ElseIf igrain(i_orig, i) > 0 And EBSD_PCA.cb_bcsuper_phase.Checked Then
                    couleur2 = labelscolor(igrain(i_orig, i) - 1)

                    ' Fixed half weight as in the batch variant, applied to the quality-shaded
                    ' colour when that option is on.
                    Dim poids As Single = 1 / 2
                    Dim az As Single = lo_EBSD.BC(i_orig, i) + 1
                    Dim bz As Single = couleur2.G
                    Dim cz As Single = couleur2.R
                    Dim dz As Single = couleur2.B

                    Dim r32 As Int32 = dz * poids + az * (1 - poids)
                    Dim g32 As Int32 = bz * poids + az * (1 - poids)
                    Dim b32 As Int32 = cz * poids + az * (1 - poids)

                    If r32 > 255 Then
                        Octet(compteurpix) = couleur3.B
                    Else
                        Octet(compteurpix) = r32 'b
                    End If
                    If g32 > 255 Then
                        Octet(compteurpix + 1) = couleur3.G
                    Else
                        Octet(compteurpix + 1) = g32 'g 
                    End If
                    If b32 > 255 Then
                        Octet(compteurpix + 2) = couleur3.R
                    Else
                        Octet(compteurpix + 2) = b32 'r
                    End If

                    Octet(compteurpix + 3) = 255 'a

                ElseIf igrain(i_orig, i) > 0 Then
                    ' Without the blend option, labelled grains show their possibly quality-shaded
                    ' cluster colour at full opacity.
                    Octet(compteurpix) = labelscolor(igrain(i_orig, i) - 1).B 'b
                    Octet(compteurpix + 1) = labelscolor(igrain(i_orig, i) - 1).G 'g
                    Octet(compteurpix + 2) = labelscolor(igrain(i_orig, i) - 1).R 'r
                    Octet(compteurpix + 3) = 255    'a
                Else
                    Octet(compteurpix) = 0 'b
                    Octet(compteurpix + 1) = 0  'g
                    Octet(compteurpix + 2) = 0  'r
                    Octet(compteurpix + 3) = 255    'a
                End If

            End If
FINTRAITEMENTPIXEL:

            Me.lescouleurdelamap(i_orig, i) = System.Drawing.Color.FromArgb(Octet(compteurpix + 3), Octet(compteurpix + 2), Octet(compteurpix + 1), Octet(compteurpix)) ' a r g b


        Next

        'plot custom bound !!!!!!!!!!!!!
        If EBSD_Interface.CB_Custom_Bound_All_maps.Checked Then
            ' Boundaries overwrite the colours already written, with the custom option taking
            ' precedence.
            plotlesTALLAZA_allmap(Octet, SizeX, SizeY, ifois)
        ElseIf EBSD_Interface.CB_GB_GRAINSIZE.Checked Then
            plotlesTALLAZA3_NEW(Octet, SizeX, SizeY, EBSD_Interface.NUD_minAngleGrain.Value, EBSD_Interface.NUD_MaxBoundAngle.Value, ifois, EBSD_Interface.btn_tallaza_color_GRAINSIZE.BackColor, EBSD_Interface.NUD_sizebound.Value)
        End If

        ' ----------------------print the grid 
        Dim comptoctet As Integer = -4
        If FULLVERSION = False Then
            For i = 0 To SizeY - 1
                For j = 0 To SizeX - 1
                    comptoctet += 4
                    If lemask_mapEBSD(j, i) = 0 And j Mod lemod = 0 Then
                        Octet(comptoctet) = Math.Min(Octet(comptoctet) + newcoul, 255) 'b
                        Octet(comptoctet + 1) = Math.Min(Octet(comptoctet + 1) + newcoul, 255) 'g
                        Octet(comptoctet + 2) = Math.Min(Octet(comptoctet + 2) + newcoul, 255) 'r
                    Else
                        If i Mod 50 < 15 And j Mod 50 < 15 Then
                            Octet(comptoctet) = Math.Min(Octet(comptoctet) + 255, 255) 'b
                            Octet(comptoctet + 1) = Math.Min(Octet(comptoctet + 1) + 144, 255) 'g
                            Octet(comptoctet + 2) = Math.Min(Octet(comptoctet + 2) + 30, 255) 'r
                        End If
                    End If
                Next
            Next
        End If

        ' Reads as (PGB And N_step = i_step) Or N_step = 0, so N_step 0 always closes the bar.
        If PGB And N_step = i_step Or N_step = 0 Then fin_PGB()

        ' ---------------------- application des couleurs propres à la colormap-------------------------

        Try
            ' Unlike the batch variant, the bitmap is only kept in limage and is not saved to
            ' disk.
            Marshal.Copy(Octet, 0, CarteNewCouleur, Octet.Length)

            MonBitMap.UnlockBits(Dataimage)
            Dataimage = Nothing
            Octet = Nothing
            CarteNewCouleur = Nothing

            'ippBitMap ,-----> copie dans la grande image
            Me.limage = MonBitMap
        Catch ex As Exception

        End Try

    End Sub

End Class
