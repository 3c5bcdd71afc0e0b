Partial Public Class EBSD_Interface
    Inherits System.Windows.Forms.Form

    Private EVPFFT_maxlongueur As Integer
    Private nbpixX_new As Integer
    Private nbpixY_new As Integer
    ''' <summary>
    ''' Indexed (x, y). Each generator reallocates and fills these before use, and rewrite_loebsd
    ''' reads all seven, so they must be filled to nbpixX_new by nbpixY_new before it runs.
    ''' </summary>
    Private phi1_new(,) As Single
    Private phi0_new(,) As Single
    Private phi2_new(,) As Single
    Private phas_new(,) As Single
    Private BC_new(,) As Single
    Private BS_new(,) As Single
    Private MAD_new(,) As Single
    Private nbpix_new As Integer
    Private lo_EBSD_EVPFTT As EBSD

#Region "VAZYGENERE"

    Private Sub vazygenere_non_periodic()

        If EVPFFT_full_flag = True Then

            nbpixX_new = lo_EBSD.NbpixX
            nbpixY_new = lo_EBSD.NbpixY

        Else

            nbpixX_new = PD2
            nbpixY_new = PD2

        End If

        ReDim phi1_new(nbpixX_new - 1, nbpixY_new - 1)
        ReDim phi0_new(nbpixX_new - 1, nbpixY_new - 1)
        ReDim phi2_new(nbpixX_new - 1, nbpixY_new - 1)
        ReDim phas_new(nbpixX_new - 1, nbpixY_new - 1)
        ReDim BC_new(nbpixX_new - 1, nbpixY_new - 1)
        ReDim BS_new(nbpixX_new - 1, nbpixY_new - 1)
        ReDim MAD_new(nbpixX_new - 1, nbpixY_new - 1)

        ' The copy reads source indexes offset .. offset + size - 1, so each offset plus PD2 must
        ' not exceed that source dimension.
        Dim borneinfX As Integer = If(EVPFFT_full_flag, 0, NUD_X_PD2.Value)
        Dim borneinfY As Integer = If(EVPFFT_full_flag, 0, NUD_Y_PD2.Value)
        Dim bornesupX As Integer = borneinfX + nbpixX_new
        Dim bornesupY As Integer = borneinfY + nbpixY_new
        ' Starting at -1 and incrementing before use makes the first destination index 0. Offset
        ' 10 with PD2 64 maps source 10..73 to 0..63.
        Dim i1 As Integer = -1
        Dim i2 As Integer = -1
        For i = borneinfX To bornesupX - 1
            i1 += 1
            i2 = -1

            For j = borneinfY To bornesupY - 1
                i2 += 1
                Dim nbcolone = lo_EBSD.NbpixX

                phi1_new(i1, i2) = lo_EBSD.Phi1(i, j)
                phi0_new(i1, i2) = lo_EBSD.Phi0(i, j)
                phi2_new(i1, i2) = lo_EBSD.Phi2(i, j)
                phas_new(i1, i2) = lo_EBSD.Phase(i, j)
                BC_new(i1, i2) = lo_EBSD.BC(i, j)
                BS_new(i1, i2) = lo_EBSD.BS(i, j)
                MAD_new(i1, i2) = lo_EBSD.MAD(i, j)
            Next
        Next

        ' This holds the last zero-based linear index, not the count: 64 x 64 gives 4095.
        nbpix_new = nbpixX_new * nbpixY_new - 1
        rewrite_loebsd()


    End Sub
    ''' <summary>
    ''' The arrays must be filled by non_periodique before rewrite_loebsd copies and saves them.
    ''' </summary>
    Private Sub vazygenere()

        non_periodique()
        fin_PGB()

        rewrite_loebsd()


    End Sub
    ''' <summary>
    ''' This fills the arrays and shows a preview only; nothing is saved here. The full branch
    ''' copies from index 0 and ignores the offsets.
    ''' </summary>
    Private Sub non_periodique()

        If EVPFFT_full_flag = True Then

            nbpixX_new = lo_EBSD.NbpixX
            nbpixY_new = lo_EBSD.NbpixY

            ReDim phi1_new(nbpixX_new - 1, nbpixY_new - 1)
            ReDim phi0_new(nbpixX_new - 1, nbpixY_new - 1)
            ReDim phi2_new(nbpixX_new - 1, nbpixY_new - 1)
            ReDim phas_new(nbpixX_new - 1, nbpixY_new - 1)
            ReDim BC_new(nbpixX_new - 1, nbpixY_new - 1)
            ReDim BS_new(nbpixX_new - 1, nbpixY_new - 1)
            ReDim MAD_new(nbpixX_new - 1, nbpixY_new - 1)

            For i = 0 To nbpixX_new - 1
                For j = 0 To nbpixY_new - 1

                    phi1_new(i, j) = lo_EBSD.Phi1(i, j)
                    phi0_new(i, j) = lo_EBSD.Phi0(i, j)
                    phi2_new(i, j) = lo_EBSD.Phi2(i, j)
                    phas_new(i, j) = lo_EBSD.Phase(i, j)
                    BC_new(i, j) = lo_EBSD.BC(i, j)
                    BS_new(i, j) = lo_EBSD.BS(i, j)
                    MAD_new(i, j) = lo_EBSD.MAD(i, j)

                Next

            Next

        Else

            nbpixX_new = PD2
            nbpixY_new = PD2

            ReDim phi1_new(nbpixX_new - 1, nbpixY_new - 1)
            ReDim phi0_new(nbpixX_new - 1, nbpixY_new - 1)
            ReDim phi2_new(nbpixX_new - 1, nbpixY_new - 1)
            ReDim phas_new(nbpixX_new - 1, nbpixY_new - 1)
            ReDim BC_new(nbpixX_new - 1, nbpixY_new - 1)
            ReDim BS_new(nbpixX_new - 1, nbpixY_new - 1)
            ReDim MAD_new(nbpixX_new - 1, nbpixY_new - 1)

            Dim borneinfX As Integer = NUD_X_PD2.Value
            Dim borneinfY As Integer = NUD_Y_PD2.Value
            Dim bornesupX As Integer = NUD_X_PD2.Value + nbpixX_new
            Dim bornesupY As Integer = NUD_Y_PD2.Value + nbpixY_new
            Dim i1 As Integer = -1
            Dim i2 As Integer = -1
            For i = borneinfX To bornesupX - 1
                i1 += 1
                i2 = -1

                For j = borneinfY To bornesupY - 1
                    i2 += 1
                    Dim nbcolone = lo_EBSD.NbpixX

                    phi1_new(i1, i2) = lo_EBSD.Phi1(i, j)
                    phi0_new(i1, i2) = lo_EBSD.Phi0(i, j)
                    phi2_new(i1, i2) = lo_EBSD.Phi2(i, j)
                    phas_new(i1, i2) = lo_EBSD.Phase(i, j)
                    BC_new(i1, i2) = lo_EBSD.BC(i, j)
                    BS_new(i1, i2) = lo_EBSD.BS(i, j)
                    MAD_new(i1, i2) = lo_EBSD.MAD(i, j)
                Next
            Next

        End If

        AutosizeImage_EBSDmap(fait_new_map(nbpixX_new, nbpixY_new, phi1_new, phi0_new, phi2_new, phas_new, 1), PB_data_selected, PictureBoxSizeMode.AutoSize)


    End Sub
    ''' <summary>
    ''' Takes the PD2 square, then blanks bands in four passes, one from each side of the square,
    ''' and previews the result without saving.
    ''' </summary>
    Private Sub STRATEGIE_2()

        nbpixX_new = PD2
        nbpixY_new = PD2

        ReDim phi1_new(nbpixX_new - 1, nbpixY_new - 1)
        ReDim phi0_new(nbpixX_new - 1, nbpixY_new - 1)
        ReDim phi2_new(nbpixX_new - 1, nbpixY_new - 1)
        ReDim phas_new(nbpixX_new - 1, nbpixY_new - 1)
        ReDim BC_new(nbpixX_new - 1, nbpixY_new - 1)
        ReDim BS_new(nbpixX_new - 1, nbpixY_new - 1)
        ReDim MAD_new(nbpixX_new - 1, nbpixY_new - 1)

        Dim borneinfX As Integer = NUD_X_PD2.Value
        Dim borneinfY As Integer = NUD_Y_PD2.Value
        Dim bornesupX As Integer = NUD_X_PD2.Value + nbpixX_new
        Dim bornesupY As Integer = NUD_Y_PD2.Value + nbpixY_new
        Dim i1 As Integer = -1
        Dim i2 As Integer = -1
        For i = borneinfX To bornesupX - 1
            i1 += 1
            i2 = -1

            For j = borneinfY To bornesupY - 1
                i2 += 1
                Dim nbcolone = lo_EBSD.NbpixX

                phi1_new(i1, i2) = lo_EBSD.Phi1(i, j)
                phi0_new(i1, i2) = lo_EBSD.Phi0(i, j)
                phi2_new(i1, i2) = lo_EBSD.Phi2(i, j)
                phas_new(i1, i2) = lo_EBSD.Phase(i, j)
                BC_new(i1, i2) = lo_EBSD.BC(i, j)
                BS_new(i1, i2) = lo_EBSD.BS(i, j)
                MAD_new(i1, i2) = lo_EBSD.MAD(i, j)
            Next
        Next

        Dim generator As New Random
        ' NUD_taillepoints must be at least 1: with 0 this Decimal division throws before any band
        ' is drawn.
        Dim taille_petite As Integer = PD2 / NUD_taillepoints.Value
        Dim petitetaille2 As Integer = NUD_taillepoints.Value
        ' Integer halving gives the band half-width: a size of 5 gives 2 (offsets -2..2, 5
        ' pixels), and a size of 4 also gives 2 (still 5 pixels).
        petitetaille2 = petitetaille2 \ 2
        Dim space As Integer = NUD_nbpoint.Value

        Dim x As Integer

        Dim x0 As Integer

        ' The loop runs up to PD2 itself, one past the last index. The Min/Max clamps fold any
        ' out-of-range offset onto the edge row, so the edge pixels may be blanked repeatedly.
        For i = 0 To PD2 Step NUD_taillepoints.Value

            'generer des nbres aleatoires dont l ecart entre 2 ligne suive a peu pres une distance correspondante a la moiyee bande litris

            generator.Next(0, nbpixX_new - 1)


            ' Random.Next excludes its upper bound, and the Double bound is rounded to Integer.
            ' For PD2 = 256 and space = 3, the bound is 84.33, so 84, and x falls in 0..83. PD2
            ' must be at least NUD_nbpoint, and NUD_nbpoint at least 1, or this call throws.
            x = generator.Next(0, PD2 / space - 1)

            ' The blanked block spans i ± half-width across the strip and from x - 100 up to x +
            ' half-width along it. Clamping cuts the low end at 0, so when x is under 100 the band
            ' runs from the map edge.
            For d3 = -petitetaille2 To petitetaille2
                'definir une zone de petite taillecorraspond a la taille de la bande litris

                For d4 = -100 To petitetaille2
                    'changer les pixeldans la zone en non indexe
                    'attension au limite de notre matrice car la zone de point est potentielement plus grande que notre map
                    x0 = Math.Max(Math.Min(i + d3, nbpixX_new - 1), 0)
                    ' In this routine both sizes equal PD2, so clamping y0 with the X size stays
                    ' within the array.
                    Dim y0 = Math.Max(Math.Min(x + d4, nbpixX_new - 1), 0)

                    ' Zero angles and phase 0 mark the point as unindexed. BC, BS and MAD keep
                    ' their copied values.
                    phi1_new(x0, y0) = 0
                    phi0_new(x0, y0) = 0
                    phi2_new(x0, y0) = 0
                    phas_new(x0, y0) = 0

                Next

            Next
        Next


        '2) suivant x max
        For i = 0 To PD2 Step NUD_taillepoints.Value


            generator.Next(0, nbpixX_new - 1)


            ' This places bands near the far edge. For PD2 = 256 and space = 3, the lower bound
            ' rounds to 171, so x falls in 171..254. From there the block extends up to 100 pixels
            ' toward the edge.
            x = generator.Next(PD2 - PD2 / space, PD2 - 1)

            For d3 = -petitetaille2 To petitetaille2
                'definir une zone de petite taillecorraspond a la taille de la bande litris

                For d4 = -petitetaille2 To 100
                    'changer les pixeldans la zone en non indexe
                    'attension au limite de notre matrice car la zone de point est potentielement plus grande que notre map
                    x0 = Math.Max(Math.Min(i + d3, nbpixX_new - 1), 0)
                    Dim y0 = Math.Max(Math.Min(x + d4, nbpixX_new - 1), 0)

                    phi1_new(x0, y0) = 0
                    phi0_new(x0, y0) = 0
                    phi2_new(x0, y0) = 0
                    phas_new(x0, y0) = 0

                Next

            Next

        Next


        '3) suivant y=ay, il faut determiner les abscice sur les quels se met l allee.....
        For i = 0 To PD2 Step NUD_taillepoints.Value


            ' Same draw as in pass 1, but here x sets the first index and i walks the second, so
            ' these bands cross the first set.
            x = generator.Next(0, PD2 / space - 1)


            generator.Next(0, nbpixY_new - 1)

            For d3 = -100 To petitetaille2
                'definir une zone de petite taillecorraspond a la taille de la bande litris

                For d4 = -petitetaille2 To petitetaille2
                    'changer les pixeldans la zone en non indexe
                    'attension au limite de notre matrice car la zone de point est potentielement plus grande que notre map
                    x0 = Math.Max(Math.Min(x + d3, nbpixX_new - 1), 0)
                    Dim y0 As Integer = Math.Max(Math.Min(i + d4, nbpixX_new - 1), 0)

                    phi1_new(x0, y0) = 0
                    phi0_new(x0, y0) = 0
                    phi2_new(x0, y0) = 0
                    phas_new(x0, y0) = 0

                Next

            Next
        Next


        '4) suivant y = ax, il faut determiner les abscice sur les quels se met l allee.....
        For i = 0 To PD2 Step NUD_taillepoints.Value


            x = generator.Next(PD2 - PD2 / space, PD2 - 1)


            generator.Next(0, nbpixY_new - 1)

            For d3 = -petitetaille2 To 100
                'definir une zone de petite taillecorraspond a la taille de la bande litris

                For d4 = -petitetaille2 To petitetaille2
                    'changer les pixeldans la zone en non indexe
                    'attension au limite de notre matrice car la zone de point est potentielement plus grande que notre map
                    x0 = Math.Max(Math.Min(x + d3, nbpixX_new - 1), 0)
                    Dim y0 As Integer = Math.Max(Math.Min(i + d4, nbpixX_new - 1), 0)

                    phi1_new(x0, y0) = 0
                    phi0_new(x0, y0) = 0
                    phi2_new(x0, y0) = 0
                    phas_new(x0, y0) = 0

                Next

            Next
        Next

        AutosizeImage_EBSDmap(fait_new_map(nbpixX_new, nbpixY_new, phi1_new, phi0_new, phi2_new, phas_new, 1), PB_data_selected, PictureBoxSizeMode.AutoSize)

    End Sub
    Private Sub STRATEGIE_2_full()

        nbpixX_new = lo_EBSD.NbpixX
        nbpixY_new = lo_EBSD.NbpixY

        ReDim phi1_new(nbpixX_new - 1, nbpixY_new - 1)
        ReDim phi0_new(nbpixX_new - 1, nbpixY_new - 1)
        ReDim phi2_new(nbpixX_new - 1, nbpixY_new - 1)
        ReDim phas_new(nbpixX_new - 1, nbpixY_new - 1)
        ReDim BC_new(nbpixX_new - 1, nbpixY_new - 1)
        ReDim BS_new(nbpixX_new - 1, nbpixY_new - 1)
        ReDim MAD_new(nbpixX_new - 1, nbpixY_new - 1)

        ' The copy reads from the offset up to offset + full size - 1, so in full mode the offsets
        ' must be 0 to stay inside the source.
        Dim borneinfX As Integer = NUD_X_PD2.Value
        Dim borneinfY As Integer = NUD_Y_PD2.Value
        Dim bornesupX As Integer = NUD_X_PD2.Value + nbpixX_new
        Dim bornesupY As Integer = NUD_Y_PD2.Value + nbpixY_new
        Dim i1 As Integer = -1
        Dim i2 As Integer = -1
        For i = borneinfX To bornesupX - 1
            i1 += 1
            i2 = -1

            For j = borneinfY To bornesupY - 1
                i2 += 1
                Dim nbcolone = lo_EBSD.NbpixX

                phi1_new(i1, i2) = lo_EBSD.Phi1(i, j)
                phi0_new(i1, i2) = lo_EBSD.Phi0(i, j)
                phi2_new(i1, i2) = lo_EBSD.Phi2(i, j)
                phas_new(i1, i2) = lo_EBSD.Phase(i, j)
                BC_new(i1, i2) = lo_EBSD.BC(i, j)
                BS_new(i1, i2) = lo_EBSD.BS(i, j)
                MAD_new(i1, i2) = lo_EBSD.MAD(i, j)
            Next
        Next

        Dim generator As New Random
        ' Same zero-size rule as in STRATEGIE_2, using EVPFFT_maxlongueur in place of PD2.
        Dim taille_petite As Integer = EVPFFT_maxlongueur / NUD_taillepoints.Value
        Dim petitetaille2 As Integer = NUD_taillepoints.Value
        petitetaille2 = petitetaille2 \ 2
        Dim space As Integer = NUD_nbpoint.Value

        Dim x As Integer

        Dim x0 As Integer

        For i = 0 To lo_EBSD.NbpixX - 1 Step NUD_taillepoints.Value

            'generer des nbres aleatoires dont l ecart entre 2 ligne suive a peu pres une distance correspondante a la moiyee bande litris

            generator.Next(0, nbpixX_new - 1)


            ' EVPFFT_maxlongueur / space must be at least 1, or Random.Next throws.
            x = generator.Next(0, EVPFFT_maxlongueur / space - 1)

            For d3 = -petitetaille2 To petitetaille2
                'definir une zone de petite taillecorraspond a la taille de la bande litris

                For d4 = -100 To petitetaille2
                    'changer les pixeldans la zone en non indexe
                    'attension au limite de notre matrice car la zone de point est potentielement plus grande que notre map
                    x0 = Math.Max(Math.Min(i + d3, nbpixX_new - 1), 0)
                    Dim y0 = Math.Max(Math.Min(x + d4, nbpixY_new - 1), 0)

                    phi1_new(x0, y0) = 0
                    phi0_new(x0, y0) = 0
                    phi2_new(x0, y0) = 0
                    phas_new(x0, y0) = 0

                Next

            Next
        Next


        '2) suivant x max
        For i = 0 To lo_EBSD.NbpixX - 1 Step NUD_taillepoints.Value


            generator.Next(0, nbpixX_new - 1)


            ' Random.Next throws if the lower bound exceeds the upper, so EVPFFT_maxlongueur /
            ' space must be at least 1 here too.
            x = generator.Next(lo_EBSD.NbpixY - EVPFFT_maxlongueur / space, lo_EBSD.NbpixY - 1)

            For d3 = -petitetaille2 To petitetaille2
                'definir une zone de petite taillecorraspond a la taille de la bande litris

                For d4 = -petitetaille2 To 100
                    'changer les pixeldans la zone en non indexe
                    'attension au limite de notre matrice car la zone de point est potentielement plus grande que notre map
                    x0 = Math.Max(Math.Min(i + d3, nbpixX_new - 1), 0)
                    Dim y0 = Math.Max(Math.Min(x + d4, nbpixY_new - 1), 0)

                    phi1_new(x0, y0) = 0
                    phi0_new(x0, y0) = 0
                    phi2_new(x0, y0) = 0
                    phas_new(x0, y0) = 0

                Next

            Next

        Next


        '3) suivant y=ay, il faut determiner les abscice sur les quels se met l allee.....
        For i = 0 To lo_EBSD.NbpixY - 1 Step NUD_taillepoints.Value


            x = generator.Next(0, EVPFFT_maxlongueur / space - 1)


            generator.Next(0, nbpixY_new - 1)

            For d3 = -100 To petitetaille2
                'definir une zone de petite taillecorraspond a la taille de la bande litris

                For d4 = -petitetaille2 To petitetaille2
                    'changer les pixeldans la zone en non indexe
                    'attension au limite de notre matrice car la zone de point est potentielement plus grande que notre map
                    x0 = Math.Max(Math.Min(x + d3, nbpixX_new - 1), 0)
                    Dim y0 As Integer = Math.Max(Math.Min(i + d4, nbpixY_new - 1), 0)

                    phi1_new(x0, y0) = 0
                    phi0_new(x0, y0) = 0
                    phi2_new(x0, y0) = 0
                    phas_new(x0, y0) = 0

                Next

            Next
        Next


        '4) suivant y = ax, il faut determiner les abscice sur les quels se met l allee.....
        For i = 0 To lo_EBSD.NbpixY - 1 Step NUD_taillepoints.Value


            x = generator.Next(lo_EBSD.NbpixX - EVPFFT_maxlongueur / space, lo_EBSD.NbpixX - 1)


            generator.Next(0, nbpixY_new - 1)

            For d3 = -petitetaille2 To 100
                'definir une zone de petite taillecorraspond a la taille de la bande litris

                For d4 = -petitetaille2 To petitetaille2
                    'changer les pixeldans la zone en non indexe
                    'attension au limite de notre matrice car la zone de point est potentielement plus grande que notre map
                    x0 = Math.Max(Math.Min(x + d3, nbpixX_new - 1), 0)
                    Dim y0 As Integer = Math.Max(Math.Min(i + d4, nbpixY_new - 1), 0)

                    phi1_new(x0, y0) = 0
                    phi0_new(x0, y0) = 0
                    phi2_new(x0, y0) = 0
                    phas_new(x0, y0) = 0

                Next

            Next
        Next

        AutosizeImage_EBSDmap(fait_new_map(nbpixX_new, nbpixY_new, phi1_new, phi0_new, phi2_new, phas_new, 1), PB_data_selected, PictureBoxSizeMode.AutoSize)

    End Sub

    ''' <summary>
    ''' Builds a fresh EBSD from the *_new arrays and the source metadata, saves it, then shows it.
    ''' It expects nbpixX_new and nbpixY_new to match the current array sizes.
    ''' </summary>
    Private Sub rewrite_loebsd()

        'on doit remater les phases avant de faire le fichier
        lo_EBSD_EVPFTT = New EBSD
        lo_EBSD_EVPFTT.stepX = lo_EBSD.stepX
        lo_EBSD_EVPFTT.stepY = lo_EBSD.stepY
        lo_EBSD_EVPFTT.Magnification = lo_EBSD.Magnification
        lo_EBSD_EVPFTT.Coverage = lo_EBSD.Coverage
        lo_EBSD_EVPFTT.Device = 666666
        lo_EBSD_EVPFTT.Tension = lo_EBSD.Tension
        lo_EBSD_EVPFTT.TiltAngle = lo_EBSD.TiltAngle
        lo_EBSD_EVPFTT.TiltAxis = lo_EBSD.TiltAxis
        lo_EBSD_EVPFTT.DataRotation_EUL1 = lo_EBSD.DataRotation_EUL1
        lo_EBSD_EVPFTT.DataRotation_EUL2 = lo_EBSD.DataRotation_EUL2
        lo_EBSD_EVPFTT.DataRotation_EUL3 = lo_EBSD.DataRotation_EUL3
        lo_EBSD_EVPFTT.DetectorOrientationE1 = lo_EBSD.DetectorOrientationE1
        lo_EBSD_EVPFTT.DetectorOrientationE2 = lo_EBSD.DetectorOrientationE2
        lo_EBSD_EVPFTT.DetectorOrientationE3 = lo_EBSD.DetectorOrientationE3
        lo_EBSD_EVPFTT.WorkingDistance = lo_EBSD.WorkingDistance
        lo_EBSD_EVPFTT.InsertionDistance = lo_EBSD.InsertionDistance

        ' CInt rounds each scaled step to the nearest integer: a step of 0.25 adds 2500.
        Dim natal As Single = nbpixX_new + nbpixY_new + CInt(lo_EBSD_EVPFTT.Magnification) + CInt(10000 * lo_EBSD_EVPFTT.stepX) + CInt(10000 * lo_EBSD_EVPFTT.stepY)
        lo_EBSD_EVPFTT.lecodefichier = natal

        ReDim lo_EBSD_EVPFTT.Phase(nbpixX_new - 1, nbpixY_new - 1)
        ReDim lo_EBSD_EVPFTT.Phi1(nbpixX_new - 1, nbpixY_new - 1)
        ReDim lo_EBSD_EVPFTT.Phi0(nbpixX_new - 1, nbpixY_new - 1)
        ReDim lo_EBSD_EVPFTT.Phi2(nbpixX_new - 1, nbpixY_new - 1)
        ReDim lo_EBSD_EVPFTT.BC(nbpixX_new - 1, nbpixY_new - 1)
        ReDim lo_EBSD_EVPFTT.BS(nbpixX_new - 1, nbpixY_new - 1)
        ReDim lo_EBSD_EVPFTT.MAD(nbpixX_new - 1, nbpixY_new - 1)

        ' The sizes are set after the arrays are allocated, and before saving, which writes the
        ' object as it stands.
        lo_EBSD_EVPFTT.NbpixX = nbpixX_new
        lo_EBSD_EVPFTT.NbpixY = nbpixY_new

        For i = 0 To nbpixX_new - 1
            For j = 0 To nbpixY_new - 1
                lo_EBSD_EVPFTT.Phi1(i, j) = phi1_new(i, j)
                lo_EBSD_EVPFTT.Phi0(i, j) = phi0_new(i, j)
                lo_EBSD_EVPFTT.Phi2(i, j) = phi2_new(i, j)
                lo_EBSD_EVPFTT.Phase(i, j) = phas_new(i, j)
                lo_EBSD_EVPFTT.BC(i, j) = BC_new(i, j)
                lo_EBSD_EVPFTT.BS(i, j) = BS_new(i, j)
                lo_EBSD_EVPFTT.MAD(i, j) = MAD_new(i, j)

            Next
        Next

        ' Every mask entry is 1, so the scan below takes every pixel and cpt ends at nbpixX_new *
        ' nbpixY_new.
        Dim matrice(,) As Integer
        ReDim matrice(nbpixX_new - 1, nbpixY_new - 1)
        For i = 0 To nbpixX_new - 1
            For j = 0 To nbpixY_new - 1
                matrice(i, j) = 1
            Next
        Next

        Dim tableau_phase() As Single
        ReDim tableau_phase(nbpixX_new * nbpixY_new - 1)

        Dim TOT As Integer = 0
        Dim cpt As Integer = 0

        For j = 0 To nbpixY_new - 1

            For i = 0 To nbpixX_new - 1
                If matrice(i, j) = 1 Then
                    cpt += 1
                    tableau_phase(cpt - 1) = phas_new(i, j)
                End If

            Next
        Next

        ' Trims the buffer to the number of entries actually filled.
        ReDim Preserve tableau_phase(cpt - 1)
        ' Sorting first makes the distinct values ascending, so index 0 holds the smallest phase.
        Array.Sort(tableau_phase)

        Dim la_phase = tableau_phase.Distinct

        ' A minimum of 0 means unindexed points are present. After the sort, 0 is the first
        ' distinct value and has no phase entry, so it is skipped. For phases {0,1,3}, TOT is 2,
        ' and entries 0 and 1 take source les_phases(0) and les_phases(2). A map holding only 0
        ' gives TOT 0 and an empty phase table.
        If Minifromarray1D(tableau_phase) = 0 Then

            TOT = la_phase.Count - 1
            ReDim lo_EBSD_EVPFTT.les_phases(TOT - 1)

            Dim tt As Integer
            Dim newphase As Integer
            For i = 1 To TOT
                lo_EBSD_EVPFTT.les_phases(i - 1) = New Structure_Phase
                ' Pixel phase p maps to source les_phases(p - 1), so every nonzero phase in the
                ' map must exist in the source table.
                tt = la_phase(i) - 1
                newphase = tt
                lo_EBSD_EVPFTT.les_phases(i - 1) = lo_EBSD.les_phases(newphase)
            Next
        Else

            TOT = la_phase.Count
            ReDim lo_EBSD_EVPFTT.les_phases(TOT - 1)

            Dim tt As Integer
            Dim newphase As Integer
            For i = 0 To TOT - 1
                lo_EBSD_EVPFTT.les_phases(i) = New Structure_Phase
                tt = la_phase(i) - 1
                newphase = tt
                lo_EBSD_EVPFTT.les_phases(i) = lo_EBSD.les_phases(newphase)
            Next
        End If

        ' The phase table is compacted here, and the per-pixel phase values copied above are
        ' renumbered to match it.
        Dim phases_trouvees() As Single = la_phase.ToArray()
        Dim decalage As Integer = If(Minifromarray1D(tableau_phase) = 0, 0, 1)
        For i = 0 To nbpixX_new - 1
            For j = 0 To nbpixY_new - 1
                lo_EBSD_EVPFTT.Phase(i, j) = Array.IndexOf(phases_trouvees, phas_new(i, j)) + decalage
            Next
        Next
        lo_EBSD_EVPFTT.Nbphase = TOT

        ' Saves before refreshing the display, so a failed save leaves the previous preview on
        ' screen.
        TORVATRO_HDF5.Save_un_dataset_h5(lo_EBSD_EVPFTT, True)

        AutosizeImage_EBSDmap(fait_new_map(nbpixX_new, nbpixY_new, phi1_new, phi0_new, phi2_new, phas_new, 1), PB_data_selected, PictureBoxSizeMode.AutoSize)


    End Sub

#End Region




End Class
