' Reads one binary EBSD map record from an already opened VB file number into the current
' instance. The file is consumed strictly in sequence: a numeric acquisition header, thirteen
' fixed-width text fields, a table of crystal phases with optional atom lists, then one
' two-dimensional array per measured quantity. Header values are also turned into reference-frame
' settings and Boolean flags on lo_EBSD, and each phase is completed with symmetry data taken from
' les_spaces_groupes. After the arrays are read, lo_EBSD's Euler angles are wrapped into 0..2π and
' its band contrast is rescaled to 0..255, with progress reported through active_PGB when PGB is
' true.
Imports Microsoft.VisualBasic.ControlChars
Imports System.Math
Imports System.Drawing.Drawing2D
Imports System.Runtime.Serialization.Formatters.Binary
Imports System.Windows.Forms.DataVisualization.Charting
Imports System.Drawing
Imports Accord.Math
Partial Public Class EBSD
    Implements ICloneable

    ''' <summary>
    ''' Reads from wherever the file pointer of lenumfile currently stands, so the caller must have
    ''' opened the file and positioned it at the start of this record; the result is Me, filled in
    ''' place.
    ''' </summary>
    Function Read_EBSD3(lenumfile As Integer, Optional PGB As Boolean = True) As EBSD

        Dim ebsd As New EBSD

        Dim tempofich(15) As Char
        Dim nn As String = ""
        Dim c As Char
        ' Each FileGet reads as many bytes as the declared type of its target field, so this order
        ' and the field types together define the header layout; reordering a call or changing a
        ' field's type shifts every later read.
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
        FileGet(lenumfile, Acquisition_Speed)
        FileGet(lenumfile, Acquisition_Time)
        FileGet(lenumfile, Auto_Background_Correction_int)
        FileGet(lenumfile, Bounding_Box_Size_largeur)
        FileGet(lenumfile, Bounding_Box_Size_hauteur)
        FileGet(lenumfile, Camera_Exposure_Time)
        FileGet(lenumfile, Camera_Gain)
        FileGet(lenumfile, Detector_Insertion_Distance)
        FileGet(lenumfile, Drift_Correction_int)
        FileGet(lenumfile, Hit_Rate)
        FileGet(lenumfile, Hough_Resolution)
        FileGet(lenumfile, Lens_Distorsion)
        FileGet(lenumfile, Lens_Field_View)
        FileGet(lenumfile, Nb_Band_Detected)
        FileGet(lenumfile, Nb_Frame_Averaged)
        FileGet(lenumfile, Pattern_Height)
        FileGet(lenumfile, Pattern_Width)
        FileGet(lenumfile, Relative_Offset_X)
        FileGet(lenumfile, Relative_Offset_Y)
        FileGet(lenumfile, Relative_Size_X)
        FileGet(lenumfile, Relative_Size_Y)

        FileGet(lenumfile, Scanning_Rotation_Angle)
        FileGet(lenumfile, Static_Backgroung_Correction_int)
        FileGet(lenumfile, Stage_Position_Rot)
        FileGet(lenumfile, Stage_Position_Tilt)
        FileGet(lenumfile, Stage_Position_X)
        FileGet(lenumfile, Stage_Position_Y)
        FileGet(lenumfile, Stage_Position_Z)

        ' The map, detector and sample reference frames on lo_EBSD are derived from lo_EBSD's own
        ' header fields, not from the values just read into Me.
        lo_EBSD.RS_Or_Map.Euler1 = lo_EBSD.DataRotation_EUL1
        lo_EBSD.RS_Or_Map.Euler2 = lo_EBSD.DataRotation_EUL2
        lo_EBSD.RS_Or_Map.Euler3 = lo_EBSD.DataRotation_EUL3

        lo_EBSD.RS_Detect.Euler1 = lo_EBSD.DetectorOrientationE1
        lo_EBSD.RS_Detect.Euler2 = lo_EBSD.DetectorOrientationE2
        lo_EBSD.RS_Detect.Euler3 = lo_EBSD.DetectorOrientationE3

        ' Stage tilt and stage rotation are added on top of the acquisition tilt and scan
        ' rotation, e.g. TiltAngle 70 with stage tilt 0 gives a tilt of 70.
        lo_EBSD.RS_Sample.Tilt_Angle = lo_EBSD.TiltAngle + lo_EBSD.Stage_Position_Tilt
        lo_EBSD.RS_Sample.Rot_Z = lo_EBSD.Scanning_Rotation_Angle + lo_EBSD.Stage_Position_Rot
        lo_EBSD.RS_Sample.PosX = lo_EBSD.Stage_Position_X
        lo_EBSD.RS_Sample.PosY = lo_EBSD.Stage_Position_Y
        lo_EBSD.RS_Sample.PosZ = lo_EBSD.Stage_Position_Z
        ' A TiltAxis code of 0 selects the unit X axis; any other value, not only 1, selects the
        ' unit Y axis.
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
        ' Each flag becomes True only when its stored integer is exactly 1; 0, 2 or any other
        ' value leaves it False.
        lo_EBSD.Auto_Background_Correction = False
        If lo_EBSD.Auto_Background_Correction_int = 1 Then lo_EBSD.Auto_Background_Correction = True
        lo_EBSD.Drift_Correction = False
        If lo_EBSD.Drift_Correction_int = 1 Then lo_EBSD.Drift_Correction = True
        lo_EBSD.Static_Backgroung_Correction = False

        If lo_EBSD.Static_Backgroung_Correction_int = 1 Then lo_EBSD.Static_Backgroung_Correction = True
        ' Each of the thirteen text fields is a fixed block of 512 characters, read one character
        ' at a time, so every block must be consumed even when the text is shorter.
        Dim temp As String = ""
        For i = 0 To 511
            FileGet(lenumfile, c)
            temp = temp & c
        Next
        ' Microsoft.VisualBasic.Trim removes only leading and trailing spaces, so padding made of
        ' other characters, such as null characters, stays in the stored string.
        temp = Microsoft.VisualBasic.Trim(temp)
        Me.manufacturer = temp

        temp = ""
        For i = 0 To 511
            FileGet(lenumfile, c)
            temp = temp & c
        Next
        temp = Microsoft.VisualBasic.Trim(temp)
        Me.H5oina_version = temp

        temp = ""
        For i = 0 To 511
            FileGet(lenumfile, c)
            temp = temp & c
        Next
        temp = Microsoft.VisualBasic.Trim(temp)
        Me.Indexing_Mode = temp

        temp = ""
        For i = 0 To 511
            FileGet(lenumfile, c)
            temp = temp & c
        Next
        temp = Microsoft.VisualBasic.Trim(temp)
        Me.Analysis_Label = temp

        temp = ""
        For i = 0 To 511
            FileGet(lenumfile, c)
            temp = temp & c
        Next
        temp = Microsoft.VisualBasic.Trim(temp)
        Me.Band_Detection_Mode = temp

        temp = ""
        For i = 0 To 511
            FileGet(lenumfile, c)
            temp = temp & c
        Next
        temp = Microsoft.VisualBasic.Trim(temp)
        Me.Camera_Binning_Mode = temp

        temp = ""
        For i = 0 To 511
            FileGet(lenumfile, c)
            temp = temp & c
        Next
        temp = Microsoft.VisualBasic.Trim(temp)
        Me.Project_File = temp

        temp = ""
        For i = 0 To 511
            FileGet(lenumfile, c)
            temp = temp & c
        Next
        temp = Microsoft.VisualBasic.Trim(temp)
        Me.Project_label = temp

        temp = ""
        For i = 0 To 511
            FileGet(lenumfile, c)
            temp = temp & c
        Next
        temp = Microsoft.VisualBasic.Trim(temp)
        Me.Project_Notes = temp

        temp = ""
        For i = 0 To 511
            FileGet(lenumfile, c)
            temp = temp & c
        Next
        temp = Microsoft.VisualBasic.Trim(temp)
        Me.Site_Label = temp

        temp = ""
        For i = 0 To 511
            FileGet(lenumfile, c)
            temp = temp & c
        Next
        temp = Microsoft.VisualBasic.Trim(temp)
        Me.Site_Notes = temp

        temp = ""
        For i = 0 To 511
            FileGet(lenumfile, c)
            temp = temp & c
        Next
        temp = Microsoft.VisualBasic.Trim(temp)
        Me.Specimen_Label = temp

        temp = ""
        For i = 0 To 511
            FileGet(lenumfile, c)
            temp = temp & c
        Next
        temp = Microsoft.VisualBasic.Trim(temp)
        Me.Specimen_Notes = temp


        ' FileGet fills an array by its current size, so these arrays must be sized to NbpixX by
        ' NbpixY before the pixel data is read further down; the first index is the X column, the
        ' second the Y row.
        ReDim Phase(NbpixX - 1, NbpixY - 1)
        ReDim Phi1(NbpixX - 1, NbpixY - 1)
        ReDim Phi0(NbpixX - 1, NbpixY - 1)
        ReDim Phi2(NbpixX - 1, NbpixY - 1)
        ReDim MAD(NbpixX - 1, NbpixY - 1)
        ReDim BC(NbpixX - 1, NbpixY - 1)
        ReDim BS(NbpixX - 1, NbpixY - 1)
        ReDim BAND(NbpixX - 1, NbpixY - 1)
        ReDim BEAMX(NbpixX - 1, NbpixY - 1)
        ReDim BEAMY(NbpixX - 1, NbpixY - 1)
        ReDim DD(NbpixX - 1, NbpixY - 1)
        ReDim PCX(NbpixX - 1, NbpixY - 1)
        ReDim PCY(NbpixX - 1, NbpixY - 1)
        ReDim PQ(NbpixX - 1, NbpixY - 1)
        ReDim X(NbpixX - 1, NbpixY - 1)
        ReDim Y(NbpixX - 1, NbpixY - 1)
        ' FSDTopo, the FSD colour arrays, FSD, SQ, IQPQ, MEC and IndFit are sized here but not
        ' read from the file in this method, so they keep default element values.
        ReDim FSDTopo(NbpixX - 1, NbpixY - 1)
        ReDim FSDcolorR(NbpixX - 1, NbpixY - 1)
        ReDim FSDcolorG(NbpixX - 1, NbpixY - 1)
        ReDim FSDcolorB(NbpixX - 1, NbpixY - 1)
        ReDim FSD(NbpixX - 1, NbpixY - 1)
        ReDim SQ(NbpixX - 1, NbpixY - 1)
        ReDim PQ(NbpixX - 1, NbpixY - 1)
        ReDim IQPQ(NbpixX - 1, NbpixY - 1)
        ReDim MEC(NbpixX - 1, NbpixY - 1)
        ReDim IndFit(NbpixX - 1, NbpixY - 1)


        If PGB Then active_PGB(20, 100, I_Step_G, N_Step_G)
        ' One slot per phase for the phase record, the upper-case lattice-system name, the
        ' symmetry matrices and the symmetry quaternions; with Nbphase equal to 0 the phase loop
        ' below is skipped.
        ReDim les_phases(Nbphase - 1)
        ReDim LesSyms(Nbphase - 1)
        ReDim LesMatSyms(Nbphase - 1)
        ReDim LesQuatSyms(Nbphase - 1)
        ' This 23-character block is read into nn and then overwritten before use, so only its
        ' length matters for keeping later reads aligned.
        For i = 0 To 22
            FileGet(lenumfile, c)
            nn = nn & c
        Next
        Dim spg As Space_groupe
        For iph = 0 To Nbphase - 1
            les_phases(iph) = New Structure_Phase
            FileGet(lenumfile, les_phases(iph).latt_a)
            FileGet(lenumfile, les_phases(iph).Latt_b)
            FileGet(lenumfile, les_phases(iph).latt_c)
            FileGet(lenumfile, les_phases(iph).latt_al)
            FileGet(lenumfile, les_phases(iph).latt_be)
            FileGet(lenumfile, les_phases(iph).latt_ga)
            FileGet(lenumfile, les_phases(iph).Spatial_Grp)
            ' Space groups are numbered 1 to 230 and index les_spaces_groupes from 0; a stored 0
            ' or a value of 231 or more is replaced by a group derived from the lattice parameters
            ' via detectsym and space_group_from_crystal_sym.
            If les_phases(iph).Spatial_Grp = 0 Or les_phases(iph).Spatial_Grp >= 231 Then
                Dim num_ig = space_group_from_crystal_sym(detectsym(les_phases(iph).latt_a, les_phases(iph).Latt_b, les_phases(iph).latt_c, les_phases(iph).latt_al, les_phases(iph).latt_be, les_phases(iph).latt_ga))
                ' Math.Max keeps the index at 0 when the derived number is 0, so the lookup stays
                ' inside the table while Spatial_Grp still records the derived number.
                spg = les_spaces_groupes(Math.Max(num_ig - 1, 0))
                les_phases(iph).Spatial_Grp = num_ig
            Else
                spg = les_spaces_groupes(les_phases(iph).Spatial_Grp - 1)
            End If
            ' The phase name is a fixed 30-character block; an all-space name trims to empty and
            ' gets a numbered default, e.g. the first phase (iph 0) becomes Phase_1.
            nn = ""
            For i = 0 To 29
                FileGet(lenumfile, c)
                nn = nn & c
            Next
            nn = Microsoft.VisualBasic.Trim(nn)
            If nn = "" Then nn = "Phase_" & (iph + 1).ToString
            les_phases(iph).Nom = nn
            Dim rr, vv, bb, aa As Integer
            FileGet(lenumfile, rr)
            FileGet(lenumfile, vv)
            FileGet(lenumfile, bb)
            FileGet(lenumfile, aa)
            ' The file stores red, green, blue, alpha as four integers while Color.FromArgb takes
            ' alpha first; CByte raises an OverflowException for any value outside 0 to 255.
            les_phases(iph).couleur = Color.FromArgb(CByte(aa), CByte(rr), CByte(vv), CByte(bb))
            ' Black is tested on R, G and B only, whatever the alpha; such a phase takes the
            ' palette colour at its own index, or a random opaque colour once the palette runs
            ' out.
            If les_phases(iph).couleur.R = 0 And les_phases(iph).couleur.G = 0 And les_phases(iph).couleur.B = 0 Then
                If iph < labels_clusters_couleurs.Length Then
                    les_phases(iph).couleur = labels_clusters_couleurs(iph)
                Else
                    ' A Static local in an instance method survives across calls on the same
                    ' instance, so one generator is reused instead of being reseeded on each pass;
                    ' Next(32, 255) yields 32 to 254, keeping these colours away from black.
                    Static alea As New Random()
                    les_phases(iph).couleur = Color.FromArgb(255, CByte(alea.Next(32, 255)), CByte(alea.Next(32, 255)), CByte(alea.Next(32, 255)))
                End If
            End If
            FileGet(lenumfile, les_phases(iph).flag_pos_atom)
            les_phases(iph).Motif = spg.Motif
            les_phases(iph).El_Sym_X = spg.El_Sym_X
            les_phases(iph).El_Sym_Y = spg.El_Sym_Y
            les_phases(iph).El_Sym_Z = spg.El_Sym_Z
            les_phases(iph).Groupe_Ponc1 = spg.Groupe_Ponc1
            les_phases(iph).Groupe_Ponc2 = spg.Groupe_Ponc2
            les_phases(iph).SystemCrist = spg.Reseau
            les_phases(iph).flag_ODF = spg.flag_ODF
            les_phases(iph).eul_max_phi1 = spg.eul_max_phi1
            les_phases(iph).eul_max_phi0 = spg.eul_max_phi0
            les_phases(iph).eul_max_phi2 = spg.eul_max_phi2
            les_phases(iph).maxdeso = spg.maxdeso
            les_phases(iph).SYM = spg.SYM

            ' The lattice system, symmetry matrices and symmetry quaternions are computed only
            ' after the space-group fields above have been copied, because the helper calls
            ' receive the phase record that now holds them.
            LesSyms(iph) = spg.Reseau.ToUpper
            LesMatSyms(iph) = matrices_de_sym(les_phases(iph))
            LesQuatSyms(iph) = quaternions_de_sym(les_phases(iph))

            ' The atom list is present in the file only when flag_pos_atom is exactly 1; for any
            ' other value no atom bytes are read, so the next read starts on the trailing blocks
            ' below.
            If les_phases(iph).flag_pos_atom = 1 Then
                FileGet(lenumfile, les_phases(iph).NbAtome)
                Dim nba = les_phases(iph).NbAtome
                ReDim les_phases(iph).symbol(nba - 1)
                ReDim les_phases(iph).NomAtome(nba - 1)
                ReDim les_phases(iph).wyckoff_multi(nba - 1)
                ReDim les_phases(iph).wyckoff_letter(nba - 1)
                ReDim les_phases(iph).Coord_X(nba - 1)
                ReDim les_phases(iph).Coord_Y(nba - 1)
                ReDim les_phases(iph).Coord_Z(nba - 1)
                ReDim les_phases(iph).Occupancy(nba - 1)
                ReDim les_phases(iph).atome_couleur(nba - 1)
                ' Each atom record is a 2-character symbol, a 10-character name, the Wyckoff
                ' multiplicity, a 1-character Wyckoff letter, X, Y, Z, occupancy and an RGBA
                ' colour, in that order.
                For i = 0 To les_phases(iph).NbAtome - 1
                    nn = ""
                    For j = 0 To 1
                        FileGet(lenumfile, c)
                        nn = nn & c
                    Next
                    les_phases(iph).symbol(i) = Microsoft.VisualBasic.Trim(nn)
                    nn = ""
                    For j = 0 To 9
                        FileGet(lenumfile, c)
                        nn = nn & c
                    Next
                    les_phases(iph).NomAtome(i) = Microsoft.VisualBasic.Trim(nn)
                    FileGet(lenumfile, les_phases(iph).wyckoff_multi(i))
                    nn = ""
                    For j = 0 To 0
                        FileGet(lenumfile, c)
                        nn = nn & c
                    Next
                    les_phases(iph).wyckoff_letter(i) = Microsoft.VisualBasic.Trim(nn)

                    FileGet(lenumfile, les_phases(iph).Coord_X(i))
                    FileGet(lenumfile, les_phases(iph).Coord_Y(i))
                    FileGet(lenumfile, les_phases(iph).Coord_Z(i))
                    FileGet(lenumfile, les_phases(iph).Occupancy(i))
                    FileGet(lenumfile, rr)
                    FileGet(lenumfile, vv)
                    FileGet(lenumfile, bb)
                    FileGet(lenumfile, aa)
                    ' Unlike phase colours, a black atom colour is kept as read, and the same 0 to
                    ' 255 limit applies to each channel.
                    les_phases(iph).atome_couleur(i) = Color.FromArgb(CByte(aa), CByte(rr), CByte(vv), CByte(bb))
                Next
            End If
        Next


        ' Two further 23-character blocks sit between the phase table and the pixel arrays; both
        ' are read only to advance the file position.
        nn = ""
        For i = 0 To 22
            FileGet(lenumfile, c)
            nn = nn & c
        Next
        nn = ""
        For i = 0 To 22
            FileGet(lenumfile, c)
            nn = nn & c
        Next

        ' The pixel arrays follow one after another in this fixed order, each NbpixX times NbpixY
        ' elements of its declared type; the first argument to active_PGB rises by 4 after each
        ' array, from 20 to 80.
        FileGet(lenumfile, Phase)
        If PGB Then active_PGB(20, 100, I_Step_G, N_Step_G)
        FileGet(lenumfile, Phi1)
        If PGB Then active_PGB(24, 100, I_Step_G, N_Step_G)
        FileGet(lenumfile, Phi0)
        If PGB Then active_PGB(28, 100, I_Step_G, N_Step_G)
        FileGet(lenumfile, Phi2)
        If PGB Then active_PGB(32, 100, I_Step_G, N_Step_G)
        FileGet(lenumfile, MAD)
        If PGB Then active_PGB(36, 100, I_Step_G, N_Step_G)
        FileGet(lenumfile, BC)
        If PGB Then active_PGB(40, 100, I_Step_G, N_Step_G)
        FileGet(lenumfile, BS)
        If PGB Then active_PGB(44, 100, I_Step_G, N_Step_G)
        FileGet(lenumfile, BAND)
        If PGB Then active_PGB(48, 100, I_Step_G, N_Step_G)
        FileGet(lenumfile, BEAMX)
        If PGB Then active_PGB(52, 100, I_Step_G, N_Step_G)
        FileGet(lenumfile, BEAMY)
        If PGB Then active_PGB(56, 100, I_Step_G, N_Step_G)
        FileGet(lenumfile, DD)
        If PGB Then active_PGB(60, 100, I_Step_G, N_Step_G)
        FileGet(lenumfile, PCX)
        If PGB Then active_PGB(64, 100, I_Step_G, N_Step_G)
        FileGet(lenumfile, PCY)
        If PGB Then active_PGB(68, 100, I_Step_G, N_Step_G)
        FileGet(lenumfile, PQ)
        If PGB Then active_PGB(72, 100, I_Step_G, N_Step_G)
        FileGet(lenumfile, X)
        If PGB Then active_PGB(76, 100, I_Step_G, N_Step_G)
        FileGet(lenumfile, Y)
        If PGB Then active_PGB(80, 100, I_Step_G, N_Step_G)

        ' A last 23-character block after the Y array is skipped the same way.
        nn = ""
        For i = 0 To 22
            FileGet(lenumfile, c)
            nn = nn & c
        Next
        ' Each Euler angle is shifted by whole turns into the range 0 to 2π, e.g. -0.5 becomes
        ' about 5.783 and 7.0 becomes about 0.717; a value of exactly 2π is left unchanged.
        With lo_EBSD
            For i As Integer = 0 To .NbpixX - 1
                For j As Integer = 0 To .NbpixY - 1
                    While .Phi1(i, j) < 0.0
                        .Phi1(i, j) += 2 * PI
                    End While
                    While .Phi0(i, j) < 0.0
                        .Phi0(i, j) += 2 * PI
                    End While
                    While .Phi2(i, j) < 0.0
                        .Phi2(i, j) += 2 * PI
                    End While
                    While .Phi1(i, j) > 2 * PI
                        .Phi1(i, j) -= 2 * PI
                    End While
                    While .Phi0(i, j) > 2 * PI
                        .Phi0(i, j) -= 2 * PI
                    End While
                    While .Phi2(i, j) > 2 * PI
                        .Phi2(i, j) -= 2 * PI
                    End While
                Next
            Next
        End With

        Dim n = Math.Max(NbpixX, NbpixY)
        ifois = 1
        ' nbpix is the pixel count and surfpix the area of one pixel, e.g. a 100 by 80 map with
        ' 0.5 steps gives 8000 pixels of 0.25 each.
        nbpix = NbpixX * NbpixY
        surfpix = stepX * stepY

        With lo_EBSD
            Dim ma = Maxifromarray(.BC)
            Dim mi = Minifromarray(.BC)
            For i As Integer = 0 To .NbpixX - 1
                For j As Integer = 0 To .NbpixY - 1
                    ' Band contrast is stretched linearly so the smallest value maps to 0 and the
                    ' largest to 255, e.g. with minimum 20 and maximum 220 a value of 120 gives
                    ' 127.5 before conversion to BC's element type; a map of one constant value
                    ' becomes all zeros.
                    If ma - mi > 0 Then .BC(i, j) = Min(255, (.BC(i, j) - mi) / (ma - mi) * 255)
                    If ma - mi <= 0 Then .BC(i, j) = 0
                Next
            Next
        End With

        If PGB Then active_PGB(90, 100, I_Step_G, N_Step_G)

        ' Me is returned, so the caller gets the same instance whose fields were filled above.
        Return Me
    End Function


End Class
