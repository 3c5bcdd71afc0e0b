' Holds one phase's orientation-distribution coefficients as flat real and imaginary arrays
' indexed by l, m and n, with the phase, spectra, iteration history, pole-figure scales and an
' optional three-angle grid of distribution values. write_bin and read_bin must stay in step: they
' stream the same fields in the same order through FilePut/FileGet on a file number the caller has
' already opened. A grid block appears in that stream only when lmaxi is below -1000. After the
' fixed fields, read_bin recognises a trailing section, opened by a Boolean True, that holds the
' origin text and the pole-figure list; read_bin_old reads the same leading fields without it.
' Read_CLMN_GRD fills the grid from a text file and sets lmaxi so a later write_bin stores it,
' while write_txt, write_pvh_txt and write_pvh_bin export the even-l and odd-l coefficients in
' three layouts, all walking the arrays with one index formula and taking the m range from
' Mdl_cub.
Imports System.IO
Imports System.Threading

Public Class CLMN

    ''' <summary>
    ''' lmaxpp is the highest even l exported and fixes the spectra length (lmaxpp - 1 entries on
    ''' read); lmaxi is the upper bound of the odd-l loops, and any value below -1000 marks that
    ''' Fdg_GRD belongs in the binary stream.
    ''' </summary>
    Public Lmaxp As Integer, lmaxpp As Integer, lmaxi As Integer
    Public la_phase As New Structure_Phase        'Les caracteristiques de la phase pour laquelle la description de la texture est obtenue
    ''' <summary>
    ''' Exports search this text for "Orthorhombic" or "ortho" to decide which coefficient families
    ''' they write.
    ''' </summary>
    Public Sample_Symetry As String
    Public Boxing As Boolean
    Public Box_Size As Single
    Public Gauss_Phi_0 As Single

    'Image des coef CLMN dans une géometrie sphérique (coefficients de Fourier pour la FDO)
    Public Isotropic_Part As Single
    ''' <summary>
    ''' Flat layout: the coefficient for l, m, n sits at l - 1 + (m - 1) * 46 + n * 2116, so l - 1
    ''' and m - 1 run 0 to 45 and n up to 46 within 46 * 46 * 47 = 99452 slots; e.g. l = 4, m = 1, n
    ''' = 2 gives 3 + 0 + 4232 = 4235. The size is fixed, so read_bin reads and write_bin writes
    ''' exactly 99452 values for each array.
    ''' </summary>
    Public CLMN_R(99451), CLMN_I(99451) As Single
    ''' <summary>
    ''' Written after the True marker; write_bin replaces Nothing with a placeholder before storing
    ''' it.
    ''' </summary>
    Public Origine As String

    'Pod Figures Inverses
    Public Extended As Boolean
    Public Texture_Index As Single
    ''' <summary>
    ''' read_bin resizes this and Spectre_Imag to lmaxpp - 1 entries before reading them.
    ''' </summary>
    Public Spectre_Reel() As Single    'vecteur des termes P(l)
    Public Spectre_Imag() As Single
    ''' <summary>
    ''' Length of Sum_Neg_Values in the stream; read_bin resizes Sum_Neg_Values to exactly this many
    ''' entries.
    ''' </summary>
    Public Nb_Iteration As Integer
    Public Sum_Neg_Values() As Single

    ''' <summary>
    ''' Number of entries used in hkl and the six scale arrays; write_bin reads indices 0 to
    ''' Nb_Fig_Exp - 1 of all seven, so each must hold at least that many.
    ''' </summary>
    Public Nb_Fig_Exp As Integer
    Public hkl() As String              'Indice des plans (hkl) utilises pour l'isplay of associated pole figures
    Public Exp_Max() As Single
    Public Exp_Min() As Single  'Echelle des figures de poles (exp)
    Public Rec_Max() As Single
    Public Rec_Min() As Single      'Echelle des figures de poles (recon)
    Public Rp() As Single
    Public RP1() As Single
    '*********Internal variable
    Public Fdeg_Max As Single               'Niveau max de la fonction de distribution d'orientation
    Public Fdeg_Min As Single               'Niveau min de la fonction de distribution d'orientation
    Public Phi1_Max_GRD, Phi_Max_GRD, Phi2_Max_GRD As Single       'repres rubik u.m.r
    Public Step_Phi1_GRD, Step_Phi_GRD, Step_Phi2_GRD As Single
    ''' <summary>
    ''' Indexed from 1 in each dimension (phi1, Phi, phi2); index 0 is allocated by ReDim but never
    ''' read or written.
    ''' </summary>
    Public Fdg_GRD(,,) As Single

    ''' <summary>
    ''' Writes every field with FilePut at the current position in the order read_bin expects.
    ''' Arrays go out with no descriptor (ArrayIsDynamic False), so read_bin rebuilds their sizes:
    ''' the spectra from lmaxpp, Sum_Neg_Values from Nb_Iteration, the grid from its steps and
    ''' maxima.
    ''' </summary>
    Public Sub write_bin(ByVal Num_fichier As Integer)

        FilePut(Num_fichier, Lmaxp)
        FilePut(Num_fichier, lmaxpp)
        FilePut(Num_fichier, lmaxi)
        ' The phase block sits between lmaxi and Boxing, and read_bin calls la_phase.Read at
        ' exactly this point.
        la_phase.Write(Num_fichier)
        FilePut(Num_fichier, Boxing)
        FilePut(Num_fichier, Box_Size)
        FilePut(Num_fichier, Isotropic_Part)
        FilePut(Num_fichier, CLMN_R, -1, False, False)
        FilePut(Num_fichier, CLMN_I, -1, False, False)
        FilePut(Num_fichier, Texture_Index)
        FilePut(Num_fichier, Spectre_Reel, -1, False, False)
        FilePut(Num_fichier, Spectre_Imag, -1, False, False)
        FilePut(Num_fichier, Nb_Iteration)
        FilePut(Num_fichier, Sum_Neg_Values, -1, False, False)

        FilePut(Num_fichier, Fdeg_Max)
        FilePut(Num_fichier, Fdeg_Min)

        ' Only grid-derived data (lmaxi set to -1001 by Read_CLMN_GRD) carries the grid block.
        If lmaxi < -1000 Then
            ' Point count per axis is max / step rounded, plus one: max 90 and step 5 give
            ' CInt(18.5) = 18, then 19 points. read_bin recomputes the counts the same way from
            ' the stored steps and maxima, so no count is written.
            Dim np1 As Integer = CInt(Phi1_Max_GRD / Step_Phi1_GRD + 0.5) + 1
            Dim np As Integer = CInt(Phi_Max_GRD / Step_Phi_GRD + 0.5) + 1
            Dim np2 As Integer = CInt(Phi2_Max_GRD / Step_Phi2_GRD + 0.5) + 1

            'Ecriture direct dans le fichier des texture coefficients
            FilePut(Num_fichier, Step_Phi1_GRD)
            FilePut(Num_fichier, Step_Phi_GRD)
            FilePut(Num_fichier, Step_Phi2_GRD)
            FilePut(Num_fichier, Phi1_Max_GRD)
            FilePut(Num_fichier, Phi_Max_GRD)
            FilePut(Num_fichier, Phi2_Max_GRD)

            ' phi1 varies fastest, then Phi, then phi2; read_bin, read_bin_old and Read_CLMN_GRD
            ' all fill the grid in this order.
            For K As Integer = 1 To np2
                For J As Integer = 1 To np
                    For I As Integer = 1 To np1

                        FilePut(Num_fichier, Fdg_GRD(I, J, K))
                    Next
                Next
            Next
        End If

        '****** BEGIN CHANGING VERSION ******
        '"True" bool = CLMN version with all recent improvements including origin: : Piezo-DFT, CCDC query, etc.
        FilePut(Num_fichier, True)
        'Version aout 2020
        If Me.Origine Is Nothing Then
            ' Origine.Length below would fail on Nothing, so a placeholder is stored instead.
            Me.Origine = "unkown"
        End If
        ' read_bin takes the Boolean True written just before as a negative Short, and that is how
        ' it tells this layout from the older one. The origin follows as an Integer length and
        ' then one FilePut per character.
        FilePut(Num_fichier, Me.Origine.Length)
        If Me.Origine.Length > 0 Then
            For k = 0 To Me.Origine.Length - 1
                FilePut(Num_fichier, Mid(Me.Origine, k + 1, 1), -1, False)
            Next
        End If

        'Version 18 decembre 2012
        FilePut(Num_fichier, Me.Nb_Fig_Exp)
        ' Each figure is an Integer length, its hkl characters, then six Singles in the order
        ' Exp_Max, Exp_Min, Rec_Max, Rec_Min, Rp, RP1.
        If Me.Nb_Fig_Exp > 0 Then
            For k = 0 To Me.Nb_Fig_Exp - 1
                FilePut(Num_fichier, Me.hkl(k).Length)
                If Me.hkl(k).Length > 0 Then
                    For j = 0 To Me.hkl(k).Length - 1
                        FilePut(Num_fichier, Mid(Me.hkl(k), j + 1, 1), -1, False)
                    Next j
                End If


                FilePut(Num_fichier, Me.Exp_Max(k))
                FilePut(Num_fichier, Me.Exp_Min(k))
                FilePut(Num_fichier, Me.Rec_Max(k))
                FilePut(Num_fichier, Me.Rec_Min(k))
                FilePut(Num_fichier, Me.Rp(k))
                FilePut(Num_fichier, Me.RP1(k))
            Next
        End If
    End Sub
    ''' <summary>
    ''' Mirror of write_bin. Array sizes come from counts read earlier in the stream, and each count
    ''' is checked against the bytes left in the file before ReDim, so a damaged count raises
    ''' EndOfStreamException instead of allocating a huge or negative array.
    ''' </summary>
    Public Sub read_bin(ByVal Num_fichier As Integer)
        Dim i, k2, k1 As Integer
        Dim Nb_ As Short, Nc As Char, Nd As Integer, Ni As Integer
        Dim j1, j2 As Integer
        Dim ex1 As Exception

        FileGet(Num_fichier, Lmaxp)
        FileGet(Num_fichier, lmaxpp)
        FileGet(Num_fichier, lmaxi)

        ' Two Single arrays of lmaxpp - 1 entries each, 8 bytes per l: lmaxpp = 34 needs 33 * 8 =
        ' 264 bytes.
        Check_Remaining_Bytes(Num_fichier, CDbl(lmaxpp - 1) * 8)
        ReDim Spectre_Reel(lmaxpp - 2)
        ReDim Spectre_Imag(lmaxpp - 2)

        'RE Created 12/2013 
        la_phase.Read(Num_fichier)
        la_phase.rempli_structure_phase_from_space_groupe(la_phase.Spatial_Grp)

        FileGet(Num_fichier, Boxing)
        FileGet(Num_fichier, Box_Size)
        FileGet(Num_fichier, Isotropic_Part)
        ' CLMN_R and CLMN_I keep their declared size, so exactly 99452 Singles are read into each.
        FileGet(Num_fichier, CLMN_R, -1, False, False)
        FileGet(Num_fichier, CLMN_I, -1, False, False)

        FileGet(Num_fichier, Texture_Index)
        FileGet(Num_fichier, Spectre_Reel, -1, False, False)
        FileGet(Num_fichier, Spectre_Imag, -1, False, False)

        FileGet(Num_fichier, Nb_Iteration)
        ' Nb_Iteration = 0 passes the check and ReDim(-1) gives an empty array, so nothing is read
        ' for it.
        Check_Remaining_Bytes(Num_fichier, CDbl(Nb_Iteration) * 4)
        ReDim Sum_Neg_Values(Nb_Iteration - 1)
        FileGet(Num_fichier, Sum_Neg_Values, -1, False, False)

        FileGet(Num_fichier, Fdeg_Max)
        FileGet(Num_fichier, Fdeg_Min)

        If lmaxi < -1000 Then
            FileGet(Num_fichier, Step_Phi1_GRD)
            FileGet(Num_fichier, Step_Phi_GRD)
            FileGet(Num_fichier, Step_Phi2_GRD)
            FileGet(Num_fichier, Phi1_Max_GRD)
            FileGet(Num_fichier, Phi_Max_GRD)
            FileGet(Num_fichier, Phi2_Max_GRD)

            j1 = CInt(Phi1_Max_GRD / Step_Phi1_GRD + 0.5) + 1
            j2 = CInt(Phi_Max_GRD / Step_Phi_GRD + 0.5) + 1
            k2 = CInt(Phi2_Max_GRD / Step_Phi2_GRD + 0.5) + 1

            ' The product is formed in Double, so three large counts cannot overflow Integer
            ' before the comparison.
            Check_Remaining_Bytes(Num_fichier, CDbl(j1) * j2 * k2 * 4)
            ' Upper bounds are the counts themselves; the loops start at 1, leaving index 0 of
            ' each dimension unused.
            ReDim Fdg_GRD(j1, j2, k2)

            For k = 1 To k2
                For j = 1 To j2
                    For i = 1 To j1
                        FileGet(Num_fichier, Fdg_GRD(i, j, k))
                    Next
                Next
            Next
        End If
        ' Failures while reading the trailing origin and figure fields are caught and the figure
        ' count is set to 0, so everything read above stays loaded. Errors raised before this
        ' point reach the caller.
        Try
            '*****Determination of the CLMN version
            Origine = "unknown"
            ' A stream that ends right after the Fdeg values or the grid has no trailer, so
            ' Origine stays "unknown" and the figure fields keep whatever they held. A
            ' non-negative Short leads to no further reads either.
            If Not EOF(Num_fichier) Then
                FileGet(Num_fichier, Nb_)
                If Nb_ < 0 Then   'previously, the array number of figures < 0, was not possible (fig = 0 at least , so to negative). With the "extended" CLMN version, the first integer of the. 'hkl array" become negative when the date of the origine field has been written (first byte of the unicode string encoding the length<0) 
                    'New version with Extendend implantation (the negative value is no longer array number of figures but the number of letters encoding the origine of the CLMN data)
                    'Moreover the number of figures (Nb_Fig_exp) is stored later in the write function, but before the pod figures description
                    'The negative value corresponds to the two first bytes, forming a unicode 16 bits coded Short
                    FileGet(Num_fichier, Nd)
                    Origine = ""
                    If Nd > 0 Then
                        For i = 0 To Nd - 1
                            FileGet(Num_fichier, Nc)
                            Origine &= Nc
                        Next i
                    End If
                    FileGet(Num_fichier, Nb_Fig_Exp)

                    If Nb_Fig_Exp > 0 Then
                        ' 28 bytes per figure is only the fixed part, an Integer length plus six
                        ' Singles (4 + 6 * 4); the hkl characters come on top.
                        Check_Remaining_Bytes(Num_fichier, CDbl(Nb_Fig_Exp) * 28)
                        ReDim hkl(Nb_Fig_Exp - 1)
                        ReDim Exp_Max(Nb_Fig_Exp - 1)
                        ReDim Exp_Min(Nb_Fig_Exp - 1)
                        ReDim Rec_Max(Nb_Fig_Exp - 1)
                        ReDim Rec_Min(Nb_Fig_Exp - 1)
                        ReDim Rp(Nb_Fig_Exp - 1)
                        ReDim RP1(Nb_Fig_Exp - 1)

                        For k = 0 To Nb_Fig_Exp - 1
                            FileGet(Num_fichier, Ni)
                            ' Reset first so a figure stored with Ni <= 0 ends up with an empty
                            ' hkl rather than a stale one.
                            hkl(k) = ""
                            If Ni > 0 Then
                                For j = 0 To Ni - 1
                                    FileGet(Num_fichier, Nc)
                                    hkl(k) &= Nc
                                Next j
                            End If

                            FileGet(Num_fichier, Exp_Max(k))
                            FileGet(Num_fichier, Exp_Min(k))
                            FileGet(Num_fichier, Rec_Max(k))
                            FileGet(Num_fichier, Rec_Min(k))
                            FileGet(Num_fichier, Rp(k))
                            FileGet(Num_fichier, RP1(k))
                        Next
                    End If

                End If
            End If
        Catch ex1
            Nb_Fig_Exp = 0
        End Try
    End Sub

    ''' <summary>
    ''' Reads the leading fields exactly as read_bin does and stops after the optional grid. It
    ''' never looks for the origin and figure trailer and leaves Origine, Nb_Fig_Exp and the figure
    ''' arrays untouched, so any trailer present stays unread at the current file position.
    ''' </summary>
    Public Sub read_bin_old(ByVal Num_fichier As Integer)

        Dim i, j, k, k2, j2, j1 As Integer


        FileGet(Num_fichier, Lmaxp)
        FileGet(Num_fichier, lmaxpp)
        FileGet(Num_fichier, lmaxi)

        Check_Remaining_Bytes(Num_fichier, CDbl(lmaxpp - 1) * 8)
        ReDim Spectre_Reel(lmaxpp - 2)
        ReDim Spectre_Imag(lmaxpp - 2)

        'RE Created 12/2013 
        la_phase.Read(Num_fichier)
        la_phase.rempli_structure_phase_from_space_groupe(la_phase.Spatial_Grp)

        FileGet(Num_fichier, Boxing)
        FileGet(Num_fichier, Box_Size)
        FileGet(Num_fichier, Isotropic_Part)
        FileGet(Num_fichier, CLMN_R, -1, False, False)
        FileGet(Num_fichier, CLMN_I, -1, False, False)

        FileGet(Num_fichier, Texture_Index)
        FileGet(Num_fichier, Spectre_Reel, -1, False, False)
        FileGet(Num_fichier, Spectre_Imag, -1, False, False)

        FileGet(Num_fichier, Nb_Iteration)
        Check_Remaining_Bytes(Num_fichier, CDbl(Nb_Iteration) * 4)
        ReDim Sum_Neg_Values(Nb_Iteration - 1)
        FileGet(Num_fichier, Sum_Neg_Values, -1, False, False)

        FileGet(Num_fichier, Fdeg_Max)
        FileGet(Num_fichier, Fdeg_Min)

        If lmaxi < -1000 Then
            FileGet(Num_fichier, Step_Phi1_GRD)
            FileGet(Num_fichier, Step_Phi_GRD)
            FileGet(Num_fichier, Step_Phi2_GRD)
            FileGet(Num_fichier, Phi1_Max_GRD)
            FileGet(Num_fichier, Phi_Max_GRD)
            FileGet(Num_fichier, Phi2_Max_GRD)

            j1 = CInt(Phi1_Max_GRD / Step_Phi1_GRD + 0.5) + 1
            j2 = CInt(Phi_Max_GRD / Step_Phi_GRD + 0.5) + 1
            k2 = CInt(Phi2_Max_GRD / Step_Phi2_GRD + 0.5) + 1

            Check_Remaining_Bytes(Num_fichier, CDbl(j1) * j2 * k2 * 4)
            ReDim Fdg_GRD(j1, j2, k2)

            For k = 1 To k2
                For j = 1 To j2
                    For i = 1 To j1
                        FileGet(Num_fichier, Fdg_GRD(i, j, k))
                    Next
                Next
            Next
        End If

    End Sub
    ''' <summary>
    ''' Loads a text grid: three "step max" lines for phi1, Phi and phi2, one phase line, one
    ''' skipped line, then one line per point whose fourth field is the value. It ends by setting
    ''' Fdeg_Max, Fdeg_Min and lmaxi = -1001 so write_bin will store the grid. Any failure after
    ''' opening closes the file and shows a message, leaving the fields assigned so far changed.
    ''' </summary>
    Public Sub Read_CLMN_GRD(ByVal Nom_Fichier As String)
        Dim j1, j2, k2, Fich As Integer
        Dim F1 As Single
        Dim kbeg As String()

        Try
            Fich = FreeFile()
            Do
                Try
                    ' A missing file ends the method with no message. A file that exists but
                    ' cannot be opened is retried once a second with no limit, with
                    ' Application.DoEvents keeping the UI responsive meanwhile.
                    If Not Dir(Nom_Fichier) = "" Then FileOpen(Fich, Nom_Fichier, OpenMode.Input, OpenAccess.Read, OpenShare.Default) Else Exit Sub
                    Exit Do
                Catch exOpen As Exception
                    Thread.Sleep(1000)
                    Windows.Forms.Application.DoEvents()
                End Try
            Loop

            'Reading the Bandes
            kbeg = LineInput(Fich).Split(New Char() {";"c, ControlChars.Tab, " "c, ":"c, "/"c, ","c}, StringSplitOptions.RemoveEmptyEntries)
            ' The line was split on space, tab, comma, semicolon, colon and slash with empty
            ' entries dropped, so "5 90", "5;90" and "5, 90" all give two fields.
            If kbeg.Length < 2 Then
                FileClose(Fich)
                MsgBox("Error during reading *.GRD file")
                Exit Sub
            End If

            ' Text goes to Single by implicit conversion using the current culture; a non-numeric
            ' field throws and lands in the outer Catch.
            Step_Phi1_GRD = kbeg(0)
            Phi1_Max_GRD = kbeg(1)
            kbeg = LineInput(Fich).Split(New Char() {";"c, ControlChars.Tab, " "c, ":"c, "/"c, ","c}, StringSplitOptions.RemoveEmptyEntries)
            If kbeg.Length < 2 Then
                FileClose(Fich)
                MsgBox("Error during reading *.GRD file")
                Exit Sub
            End If
            Step_Phi_GRD = kbeg(0)
            Phi_Max_GRD = kbeg(1)

            kbeg = LineInput(Fich).Split(New Char() {";"c, ControlChars.Tab, " "c, ":"c, "/"c, ","c}, StringSplitOptions.RemoveEmptyEntries)
            If kbeg.Length < 2 Then
                FileClose(Fich)
                MsgBox("Error during reading a *.GRD file", Microsoft.VisualBasic.MsgBoxStyle.Exclamation, "A T E X")
                Exit Sub
            End If
            Step_Phi2_GRD = kbeg(0)
            Phi2_Max_GRD = kbeg(1)
            j1 = CInt(Phi1_Max_GRD / Step_Phi1_GRD + 0.5) + 1
            j2 = CInt(Phi_Max_GRD / Step_Phi_GRD + 0.5) + 1
            k2 = CInt(Phi2_Max_GRD / Step_Phi2_GRD + 0.5) + 1
            ' Only negative counts are refused here: a max of -90 with step 5 gives CInt(-17.5) =
            ' -18, then -17 points.
            If j1 < 0 Or j2 < 0 Or k2 < 0 Then
                FileClose(Fich)
                MsgBox(" An error occured during reading a *.GRD data file. Please contact the TORVATRO team", Microsoft.VisualBasic.MsgBoxStyle.Exclamation, "A T E X")
                Exit Sub
            End If
            'Reading the Phase
            kbeg = LineInput(Fich).Split(New Char() {";"c, ControlChars.Tab, " "c, ":"c, "/"c, ","c}, StringSplitOptions.RemoveEmptyEntries)
            ' Fields in order: three lattice lengths, three angles, then the space group.
            If kbeg.Length < 7 Then
                FileClose(Fich)
                MsgBox("Error during reading a *.GRD file, in the phase definition", Microsoft.VisualBasic.MsgBoxStyle.Exclamation, "A T E X")
                Exit Sub
            End If
            la_phase.latt_a = kbeg(0)
            la_phase.Latt_b = kbeg(1)
            la_phase.latt_c = kbeg(2)
            la_phase.latt_al = kbeg(3)
            la_phase.latt_be = kbeg(4)
            la_phase.latt_ga = kbeg(5)
            la_phase.Spatial_Grp = kbeg(6)
            ' Discards the line between the phase definition and the values.
            LineInput(Fich)
            ReDim Fdg_GRD(j1, j2, k2)

            For k = 1 To k2
                For j = 1 To j2
                    For i = 1 To j1
                        kbeg = LineInput(Fich).Split(New Char() {";"c, ControlChars.Tab, " "c, ":"c, "/"c, ","c}, StringSplitOptions.RemoveEmptyEntries)
                        ' Only the fourth field is kept and the first three are ignored, so the
                        ' lines must come in phi1-fastest order to match these loops. A line with
                        ' fewer than four fields throws.
                        Fdg_GRD(i, j, k) = kbeg(3)
                    Next
                Next
            Next
            FileClose(Fich)


            ' Seeded from the first point so the scan gives correct bounds whatever the sign of
            ' the values.
            Fdeg_Max = Fdg_GRD(1, 1, 1)
            Fdeg_Min = Fdeg_Max
            For k = 1 To k2
                For j = 1 To j2
                    For i = 1 To j1
                        F1 = Fdg_GRD(i, j, k)
                        'do not create F1 test for NaN, infinite, etc.
                        If F1 > Fdeg_Max Then Fdeg_Max = F1
                        If F1 < Fdeg_Min Then Fdeg_Min = F1
                    Next
                Next
            Next

            ' Any value below -1000 would do; it tells write_bin and read_bin that a grid block is
            ' present.
            lmaxi = -1001

        Catch ex As Exception
            FileClose(Fich)
            MsgBox(" An error occured during reading a temporary data file. Please contact the TORVATRO team", Microsoft.VisualBasic.MsgBoxStyle.Exclamation, "A T E X")
        End Try
    End Sub

    ''' <summary>
    ''' Exports cubic-phase coefficients as a fixed-column text file: a 40-character name line, a
    ''' line of six right-aligned 5-wide integers, a scale line, then one value per line, each real
    ''' part followed by its imaginary part when those are kept. Nom_Fichier is ByRef, so the name
    ''' chosen here goes back to the caller.
    ''' </summary>
    Public Sub write_pvh_txt(ByRef Nom_Fichier As String)
        Dim Res_reel As Double, Res_im As Double, Energie_Rest As Double
        Dim symstring As String, w_as_string As String
        Dim i As Integer, j As Integer, itest As Integer, Rank As Integer, symtet As Integer, Nb_Reflx As Integer
        Dim Nb_Reflx_Cubic As Integer
        Dim facNL As Single
        Dim Fichier As StreamWriter
        'Used St xx to precise degrees of Precision
        Dim Xchar100 As String = "0.0000000E00"

        Try

            ' Tries CASC.001 (twice), then CASC.002 and so on, stopping at the first free name.
            ' Reaching a counter of 999 is reported as failure even if that name is free, so
            ' CASC.998 is the last name it will use.
            Nom_Fichier = "CASC.001"
            i = 0
            While File.Exists(Nom_Fichier) And i < 1000
                i = i + 1
                Nom_Fichier = "CASC." & i.ToString("000")
            End While
            If i >= 999 Then

                MsgBox("Unable to create the file : " & Nom_Fichier, vbCritical, "TORVATRO")
                Exit Sub
            End If
            Fichier = New StreamWriter(Nom_Fichier)

            If InStr(la_phase.SystemCrist, "Cubi") < 1 Then
                MsgBox("Export only available for Cubic Crystal Symmetry.", vbCritical, "TORVATRO")
                Fichier.Close()
                Exit Sub
            End If

            Rank = 4

            symtet = 2
            Nb_Reflx_Cubic = 0
            Energie_Rest = 0.0
            Res_im = 0.0
            ' Decides which coefficient families are worth writing. Res_im sums |CLMN_R| at odd n
            ' (n + 1 while n steps by 2) and Res_reel sums |CLMN_I| at even n; a sum below 0.001
            ' is treated as zero.
            For l = 4 To lmaxpp Step 2

                For n = 0 To l Step symtet
                    For m = 1 To Mdl_cub(l)

                        Res_im = Res_im + Math.Abs(CLMN_R(l - 1 + (m - 1) * 46 + (n + 1) * 46 * 46))
                        Res_reel = Res_reel + Math.Abs(CLMN_I(l - 1 + (m - 1) * 46 + (n) * 46 * 46))
                    Next m
                Next n
            Next l
            ' itest 1 writes real parts only and 2 adds the imaginary part after each; symtet 2
            ' keeps even n only and 1 keeps every n. An orthorhombic sample, named in
            ' Sample_Symetry or the phase comment, forces real parts at even n.
            If Res_reel < 0.001 Then itest = 1 Else itest = 2
            If Res_im < 0.001 Then
                symtet = 2
            Else
                symtet = 1
            End If
            If InStr(Sample_Symetry, "Orthorhombic") > 0 Or InStr(la_phase.Comment, "Orthorhombic") > 0 Then
                itest = 1
                symtet = 2

            End If


            ' Number of even-l value lines, counting one per (l, n, m) whatever itest is.
            Nb_Reflx_Cubic = 0
            For l = 4 To lmaxpp Step 2

                For n = 0 To l Step symtet
                    For m = 1 To Mdl_cub(l)
                        Nb_Reflx_Cubic = Nb_Reflx_Cubic + 1
                    Next m
                Next n
            Next l

            Nb_Reflx = 0
            ' Odd l start at 9 and skip 11. Grid-derived data has lmaxi below -1000, so for it
            ' this count and the odd-l output run zero times.
            For l = 9 To lmaxi Step 2
                If l = 11 Then GoTo suiv1
                For n = 0 To l Step symtet
                    For m = 1 To Mdl_cub(l)

                        Nb_Reflx = Nb_Reflx + 1
                    Next m
                Next n
suiv1:
            Next l


            ' Rank is fixed at 4 above, so only lmaxpp > 34 can trigger this; the jump to finising
            ' closes the already created file with nothing written to it.
            If lmaxpp > 34 Or Rank <> 4 Then
                MsgBox("Unable to export the ODF coefficients (Lmax too large), please contact the TORVATRO team.", vbInformation + vbOKOnly, "TORVATRO")
                GoTo finising
            End If

            ' Name line: the first 36 characters of FileSansExt, space-padded when shorter, then
            ' four spaces, 40 characters in all.
            symstring = ""
            j = 1
            Do
                If j > FileSansExt.Length Then
                    symstring = symstring & " "
                Else
                    symstring = symstring & Mid(FileSansExt, j, 1)
                End If
                j = j + 1
            Loop Until j = 37
            symstring = symstring & "    " 'Add spaces to have 42 characters to contain the string, need to 'add a num counter for 1 odf, but for now, I suppress them. 
            Fichier.WriteLine(symstring)

            w_as_string = lmaxpp.ToString("G")
            symstring = ""

            ' Each integer is right-aligned in five columns, so 34 becomes "   34"; a value longer
            ' than five digits is written whole and pushes the rest of the line right.
            For i = w_as_string.Length + 1 To 5
                symstring = symstring & " "
            Next i
            symstring = symstring & w_as_string

            w_as_string = itest.ToString("G")
            For i = w_as_string.Length + 1 To 5
                symstring = symstring & " "
            Next i
            symstring = symstring & w_as_string

            w_as_string = Rank.ToString("G")
            For i = w_as_string.Length + 1 To 5
                symstring = symstring & " "
            Next i
            symstring = symstring & w_as_string

            w_as_string = symtet.ToString("G")
            For i = w_as_string.Length + 1 To 5
                symstring = symstring & " "
            Next i
            symstring = symstring & w_as_string

            w_as_string = Nb_Reflx_Cubic.ToString("G")
            For i = w_as_string.Length + 1 To 5
                symstring = symstring & " "
            Next i
            symstring = symstring & w_as_string

            w_as_string = Nb_Reflx.ToString("G")
            For i = w_as_string.Length + 1 To 5
                symstring = symstring & " "
            Next i
            symstring = symstring & w_as_string
            '*************************
            Fichier.WriteLine(symstring)


            Dim xsaf As Single = 1
            ' Format "0.0000000E00" gives " 1.0000000E00", which the Replace turns into "
            ' 1.0000000E+00".
            symstring = " " & xsaf.ToString(Xchar100)
            symstring = symstring.Replace("E0", "E+0")
            Fichier.WriteLine(symstring)

            For l = 4 To lmaxpp Step 2
                For n = 0 To l Step symtet

                    ' Both branches give the same factor: n = 0 keeps the value, and any other n
                    ' divides by 1/sqrt(2), i.e. multiplies by about 1.4142, so 0.5 at n = 2 is
                    ' written as about 0.7071.
                    If itest = 1 Then
                        If n = 0 Then
                            facNL = 1
                        Else
                            facNL = 1 / Math.Sqrt(2)
                        End If
                    Else
                        If n = 0 Then
                            facNL = 1
                        Else
                            facNL = 1 / Math.Sqrt(2)
                        End If

                    End If

                    For m = 1 To Mdl_cub(l)
                        ' The format has at least two exponent digits and a sign only when
                        ' negative. A leading space is added for non-negative values so columns
                        ' line up, and E0/E1 become E+0/E+1: 1.0000000E01 turns into 1.0000000E+01
                        ' while 7.0710677E-01 is left as is.
                        symstring = (CLMN_R(l - 1 + (m - 1) * 46 + n * 46 * 46) / facNL).ToString(Xchar100)
                        If CLMN_R(l - 1 + (m - 1) * 46 + n * 46 * 46) >= 0 Then symstring = " " & symstring
                        symstring = symstring.Replace("E0", "E+0")
                        symstring = symstring.Replace("E1", "E+1")

                        Fichier.WriteLine(symstring)
                        If itest > 1 Then
                            symstring = (CLMN_I(l - 1 + (m - 1) * 46 + n * 46 * 46) / facNL).ToString(Xchar100)
                            If CLMN_I(l - 1 + (m - 1) * 46 + n * 46 * 46) >= 0 Then symstring = " " & symstring
                            symstring = symstring.Replace("E0", "E+0")
                            symstring = symstring.Replace("E1", "E+1")

                            Fichier.WriteLine(symstring)
                        End If
                    Next m
                Next n
            Next l
            '*************Now write the non-even reflex (l odd) *************************
            For l = 9 To lmaxi Step 2
                ' Same layout for odd l from 9, skipping 11, with the itest and symtet chosen for
                ' the even part.
                If l = 11 Then GoTo suiv

                For n = 0 To l Step symtet
                    If itest = 1 Then
                        If n = 0 Then
                            facNL = 1
                        Else
                            facNL = 1 / Math.Sqrt(2)
                        End If
                    Else
                        If n = 0 Then
                            facNL = 1
                        Else
                            facNL = 1 / Math.Sqrt(2)
                        End If

                    End If
                    For m = 1 To Mdl_cub(l)
                        symstring = (CLMN_R(l - 1 + (m - 1) * 46 + n * 46 * 46) / facNL).ToString(Xchar100)
                        If CLMN_R(l - 1 + (m - 1) * 46 + n * 46 * 46) >= 0 Then symstring = " " & symstring
                        symstring = symstring.Replace("E0", "E+0")
                        symstring = symstring.Replace("E1", "E+1")

                        Fichier.WriteLine(symstring)
                        If itest > 1 Then
                            symstring = (CLMN_I(l - 1 + (m - 1) * 46 + n * 46 * 46) / facNL).ToString(Xchar100)
                            If CLMN_I(l - 1 + (m - 1) * 46 + n * 46 * 46) >= 0 Then symstring = " " & symstring
                            symstring = symstring.Replace("E0", "E+0")
                            symstring = symstring.Replace("E1", "E+1")

                            Fichier.WriteLine(symstring)
                        End If
                    Next m
                Next n
suiv:
            Next l
finising:

            Fichier.Close()
        Catch ex_api As Exception
            ' Fichier is still Nothing if the failure came before the StreamWriter was created.
            If Fichier IsNot Nothing Then Fichier.Close()
            MsgBox("The file could not be properly written, please check the format or contact the TORVATRO team", vbInformation, "TORVATRO")

        End Try


    End Sub

    ''' <summary>
    ''' Binary counterpart of write_pvh_txt with the same cubic check and symmetry detection, though
    ''' here only Sample_Symetry can force the orthorhombic case. It writes a 42-character name,
    ''' seven Integers, then the coefficients packed in aFloatArray and emitted in groups of 32
    ''' Singles, each group preceded by two bytes.
    ''' </summary>
    Public Sub write_pvh_bin(ByRef Nom_Fichier As String)
        Dim fileh As Integer
        Dim Res_reel As Double, Res_im As Double, Energie_Rest As Double
        Dim symstring As String
        Dim i As Integer, j As Integer, itest As Integer, Rank As Integer, symtet As Integer, Nb_Reflx As Integer
        Dim Nb_Reflx_Cubic As Integer
        Dim facNL As Single

        Try

            ' Same naming scheme as write_pvh_txt, over C.001 to C.998.
            Nom_Fichier = "C.001"
            i = 0
            While File.Exists(Nom_Fichier) And i < 1000
                i = i + 1
                Nom_Fichier = "C." & i.ToString("000")
            End While
            If i >= 999 Then

                MsgBox("Unable to create the file : " & Nom_Fichier, vbCritical, "TORVATRO")
                Exit Sub
            End If

            fileh = FreeFile()

            ' In Binary mode FilePut writes each value back to back at the current position, with
            ' no record structure.
            FileOpen(fileh, Nom_Fichier, OpenMode.Binary, OpenAccess.Write)

            If InStr(la_phase.SystemCrist, "Cubi") < 1 Then
                MsgBox("Export only available for Cubic Crystal Symmetry.", vbCritical, "TORVATRO")
                FileClose(fileh)
                Exit Sub
            End If

            Rank = 4

            symtet = 2
            Nb_Reflx_Cubic = 0
            Energie_Rest = 0.0
            Res_im = 0.0
            For l = 4 To lmaxpp Step 2

                For n = 0 To l Step symtet
                    For m = 1 To Mdl_cub(l)

                        Res_im = Res_im + Math.Abs(CLMN_R(l - 1 + (m - 1) * 46 + (n + 1) * 46 * 46))
                        Res_reel = Res_reel + Math.Abs(CLMN_I(l - 1 + (m - 1) * 46 + (n) * 46 * 46))
                    Next m
                Next n
            Next l
            If Res_reel < 0.001 Then itest = 1 Else itest = 2
            If Res_im < 0.001 Then
                symtet = 2
            Else
                symtet = 1
            End If
            If InStr(Sample_Symetry, "Orthorhombic") > 0 Then
                itest = 1
                symtet = 2
            End If


            Nb_Reflx_Cubic = 0
            For l = 4 To lmaxpp Step 2
                For n = 0 To l Step symtet
                    For m = 1 To Mdl_cub(l)
                        Nb_Reflx_Cubic = Nb_Reflx_Cubic + 1
                        If itest > 1 Then Nb_Reflx_Cubic = Nb_Reflx_Cubic + 1
                    Next
                Next
            Next

            Nb_Reflx = 0
            For l = 9 To lmaxi Step 2
                If l = 11 Then GoTo suiv1
                For n = 0 To l Step symtet
                    For m = 1 To Mdl_cub(l)

                        Nb_Reflx = Nb_Reflx + 1
                        If itest > 1 Then Nb_Reflx = Nb_Reflx + 1
                    Next m
                Next n
suiv1:
            Next l


            If lmaxpp > 34 Or Rank <> 4 Then
                MsgBox("Unable to export the ODF coefficients (Lmax too large), please contact the TORVATRO team.", vbInformation + vbOKOnly, "TORVATRO")
                FileClose(fileh)
                Exit Sub
            End If
            ' "KD " plus 35 characters of FileSansExt (space-padded) plus four spaces makes 42. A
            ' length mismatch only shows a message, and writing continues.
            symstring = "KD "
            j = 1
            Do
                If j > FileSansExt.Length Then
                    symstring = symstring & " "
                Else
                    symstring = symstring & Mid(FileSansExt, j, 1)
                End If
                j = j + 1
            Loop Until j = 36
            symstring = symstring & "    " 'Add spaces to have 42 characters to contain the string, need to 'add a num counter for 1 odf, but for now, I suppress them. 
            If symstring.Length <> 42 Then
                MsgBox("Error when building the binary ODF coefficients file.")
            End If
            ' Written one character at a time, so the header takes no length prefix.
            For i = 0 To symstring.Length - 1
                FilePut(fileh, Mid(symstring, i + 1, 1), -1, False)
            Next i

            ' Seven Integers: lmaxpp, itest, Rank, symtet, then three zeros.
            FilePut(fileh, lmaxpp)
            FilePut(fileh, itest)
            FilePut(fileh, Rank)
            FilePut(fileh, symtet)
            FilePut(fileh, 0)
            FilePut(fileh, 0)
            FilePut(fileh, 0)

            Dim aFloatArray() As Single

            ' 2986 Singles, indexes 0 to 2985, in four regions: even-l real from 0, even-l
            ' imaginary from 746, odd-l real from 1493, odd-l imaginary from 2239. Slots no loop
            ' reaches stay 0.
            ReDim aFloatArray(2986 - 1)

            Dim idx As Integer
            idx = -1
            For l = 4 To lmaxpp Step 2
                For n = 0 To l Step symtet
                    ' Here the factor depends only on n: 1 for n = 0, otherwise values are
                    ' multiplied by sqrt(2).
                    If n = 0 Then
                        facNL = 1
                    Else
                        facNL = 1 / Math.Sqrt(2)
                    End If

                    For lb = 1 To Mdl_cub(l)
                        idx = idx + 1
                        aFloatArray(idx) = CLMN_R(l - 1 + (lb - 1) * 46 + n * 46 * 46) / facNL

                    Next
                Next
            Next
            ' Set one below the region start, because each value increments idx before storing;
            ' the first imaginary value lands in slot 746.
            idx = 745
            For l = 4 To lmaxpp Step 2
                For n = 0 To l Step symtet
                    If n = 0 Then
                        facNL = 1
                    Else
                        facNL = 1 / Math.Sqrt(2)
                    End If

                    For lb = 1 To Mdl_cub(l)
                        idx = idx + 1
                        aFloatArray(idx) = CLMN_I(l - 1 + (lb - 1) * 46 + n * 46 * 46) / facNL

                    Next
                Next
            Next

            ' First odd-l real value lands in slot 1493.
            idx = 1492
            For l = 9 To lmaxi Step 2
                If l = 11 Then GoTo supr

                For n = 0 To l Step symtet
                    If n = 0 Then
                        facNL = 1
                    Else
                        facNL = 1 / Math.Sqrt(2)
                    End If

                    For m = 1 To Mdl_cub(l)
                        idx = idx + 1
                        aFloatArray(idx) = CLMN_R(l - 1 + (m - 1) * 46 + n * 46 * 46) / facNL

                    Next
                Next
supr:
            Next
            ' First odd-l imaginary value lands in slot 2239.
            idx = 2238

            For l = 9 To lmaxi Step 2
                If l = 11 Then GoTo su

                For n = 0 To l Step symtet
                    If n = 0 Then
                        facNL = 1
                    Else
                        facNL = 1 / Math.Sqrt(2)
                    End If

                    For m = 1 To Mdl_cub(l)
                        idx = idx + 1
                        aFloatArray(idx) = CLMN_I(l - 1 + (m - 1) * 46 + n * 46 * 46) / facNL

                    Next
                Next
su:
            Next

            idx = -1
            ' The first group goes out under byte &H44 and every later one under &H81, each
            ' followed by the byte len. len / 4 = 32.25 becomes an Integer loop limit of 32, so
            ' every group is 32 Singles.
            Dim LM As Byte = &H44 '68 
            Dim len As Byte = &H81 '129
            FilePut(fileh, LM)
            FilePut(fileh, len)

            For i = 1 To len / 4
                idx = idx + 1
                FilePut(fileh, aFloatArray(idx))
            Next
            LM = &H81 '129
            ' The first group covers idx 0 to 31, and each pass adds 32 while idx < 2855, so 89
            ' more groups follow. The last value written is aFloatArray(2879), 2880 Singles in 90
            ' groups; slots 2880 to 2985 are never written.
            While idx < 2855
                FilePut(fileh, LM)
                FilePut(fileh, len)
                For i = 1 To len / 4
                    idx = idx + 1
                    FilePut(fileh, aFloatArray(idx))
                Next
            End While
            FileClose(fileh)


        Catch ex_api As Exception
            ' fileh stays 0 if the failure happened before FreeFile returned a number.
            If fileh <> 0 Then FileClose(fileh)
            MsgBox("The file could not be properly written, please check the format or contact the TORVATRO team", vbInformation, "TORVATRO")

        End Try


    End Sub

    ''' <summary>
    ''' Writes a readable listing to FileSansExt &amp; ".CASC.TXT": phase and symmetry header lines,
    ''' then one row per coefficient with l, m, n, the real part and, unless the sample is
    ''' orthorhombic, the imaginary part. Even l from 4 come first, then odd l from 9 (skipping 11)
    ''' under a second heading.
    ''' </summary>
    Public Sub write_txt(ByRef Nom_Fichier As String)
        Dim symstring As String
        Dim itest As Integer
        Dim Fichier As StreamWriter
        'Used St xx to precise degrees of Precision
        Dim Xchar100 As String = "0.0000000E00"

        Try
            Nom_Fichier = FileSansExt & ".CASC.TXT"
            Fichier = New StreamWriter(Nom_Fichier)


            Fichier.WriteLine(FileSansExt)
            symstring = "Crystal Symmetry: " & la_phase.SystemCrist
            Fichier.WriteLine(symstring)
            symstring = "Lattice parameters: " & la_phase.latt_a.ToString & " " & la_phase.Latt_b.ToString & " " & la_phase.latt_c.ToString
            Fichier.WriteLine(symstring)
            symstring = "                    " & la_phase.latt_al.ToString & " " & la_phase.latt_be.ToString & " " & la_phase.latt_ga.ToString
            Fichier.WriteLine(symstring)
            symstring = "Space group: " & la_phase.Spatial_Grp.ToString
            Fichier.WriteLine(symstring)

            symstring = "Sample Symmetry: "
            symstring = symstring & Sample_Symetry
            Fichier.WriteLine(symstring)

            symstring = "Lmax= " & lmaxpp.ToString("G")
            Fichier.WriteLine(symstring)
            'Ligne des entetes
            symstring = "L even     m     n     Real    Imag"
            Fichier.WriteLine(symstring)
            ' Case-insensitive test. An orthorhombic sample sets itest 2, which both steps n by 2
            ' and drops the Imag column, since that column is written only when itest = 1.
            If InStr(1, Sample_Symetry, "ortho", CompareMethod.Text) > 0 Then
                itest = 2
            Else
                itest = 1
            End If
            For l = 4 To lmaxpp Step 2
                For n = 0 To l Step itest
                    For m = 1 To Mdl_cub(l)

                        ' The l < 10 branches are identical; only n < 10 matters, adding one extra
                        ' space so n lines up.
                        If l < 10 Then
                            If n < 10 Then
                                symstring = l.ToString & "    " & m.ToString & "    " & n.ToString
                            Else
                                symstring = l.ToString & "    " & m.ToString & "   " & n.ToString
                            End If
                        Else
                            If n < 10 Then
                                symstring = l.ToString & "    " & m.ToString & "    " & n.ToString
                            Else
                                symstring = l.ToString & "    " & m.ToString & "   " & n.ToString
                            End If
                        End If
                        ' Non-negative values get three spaces and negative ones two, so the "-"
                        ' takes the place of the third space.
                        If CLMN_R(l - 1 + (m - 1) * 46 + n * 46 * 46) >= 0 Then
                            symstring = symstring & "   " & CLMN_R(l - 1 + (m - 1) * 46 + n * 46 * 46).ToString(Xchar100)
                        Else
                            symstring = symstring & "  " & CLMN_R(l - 1 + (m - 1) * 46 + n * 46 * 46).ToString(Xchar100)
                        End If
                        If itest = 1 Then
                            If CLMN_I(l - 1 + (m - 1) * 46 + n * 46 * 46) >= 0 Then
                                symstring = symstring & "   " & CLMN_I(l - 1 + (m - 1) * 46 + n * 46 * 46).ToString(Xchar100)
                            Else
                                symstring = symstring & "  " & CLMN_I(l - 1 + (m - 1) * 46 + n * 46 * 46).ToString(Xchar100)
                            End If
                        End If
                        symstring = symstring.Replace("E0", "E+0")
                        symstring = symstring.Replace("E1", "E+1")
                        Fichier.WriteLine(symstring)
                    Next m
                Next n
            Next l

            ' Grid-derived data has lmaxi below -1000, so it never reaches this section.
            If lmaxi >= 9 Then
                symstring = "L odd     m     n     Real    Imag"
                Fichier.WriteLine(symstring)

                For l = 9 To lmaxi Step 2
                    If l = 11 Then GoTo 1993
                    For n = 0 To l Step itest
                        For m = 1 To Mdl_cub(l)
                            If l < 10 Then
                                If n < 10 Then
                                    symstring = l.ToString & "    " & m.ToString & "    " & n.ToString
                                Else
                                    symstring = l.ToString & "    " & m.ToString & "   " & n.ToString
                                End If
                            Else
                                If n < 10 Then
                                    symstring = l.ToString & "    " & m.ToString & "    " & n.ToString
                                Else
                                    symstring = l.ToString & "    " & m.ToString & "   " & n.ToString
                                End If
                            End If
                            If CLMN_R(l - 1 + (m - 1) * 46 + n * 46 * 46) >= 0 Then
                                symstring = symstring & "   " & CLMN_R(l - 1 + (m - 1) * 46 + n * 46 * 46).ToString(Xchar100)
                            Else
                                symstring = symstring & "  " & CLMN_R(l - 1 + (m - 1) * 46 + n * 46 * 46).ToString(Xchar100)
                            End If
                            If itest = 1 Then
                                If CLMN_I(l - 1 + (m - 1) * 46 + n * 46 * 46) >= 0 Then
                                    symstring = symstring & "   " & CLMN_I(l - 1 + (m - 1) * 46 + n * 46 * 46).ToString(Xchar100)
                                Else
                                    symstring = symstring & "  " & CLMN_I(l - 1 + (m - 1) * 46 + n * 46 * 46).ToString(Xchar100)
                                End If
                            End If
                            symstring = symstring.Replace("E0", "E+0")
                            symstring = symstring.Replace("E1", "E+1")
                            Fichier.WriteLine(symstring)
                        Next m
                    Next n
1993:
                Next l
            End If
            Fichier.Close()
        Catch ex_api As Exception
            If Fichier IsNot Nothing Then Fichier.Close()
            MsgBox("The file could not be properly written, please check the format or contact the TORVATRO team", vbInformation, "TORVATRO")

        End Try


    End Sub
    ''' <summary>
    ''' Returns the m count for order L from a table: entries 1 to 12 are listed, and each entry
    ''' from 13 to 46 is the one 12 below plus 1, so L = 16 gives 1 + 1 = 2 and L = 28 gives 2 + 1 =
    ''' 3. L = 0 gives 0. Any L above 46 falls outside the array and throws
    ''' IndexOutOfRangeException, which the export methods' Catch blocks turn into their error
    ''' message.
    ''' </summary>
    Private Function Mdl_cub(ByVal L As Integer) As Integer
        Dim msym_cubc(46) As Integer
        msym_cubc(1) = 0
        msym_cubc(2) = 0
        msym_cubc(3) = 0
        msym_cubc(4) = 1
        msym_cubc(5) = 0
        msym_cubc(6) = 1
        msym_cubc(7) = 0
        msym_cubc(8) = 1
        msym_cubc(9) = 1
        msym_cubc(10) = 1
        msym_cubc(11) = 0
        msym_cubc(12) = 2
        For i = 13 To 46
            msym_cubc(i) = msym_cubc(i - 12) + 1
        Next i
        Mdl_cub = msym_cubc(L)

    End Function

    ''' <summary>
    ''' Seek gives the 1-based position of the next byte, so LOF - Seek + 1 bytes remain: with LOF
    ''' 100 and Seek 97, 4 remain. Negative requests are refused too, which stops a count such as
    ''' lmaxpp = 0 (giving -8) before ReDim sees it.
    ''' </summary>
    Private Shared Sub Check_Remaining_Bytes(ByVal Num_fichier As Integer, ByVal Nb_Bytes As Double)
        If Nb_Bytes < 0 OrElse Nb_Bytes > CDbl(LOF(Num_fichier) - Seek(Num_fichier) + 1) Then
            Throw New EndOfStreamException()
        End If
    End Sub

    ' MemberwiseClone copies fields one level deep, so arrays stay shared until one is ReDim'd.
    Public Function Clone() As CLMN
        Return CType(MemberwiseClone(), CLMN)
    End Function


End Class
