' Reads a binary EBSD map from an already opened file number into this EBSD object, and maps the
' header values onto the RS_* sample, detector and map-rotation fields. Read_EBSD2 reads the fixed
' header, checks the sizes against the bytes left in the file, and sizes the pixel and phase
' arrays. It then reads each phase with its optional atom list, skips fixed 23-character
' separators, and reads the pixel arrays in a fixed order. Entete_vers_RS repeats the header-to-RS
' mapping for maps loaded by other readers. RemainingBytes supplies the byte budget used by every
' size check.
Imports TORVATRO.Public_Functions
Imports TORVATRO.ModulepublicDeclarations

Partial Public Class EBSD
    Implements ICloneable

    ''' <summary>
    ''' PGB turns the progress-bar updates on or off. The fields must be read in exactly the order
    ''' the file stores them, because FileGet takes each field's byte width from its declared type.
    ''' Any change to the order shifts every value read after it.
    ''' </summary>
    Public Function Read_EBSD2(lenumfile As Integer, Optional PGB As Boolean = True) As EBSD
        Dim toto, lemot, lamot As String
        Dim a As Char
        Dim LoEbsd As New EBSD
        lemot = ""
        FileGet(lenumfile, lecodefichier)
        FileGet(lenumfile, NbpixX)
        FileGet(lenumfile, NbpixY)
        FileGet(lenumfile, stepX)
        FileGet(lenumfile, stepY)
        FileGet(lenumfile, Nbphase)
        FileGet(lenumfile, Magnification)
        FileGet(lenumfile, Coverage)
        FileGet(lenumfile, Device)
        FileGet(lenumfile, Tension)
        FileGet(lenumfile, TiltAngle)
        FileGet(lenumfile, TiltAxis)
        FileGet(lenumfile, DataRotation_EUL1)
        FileGet(lenumfile, DataRotation_EUL2)
        FileGet(lenumfile, DataRotation_EUL3)
        FileGet(lenumfile, DetectorOrientationE1)
        FileGet(lenumfile, DetectorOrientationE2)
        FileGet(lenumfile, DetectorOrientationE3)
        FileGet(lenumfile, WorkingDistance)
        FileGet(lenumfile, InsertionDistance)
        ' The sizes are checked before any ReDim so that a corrupt header cannot trigger a huge
        ' allocation. CLng keeps the pixel product from overflowing Integer. Each pixel is
        ' budgeted at 28 bytes, so a 100×200 map needs at least 560,000 bytes left. A zero count
        ' passes the check and gives empty arrays through ReDim x(-1).
        If NbpixX < 0 OrElse NbpixY < 0 OrElse Nbphase < 0 OrElse CLng(Nbphase) > RemainingBytes(lenumfile) OrElse CLng(NbpixX) * CLng(NbpixY) * 28L > RemainingBytes(lenumfile) Then
            Throw New System.IO.InvalidDataException("Invalid EBSD file dimensions.")
        End If
        ReDim Phase(NbpixX - 1, NbpixY - 1)
        ReDim Phi1(NbpixX - 1, NbpixY - 1)
        ReDim Phi0(NbpixX - 1, NbpixY - 1)
        ReDim Phi2(NbpixX - 1, NbpixY - 1)
        ReDim MAD(NbpixX - 1, NbpixY - 1)
        ReDim BC(NbpixX - 1, NbpixY - 1)
        ReDim BS(NbpixX - 1, NbpixY - 1)
        ReDim BAND(NbpixX - 1, NbpixY - 1)
        ' Sets the first progress step to 20 out of 100. The later pixel-array reads move it up to
        ' 90.
        If PGB Then active_PGB(20, 100, I_Step_G, N_Step_G)
        ReDim les_phases(Nbphase - 1)
        ReDim LesSyms(Nbphase - 1)
        ReDim LesMatSyms(Nbphase - 1)
        ReDim LesQuatSyms(Nbphase - 1)

        'Lecture des infos de la phase
        For i = 0 To 22
            FileGet(lenumfile, a)
            lemot = lemot & a
        Next i
        Dim spg As space_groupe
        Dim ra As New Random
        For i = 0 To Nbphase - 1
            les_phases(i) = New Structure_Phase
            FileGet(lenumfile, les_phases(i).latt_a)
            FileGet(lenumfile, les_phases(i).Latt_b)
            FileGet(lenumfile, les_phases(i).latt_c)
            FileGet(lenumfile, les_phases(i).latt_al)
            FileGet(lenumfile, les_phases(i).latt_be)
            FileGet(lenumfile, les_phases(i).latt_ga)
            FileGet(lenumfile, les_phases(i).Spatial_Grp)
            ' Values outside the 1..230 table range are treated as unknown. The crystal system is
            ' then detected from the lattice parameters, and Math.Max keeps the table index at 0
            ' or above. For example, a detected group of 0 uses les_spaces_groupes(0).
            If les_phases(i).Spatial_Grp = 0 Or les_phases(i).Spatial_Grp >= 231 Then
                Dim sy As Integer = Public_Functions.space_group_from_crystal_sym(Public_Functions.detectsym(les_phases(i).latt_a, les_phases(i).Latt_b, les_phases(i).latt_c, les_phases(i).latt_al, les_phases(i).latt_be, les_phases(i).latt_ga))
                spg = les_spaces_groupes(Math.Max(sy - 1, 0))
                les_phases(i).Spatial_Grp = sy
            Else
                spg = les_spaces_groupes(les_phases(i).Spatial_Grp - 1)
            End If
            ' The name is a fixed 30-character field padded with spaces. A blank name becomes
            ' "Phase_" plus the 1-based index, so the third phase becomes Phase_3.
            toto = ""
            For ii = 0 To 29
                FileGet(lenumfile, a)
                toto = toto & a
            Next ii
            toto = Trim(toto)
            If toto = "" Then
                toto = "Phase_" & (i + 1).ToString
            End If
            les_phases(i).Nom = toto
            Dim lared, lagreen, laBlue, opac As Integer
            FileGet(lenumfile, lared)
            FileGet(lenumfile, lagreen)
            FileGet(lenumfile, laBlue)
            FileGet(lenumfile, opac)
            ' CByte throws if a stored component is outside 0..255. The alpha value is passed
            ' first, to match Color.FromArgb(alpha, r, g, b).
            les_phases(i).couleur = Color.FromArgb(CByte(opac), CByte(lared), CByte(lagreen), CByte(laBlue))
            ' Black is treated as "no colour" whatever its alpha. The phase takes the palette
            ' entry at its own index, or a random opaque colour once the palette runs out.
            ' Random.Next excludes its upper bound, so each channel falls between 32 and 254,
            ' which keeps it away from near-black.
            If les_phases(i).couleur.R = 0 And les_phases(i).couleur.G = 0 And les_phases(i).couleur.B = 0 Then
                If i < labels_clusters_couleurs.Length Then
                    les_phases(i).couleur = labels_clusters_couleurs(i)
                Else
                    Dim val1 As Byte = ra.Next(32, 255)
                    Dim val2 As Byte = ra.Next(32, 255)
                    Dim val3 As Byte = ra.Next(32, 255)
                    les_phases(i).couleur = Color.FromArgb(255, val1, val2, val3)
                End If
            End If
            FileGet(lenumfile, les_phases(i).flag_pos_atom)
            ' Symmetry data comes from the space-group entry chosen above, not from the file. The
            ' symmetry matrices and quaternions must be built after SYM and SystemCrist are
            ' copied.
            les_phases(i).Motif = spg.Motif
            les_phases(i).El_Sym_X = spg.El_Sym_X
            les_phases(i).El_Sym_Y = spg.El_Sym_Y
            les_phases(i).El_Sym_Z = spg.El_Sym_Z
            les_phases(i).Groupe_Ponc1 = spg.Groupe_Ponc1
            les_phases(i).Groupe_Ponc2 = spg.Groupe_Ponc2
            les_phases(i).SystemCrist = spg.Reseau
            les_phases(i).flag_ODF = spg.flag_ODF
            les_phases(i).eul_max_phi1 = spg.eul_max_phi1
            les_phases(i).eul_max_phi0 = spg.eul_max_phi0
            les_phases(i).eul_max_phi2 = spg.eul_max_phi2
            les_phases(i).maxdeso = spg.maxdeso
            les_phases(i).SYM = spg.SYM
            LesSyms(i) = spg.Reseau.ToUpper
            LesMatSyms(i) = matrices_de_sym(les_phases(i))
            LesQuatSyms(i) = quaternions_de_sym(les_phases(i))

            ' The atom block is present only when the flag equals 1. Each atom record is a
            ' 2-character symbol, a 10-character name, a Wyckoff multiplicity, a 1-character
            ' Wyckoff letter, X/Y/Z coordinates, occupancy and an ARGB colour. Each text part is
            ' trimmed after it is read.
            If les_phases(i).flag_pos_atom = 1 Then
                FileGet(lenumfile, les_phases(i).NbAtome)
                ' This is the same kind of guard as the header check: a negative or impossible
                ' atom count stops the read before the per-atom arrays are sized.
                If les_phases(i).NbAtome < 0 OrElse CLng(les_phases(i).NbAtome) > RemainingBytes(lenumfile) Then
                    Throw New System.IO.InvalidDataException("Invalid EBSD file atom count.")
                End If
                Dim a1 As Integer = les_phases(i).NbAtome
                ReDim les_phases(i).symbol(a1 - 1)
                ReDim les_phases(i).NomAtome(a1 - 1)
                ReDim les_phases(i).wyckoff_multi(a1 - 1)
                ReDim les_phases(i).wyckoff_letter(a1 - 1)
                ReDim les_phases(i).Coord_X(a1 - 1)
                ReDim les_phases(i).Coord_Y(a1 - 1)
                ReDim les_phases(i).Coord_Z(a1 - 1)
                ReDim les_phases(i).Occupancy(a1 - 1)
                ReDim les_phases(i).atome_couleur(a1 - 1)

                For j = 0 To les_phases(i).NbAtome - 1
                    lamot = ""
                    For k = 0 To 1
                        FileGet(lenumfile, a)
                        lamot = lamot & a
                    Next k
                    les_phases(i).symbol(j) = Trim(lamot)
                    lamot = ""
                    For k = 0 To 9
                        FileGet(lenumfile, a)
                        lamot = lamot & a
                    Next k 'Nom
                    les_phases(i).NomAtome(j) = Trim(lamot)
                    FileGet(lenumfile, les_phases(i).wyckoff_multi(j))
                    lamot = ""
                    For k = 0 To 0
                        FileGet(lenumfile, a)
                        lamot = lamot & a
                    Next k
                    les_phases(i).wyckoff_letter(j) = Trim(lamot)
                    FileGet(lenumfile, les_phases(i).Coord_X(j))
                    FileGet(lenumfile, les_phases(i).Coord_Y(j))
                    FileGet(lenumfile, les_phases(i).Coord_Z(j))
                    FileGet(lenumfile, les_phases(i).Occupancy(j))
                    FileGet(lenumfile, lared)
                    FileGet(lenumfile, lagreen)
                    FileGet(lenumfile, laBlue)
                    FileGet(lenumfile, opac)
                    les_phases(i).atome_couleur(j) = Color.FromArgb(CByte(opac), CByte(lared), CByte(lagreen), CByte(laBlue))
                Next j
            End If
        Next i

        'las phases
        toto = ""
        ' Two more 23-character separators come before the pixel data. Their content is read and
        ' discarded.
        For i = 0 To 22

            FileGet(lenumfile, a)
            toto = toto & a
        Next i

        'Lecture des positions atomiques
        toto = ""

        For i = 0 To 22
            FileGet(lenumfile, a)
            toto = toto & a
        Next i

        ' FileGet fills each array to its full ReDim size, so the order Phase, Phi1, Phi0, Phi2,
        ' MAD, BC, BS has to match the file. BAND is sized above but is not filled by this read.
        FileGet(lenumfile, Me.Phase)
        If PGB Then active_PGB(20, 100, I_Step_G, N_Step_G)

        FileGet(lenumfile, Me.Phi1)
        If PGB Then active_PGB(30, 100, I_Step_G, N_Step_G)
        FileGet(lenumfile, Me.Phi0)
        If PGB Then active_PGB(40, 100, I_Step_G, N_Step_G)
        FileGet(lenumfile, Me.Phi2)
        If PGB Then active_PGB(50, 100, I_Step_G, N_Step_G)
        FileGet(lenumfile, Me.MAD)
        If PGB Then active_PGB(60, 100, I_Step_G, N_Step_G)
        FileGet(lenumfile, Me.BC)
        If PGB Then active_PGB(70, 100, I_Step_G, N_Step_G)
        FileGet(lenumfile, Me.BS)
        If PGB Then active_PGB(80, 100, I_Step_G, N_Step_G)

        toto = ""
        For i = 0 To 22
            FileGet(lenumfile, a)
            toto = toto & a
        Next i

        ' Brings each Euler angle of lo_EBSD into 0..2π by adding or subtracting whole turns. For
        ' example, -1 becomes about 5.283, and 7 becomes about 0.717.
        With lo_EBSD
            For i = 0 To .NbpixX - 1
                For j = 0 To .NbpixY - 1
                    While .Phi1(i, j) < 0
                        .Phi1(i, j) = .Phi1(i, j) + 2 * Math.PI
                    End While
                    While .Phi0(i, j) < 0
                        .Phi0(i, j) = .Phi0(i, j) + 2 * Math.PI
                    End While
                    While .Phi2(i, j) < 0
                        .Phi2(i, j) = .Phi2(i, j) + 2 * Math.PI
                    End While

                    While .Phi1(i, j) > (2 * Math.PI)
                        .Phi1(i, j) = .Phi1(i, j) - 2 * Math.PI
                    End While
                    While .Phi0(i, j) > (2 * Math.PI)
                        .Phi0(i, j) = .Phi0(i, j) - 2 * Math.PI
                    End While
                    While .Phi2(i, j) > (2 * Math.PI)
                        .Phi2(i, j) = .Phi2(i, j) - 2 * Math.PI
                    End While
                Next j
            Next i
        End With

        Dim nZ As Integer = Math.Max(Me.NbpixX, Me.NbpixY) 'le nombre de Z
        ' nbpix and surfpix are derived values. With stepX = 0.5 and stepY = 0.5, each pixel
        ' covers an area of 0.25.
        Me.ifois = 1 'Facteur pour sampling
        nbpix = NbpixX * NbpixY
        Me.surfpix = Me.stepX * Me.stepY
        With lo_EBSD
            ' Rescales the band contrast of lo_EBSD linearly so that its minimum maps to 0 and its
            ' maximum to 255. With min 10 and max 110, a value of 60 becomes 127.5. A constant map
            ' would divide by zero, so it is set to all zeros instead.
            Dim maximumEBSD As Single = Maxifromarray(.BC)
            Dim minimumEBSD As Single = Minifromarray(.BC)
            For i = 0 To .NbpixX - 1
                For j = 0 To .NbpixY - 1
                    If maximumEBSD - minimumEBSD > 0 Then
                        .BC(i, j) = Math.Min(255, (.BC(i, j) - minimumEBSD) / (maximumEBSD - minimumEBSD) * 255)
                    Else
                        .BC(i, j) = 0
                    End If

                Next j
            Next i
        End With
        If PGB Then active_PGB(90, 100, I_Step_G, N_Step_G)
        lo_EBSD.RS_Or_Map.Euler1 = lo_EBSD.DataRotation_EUL1
        lo_EBSD.RS_Or_Map.Euler2 = lo_EBSD.DataRotation_EUL2
        lo_EBSD.RS_Or_Map.Euler3 = lo_EBSD.DataRotation_EUL3
        lo_EBSD.RS_Detect.Euler1 = lo_EBSD.DetectorOrientationE1
        lo_EBSD.RS_Detect.Euler2 = lo_EBSD.DetectorOrientationE2
        lo_EBSD.RS_Detect.Euler3 = lo_EBSD.DetectorOrientationE3
        ' The total tilt adds the header tilt to the stage tilt, and the Z rotation adds the scan
        ' rotation to the stage rotation.
        lo_EBSD.RS_Sample.Tilt_Angle = lo_EBSD.TiltAngle + lo_EBSD.Stage_Position_Tilt
        lo_EBSD.RS_Sample.Rot_Z = lo_EBSD.Scanning_Rotation_Angle + lo_EBSD.Stage_Position_Rot
        lo_EBSD.RS_Sample.PosX = lo_EBSD.Stage_Position_X
        lo_EBSD.RS_Sample.PosY = lo_EBSD.Stage_Position_Y
        lo_EBSD.RS_Sample.PosZ = lo_EBSD.Stage_Position_Z

        ' A TiltAxis of 0 selects the X axis; any other value selects Y.
        If lo_EBSD.TiltAxis = 0 Then
            lo_EBSD.RS_Sample.Tilt_Axis_X = 1
            lo_EBSD.RS_Sample.Tilt_Axis_Y = 0
            lo_EBSD.RS_Sample.Tilt_Axis_Z = 0
        Else
            lo_EBSD.RS_Sample.Tilt_Axis_X = 0
            lo_EBSD.RS_Sample.Tilt_Axis_Y = 1
            lo_EBSD.RS_Sample.Tilt_Axis_Z = 0
        End If

        lo_EBSD.BeamVoltage = lo_EBSD.Tension

        lo_EBSD.Detector_Insertion_Distance = lo_EBSD.InsertionDistance
        lo_EBSD.Auto_Background_Correction = False
        ' Each correction flag is true only when its integer field equals 1. Any other value
        ' leaves it false.
        If lo_EBSD.Auto_Background_Correction_int = 1 Then lo_EBSD.Auto_Background_Correction = True
        lo_EBSD.Drift_Correction = False
        If lo_EBSD.Drift_Correction_int = 1 Then lo_EBSD.Drift_Correction = True
        lo_EBSD.Static_Backgroung_Correction = False
        If lo_EBSD.Static_Backgroung_Correction_int = 1 Then lo_EBSD.Static_Backgroung_Correction = True
        ' Returns the object that FileGet filled.
        Return Me
    End Function

    ''' <summary>
    ''' Copies the header values that the import readers fill into the fields that the .h5atex
    ''' writer writes, as Read_EBSD2 does before its map is saved.
    ''' </summary>
    Public Sub Entete_vers_RS()
        RS_Or_Map.Euler1 = DataRotation_EUL1
        RS_Or_Map.Euler2 = DataRotation_EUL2
        RS_Or_Map.Euler3 = DataRotation_EUL3
        RS_Detect.Euler1 = DetectorOrientationE1
        RS_Detect.Euler2 = DetectorOrientationE2
        RS_Detect.Euler3 = DetectorOrientationE3
        RS_Sample.Tilt_Angle = TiltAngle + Stage_Position_Tilt
        RS_Sample.Rot_Z = Scanning_Rotation_Angle + Stage_Position_Rot
        RS_Sample.PosX = Stage_Position_X
        RS_Sample.PosY = Stage_Position_Y
        RS_Sample.PosZ = Stage_Position_Z
        ' These lines give the same axis choice as Read_EBSD2 in expression form: (1,0,0) when
        ' TiltAxis is 0, (0,1,0) otherwise. Unlike Read_EBSD2, the correction booleans are not
        ' touched here.
        RS_Sample.Tilt_Axis_X = If(TiltAxis = 0, 1, 0)
        RS_Sample.Tilt_Axis_Y = If(TiltAxis = 0, 0, 1)
        RS_Sample.Tilt_Axis_Z = 0
        BeamVoltage = Tension
        Detector_Insertion_Distance = InsertionDistance
    End Sub

    ''' <summary>
    ''' LOF gives the file length and Seek gives the 1-based position of the next byte, hence the
    ''' +1. For a 1000-byte file, the result is 1000 at position 1 and 0 at position 1001.
    ''' </summary>
    Private Shared Function RemainingBytes(lenumfile As Integer) As Long
        Return LOF(lenumfile) - Seek(lenumfile) + 1
    End Function

End Class 'EBSD
