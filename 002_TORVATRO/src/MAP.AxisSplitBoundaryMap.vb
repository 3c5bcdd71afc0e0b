' Draws an EBSD scan into a bitmap enlarged ifois times in each direction, and marks the
' boundaries whose misorientation angle lies in a chosen range and whose misorientation axis lies
' within a tolerance of a given axis under the phase symmetries. One method does the work in
' passes over a BGRA byte copy of the locked bitmap: background colouring, boundary flagging into
' the shared flagboundparD and flagboundparG arrays, and, when the split-coherent option is
' checked, a trace-angle test that sorts flagged boundaries into consistent and inconsistent ones
' and writes their fractions into the title of map_BOUNDPAR_SPLIT. The split path needs grain
' numbers first, so it runs grain detection when GrSize is Nothing and then normalbound before
' drawing. The finished bitmap is left in limage.
Imports System.Windows.Forms.DataVisualization.Charting
Imports System.Runtime.InteropServices
Imports HDF.PInvoke
Imports HDF5DotNet
Imports System.Collections.Concurrent
Imports System.IO.Compression
Imports TORVATRO.ModulepublicDeclarations

Partial Public Class MAP

    ''' <summary>
    ''' minbound and maxbound are in degrees and bound the misorientation angle strictly on both
    ''' sides; ax_u, ax_v and ax_w give the axis and ax_tol its angular tolerance in degrees.
    ''' backgroungmap picks the background, nonindex and phascol recolour phase 0 and phase
    ''' quelphase, and ifois is the enlargement factor. thickness is only passed on to the split
    ''' drawing, and PGB switches the progress bar calls.
    ''' </summary>
    Public Sub faitunemapboundparsplit(ByVal minbound As Single, ByVal maxbound As Single, ByVal ax_u As Single, ByVal ax_v As Single, ByVal ax_w As Single, ByVal ax_tol As Single, ByVal colortype As String, ByVal backgroungmap As String, ByVal thickness As Integer, ByVal nonindex As Boolean, ByVal phascol As Boolean, ByVal quelphase As Integer, ByVal phlacol As Color, ByVal ifois As Integer, ByRef nomcarto As String, Optional ByVal PGB As Boolean = True)

        'to split coherent
        Dim i As Integer
        Dim j As Integer
        Dim jmoyen As Integer
        Dim imoyen As Integer
        Dim ligne As Integer
        Dim colonne As Integer
        Dim imgpos As Integer
        Dim k As Integer
        Dim k2 As Integer
        Dim kk3 As Integer = 0
        Dim k0 As Integer = 0
        Dim kb As Integer
        'to split coherent

        If (EBSD_Interface.CB_split_coherent.Checked) Then
            If GrSize Is Nothing Then
                N_Step_G = N_Step_G + 5
            End If
            ReDim lecouple_bound(lo_EBSD.NbpixX - 1, lo_EBSD.NbpixY - 1, 1)
            N_Step_G = N_Step_G + 2
        End If
        If EBSD_Interface.CB_split_coherent.Checked Then
            If GrSize Is Nothing Then
                ' Grain detection runs only when no grain sizes exist yet; the boundary pass reads
                ' igrain into lecouple_bound, so grain numbers must exist first.
                Dim Grain_Detection_Obj As New Grain_Detection
                I_Step_G = 0
                Call Grain_Detection_Obj.detectgr(False, True, False, True)
            End If
            ' lecouple_bound holds, for each EBSD pixel, its own grain number in slot 0 and the
            ' grain number of its flagged neighbour in slot 1; redimensioning clears pairs left by
            ' an earlier call.
            ReDim lecouple_bound(lo_EBSD.NbpixX - 1, lo_EBSD.NbpixY - 1, 1)
            I_Step_G = I_Step_G + 1
            Call EBSD_Interface.normalbound(I_Step_G, N_Step_G, False)
        End If

        Dim nblocx As Integer = lo_EBSD.NbpixX
        Dim nblocy As Integer = lo_EBSD.NbpixY
        ' boundparSplit covers the next-column boundary and boundparSplit2 the next-row boundary
        ' of each pixel: 0 when not tested, 1 when inconsistent, 2 when consistent.
        Dim boundparSplit(nblocx - 1, nblocy - 1) As Integer
        Dim boundparSplit2(nblocx - 1, nblocy - 1) As Integer
        pathmap = nomcarto
        ' Takes the ten characters that follow the directory prefix and one separator; a nomcarto
        ' shorter than that makes Substring throw.
        nommap = nomcarto.Substring(DirName_TORVATRO.Length + 1, 10)
        ' The shared leMin and leMax keep the bounds in degrees; only the local copies are
        ' converted to radians for comparison with ttheta.
        leMin = minbound
        leMax = maxbound
        colorbartype = colortype
        minbound = minbound * Math.PI / 180 'en radians
        maxbound = maxbound * Math.PI / 180 'en radians
        ' Both per-pixel arrays are rebuilt at scan size on every call; lescouleurdelamap receives
        ' the background colour of each EBSD pixel.
        ReDim lesdonneesdelamap(lo_EBSD.NbpixX - 1, lo_EBSD.NbpixY - 1)
        ReDim lescouleurdelamap(lo_EBSD.NbpixX - 1, lo_EBSD.NbpixY - 1)

        Dim nbpixx As Integer = lo_EBSD.NbpixX : Dim nbpixy As Integer = lo_EBSD.NbpixY
        Dim doneesmap(nbpixx, nbpixy) As Single
        Dim sizx As Integer, sizy As Integer
        Dim mybitmap As Bitmap
        Dim increment As Integer
        Dim MonkPoint As Rectangle
        ' With 32 bits per pixel the stride equals sizx * 4, so kg can advance by 4 per pixel
        ' across rows without padding. Example: a 100 by 80 scan with ifois = 3 gives a 300 by 240
        ' image.
        sizx = nbpixx * ifois : sizy = nbpixy * ifois
        increment = nbpixx * ifois
        MonkPoint = New Rectangle(0, 0, sizx, sizy)
        mybitmap = New System.Drawing.Bitmap(sizx, sizy, System.Drawing.Imaging.PixelFormat.Format32bppArgb)
        Dim bitmapdatalMG As System.Drawing.Imaging.BitmapData = mybitmap.LockBits(MonkPoint, System.Drawing.Imaging.ImageLockMode.ReadWrite, mybitmap.PixelFormat)
        Dim monkptr As System.IntPtr = bitmapdatalMG.Scan0
        ' Pixels are edited in this managed copy and written back in a single copy at the end.
        Dim octetmym(bitmapdatalMG.Stride * (mybitmap.Height) - 1) As Byte
        Runtime.InteropServices.Marshal.Copy(monkptr, octetmym, 0, octetmym.Length)
        ' kg starts at -4 so the first increment in each loop points at byte 0; each pixel takes
        ' four bytes in blue, green, red, alpha order.
        Dim kg As Integer = -4

        'IPF calculation
        If (backgroungmap = "I. P. F.") Then lo_EBSD.IPF_EBSD(EBSD_Interface.NUD_IPF_1.Value, EBSD_Interface.NUD_IPF_2.Value, EBSD_Interface.NUD_IPF_3.Value, CSng(EBSD_Interface.IPF_NUDPhase.Value), True)
        'IPF calculation

        Dim axex As Single = ax_u
        Dim axey As Single = ax_v
        Dim axez As Single = ax_w
        Dim normeaxe As Single
        ' For a Hexagonal first phase the input indices become Cartesian components, with x along
        ' a or not depending on RB_x_in_a, and z scaled by c/a of phase 0. Example with x along a:
        ' (1, 0, 0) gives mux = 2, muy = 1, then (3, 3.464, 0), normalised to (0.655, 0.756, 0).
        If lo_EBSD.LesSyms(0) = "Hexagonal" Then
            Dim mux As Single = 2 * axex + axey
            Dim muy As Single = 2 * axey + axex
            Dim muz As Single = axez
            'recalage between those two axes: 
            If (EBSD_Interface.RB_x_in_a.Checked) Then
                axex = 3 / 2 * mux 'recalage between those two axes: 
                axey = (2 * muy + mux) * Math.Sqrt(3) / 2 'recalage between those two axes: 
                axez = muz * lo_EBSD.les_phases(0).latt_c / lo_EBSD.les_phases(0).latt_a
            Else
                axex = (2 * mux + muy) * Math.Sqrt(3) / 2 'recalage between those two axes: 
                axey = 3 / 2 * muy 'recalage between those two axes: 
                axez = muz * lo_EBSD.les_phases(0).latt_c / lo_EBSD.les_phases(0).latt_a
            End If
        End If
        ' The axis is reduced to unit length so its dot product with a unit misorientation axis is
        ' the cosine of the angle between them.
        normeaxe = Math.Sqrt(axex * axex + axey * axey + axez * axez)
        axex = axex / normeaxe : axey = axey / normeaxe : axez = axez / normeaxe
        Dim varbidgen(2) As Single
        Dim lavar(2) As Single
        lavar(0) = axex : lavar(1) = axey : lavar(2) = axez
        Dim prodscal As Single
        Dim normevecteur As Single
        Dim proddes(2) As Single
        Dim tabproddes(2) As Single

        'to split coherent --------------------------------------------------
        If EBSD_Interface.CB_split_coherent.Checked Then
            colortype = "Custom Color..."
        End If
        'to split coherent--------------------------------------------------

        ReDim flagboundparG(lo_EBSD.nbpix - 1)
        ReDim flagboundparD(lo_EBSD.nbpix - 1)

        ' Colours and intervals come from two calls with identical arguments, one for each field.
        scale_couleurs = Public_Functions.Get_Colorbars_Structure(300, 100, colorbar_TALLAZA.name, colorbar_TALLAZA.Reverse, colorbar_TALLAZA.custom_color1, colorbar_TALLAZA.custom_color2, colorbar_TALLAZA.mono_color, colorbar_TALLAZA.progression_type).couleurs
        scale_intervals = Public_Functions.Get_Colorbars_Structure(300, 100, colorbar_TALLAZA.name, colorbar_TALLAZA.Reverse, colorbar_TALLAZA.custom_color1, colorbar_TALLAZA.custom_color2, colorbar_TALLAZA.mono_color, colorbar_TALLAZA.progression_type).intervals
        progression_type = colorbar_TALLAZA.progression_type

        I_Step_G = I_Step_G + 1

        If PGB Then
            Call Public_Functions.debut_PGB("Plotting Map " & nommap, I_Step_G, N_Step_G)
        End If
        For i = 0 To sizx * sizy - 1
            If PGB Then
                Call Public_Functions.active_PGB(i, sizx * sizy, I_Step_G, N_Step_G)
            End If

            ' Bitmap index i maps to a bitmap row and column, then to the EBSD pixel by integer
            ' division by ifois. Example: 100 scan columns and ifois = 3 give increment = 300; i =
            ' 905 gives row 3, column 5, EBSD pixel (1, 1) and imgpos 101.
            ligne = Int(i / increment)
            colonne = Int(i Mod increment)
            jmoyen = Int(ligne / ifois)  'position j et i 
            imoyen = Int(colonne / ifois)
            imgpos = jmoyen * lo_EBSD.NbpixX + imoyen

            kg = kg + 4
            ' A background name not listed here leaves the pixel bytes as copied from the new
            ' bitmap.
            Select Case backgroungmap

                Case "Band Contrast"
                    octetmym(kg) = lo_EBSD.BC(imoyen, jmoyen)
                    octetmym(kg + 1) = lo_EBSD.BC(imoyen, jmoyen)
                    octetmym(kg + 2) = lo_EBSD.BC(imoyen, jmoyen)
                    octetmym(kg + 3) = 255
                    ' lescouleurdelamap is written for every bitmap pixel, so each EBSD pixel gets
                    ' the same colour ifois squared times.
                    lescouleurdelamap(imoyen, jmoyen) = Color.FromArgb(255, lo_EBSD.BC(imoyen, jmoyen), lo_EBSD.BC(imoyen, jmoyen), lo_EBSD.BC(imoyen, jmoyen))

                Case "Band Slope"
                    octetmym(kg) = lo_EBSD.BS(imoyen, jmoyen)
                    octetmym(kg + 1) = lo_EBSD.BS(imoyen, jmoyen)
                    octetmym(kg + 2) = lo_EBSD.BS(imoyen, jmoyen)
                    octetmym(kg + 3) = 255
                    lescouleurdelamap(imoyen, jmoyen) = Color.FromArgb(255, lo_EBSD.BS(imoyen, jmoyen), lo_EBSD.BS(imoyen, jmoyen), lo_EBSD.BS(imoyen, jmoyen))

                Case "M. A. D."
                    ' MAD is scaled linearly so MADMin gives 0 and MADMax gives about 255; the
                    ' factor just below 255 keeps the top value inside the byte range.
                    octetmym(kg) = (lo_EBSD.MAD(imoyen, jmoyen) - lo_EBSD.MADMin) * 254.99999 / (lo_EBSD.MADMax - lo_EBSD.MADMin)
                    octetmym(kg + 1) = (lo_EBSD.MAD(imoyen, jmoyen) - lo_EBSD.MADMin) * 254.99999 / (lo_EBSD.MADMax - lo_EBSD.MADMin)
                    octetmym(kg + 2) = (lo_EBSD.MAD(imoyen, jmoyen) - lo_EBSD.MADMin) * 254.99999 / (lo_EBSD.MADMax - lo_EBSD.MADMin)
                    octetmym(kg + 3) = 255
                    ' Color.FromArgb takes red, green, blue, so the bytes are read back in reverse
                    ' of their storage order.
                    lescouleurdelamap(imoyen, jmoyen) = Color.FromArgb(255, octetmym(kg + 2), octetmym(kg + 1), octetmym(kg))

                Case "I. P. F."
                    octetmym(kg) = couleurIPF(imoyen, jmoyen).B
                    octetmym(kg + 1) = couleurIPF(imoyen, jmoyen).G
                    octetmym(kg + 2) = couleurIPF(imoyen, jmoyen).R
                    octetmym(kg + 3) = 255
                    lescouleurdelamap(imoyen, jmoyen) = couleurIPF(imoyen, jmoyen)

                Case "Custom Color..." 'couleur uniforme
                    octetmym(kg) = lacouleurduBG.B
                    octetmym(kg + 1) = lacouleurduBG.G
                    octetmym(kg + 2) = lacouleurduBG.R
                    octetmym(kg + 3) = 255
                    lescouleurdelamap(imoyen, jmoyen) = lacouleurduBG
            End Select

            'if not phases 1=>in black
            If nonindex = True Then
                ' Phase 0 pixels get either their band contrast as grey, clamped to 0..255, or
                ' Couleur_non_indexed including its own alpha.
                If lo_EBSD.Phase(imoyen, jmoyen) = 0 Then
                    'couleur associee au bc (in gray)
                    If EBSD_Interface.RB_non_index_BC.Checked Then
                        Dim couleur As Integer
                        couleur = CInt(Math.Max(0, Math.Min(255, lo_EBSD.BC(imoyen, jmoyen))))
                        octetmym(kg) = couleur
                        octetmym(kg + 1) = couleur
                        octetmym(kg + 2) = couleur
                        octetmym(kg + 3) = 255
                        lescouleurdelamap(imoyen, jmoyen) = Color.FromArgb(255, couleur, couleur, couleur)
                    Else
                        'couleur associee aux phases noirs 
                        octetmym(kg) = Couleur_non_indexed.B
                        octetmym(kg + 1) = Couleur_non_indexed.G
                        octetmym(kg + 2) = Couleur_non_indexed.R
                        octetmym(kg + 3) = Couleur_non_indexed.A
                        lescouleurdelamap(imoyen, jmoyen) = Color.FromArgb(Couleur_non_indexed.A, Couleur_non_indexed.R, Couleur_non_indexed.G, Couleur_non_indexed.B)
                    End If

                End If
            End If
            ' Runs after the non-indexed step, so with quelphase = 0 the phase colour replaces the
            ' non-indexed one.
            If phascol = True Then
                If lo_EBSD.Phase(imoyen, jmoyen) = quelphase Then
                    octetmym(kg) = phlacol.B
                    octetmym(kg + 1) = phlacol.G
                    octetmym(kg + 2) = phlacol.R
                    octetmym(kg + 3) = 255
                    lescouleurdelamap(imoyen, jmoyen) = phlacol
                End If
            End If

        Next
        'changements des couleurs dues aux joints
        kg = -4
        Dim nbarlo As Single = 0
        Dim maxi As Single = 0
        'REDEFINITION DES PROPRIETE SELON phases 27/01/2012

        'DE PLUS AFIN DE DIVISER LE TEMPS DE TRAITEMENT A LA BAISSE
        'AU MEME PIXEL BISS LA COULEUR EST CHANGEE QU'UNE SEULE FOIS

        For i = 0 To (sizx * sizy) - 1

            'position dans la matrice de tous les pix
            ligne = Int(i / increment)
            colonne = Int(i Mod increment)
            jmoyen = Int(ligne / ifois)  'position j et i 
            'position dans la matrice de tous les pix
            imoyen = Int(colonne / ifois)
            imgpos = jmoyen * lo_EBSD.NbpixX + imoyen
            kg = kg + 4
            'on vérifie api si phase = ?
            If lo_EBSD.Phase(imoyen, jmoyen) <> 0 Then

                ' une boucle pour vérifié que les joints sont ou pas de jonc
                'on chope le nombre de ligne de Lesmatsym

                Dim nlmatsym As Integer = lo_EBSD.LesMatSyms(lo_EBSD.Phase(imoyen, jmoyen) - 1).Rows.Count

                ' nlmatsym is the number of symmetry entries of the pixel's phase; phases are
                ' numbered from 1, hence the -1 index.
                Dim flagpourg As Boolean = False
                Dim flagpourd As Boolean = False

                ' Only boundaries whose angle lies strictly between the radian bounds are tested;
                ' ttheta(imgpos, 0) belongs to the pair with the next column.
                If lo_EBSD.ttheta(imgpos, 0) > minbound And lo_EBSD.ttheta(imgpos, 0) < maxbound Then
                    'VOISIN à Gauche:  
                    If Int((colonne + 1) Mod ifois) = 0 Then
                        If (imoyen + 1 < lo_EBSD.NbpixX) Then
                            If (lo_EBSD.Phase(imoyen + 1, jmoyen) <> 0 Or lo_EBSD.Phase(imoyen, jmoyen) <> 0) Then
                                'normalisation des axes de déformations
                                normevecteur = Math.Sqrt(lo_EBSD.AxeDeso1(imgpos, 0) * lo_EBSD.AxeDeso1(imgpos, 0) + lo_EBSD.AxeDeso2(imgpos, 0) * lo_EBSD.AxeDeso2(imgpos, 0) + lo_EBSD.AxeDeso3(imgpos, 0) * lo_EBSD.AxeDeso3(imgpos, 0))
                                ' The misorientation axis is normalised in place inside lo_EBSD,
                                ' so later visits see a unit vector and dividing again leaves it
                                ' unchanged; a zero axis is left as it is.
                                If normevecteur > 0 Then
                                    lo_EBSD.AxeDeso1(imgpos, 0) = lo_EBSD.AxeDeso1(imgpos, 0) / normevecteur
                                    lo_EBSD.AxeDeso2(imgpos, 0) = lo_EBSD.AxeDeso2(imgpos, 0) / normevecteur
                                    lo_EBSD.AxeDeso3(imgpos, 0) = lo_EBSD.AxeDeso3(imgpos, 0) / normevecteur
                                End If

                                flagpourd = False
                                ' Each symmetry entry turns the chosen axis into an equivalent
                                ' one, and the boundary matches when the Acos of its dot product
                                ' with the misorientation axis is below ax_tol. Example: ax_tol =
                                ' 5 gives 0.0873 rad, and a dot product of 0.999 gives 0.0447 rad
                                ' (2.6°), a match. An opposite axis gives about 180° and fails, as
                                ' does a dot product just above 1, whose Acos is NaN.
                                For k0 = 0 To nlmatsym - 1
                                    varbidgen = Public_Functions.MULTVECtable(lavar, lo_EBSD.LesMatSyms(lo_EBSD.Phase(imoyen, jmoyen) - 1), k0)
                                    prodscal = varbidgen(0) * lo_EBSD.AxeDeso1(imgpos, 0) + varbidgen(1) * lo_EBSD.AxeDeso2(imgpos, 0) + varbidgen(2) * lo_EBSD.AxeDeso3(imgpos, 0)
                                    proddes(0) = Math.Abs(Math.Acos(prodscal))
                                    If proddes(0) < ax_tol * Math.PI / 180 Then
                                        flagpourd = True
                                        flagboundparD(imgpos) = True
                                        ' nbarlo grows by one for each matching symmetry entry on
                                        ' each bitmap row tested, so one boundary can add more
                                        ' than one.
                                        nbarlo = nbarlo + 1
                                        'to split coherent --------------------------------------------------
                                        If EBSD_Interface.CB_split_coherent.Checked Then
                                            ' If the next-row neighbour also matches, its pair
                                            ' overwrites these slots afterwards.
                                            lecouple_bound(imoyen, jmoyen, 0) = igrain(imoyen, jmoyen)
                                            lecouple_bound(imoyen, jmoyen, 1) = igrain(imoyen + 1, jmoyen)
                                        End If
                                        'to split coherent --------------------------------------------------
                                    End If
                                Next
                            End If
                        End If
                    End If
                End If


                'VOISIN en haut:  
                If lo_EBSD.ttheta(imgpos, 1) > minbound And lo_EBSD.ttheta(imgpos, 1) < maxbound Then
                    ' Same test for the pair with the next row, using ttheta(imgpos, 1) and only
                    ' the bottom bitmap row of each block.
                    If Int((ligne + 1) Mod ifois) = 0 Then
                        If (jmoyen + 1 < lo_EBSD.NbpixY) Then
                            If (lo_EBSD.Phase(imoyen, jmoyen + 1) <> 0 Or lo_EBSD.Phase(imoyen, jmoyen) <> 0) Then
                                normevecteur = Math.Sqrt(lo_EBSD.AxeDeso1(imgpos, 1) * lo_EBSD.AxeDeso1(imgpos, 1) + lo_EBSD.AxeDeso2(imgpos, 1) * lo_EBSD.AxeDeso2(imgpos, 1) + lo_EBSD.AxeDeso3(imgpos, 1) * lo_EBSD.AxeDeso3(imgpos, 1))
                                If normevecteur > 0 Then
                                    lo_EBSD.AxeDeso1(imgpos, 1) = lo_EBSD.AxeDeso1(imgpos, 1) / normevecteur
                                    lo_EBSD.AxeDeso2(imgpos, 1) = lo_EBSD.AxeDeso2(imgpos, 1) / normevecteur
                                    lo_EBSD.AxeDeso3(imgpos, 1) = lo_EBSD.AxeDeso3(imgpos, 1) / normevecteur
                                End If

                                flagpourg = False
                                For k0 = 0 To nlmatsym - 1
                                    varbidgen = Public_Functions.MULTVECtable(lavar, lo_EBSD.LesMatSyms(lo_EBSD.Phase(imoyen, jmoyen) - 1), k0)
                                    prodscal = varbidgen(0) * lo_EBSD.AxeDeso1(imgpos, 1) + varbidgen(1) * lo_EBSD.AxeDeso2(imgpos, 1) + varbidgen(2) * lo_EBSD.AxeDeso3(imgpos, 1)
                                    proddes(0) = Math.Abs(Math.Acos(prodscal))
                                    If proddes(0) < ax_tol * Math.PI / 180 Then
                                        ' Matches here set flagboundparG under the same imgpos as
                                        ' the column test.
                                        flagboundparG(imgpos) = True
                                        nbarlo = nbarlo + 1
                                        flagpourg = True
                                        'to split coherent --------------------------------------------------
                                        If EBSD_Interface.CB_split_coherent.Checked Then
                                            lecouple_bound(imoyen, jmoyen, 0) = igrain(imoyen, jmoyen)
                                            lecouple_bound(imoyen, jmoyen, 1) = igrain(imoyen, jmoyen + 1)
                                        End If
                                        'to split coherent --------------------------------------------------
                                    End If
                                Next
                            End If
                        End If
                    End If
                End If


            End If 'de si coherent

        Next



        'parasites comptabilisation ....
        For jmoyen = 0 To lo_EBSD.NbpixY - 1 ' cause pb pointeur avec plot threshold
            For imoyen = 0 To lo_EBSD.NbpixX - 1
                imgpos = jmoyen * lo_EBSD.NbpixX + imoyen
                If (lo_EBSD.ttheta(imgpos, 0) > CDbl(EBSD_Interface.NUD_MinBoundAngle.Value) * Math.PI / 180 And lo_EBSD.ttheta(imgpos, 0) <= CDbl(EBSD_Interface.NUD_MaxBoundAngle.Value) * Math.PI / 180) Then maxi = maxi + 1
                If (lo_EBSD.ttheta(imgpos, 1) > CDbl(EBSD_Interface.NUD_MinBoundAngle.Value) * Math.PI / 180 And lo_EBSD.ttheta(imgpos, 1) <= CDbl(EBSD_Interface.NUD_MaxBoundAngle.Value) * Math.PI / 180) Then maxi = maxi + 1
            Next
        Next
        ' nbarlo is divided by ifois twice; with ifois = 3 a count of 18 becomes 2.
        nbarlo = nbarlo / ifois / ifois


        'to split coherent --------------------------------------------------
        If EBSD_Interface.CB_split_coherent.Checked Then
            ' Shared legend fields switch to the coherent-split mode and the colour bar type is
            ' cleared.
            legendetype = "Coherent"
            colorbartype = ""

            ' The target trace angle of each pixel with a stored grain pair is 180 minus
            ' lesangles; all other pixels keep 0.
            Dim angleslesplusproches(lo_EBSD.NbpixX - 1, lo_EBSD.NbpixY - 1) As Single
            For i = 0 To lo_EBSD.NbpixY - 1
                For j = 0 To lo_EBSD.NbpixX - 1
                    If lecouple_bound(j, i, 0) > 0 And lecouple_bound(j, i, 1) > 0 Then
                        angleslesplusproches(j, i) = 180 - lesangles(j, i)
                    End If
                Next
            Next

            ' Trace angles per pixel and symmetry entry for the pixel itself, its next-column
            ' neighbour and its next-row neighbour; 49 entries fit in the third dimension, and
            ' entries never computed stay 0.
            Dim laiterefois(lo_EBSD.NbpixX - 1, lo_EBSD.NbpixY - 1, 48) As Single
            Dim laiterefois2(lo_EBSD.NbpixX - 1, lo_EBSD.NbpixY - 1, 48) As Single
            Dim laiterefois3(lo_EBSD.NbpixX - 1, lo_EBSD.NbpixY - 1, 48) As Single
            ' Both loops cover every row and column. The k = 1 and k = 2 steps are skipped when
            ' their j + 1 or i + 1 neighbour lies outside the scan.
            For i = 0 To lo_EBSD.NbpixY - 1
                For j = 0 To lo_EBSD.NbpixX - 1

                    If lecouple_bound(j, i, 0) > 0 And lecouple_bound(j, i, 1) > 0 Then
                        For k = 0 To 2
                            If (k = 1 And j + 1 > lo_EBSD.NbpixX - 1) Or (k = 2 And i + 1 > lo_EBSD.NbpixY - 1) Then Continue For

                            Dim vecteurtemp(2) As Single
                            Dim vecteurtemp2(2) As Single

                            ' lavar is already unit length, so norvecteur is 1 here; the zero-norm
                            ' branch ends the method early, before the bitmap is copied back and
                            ' limage set.
                            vecteurtemp(0) = lavar(0) : vecteurtemp(1) = lavar(1) : vecteurtemp(2) = lavar(2)

                            Dim norvecteur As Single = Math.Sqrt(vecteurtemp(0) * vecteurtemp(0) + vecteurtemp(1) * vecteurtemp(1) + vecteurtemp(2) * vecteurtemp(2))

                            If norvecteur > 0 Then
                                vecteurtemp(0) = vecteurtemp(0) / norvecteur : vecteurtemp(1) = vecteurtemp(1) / norvecteur : vecteurtemp(2) = vecteurtemp(2) / norvecteur

                                Dim ks2 As ModulepublicDeclarations.vecteur
                                Dim vectras(2) As Single
                                Dim cosangcode As New Single
                                Dim phaserot(2, 2) As Single
                                Dim phaseinv(2, 2) As Single

                                If k = 0 Then
                                    ' k chooses whose orientation is used: 0 the pixel, 1 the next
                                    ' column, 2 the next row; Euler angles are passed in the order
                                    ' Phi1, Phi0, Phi2.
                                    phaserot = Public_Functions.EULERtrans(lo_EBSD.Phi1(j, i), lo_EBSD.Phi0(j, i), lo_EBSD.Phi2(j, i)) 'on rstitue la rotation dans le moins 2PI et 2PI
                                End If
                                If k = 1 Then
                                    phaserot = Public_Functions.EULERtrans(lo_EBSD.Phi1(j + 1, i), lo_EBSD.Phi0(j + 1, i), lo_EBSD.Phi2(j + 1, i)) 'on rstitue la rotation dans le moins 2PI et 2PI
                                End If
                                If k = 2 Then
                                    phaserot = Public_Functions.EULERtrans(lo_EBSD.Phi1(j, i + 1), lo_EBSD.Phi0(j, i + 1), lo_EBSD.Phi2(j, i + 1)) 'on rstitue la rotation dans le moins 2PI et 2PI
                                End If

                                phaserot = Public_Functions.rotate_repere_frame_user(phaserot)
                                ' The phase and its symmetry entries come from pixel (j, i) even
                                ' when k selects a neighbour's orientation.
                                Dim iphases As Integer = lo_EBSD.Phase(j, i)
                                kb = lo_EBSD.LesMatSyms(iphases - 1).Rows.Count
                                If iphases >= 1 Then
                                    Dim LaSystemCrist As String = lo_EBSD.les_phases(iphases - 1).SystemCrist
                                    Dim axehexa As Integer = 2
                                    If (EBSD_Interface.RB_x_in_a.Checked) Then
                                        axehexa = 1
                                    End If
                                    ' calculnormal receives the axis, the phase and 1 or 2 from
                                    ' RB_x_in_a; its X, Y and Z replace the working vector.
                                    ks2 = Public_Functions.calculnormal(vecteurtemp(0), vecteurtemp(1), vecteurtemp(2), lo_EBSD.les_phases(iphases - 1), axehexa)
                                    vecteurtemp(0) = ks2.X : vecteurtemp(1) = ks2.Y : vecteurtemp(2) = ks2.Z

                                    For k0 = 0 To kb - 1
                                        vecteurtemp2 = Public_Functions.MULTVECtable(vecteurtemp, lo_EBSD.LesMatSyms(iphases - 1), k0)
                                        norvecteur = Math.Sqrt(vecteurtemp2(0) * vecteurtemp2(0) + vecteurtemp2(1) * vecteurtemp2(1) + vecteurtemp2(2) * vecteurtemp2(2))
                                        If norvecteur > 0 Then
                                            vecteurtemp2(0) = vecteurtemp2(0) / norvecteur : vecteurtemp2(1) = vecteurtemp2(1) / norvecteur : vecteurtemp2(2) = vecteurtemp2(2) / norvecteur

                                            For kk3 = 0 To 2
                                                ' vectras is phaserot times the unit equivalent
                                                ' vector, each component being one row of phaserot
                                                ' dotted with it.
                                                vectras(kk3) = vecteurtemp2(0) * phaserot(kk3, 0) + vecteurtemp2(1) * phaserot(kk3, 1) + vecteurtemp2(2) * phaserot(kk3, 2)
                                            Next kk3
                                            'coorresponding to the direction of the other grain
                                            If Not (Math.Abs(Math.Round(vectras(0), 6)) = 0 And Math.Abs(Math.Round(vectras(1), 6)) = 0 And Math.Abs(Math.Round(vectras(2), 6)) = 1) Then ' v0 mantient x.n *

                                                ' Atan2 takes x first, so the angle is measured from
                                                ' the y component; it is negated, folded into
                                                ' 0..180, shifted by -90 and folded again. Example:
                                                ' vectras = (1, 1, 0) gives 45°, then -45, 135, 45;
                                                ' (1, 0, 0) gives 90°, then -90, 90, 0.
                                                cosangcode = Math.Atan2(vectras(0), vectras(1))
                                                If k = 0 Then
                                                    laiterefois(j, i, k0) = -cosangcode * 180 / Math.PI
                                                    If laiterefois(j, i, k0) < 0 Then laiterefois(j, i, k0) = laiterefois(j, i, k0) + 180
                                                    laiterefois(j, i, k0) = laiterefois(j, i, k0) - 90
                                                    If laiterefois(j, i, k0) < 0 Then laiterefois(j, i, k0) = laiterefois(j, i, k0) + 180
                                                End If
                                                If k = 1 Then
                                                    laiterefois2(j, i, k0) = -cosangcode * 180 / Math.PI
                                                    If laiterefois2(j, i, k0) < 0 Then laiterefois2(j, i, k0) = laiterefois2(j, i, k0) + 180
                                                    laiterefois2(j, i, k0) = laiterefois2(j, i, k0) - 90
                                                    If laiterefois2(j, i, k0) < 0 Then laiterefois2(j, i, k0) = laiterefois2(j, i, k0) + 180
                                                End If
                                                If k = 2 Then
                                                    laiterefois3(j, i, k0) = -cosangcode * 180 / Math.PI
                                                    If laiterefois3(j, i, k0) < 0 Then laiterefois3(j, i, k0) = laiterefois3(j, i, k0) + 180
                                                    laiterefois3(j, i, k0) = laiterefois3(j, i, k0) - 90
                                                    If laiterefois3(j, i, k0) < 0 Then laiterefois3(j, i, k0) = laiterefois3(j, i, k0) + 180
                                                End If
                                            End If
                                        Else
                                            Exit Sub
                                        End If
                                    Next
                                End If
                            Else
                                Exit Sub
                            End If
                        Next
                    End If
                Next
            Next

            'mac code
            Dim localyield_mac As Single
            Dim localyield_min As Single

            ' Both fractions start as counts and become ratios after the loop.
            frac_coherent = 0.0
            frac_incoherent = 0.0

            For j = 0 To lo_EBSD.NbpixY - 1
                For i = 0 To lo_EBSD.NbpixX - 1
                    Dim iphases As Integer = lo_EBSD.Phase(i, j)
                    If iphases >= 1 Then
                        Dim li As Integer = lo_EBSD.LesMatSyms(iphases - 1).Rows.Count
                        Dim nl As Integer = lo_EBSD.NbpixX
                        imgpos = j * nl + i
                        '_______________________________________________________
                        'coherent dectection criterion
                        'to check whether this grain b and grain a share the same boundary
                        'this criterion is the orientation of the current pixel is consistent with the other pixel crystallographic equivalent
                        'to check whether b=a then kb and ka coherent.
                        'to check whether b and a share the same boundary :
                        'so bermean the vector of deformtion of pixel that share a boundary with a with transformation phase
                        '...a grain boundary must be flagged at 180. degree of the grain rotation theta in direction normal 
                        ' to the concerned boundary.
                        '_______________________________________________________

                        If flagboundparD(imgpos) = True Then
                            ' A column boundary is consistent when some entry of the pixel's trace
                            ' and some entry of the neighbour's trace both lie within
                            ' NUD_split_coherent_tol of the target, directly or after subtracting
                            ' 180. Example: target 120 and trace 125 give min(5, 175) = 5, inside
                            ' a tolerance of 10.
                            For k = 0 To li - 1
                                If i + 1 > lo_EBSD.NbpixX - 1 Then Exit For
                                localyield_mac = Math.Min(Math.Abs(angleslesplusproches(i, j) - laiterefois(i, j, k)), Math.Abs(angleslesplusproches(i, j) - (laiterefois(i, j, k) - 180)))
                                For k2 = 0 To li - 1
                                    localyield_min = Math.Min(Math.Abs(angleslesplusproches(i, j) - laiterefois2(i, j, k2)), Math.Abs(angleslesplusproches(i, j) - (laiterefois2(i, j, k2) - 180)))
                                    If (localyield_mac < EBSD_Interface.NUD_split_coherent_tol.Value And localyield_min < EBSD_Interface.NUD_split_coherent_tol.Value) Then
                                        ' Once a pair passes, both loops stop so a later failing
                                        ' pair cannot overwrite the 2.
                                        boundparSplit(i, j) = 2
                                        Exit For
                                    Else
                                        boundparSplit(i, j) = 1
                                    End If
                                Next
                                If boundparSplit(i, j) = 2 Then Exit For

                            Next
                            ' Each flagged boundary counts once, as consistent or, when no pair
                            ' passed, as inconsistent.
                            If boundparSplit(i, j) = 2 Then
                                frac_coherent = frac_coherent + 1
                            Else
                                frac_incoherent += 1
                            End If
                        End If

                        If flagboundparG(imgpos) = True Then
                            ' Same classification for the next-row boundary, comparing with
                            ' laiterefois3 and storing into boundparSplit2.
                            For k = 0 To li - 1
                                If j + 1 > lo_EBSD.NbpixY - 1 Then Exit For
                                localyield_mac = Math.Min(Math.Abs(angleslesplusproches(i, j) - laiterefois(i, j, k)), Math.Abs(angleslesplusproches(i, j) - (laiterefois(i, j, k) - 180)))
                                For k2 = 0 To li - 1
                                    localyield_min = Math.Min(Math.Abs(angleslesplusproches(i, j) - laiterefois3(i, j, k2)), Math.Abs(angleslesplusproches(i, j) - (laiterefois3(i, j, k2) - 180)))
                                    If (localyield_mac < EBSD_Interface.NUD_split_coherent_tol.Value And localyield_min < EBSD_Interface.NUD_split_coherent_tol.Value) Then
                                        boundparSplit2(i, j) = 2
                                        Exit For
                                    Else
                                        boundparSplit2(i, j) = 1
                                    End If
                                Next
                                If boundparSplit2(i, j) = 2 Then Exit For

                            Next
                            If boundparSplit2(i, j) = 2 Then
                                frac_coherent = frac_coherent + 1
                            Else
                                frac_incoherent += 1
                            End If
                        End If


                    End If
                Next
            Next

            ' Dividing by maxi gives fractions of all boundaries in the interface angle range; the
            ' title shows both the shares among classified boundaries and these fractions.
            ' Example: 30 consistent, 70 inconsistent and maxi = 200 give 30% and 70%, then 15% -
            ' 35%.
            frac_coherent = frac_coherent / maxi
            frac_incoherent = frac_incoherent / maxi

            Dim colorinterrerence As Color = Color.OrangeRed
            Dim colorprec As Color = Color.DodgerBlue
            ' The byte buffer, the enlargement stored in lo_EBSD.ifois rather than the ifois
            ' argument, both colours, thickness and both split arrays go to the plotting routine
            ' before the buffer is copied back.
            Call Public_Functions.plotlesTALLAZA_split_coherent(octetmym, sizx, sizy, lo_EBSD.ifois, colorprec, colorinterrerence, thickness, boundparSplit, boundparSplit2)
            map_BOUNDPAR_SPLIT.titre = _sigmaG & EBSD_Interface.nom_csl & " | Consistent " & Math.Round(frac_coherent / (frac_coherent + frac_incoherent) * 100, 1).ToString & "%, Inconsistent " & Math.Round(frac_incoherent / (frac_coherent + frac_incoherent) * 100, 1).ToString & "%, of total boundaries " & Math.Round(frac_coherent * 100, 1).ToString & "% - " & Math.Round(frac_incoherent * 100, 1).ToString & "%"

        End If
        'to split coherentb------------
        If (PGB And N_Step_G = I_Step_G) Or N_Step_G = 0 Then
            Call Public_Functions.fin_PGB()
        End If

        N_Step_G = 0
        I_Step_G = 0

        ' When FULLVERSION is False, pixels with mask value 0 in columns that are multiples of
        ' lemod are brightened by newcoul; otherwise pixels in the 15 by 15 corner of each 50 by
        ' 50 cell get fixed per-channel additions. Every sum is clamped to 255, and the mask is
        ' indexed in bitmap coordinates.
        If FULLVERSION = False Then
            kg = -4
            For j = 0 To sizy - 1
                For i = 0 To sizx - 1
                    kg = kg + 4
                    'limitation mod
                    If lemask_mapEBSD(i, j) = 0 And i Mod lemod = 0 Then
                        octetmym(kg) = CInt(Math.Min(octetmym(kg) + newcoul, 255))
                        octetmym(kg + 1) = CInt(Math.Min(octetmym(kg + 1) + newcoul, 255))
                        octetmym(kg + 2) = CInt(Math.Min(octetmym(kg + 2) + newcoul, 255))
                    ElseIf (j Mod 50 < 15 And i Mod 50 < 15) Then
                        octetmym(kg) = CInt(Math.Min(octetmym(kg) + 255, 255))
                        octetmym(kg + 1) = CInt(Math.Min(octetmym(kg + 1) + 144, 255))
                        octetmym(kg + 2) = CInt(Math.Min(octetmym(kg + 2) + 30, 255))
                    End If
                Next
            Next
        End If

        ' The edited bytes reach the bitmap only through this copy, which must come before
        ' UnlockBits.
        Call Runtime.InteropServices.Marshal.Copy(octetmym, 0, monkptr, octetmym.Length)
        mybitmap.UnlockBits(bitmapdatalMG)
        bitmapdatalMG = Nothing
        octetmym = Nothing
        monkptr = Nothing
        ' The finished bitmap is left in the shared limage member.
        limage = mybitmap
    End Sub

End Class
