' Loads an EBSD orientation map from two binary layouts read with VB file-number I/O, and loads an
' XML-derived map plus Kikuchi pattern metadata. Read_EBSD reads a header, one lattice block per
' phase and then seven per-pixel arrays. It fills the map fields of Me and sets acquisition
' settings to defaults. Read_kiku2 sizes its coordinate table from the map dimensions of the
' shared lo_EBSD instance, so a map must be loaded before it is called. Read_EBSD_BCF builds a
' fixed-size single-phase map from tagged arrays in the datafilefull_TORVATRO text.
Imports HDF5DotNet
Imports PureHDF
Imports PureHDF.Filters

Partial Public Class EBSD
    Implements ICloneable

    '**** cliches EBSD kiku

    Public Function Read_EBSD(ByVal lenumfile As Integer) As EBSD
        Dim lec As EBSD = New EBSD

        ' The header is read from the current file position in this order, and FileGet reads each
        ' value with the width of its target field.
        FileGet(lenumfile, NbpixX)

        FileGet(lenumfile, NbpixY)

        FileGet(lenumfile, stepX)

        FileGet(lenumfile, stepY)

        FileGet(lenumfile, Nbphase)

        ' The size check counts seven 4-byte per-pixel arrays plus six 4-byte lattice values per
        ' phase. Seek gives the 1-based next position, so LOF - Seek + 1 is the number of bytes
        ' still unread: with LOF 100 and Seek 21, 80 bytes remain.
        If NbpixX < 0 OrElse NbpixY < 0 OrElse Nbphase < 0 OrElse
           CLng(NbpixX) * CLng(NbpixY) * 7L * 4L + CLng(Nbphase) * 6L * 4L > LOF(lenumfile) - Seek(lenumfile) + 1 Then
            Throw New System.IO.InvalidDataException("Map dimensions do not match the file length.")
        End If

        ' This layout carries no acquisition settings, so they are reset to fixed defaults, with a
        ' 70 degree tilt.
        Magnification = 0
        Coverage = 0
        Device = 0
        Tension = 0
        TiltAngle = 70
        TiltAxis = 1
        DataRotation_EUL1 = 0
        DataRotation_EUL2 = 0
        DataRotation_EUL3 = 0
        DetectorOrientationE1 = 0
        DetectorOrientationE2 = 0
        DetectorOrientationE3 = 0
        WorkingDistance = 0
        InsertionDistance = 0

        ' The reference frames are filled from the shared lo_EBSD instance, not from Me. They pick
        ' up the defaults above only when Me is lo_EBSD.
        lo_EBSD.RS_Or_Map.Euler1 = lo_EBSD.DataRotation_EUL1
        lo_EBSD.RS_Or_Map.Euler2 = lo_EBSD.DataRotation_EUL2
        lo_EBSD.RS_Or_Map.Euler3 = lo_EBSD.DataRotation_EUL3

        lo_EBSD.RS_Detect.Euler1 = lo_EBSD.DetectorOrientationE1
        lo_EBSD.RS_Detect.Euler2 = lo_EBSD.DetectorOrientationE2
        lo_EBSD.RS_Detect.Euler3 = lo_EBSD.DetectorOrientationE3

        lo_EBSD.RS_Sample.Tilt_Angle = lo_EBSD.TiltAngle + lo_EBSD.Stage_Position_Tilt
        lo_EBSD.RS_Sample.Rot_Z = lo_EBSD.Scanning_Rotation_Angle + lo_EBSD.Stage_Position_Rot

        lo_EBSD.RS_Sample.PosX = lo_EBSD.Stage_Position_X
        lo_EBSD.RS_Sample.PosY = lo_EBSD.Stage_Position_Y
        lo_EBSD.RS_Sample.PosZ = lo_EBSD.Stage_Position_Z

        ' TiltAxis 0 selects the X axis; any other value selects Y.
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
        ' Each integer flag becomes True only when it equals 1. Any other value leaves it False.
        If lo_EBSD.Auto_Background_Correction_int = 1 Then lo_EBSD.Auto_Background_Correction = True
        lo_EBSD.Drift_Correction = False
        If lo_EBSD.Drift_Correction_int = 1 Then lo_EBSD.Drift_Correction = True
        lo_EBSD.Static_Backgroung_Correction = False
        If lo_EBSD.Static_Backgroung_Correction_int = 1 Then lo_EBSD.Static_Backgroung_Correction = True

        active_PGB(20, 100, I_Step_G, N_Step_G)

        ReDim Phase(0 To NbpixX - 1, 0 To NbpixY - 1)           '  NB of points X
        ReDim Phi1(0 To NbpixX - 1, 0 To NbpixY - 1)           '  NB of points X
        ReDim Phi0(0 To NbpixX - 1, 0 To NbpixY - 1)           '  NB of points X
        ReDim Phi2(0 To NbpixX - 1, 0 To NbpixY - 1)           '  NB of points X
        ReDim MAD(0 To NbpixX - 1, 0 To NbpixY - 1)           '  NB of points X
        ReDim BC(0 To NbpixX - 1, 0 To NbpixY - 1)           '  NB of points X
        ReDim BS(0 To NbpixX - 1, 0 To NbpixY - 1)           '  NB of points X
        ReDim BAND(0 To NbpixX - 1, 0 To NbpixY - 1)           '  NB of points X
        ReDim les_phases(0 To Nbphase - 1)
        ReDim LesSyms(0 To Nbphase - 1)
        ReDim LesMatSyms(0 To Nbphase - 1)
        ReDim LesQuatSyms(0 To Nbphase - 1)

        Dim toto As Space_groupe
        Dim lenomphase As String
        Dim numspgroup As Integer

        ' Every phase object must exist before the loop below fills it through With.
        For i = 0 To Nbphase - 1
            les_phases(i) = New Structure_Phase
        Next

        For i = 0 To Nbphase - 1
            With les_phases(i)
                ' These are the six lattice values per phase counted by the size check.
                FileGet(lenumfile, .latt_a)
                FileGet(lenumfile, .Latt_b)
                FileGet(lenumfile, .latt_c)
                FileGet(lenumfile, .latt_al)
                FileGet(lenumfile, .latt_be)
                FileGet(lenumfile, .latt_ga)
                ' Forcing 0 means the group is always detected from the lattice parameters just
                ' read. The stored value is the detected group number.
                .Spatial_Grp = 0

                If .Spatial_Grp = 0 Or .Spatial_Grp >= 231 Then
                    ' If detection gives 0, Math.Max keeps the table index at 0, while Spatial_Grp
                    ' stores the 0 itself.
                    numspgroup = space_group_from_crystal_sym(detectsym(.latt_a, .Latt_b, .latt_c, .latt_al, .latt_be, .latt_ga))
                    toto = les_spaces_groupes(Math.Max(numspgroup - 1, 0))
                    .Spatial_Grp = numspgroup
                Else
                    toto = les_spaces_groupes(.Spatial_Grp - 1)
                End If

                lenomphase = ""
                If lenomphase = "" Then
                    lenomphase = "Phase_" & (i + 1).ToString
                End If
                .Nom = lenomphase
                ' A phase with no color yet (all-zero RGB) takes the palette entry at its index.
                ' Past the end of the palette it gets a random color.
                If .couleur.R = 0 And .couleur.G = 0 And .couleur.B = 0 Then
                    If i < labels_clusters_couleurs.Length Then
                        .couleur = labels_clusters_couleurs(i)
                    Else
                        Static rand As New Random
                        'phase color
                        Dim r As Byte = rand.Next(32, CInt(255))
                        Dim g As Byte = rand.Next(32, CInt(255))
                        Dim b As Byte = rand.Next(32, CInt(255))
                        .couleur = System.Drawing.Color.FromArgb(255, r, g, b)
                    End If

                End If

                .flag_pos_atom = 0
                .Motif = toto.Motif
                .El_Sym_X = toto.El_Sym_X
                .El_Sym_Y = toto.El_Sym_Y
                .El_Sym_Z = toto.El_Sym_Z
                .Groupe_Ponc1 = toto.Groupe_Ponc1
                .Groupe_Ponc2 = toto.Groupe_Ponc2
                .SystemCrist = toto.Reseau

                .flag_ODF = toto.flag_ODF
                .eul_max_phi1 = toto.eul_max_phi1
                .eul_max_phi0 = toto.eul_max_phi0
                .eul_max_phi2 = toto.eul_max_phi2
                .maxdeso = toto.maxdeso

                .SYM = toto.SYM

                LesSyms(i) = toto.Reseau.ToUpper
                ' Symmetry matrices and quaternions are built from the phase object, so they must
                ' come after the space-group fields are copied into it.
                LesMatSyms(i) = matrices_de_sym(les_phases(i))

                LesQuatSyms(i) = quaternions_de_sym(les_phases(i))

            End With
        Next
        ' The per-pixel arrays follow all phase blocks in the order Phase, Phi1, Phi0, Phi2, MAD,
        ' BC, BS. FileGet fills each array to its ReDim size.
        FileGet(lenumfile, Phase)

        active_PGB(20, 100, I_Step_G, N_Step_G)

        FileGet(lenumfile, Phi1)
        active_PGB(30, 100, I_Step_G, N_Step_G)

        FileGet(lenumfile, Phi0)
        active_PGB(40, 100, I_Step_G, N_Step_G)

        FileGet(lenumfile, Phi2)
        active_PGB(50, 100, I_Step_G, N_Step_G)

        FileGet(lenumfile, MAD)
        active_PGB(60, 100, I_Step_G, N_Step_G)

        FileGet(lenumfile, BC)
        active_PGB(70, 100, I_Step_G, N_Step_G)

        FileGet(lenumfile, BS)
        active_PGB(80, 100, I_Step_G, N_Step_G)

        With lo_EBSD
            For i = 0 To .NbpixX - 1
                For j = 0 To .NbpixY - 1
                    ' Each angle is wrapped into 0..2π by whole turns. For example, -0.5 becomes
                    ' -0.5 + 6.2832 = 5.7832. These loops work on lo_EBSD's arrays.
                    While .Phi1(i, j) < 0
                        .Phi1(i, j) = .Phi1(i, j) + 2 * Math.PI
                    End While

                    While .Phi0(i, j) < 0
                        .Phi0(i, j) = .Phi0(i, j) + 2 * Math.PI
                    End While

                    While .Phi2(i, j) < 0
                        .Phi2(i, j) = .Phi2(i, j) + 2 * Math.PI
                    End While

                    ' The test is strictly greater, so a value of exactly 2π is kept as it is.
                    While .Phi1(i, j) > 2 * Math.PI
                        .Phi1(i, j) = .Phi1(i, j) - 2 * Math.PI
                    End While

                    While .Phi0(i, j) > 2 * Math.PI
                        .Phi0(i, j) = .Phi0(i, j) - 2 * Math.PI
                    End While

                    While .Phi2(i, j) > 2 * Math.PI
                        .Phi2(i, j) = .Phi2(i, j) - 2 * Math.PI
                    End While
                Next
            Next
        End With

        Dim valeur As Single
        valeur = Maxifromarray(Phase)
        valeur = Minifromarray(Phase)

        valeur = Maxifromarray(Phi1)
        valeur = Minifromarray(Phi1)

        valeur = Maxifromarray(Phi0)
        valeur = Minifromarray(Phi0)

        valeur = Maxifromarray(Phi2)
        valeur = Minifromarray(Phi2)

        Dim lataillefen As Integer = Math.Max(NbpixX, NbpixY)
        ifois = 1

        ' nbpix is the pixel count and surfpix the area of one pixel. A 100 by 75 map with 0.5
        ' steps gives 7500 pixels of area 0.25.
        nbpix = NbpixX * NbpixY
        surfpix = stepX * stepY  'Phi2 va de 0 a 2Pi et Phi1 de -Pi a Pi

        active_PGB(90, 100, I_Step_G, N_Step_G)

        Return Me

    End Function

    Public Function Read_kiku2(ByVal lenumfile As Integer, ByVal le_fichier As String) As EBSD
        Dim lec As New EBSD
        Dim lecodefichier As Single
        ' The first value of the pattern file is a code checked against the one held by the loaded
        ' map.
        FileGet(lenumfile, lecodefichier)

        ' The patterns are accepted when the code matches the loaded map or when the file stores
        ' 0.
        If lecodefichier = ModulepublicDeclarations.lo_EBSD.lecodefichier Or lecodefichier = 0 Then

            Try

                Dim yatil As Char
                ' flagkiku stays False until every field below has been read, so a partial read
                ' never reports success.
                ModulepublicDeclarations.flagkiku = False

                ModulepublicDeclarations.datafilefull_KIKU = le_fichier

                ModulepublicDeclarations.lo_EBSD.KIKU_flag = True
                Constructeur_cliches = ""
                ' The maker and configuration names are stored as six single characters each.
                For i = 0 To 5
                    FileGet(lenumfile, yatil)
                    Constructeur_cliches &= yatil
                Next
                ' The file keeps six characters of the maker's code: SELBEVEL's is given back whole.
                If Constructeur_cliches = "SELBEV" Then Constructeur_cliches = "SELBEVEL__"
                Configuration_cliches = ""
                For i = 0 To 5
                    FileGet(lenumfile, yatil)
                    Configuration_cliches &= yatil
                Next

                FileGet(lenumfile, KIKU_largeur)
                FileGet(lenumfile, KIKU_hauteur)
                FileGet(lenumfile, KIKU_pixoct)
                FileGet(lenumfile, KIKU_Number)

                ' The coordinate table is sized from the loaded map's pixel count, not from the
                ' length stored in the file. FileGet then reads exactly that many entries.
                ReDim KIKU_coormap(0 To (ModulepublicDeclarations.lo_EBSD.NbpixX * ModulepublicDeclarations.lo_EBSD.NbpixY) - 1)
                FileGet(lenumfile, KIKU_coormap_length)

                FileGet(lenumfile, KIKU_coormap)
                FileGet(lenumfile, KIKU_Shift)

                ModulepublicDeclarations.flagkiku = True
                ' The fields read above are stored on Me. The returned object is a new, empty
                ' EBSD.
                Return lec

            Catch ex As Exception
                ' Any read error is caught here and only clears flagkiku. The function then ends
                ' with no Return and so yields Nothing, as it also does when the code does not
                ' match.
                ModulepublicDeclarations.flagkiku = False
            End Try
        Else
            ModulepublicDeclarations.flagkiku = False
        End If

    End Function

    ''' <summary>
    ''' Builds a fixed 100x75 map with step 1 and one phase from XML fields of datafilefull_TORVATRO.
    ''' Each source array must hold at least 7500 values.
    ''' </summary>
    Public Function Read_EBSD_BCF(ByVal lenumfile As Integer) As EBSD
        Dim BandSlope() As Single
        Dim BandContrast() As Single
        Dim PhaseMap() As Single
        Dim PQMap() As Single
        Dim NIndexedMap() As Single
        Dim MADMap() As Single
        Dim ipfx() As Single
        ' Each tag's value is cast to a Single array, so a tag that holds anything else throws
        ' InvalidCastException.
        BandSlope = CType(findxmlbalise("TRTREMHeader", ModulepublicDeclarations.datafilefull_TORVATRO), Single())
        PhaseMap = CType(findxmlbalise("PhaseMap", ModulepublicDeclarations.datafilefull_TORVATRO), Single())
        PQMap = CType(findxmlbalise("PQMap", ModulepublicDeclarations.datafilefull_TORVATRO), Single())
        NIndexedMap = CType(findxmlbalise("NIndexedMap", ModulepublicDeclarations.datafilefull_TORVATRO), Single())
        MADMap = CType(findxmlbalise("MADMap", ModulepublicDeclarations.datafilefull_TORVATRO), Single())
        ipfx = CType(findxmlbaliseIPF("ipfx", ModulepublicDeclarations.datafilefull_TORVATRO), Single())
        Dim lec As EBSD = New EBSD

        ' The map size, the step and the single phase are fixed rather than read.
        NbpixX = 100
        NbpixY = 75
        stepX = 1
        stepY = 1
        Nbphase = 1

        ReDim Phase(0 To NbpixX - 1, 0 To NbpixY - 1)           '  NB of points X
        ReDim Phi1(0 To NbpixX - 1, 0 To NbpixY - 1)           '  NB of points X
        ReDim Phi0(0 To NbpixX - 1, 0 To NbpixY - 1)           '  NB of points X
        ReDim Phi2(0 To NbpixX - 1, 0 To NbpixY - 1)           '  NB of points X
        ReDim MAD(0 To NbpixX - 1, 0 To NbpixY - 1)           '  NB of points X
        ReDim BC(0 To NbpixX - 1, 0 To NbpixY - 1)           '  NB of points X
        ReDim BS(0 To NbpixX - 1, 0 To NbpixY - 1)           '  NB of points X
        ReDim BAND(0 To NbpixX - 1, 0 To NbpixY - 1)           '  NB of points X
        ReDim LesSyms(0 To Nbphase - 1)
        ReDim LesMatSyms(0 To Nbphase - 1)
        ReDim LesQuatSyms(0 To Nbphase - 1)

        ' les_phases is not resized here, so it must already hold an entry for phase 0.
        For i = 0 To Me.Nbphase - 1
            LesMatSyms(i) = matrices_de_sym(les_phases(i))
            LesQuatSyms(i) = quaternions_de_sym(les_phases(i))
        Next

        Dim l As Integer = 0

        For i = 0 To 100 - 1
            For j = 0 To 75 - 1
                ' The source arrays are flat, with X varying fastest. For example, pixel i=3, j=2
                ' comes from index 2*100+3 = 203.
                l = j * 100 + i
                Phase(i, j) = PhaseMap(l)
                Phi1(i, j) = 0
                Phi0(i, j) = 0
                Phi2(i, j) = 0
                ' MAD receives the MADMap values and BS the TRTREMHeader values. All three Euler
                ' angles are set to zero.
                MAD(i, j) = MADMap(l)
                ' Band contrast is taken from PQMap.
                BC(i, j) = PQMap(l)
                BS(i, j) = BandSlope(l)
            Next
        Next

        Dim lataillefen As Integer = Math.Max(NbpixX, NbpixY)
        ifois = 1

        ' With the fixed values this gives nbpix 7500 and surfpix 1.
        nbpix = NbpixX * NbpixY
        surfpix = stepX * stepY  'Phi2 va de 0 a 2Pi et Phi1 de -Pi a Pi

        Return Me

    End Function

End Class
