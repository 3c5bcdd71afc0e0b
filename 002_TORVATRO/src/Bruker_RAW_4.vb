''' <summary>
''' Reader for version 4 RAW files. Read_bin fills the fields below, then Convert_to_TORVATRO_PF or
''' Convert_to_TORVATRO_Prof builds pole figures or profiles from them. Per-figure arrays are used from
''' index 1, so nbe_fig_max figures need nbe_fig_max + 1 slots.
''' </summary>
Public Class Bruker_RAW_4

    ''' <summary>
    ''' Upper bound of the per-figure arrays declared below, so each of them has slots 0 To 12.
    ''' Extract_Texture_From_PSD re-dimensions pasKhi, pasphi, nbe_cour and Nbe_cases to the number
    ''' of reflections it finds. After that call their bound is Nb_Reflections rather than this
    ''' constant.
    ''' </summary>
    Const nbe_fig_max As Integer = 12
    ''' <summary>
    ''' These two constants are the starting upper bounds of the ring (second) and cell (third)
    ''' dimensions of khi2, Phix2, bdf_inf2, bdf_sup2 and intensite. Extract_Texture_From_PSD
    ''' re-dimensions those arrays to the chi and phi counts it derives. Convert_to_TORVATRO_PF
    ''' reads them with indices from 1 up to Nb_Khi and Nb_Phi, which must fit the bounds the arrays
    ''' hold at that moment.
    ''' </summary>
    Const nbe_cour_max As Integer = 90
    Const nbe_cases_max As Integer = 180

    Dim tempsCompt(nbe_fig_max) As Single
    ''' <summary>
    ''' Nbe_cases and nbe_cour hold, per figure from index 1, the number of phi cells and chi rings
    ''' of the regular grid. Extract_Texture_From_PSD sets them and then sizes the grid arrays from
    ''' the entries for figure 1.
    ''' </summary>
    Dim Nbe_cases(nbe_fig_max) As Integer
    Dim nbe_cour(nbe_fig_max) As Integer

    ''' <summary>
    ''' pasphi and pasKhi hold the grid step per figure. Each cell coordinate is (index - 1) times
    ''' the step, so with pasKhi 5, ring 3 sits at chi 10.
    ''' </summary>
    Dim pasphi(nbe_fig_max), pasKhi(nbe_fig_max) As Single

    '    nb de sauts en 2thet vaut tet/deltat2thet
    Dim khi2(nbe_fig_max, nbe_cour_max, nbe_cases_max) As Single
    Dim Phix2(nbe_fig_max, nbe_cour_max, nbe_cases_max) As Single
    ''' <summary>
    ''' bdf_inf2 and bdf_sup2 hold, per grid cell, the mean of the first and of the last nb_bdf
    ''' points of the range that fed that cell. The PRC path and the nb_bdf = 0 path set them to
    ''' zero.
    ''' </summary>
    Dim bdf_inf2(nbe_fig_max, nbe_cour_max, nbe_cases_max) As Single
    Dim bdf_sup2(nbe_fig_max, nbe_cour_max, nbe_cases_max) As Single

    Dim tet(nbe_fig_max), tet2(nbe_fig_max) As Single

    Dim XRY_Collimateur_Largeur(nbe_fig_max) As Single
    Dim XRY_Collimateur_Hauteur(nbe_fig_max) As Single
    Dim XRY_Fentes_Largeur(nbe_fig_max) As Single
    Dim XRY_Fentes_Hauteur(nbe_fig_max) As Single

    Dim khi(nbe_fig_max, nbe_cour_max) As Single
    Dim bdf_inf(nbe_fig_max, nbe_cour_max) As Single
    Dim bdf_sup(nbe_fig_max, nbe_cour_max) As Single

    Dim tet2bdf_inf(nbe_fig_max) As Single
    Dim tet2bdf_sup(nbe_fig_max) As Single

    ''' <summary>
    ''' intensite is indexed like khi2. On the regular-grid path it is the mean of a range's middle
    ''' points; on the PRC path it is one point of a ring's range. The grid fill only accumulates
    ''' with +=, so it relies on the ReDim just before it to start every cell at zero.
    ''' </summary>
    Dim intensite(nbe_fig_max, nbe_cour_max, nbe_cases_max) As Single

    Dim caract(99), test_caract(3) As Char

    Dim entete_1(10) As Char
    Dim entete_fig(20) As Char
    Dim entete_nom_echantillon(59) As Char
    Dim date_heure(20) As Char
    Dim entete_commentaire(161) As Char
    Dim Type_Tube_RX(4), Type_Gonio(4) As Char

    Dim car_seul As Char
    Dim car_hkl(4) As Char
    Dim Utilisateur(71), Organisme(217) As Char
    Dim caract_4(3) As Char
    Dim Unite_Long_Onde(3) As Char
    Dim Portabilite As Char
    Dim car43(42) As Char
    Dim Control_Diverg(5), Control_Antiscat(5) As Char
    Dim car2(1) As Char
    Dim idumI(90), idumS(90) As Single

    Dim Khi_min(nbe_fig_max), khi_max(nbe_fig_max) As Single
    Dim Phi_min(nbe_fig_max), Phi_max(nbe_fig_max) As Single
    Dim Vitesse_phi(nbe_fig_max) As Single
    Dim BDF_Lu(90, 180) As Single
    Dim Nbe_donnees(nbe_fig_max) As Integer


    ''' <summary>
    ''' i_fig is the counter of Extract_Texture_From_PSD's For loops, which declare no local of that
    ''' name. Convert_to_TORVATRO_PF declares its own local i_fig, which hides this field.
    ''' </summary>
    Dim Nb_Zones, i_fig As Integer
    Dim Icode_Record_Type As Integer
    Dim code_fin As String

    Dim ICode_Gonio, ICode_Platine, ICode_Passeur, ICode_DACO As Integer
    Dim ICode_Soller, ICode_MonoChro_Avant, ICode_Soller_Ar, ICode_Film As Integer
    Dim ICode_Beta, ICode_MonoChro_Ar As Integer
    Dim Long_Entete As Integer
    Dim ICode_Detecteur, ICode_Scan, ICode_Mvt As Integer
    Dim Lon_Entete_Sup As Integer
    Dim Rayon_Gonio As Single
    Dim Fente_Divergence, Fente_Echant, Fente_Antiscat_Fix, Fente_Echant_Fix As Single
    Dim Temps_PPas As Single
    Dim Ratio_Long_Onde_Ter, Temps_Total_lu, Temps_Total_estime As Single
    Dim X_dummy As Single
    Dim Long_Onde_Moy, Long_Onde_Ka1, Long_Onde_Ka2, Long_Onde_Kb, Ratio_Long_Onde As Double
    Dim Theta_Lu, DTheta, Theta_Lu_old, Dtheta_old As Double

    ''' <summary>
    ''' Khi_RAW and Phi_RAW hold one value per file range: the Start_Position of that range's Chi
    ''' and Phi drive records. Only Extract_Texture_From_PSD and Convert_to_TORVATRO_Prof allocate
    ''' them. Each re-allocation clears earlier values, and a range without such a drive keeps 0.
    ''' </summary>
    Dim Khi_RAW(), Phi_RAW() As Double

    Dim X_RAW, Y_RAW, Z_RAW As Double
    Dim Diverg_Slits, Antiscat_Slits As Double

    Dim Pas_De_Mesure As Double
    Dim PasKhi_Khi As Single
    Dim N_cour_BdF, n_case_BdF As Integer
    Dim Nb_Case_Case As Integer

    Dim Bdf_est_Lu As Boolean = False

    Dim hkl(12, 3) As String
    Dim NBpolefigure As Integer

    ''' <summary>
    ''' data is a scratch buffer for the range being read. data_raw has one slot per range but is
    ''' filled by counted Standard range, holding the sum of a "PSD Fix Scan" range's points.
    ''' data_complete keeps every point, one row per range, with the row chosen differently by each
    ''' branch of Read_bin.
    ''' </summary>
    Dim data(), data_raw(), data_complete(,) As Single
    ''' <summary>
    ''' data_background has one row per range and, as allocated in Read_bin, two columns (0 To 1).
    ''' Its rows are filled by counted Background range.
    ''' </summary>
    Dim data_background(,) As Single

    ''' <summary>
    ''' Theta_Raw and DTheta_Raw hold, per file range, the start positions of the Theta and 2Theta
    ''' drives; Convert_to_TORVATRO_Prof allocates and fills them. DTheta_Raw decides each scan's
    ''' zone and, for PSD data, the base of its 2θ axis.
    ''' </summary>
    Dim Theta_Raw() As Single
    Dim DTheta_Raw() As Single

    ''' <summary>
    ''' Records read from the general extra-record block before the ranges. Each stays Nothing when
    ''' the file has no record of that type, and a second record of the same type replaces the
    ''' first.
    ''' </summary>
    Dim lo_Header As V4_RAW_File_Header
    Dim lo_Vis_Edit_DQL As V4_Vis_Edit_DQL
    Dim lo_Hardware_Conf As V4_Hardware_Conf
    Dim lo_V4_Extra_Rec_texture As V4_Extra_Rec_texture
    ''' <summary>
    ''' Type-10 records found before the first range, in file order. Convert_to_TORVATRO_PF searches
    ''' their Donnees text for texture keys and for the sample id.
    ''' </summary>
    Dim liste_Header_Variable_Info As New List(Of V4_RAW_Variable_Info)
    ''' <summary>
    ''' One range header per range, indexed by file range from 0. Nb_donnees, the header text and
    ''' the 2θ start and step are read by both conversions.
    ''' </summary>
    Dim les_Range_Header() As V4_RAW_RAnge_Header

    ''' <summary>
    ''' Per range, the type-10 and type-50 records of that range in the order read, in slots 0 To
    ''' 10. Element (Irange, 0) of les_V4_Variable_Info decides how Read_bin stores the range's
    ''' data. The drive records give the angles that the conversions pick by drive name.
    ''' </summary>
    Dim les_V4_Variable_Info(,) As V4_RAW_Variable_Info
    Dim les_V4_Extra_Rec_DRIVE(,) As V4_Extra_Rec_DRIVE

    ''' <summary>
    ''' 1 when the texture data are handled as equal-area (method 2), 0 for a regular grid. Read_bin
    ''' sets 1 when range 0 is a Standard range with fewer than 2 points. Extract_Texture_From_PSD
    ''' resets it from its own grid test.
    ''' </summary>
    Dim Equal_Area_Texture As Integer

    ''' <summary>
    ''' LOF gives the file length and Seek the 1-based position of the next byte, so the sum is the
    ''' number of unread bytes. A 100-byte file at position 1 gives 100; at position 101 it gives 0.
    ''' Readers compare counts taken from the file against this value before sizing arrays, so a
    ''' count that cannot fit in the rest of the file is rejected instead of allocated.
    ''' </summary>
    Private Shared Function Remaining_Bytes(ByVal Num_Fich As Integer) As Long
        Return LOF(Num_Fich) - Seek(Num_Fich) + 1
    End Function

    ''' <summary>
    ''' Reads the whole file in one forward pass: the file header, the general extra records, then
    ''' for each range its header, its own extra records and its data points. Everything lands in
    ''' the class fields that Convert_to_TORVATRO_PF and Convert_to_TORVATRO_Prof read, so it must
    ''' run first. Any exception, including the InvalidDataException thrown by the size checks, ends
    ''' in the final Catch, which shows a message and closes the file. Fields keep whatever was
    ''' filled before the failure.
    ''' </summary>
    Public Sub Read_bin(ByVal Nom_Fichier As String)
        ' The same file number is passed to every record's read_bin, so all readers share one file
        ' position and must be called in file order.
        Dim Num_Fich As Integer = FreeFile()
        Dim Inb_donnees, Icount As Integer
        Dim RValue_byte As Byte

        ' ZoneI, ZoneD and ZoneB count the PSD, DRIVE and variable-info records of the current
        ' range. ZoneD and ZoneB also give the next free slot in les_V4_Extra_Rec_DRIVE and
        ' les_V4_Variable_Info, whose second dimension is 0 To 10. A twelfth record of one type
        ' therefore raises an index error that ends the read.
        Dim ZoneI As Integer = -1
        Dim ZoneD As Integer = -1
        Dim ZoneB As Integer = -1
        Try
            ' ouverture en mode binary du fichier RAW / read in binary
            While True
                ' A failed open is rethrown and ends the read through the outer Catch; the loop
                ' ends when FileOpen succeeds.
                Try
                    FileOpen(Num_Fich, Nom_Fichier, OpenMode.Binary, OpenAccess.Read)
                    Exit While
                Catch ex As Exception
                    Throw
                End Try
            End While

            ' lecture du header / header read (ranges count)
            ' ---------------------------------
            lo_Header = New V4_RAW_File_Header
            ' The header reader checks the "RAW4.00" tag and the file status. For the status
            ' values it only reports, Nb_Ranges and Extra_Record_Size keep 0 on this new object,
            ' so neither loop below has anything to read.
            lo_Header.read_bin(Num_Fich)


            '  General extra records
            Dim till_now As Long = 61


            ' Counts the records met in the loop below.
            Dim N_Ext_Reco As Integer = 0
            ' The general extra records follow the file header. 61 is the number of bytes the
            ' header's read_bin consumes (8 + 4 + 24 + 4 + 4 + 4 + 4 + 4 + 4 + 1), so the loop
            ' covers the Extra_Record_Size bytes after it. Every record type that is read adds
            ' its Record_length to till_now. The message-only types are reported without
            ' advancing it, so the loop then ends only through those counts or at end of file. For
            ' the message-only codes nothing past the 4-byte type code is consumed.
            Do While Not EOF(Num_Fich) And till_now < 61 + lo_Header.Extra_Record_Size
                N_Ext_Reco = N_Ext_Reco + 1
                ' Reads the 4-byte record type code. Each record's read_bin then starts at its own
                ' length field.
                FileGet(Num_Fich, Icode_Record_Type)

                ' Types 5, 10, 30, 40, 50, 90, 95, 110 and 141 are parsed. Only 5, 10, 30 and 90
                ' are kept in fields; the others are read only to move past them.
                Select Case Icode_Record_Type
                    Case 5
                        ' Supplies the lattice parameters that both conversions put into the
                        ' phase. When it stays Nothing they call Set_Phase_to_default_Cubic
                        ' instead.
                        lo_Vis_Edit_DQL = New V4_Vis_Edit_DQL
                        lo_Vis_Edit_DQL.read_bin(Num_Fich)
                        till_now += lo_Vis_Edit_DQL.Record_length
                    Case 10  ' info_Variable 
                        Dim linfo As New V4_RAW_Variable_Info
                        linfo.read_bin(Num_Fich)
                        liste_Header_Variable_Info.Add(linfo)
                        till_now += linfo.Record_Length
                    Case 30
                        ' Supplies the anode, wavelength unit and wavelengths that
                        ' Convert_to_TORVATRO_Prof reads without testing it for Nothing.
                        lo_Hardware_Conf = New V4_Hardware_Conf
                        lo_Hardware_Conf.read_bin(Num_Fich)
                        till_now += lo_Hardware_Conf.Record_length
                    Case 40
                        Dim linfo As New V4_Extra_Rec_Detector
                        linfo.read_bin(Num_Fich)
                        till_now += linfo.Record_length
                    Case 50
                        Dim linfo As New V4_Extra_Rec_DRIVE
                        linfo.read_bin(Num_Fich)
                        till_now += linfo.Record_length
                    Case 55
                        MsgBox("not yet read : " & Icode_Record_Type.ToString)
                    Case 60
                        MsgBox("not yet read : " & Icode_Record_Type.ToString)
                    Case 70
                        MsgBox("not yet read : " & Icode_Record_Type.ToString)
                    Case 80
                        MsgBox("not yet read : " & Icode_Record_Type.ToString)
                    Case 90
                        ' A type-90 record gives the reflections and measurement method directly,
                        ' so Convert_to_TORVATRO_PF does not call Extract_Texture_From_PSD.
                        lo_V4_Extra_Rec_texture = New V4_Extra_Rec_texture
                        lo_V4_Extra_Rec_texture.read_bin(Num_Fich)
                        till_now += lo_V4_Extra_Rec_texture.Record_length
                    Case 95
                        Dim linfo As New V4_Extra_Rec_STRESS_DESC
                        linfo.read_bin(Num_Fich)
                        till_now += linfo.Record_length
                    Case 110
                        Dim linfo As New V4_Extra_Rec_PSD
                        linfo.read_bin(Num_Fich)
                        till_now += linfo.Record_length
                    Case 141
                        Dim linfo As New V4_Extra_Rec_Humidity
                        linfo.read_bin(Num_Fich)
                        till_now += linfo.Record_length
                    Case 120
                        MsgBox("not yet read : " & Icode_Record_Type.ToString)
                    Case 140
                        MsgBox("not yet read : " & Icode_Record_Type.ToString)
                    Case 150
                        MsgBox("not yet read : " & Icode_Record_Type.ToString)
                    Case 190
                        MsgBox("not yet read : " & Icode_Record_Type.ToString)
                    Case 200
                        MsgBox("not yet read : " & Icode_Record_Type.ToString)
                    Case 250
                        MsgBox("not yet read : " & Icode_Record_Type.ToString)
                    Case 260
                        MsgBox("not yet read : " & Icode_Record_Type.ToString)
                    Case 270
                        MsgBox("not yet read : " & Icode_Record_Type.ToString)
                    Case 300
                        MsgBox("not yet read : " & Icode_Record_Type.ToString)
                    Case 310
                        MsgBox("not yet read : " & Icode_Record_Type.ToString)
                    Case 320
                        MsgBox("not yet read : " & Icode_Record_Type.ToString)
                    Case 330
                        MsgBox("not yet read : " & Icode_Record_Type.ToString)
                    Case 340
                        MsgBox("not yet read : " & Icode_Record_Type.ToString)
                    Case 400
                        MsgBox("not yet read : " & Icode_Record_Type.ToString)
                    Case 450
                        MsgBox("not yet read : " & Icode_Record_Type.ToString)
                    Case 460
                        MsgBox("not yet read : " & Icode_Record_Type.ToString)
                    Case 500
                        MsgBox("not yet read : " & Icode_Record_Type.ToString)
                    Case 600
                        MsgBox("not yet read : " & Icode_Record_Type.ToString)
                    Case 610
                        MsgBox("not yet read : " & Icode_Record_Type.ToString)
                    ' Unknown codes are reported and nothing past the type code is consumed. The
                    ' next iteration reads the following 4 bytes as a new type code.
                    Case Else
                        MsgBox("could not interpret the code" & Icode_Record_Type.ToString)
                End Select

            Loop


            ' Zone par Zone / range by range
            ' ------------------------------
            If lo_Header.Nb_Ranges > Remaining_Bytes(Num_Fich) Then
                ' Rejecting an impossible range count here keeps the ReDims below from allocating
                ' arrays sized by it.
                Throw New System.IO.InvalidDataException("Number of ranges exceeds the file length.")
            End If
            ' Each range gets 11 DRIVE slots and 11 variable-info slots (0 To 10) and one range
            ' header. data_raw is sized by range count even though it is filled by counted
            ' Standard range.
            ReDim les_V4_Extra_Rec_DRIVE(lo_Header.Nb_Ranges - 1, 10)
            ReDim les_V4_Variable_Info(lo_Header.Nb_Ranges - 1, 10)
            ReDim les_Range_Header(lo_Header.Nb_Ranges - 1)
            ReDim data_raw(lo_Header.Nb_Ranges - 1)

            ' Irange_data counts Standard texture ranges and Irange_back counts Background ranges.
            ' Both start at -1 so the first one found gets row 0.
            Dim Irange_data As Integer = -1
            Dim Irange_back As Integer = -1
            ' Per range: the header, then its extra records until Extra_record_size bytes are
            ' counted, then its data, stored according to the first variable-info record.
            For Irange As Integer = 0 To lo_Header.Nb_Ranges - 1
                ' debut du traitement par ranges
                active_PGB(Irange, lo_Header.Nb_Ranges - 1, 0, 0)
                ' The range header is 160 bytes read field by field, and the range's extra records
                ' start directly after it.
                les_Range_Header(Irange) = New V4_RAW_RAnge_Header
                les_Range_Header(Irange).read_bin(Num_Fich)
                ZoneI = 0
                ZoneD = 0
                ZoneB = 0

                ' till_now is reused as a byte count within this range's extra-record block,
                ' starting from 0.
                till_now = 0
                ' Unlike the general block, this loop has no EOF test. It ends only when the added
                ' Record_length values reach Extra_record_size, or when a read fails.
                Do While till_now < les_Range_Header(Irange).Extra_record_size
                    '-------------  Extra record -----------------
                    FileGet(Num_Fich, Icode_Record_Type)
                    Select Case Icode_Record_Type
                        Case 10
                            ' Variable-info records fill slots 0, 1, 2… in file order. Slot 0 is
                            ' the one tested after the loop.
                            les_V4_Variable_Info(Irange, ZoneB) = New V4_RAW_Variable_Info
                            les_V4_Variable_Info(Irange, ZoneB).read_bin(Num_Fich)
                            till_now += les_V4_Variable_Info(Irange, ZoneB).Record_Length
                            ZoneB = ZoneB + 1
                        Case 40
                            Dim linfo As New V4_Extra_Rec_Detector
                            linfo.read_bin(Num_Fich)
                            till_now += linfo.Record_length
                        Case 50
                            ' DRIVE records fill slots in file order. The conversions scan slots 0
                            ' To 9 and pick drives by name.
                            les_V4_Extra_Rec_DRIVE(Irange, ZoneD) = New V4_Extra_Rec_DRIVE
                            les_V4_Extra_Rec_DRIVE(Irange, ZoneD).read_bin(Num_Fich)
                            till_now += les_V4_Extra_Rec_DRIVE(Irange, ZoneD).Record_length
                            ZoneD = ZoneD + 1
                        Case 110
                            Dim linfo As New V4_Extra_Rec_PSD
                            linfo.read_bin(Num_Fich)
                            till_now += linfo.Record_length
                            ' ZoneI counts this range's PSD records; the record itself is not
                            ' kept.
                            ZoneI = ZoneI + 1
                        Case 141
                            Dim linfo As New V4_Extra_Rec_Humidity
                            linfo.read_bin(Num_Fich)
                            till_now += linfo.Record_length
                        Case Else
                            MsgBox("not ready yet, record type : " & Icode_Record_Type.ToString & ", the data will be skipped.")
                            ' Other types are skipped by their length. The 4-byte type and 4-byte
                            ' length make the 8 counted below, then Inb_donnees - 8 bytes are read
                            ' one at a time. A 100-byte record reads indices 0 To 91, that is 92
                            ' bytes, and adds 100 in all to till_now.
                            FileGet(Num_Fich, Inb_donnees)
                            ' CLng widens before subtracting, so a length near the Integer minimum
                            ' cannot overflow. A payload longer than the rest of the file is
                            ' rejected before the skip loop.
                            If CLng(Inb_donnees) - 8 > Remaining_Bytes(Num_Fich) Then
                                Throw New System.IO.InvalidDataException("Record size exceeds the file length.")
                            End If
                            till_now += 8
                            For Icount = 0 To Inb_donnees - 1 - 8
                                FileGet(Num_Fich, RValue_byte)
                                till_now += 1
                            Next Icount
                    End Select
                Loop


                ' Only a range whose first variable-info record names TEXTURE_METHODTYPE is
                ' treated as texture data. AndAlso keeps InStr from reading a slot that is
                ' Nothing. Ranges with no variable-info record go to the Else branch.
                If les_V4_Variable_Info(Irange, 0) IsNot Nothing AndAlso InStr(les_V4_Variable_Info(Irange, 0).info_type, "TEXTURE_METHODTYPE") > 0 Then
                    ' Donnees starts with the trimmed info_type and continues with the record's
                    ' non-zero payload bytes, so "Standard" and "Background" are found in the
                    ' payload text.
                    If InStr(les_V4_Variable_Info(Irange, 0).Donnees, "Standard") > 0 Then
                        ' Rows of data_raw and data_complete come from this counter, not from
                        ' Irange. They line up with file ranges only while every earlier range is
                        ' a Standard range.
                        Irange_data = Irange_data + 1

                        ' Each point is a 4-byte Single; CLng makes the product a Long so a large
                        ' count cannot overflow Integer. 1000 points need 4000 unread bytes.
                        If CLng(les_Range_Header(Irange).Nb_donnees) * 4 > Remaining_Bytes(Num_Fich) Then
                            Throw New System.IO.InvalidDataException("Data count exceeds the file length.")
                        End If
                        ' Nb_donnees 0 gives ReDim data(-1), an empty array, and the loops below
                        ' do nothing.
                        ReDim data(les_Range_Header(Irange).Nb_donnees - 1)
                        For Icount = 0 To les_Range_Header(Irange).Nb_donnees - 1
                            FileGet(Num_Fich, data(Icount))
                        Next Icount
                        ' ======================================


                        If Irange = 0 Then
                            ' data_complete and data_background are allocated only here, when
                            ' range 0 is a Standard range. Rows take range 0's width, so every
                            ' later Standard range must have no more points than range 0. If range
                            ' 0 has fewer than 2 points, rows get 120 columns and the file is
                            ' marked as equal-area texture.
                            If les_Range_Header(Irange).Nb_donnees < 2 Then
                                ReDim data_background(lo_Header.Nb_Ranges - 1, 1)
                                ReDim data_complete(lo_Header.Nb_Ranges - 1, 119)
                                Equal_Area_Texture = 1
                            Else
                                ReDim data_background(lo_Header.Nb_Ranges - 1, 1)
                                ReDim data_complete(lo_Header.Nb_Ranges - 1, les_Range_Header(Irange).Nb_donnees - 1)
                                Equal_Area_Texture = 0
                            End If
                        End If
                        ' Copies the points into row Irange_data.
                        For Icount = 0 To les_Range_Header(Irange).Nb_donnees - 1
                            data_complete(Irange_data, Icount) = data(Icount)
                        Next Icount

                        ' For ranges whose 24-character header text contains "PSD Fix Scan", the
                        ' sum of all points is kept; points 3, 5 and 2 give 10. These sums are the
                        ' method-2 intensities in Convert_to_TORVATRO_PF and the cell values in
                        ' Extract_Texture_From_PSD when nb_bdf is 0.
                        If InStr(les_Range_Header(Irange).texte, "PSD Fix Scan") > 0 Then
                            data_raw(Irange_data) = System.Linq.Enumerable.Sum(data)
                        End If

                    End If


                    ' This test is independent of the Standard branch above. The points are read
                    ' through the existing data buffer, whose length is that of the latest ReDim
                    ' of data, and copied to row Irange_back of data_background.
                    If InStr(les_V4_Variable_Info(Irange, 0).Donnees, "Background") > 0 Then
                        ' ======================================
                        '  data recovery (PSD fix data ?)
                        Irange_back = Irange_back + 1

                        For Icount = 0 To les_Range_Header(Irange).Nb_donnees - 1
                            FileGet(Num_Fich, data(Icount))
                        Next Icount

                        For Icount = 0 To les_Range_Header(Irange).Nb_donnees - 1
                            data_background(Irange_back, Icount) = data(Icount)
                        Next Icount
                    End If

                    If les_V4_Variable_Info(Irange, 0) IsNot Nothing Then
                        ' ReDim without Preserve replaces data_complete with an array of this
                        ' range's width, discarding all rows filled before. The points go to the
                        ' last row, Nb_Ranges - 1, whatever Irange is.
                        If InStr(les_V4_Variable_Info(Irange, 0).info_type, "PSD_DISCRIM") > 0 Then
                            If CLng(les_Range_Header(Irange).Nb_donnees) * 4 > Remaining_Bytes(Num_Fich) Then
                                Throw New System.IO.InvalidDataException("Data count exceeds the file length.")
                            End If
                            ReDim data(les_Range_Header(Irange).Nb_donnees - 1)
                            For Icount = 0 To les_Range_Header(Irange).Nb_donnees - 1
                                FileGet(Num_Fich, data(Icount))
                            Next Icount
                            ReDim data_complete(lo_Header.Nb_Ranges - 1, les_Range_Header(Irange).Nb_donnees - 1)
                            For Icount = 0 To les_Range_Header(Irange).Nb_donnees - 1
                                data_complete(lo_Header.Nb_Ranges - 1, Icount) = data(Icount)
                            Next Icount
                        End If

                    End If


                Else
                    ' Non-texture ranges test their own DRIVE records, ZoneD of them. On a
                    ' 2Theta drive with code 2, the rest of the file is
                    ' read as 8-byte pairs: a Single count followed by a 4-byte Integer that is
                    ' discarded.
                    For i_DRIVE As Integer = 1 To ZoneD
                        If InStr(les_V4_Extra_Rec_DRIVE(Irange, i_DRIVE - 1).Drive_name, "2Theta") > 0 And les_V4_Extra_Rec_DRIVE(Irange, i_DRIVE - 1).Drive_Code = 2 Then
                            ' ======================================
                            '  data recovery (PSD fix data ?)

                            Dim Compteur As Long = -1
                            ' data0 holds 100001 values (0 To 100000). Reading stops at end of
                            ' file or at the first exception, which the empty Catch absorbs. A
                            ' failed read, or a file with more pairs, keeps the values read so
                            ' far.
                            Dim data0(100000) As Single

                            Try
                                While Not (EOF(Num_Fich))
                                    FileGet(Num_Fich, data0(Compteur + 1))
                                    Compteur = Compteur + 1
                                    FileGet(Num_Fich, Inb_donnees)
                                End While
                            Catch ex As Exception

                            End Try

                            ' Nb_donnees is replaced by the count actually read: 250 pairs leave
                            ' Compteur at 249 and give 250.
                            les_Range_Header(Irange).Nb_donnees = Compteur + 1


                            ' ReDim without Preserve replaces data_complete, so earlier rows are
                            ' lost. Rows here are indexed by file range, Irange, unlike the
                            ' texture branch. A later matching range replaces the array again.
                            ReDim data_complete(lo_Header.Nb_Ranges - 1, les_Range_Header(Irange).Nb_donnees - 1)

                            For Icount = 0 To les_Range_Header(Irange).Nb_donnees - 1
                                data_complete(Irange, Icount) = data0(Icount) * 1
                            Next Icount

                        End If
                    Next i_DRIVE

                End If

            Next Irange

            ' The file is closed before the texture fallback below, which only touches fields.
            FileClose(Num_Fich)

            ' And evaluates both sides. When no type-90 record was read and range 0 was flagged as
            ' equal-area, a texture record is created with only ICode_Meas_Method = 2. Its
            ' Nb_Reflections stays 0, so Convert_to_TORVATRO_PF builds no figures and, the record
            ' no longer being Nothing, does not call Extract_Texture_From_PSD.
            If lo_V4_Extra_Rec_texture Is Nothing And Equal_Area_Texture = 1 Then
                lo_V4_Extra_Rec_texture = New V4_Extra_Rec_texture
                lo_V4_Extra_Rec_texture.ICode_Meas_Method = 2
            End If


        Catch ex As Exception
            ' The message is the only report of failure: the Sub returns normally and the fields
            ' are left as far as they were filled.
            MsgBox("The 'RAW4.00' file could not be properly read, please check the format or contact the TORVATRO team", MsgBoxStyle.Information, "TORVATRO")
            FileClose(Num_Fich)
        End Try

    End Sub

    ''' <summary>
    ''' Builds an XIPF with one Pole_Figure per reflection of lo_V4_Extra_Rec_texture. When no
    ''' texture record exists, it searches the header variable-info records for texture keys and
    ''' lets Extract_Texture_From_PSD derive one. For method 1 the grid arrays filled by
    ''' Extract_Texture_From_PSD are copied cell by cell. For method 2 each figure takes its run of
    ''' entries from Phi_RAW, Khi_RAW and data_raw. Read_bin must have run first. Errors show a
    ''' message and return the figures built so far.
    ''' </summary>
    Public Function Convert_to_TORVATRO_PF() As XIPF
        Dim XIPF_Out As New XIPF

        Try
            If lo_V4_Extra_Rec_texture Is Nothing Then
                ' find variable "texture_meas_ID"
                Dim ltmp As String = ""
                For Each info_Variable As V4_RAW_Variable_Info In liste_Header_Variable_Info
                    ' And is applied before Or, on whether each key is found. The Donnees of
                    ' the last record that passes is kept.
                    If (InStr(info_Variable.Donnees, "WIZARD_PLUGIN_TYPE") > 0 And InStr(info_Variable.Donnees, "TEXTURE") > 0) Or InStr(info_Variable.Donnees, "TEXTURE_MEAS_GUID") > 0 Or InStr(info_Variable.Donnees, "TEXTURE_MEAS_ID") > 0 Then
                        ltmp = info_Variable.Donnees
                    End If
                Next
                ' No key matched: an XIPF with no figures is returned, and the sample and phase
                ' are not set.
                If ltmp = "" Then
                    MsgBox("No texture information found, try to import the data as a profile.")
                    Return XIPF_Out
                End If
                ' If the method stops early, for example on Cancel in its dialog, the texture
                ' record stays Nothing. The next access then ends in the Catch below with its
                ' message.
                Extract_Texture_From_PSD()
            End If


            With XIPF_Out

                ' With Nb_Reflections 0 the figure loop has no iterations and only the sample part
                ' is filled.
                .NBpolefigure = lo_V4_Extra_Rec_texture.Nb_Reflections

                With .Lo_Sample
                    ' "Nothing" is a plain string kept as the name when no SAMPLEID record exists.
                    .Nom = "Nothing"
                    For Each info_Variable As V4_RAW_Variable_Info In liste_Header_Variable_Info
                        ' InStr returns a 1-based position, taken as True when non-zero. The last
                        ' matching record wins. Its whole Donnees, key name included, becomes the
                        ' name before Trim.
                        If InStr(info_Variable.Donnees, "SAMPLEID") Then
                            .Nom = info_Variable.Donnees
                        End If
                    Next
                    .Nom = Trim(.Nom)


                    ' Sample dimensions, absorption and symmetry are fixed values; none come from
                    ' the file.
                    .Coef_Abs = 1
                    .Height = 1
                    .Width = 1
                    .Thickness = 1
                    .Rotation_Z = 0
                    .Sample_Symmetry = "None"
                    ' Without a type-5 record the phase comes from Set_Phase_to_default_Cubic.
                    ' Otherwise the six L_ lattice parameters set it, and the system returned by
                    ' detectsym is passed to space_group_from_Laue.
                    If lo_Vis_Edit_DQL Is Nothing Then
                        .la_Phase.Set_Phase_to_default_Cubic()
                    Else
                        With .la_Phase
                            .latt_a = lo_Vis_Edit_DQL.L_param_a
                            .Latt_b = lo_Vis_Edit_DQL.L_param_b
                            .latt_c = lo_Vis_Edit_DQL.L_param_c
                            .latt_al = lo_Vis_Edit_DQL.L_param_al
                            .latt_be = lo_Vis_Edit_DQL.L_param_be
                            .latt_ga = lo_Vis_Edit_DQL.L_param_ga
                            .SystemCrist = detectsym(.latt_a, .Latt_b, .latt_c, .latt_al, .latt_be, .latt_ga)
                            .space_group_from_Laue(.SystemCrist)
                        End With
                    End If

                End With

                ' ik runs on across figures, so consecutive figures take consecutive entries. If
                ' figure 1 has Range_num 10 it uses entries 0 To 9, and figure 2 starts at 10.
                Dim ik As Integer = -1  ' compteur multiple Pole Figures

                ' i_fig starts at 1 because the per-figure arrays are used from index 1.
                ' lo_structure_Texture is 0-based, hence i_fig - 1.
                For i_fig As Integer = 1 To .NBpolefigure
                    Dim fig As New Pole_Figure

                    With fig
                        .Experimental = True
                        .PF_Type = "EXP"
                        .Normalized = False
                        .hkl(0) = lo_V4_Extra_Rec_texture.lo_structure_Texture(i_fig - 1).h
                        .hkl(1) = lo_V4_Extra_Rec_texture.lo_structure_Texture(i_fig - 1).k
                        .hkl(3) = lo_V4_Extra_Rec_texture.lo_structure_Texture(i_fig - 1).l
                        .tet = lo_V4_Extra_Rec_texture.lo_structure_Texture(i_fig - 1).Theta
                        .tet2 = lo_V4_Extra_Rec_texture.lo_structure_Texture(i_fig - 1).Two_Theta
                        .Fentes_Largeur = XRY_Fentes_Largeur(i_fig)
                        .Fentes_Hauteur = XRY_Fentes_Hauteur(i_fig)
                        .Collimateur_Largeur = XRY_Collimateur_Largeur(i_fig)
                        .Collimateur_Hauteur = XRY_Collimateur_Hauteur(i_fig)
                        .ICode_Scan = ICode_Scan


                        ' Method 1 is a regular chi-phi grid and method 2 a list of points, one
                        ' per range. Any other code leaves the figure with only the fields set
                        ' above.
                        Select Case lo_V4_Extra_Rec_texture.ICode_Meas_Method
                            Case 1
                                .Regular_Grid = True
                                .PasKhi = lo_V4_Extra_Rec_texture.Khi_Inc
                                .PasPhi = lo_V4_Extra_Rec_texture.Phi_Inc

                                .Nbe_Cour = lo_V4_Extra_Rec_texture.Nb_Khi
                                .Nbe_Cases = lo_V4_Extra_Rec_texture.Nb_Phi

                                ' Bounds are Nbe_Cour and Nbe_Cases and the loops start at 1, so
                                ' row and column 0 stay unused. 19 rings by 72 cells give 20 by 73
                                ' arrays.
                                ReDim .intensite_reg(.Nbe_Cour, .Nbe_Cases)
                                ReDim .khi_reg(.Nbe_Cour, .Nbe_Cases)
                                ReDim .Phi_reg(.Nbe_Cour, .Nbe_Cases)
                                ReDim .bdf_inf_reg(.Nbe_Cour, .Nbe_Cases)
                                ReDim .bdf_sup_reg(.Nbe_Cour, .Nbe_Cases)
                                ReDim .Coef_Cor_reg(.Nbe_Cour, .Nbe_Cases)

                                ' Values come from the class grid arrays, which only the
                                ' regular-grid and PRC paths of Extract_Texture_From_PSD fill.
                                ' Nb_Khi and Nb_Phi must not exceed those arrays' current bounds.
                                For k As Integer = 1 To .Nbe_Cour
                                    For l As Integer = 1 To .Nbe_Cases
                                        .khi_reg(k, l) = khi2(i_fig, k, l)
                                        .Phi_reg(k, l) = Phix2(i_fig, k, l)
                                        .intensite_reg(k, l) = intensite(i_fig, k, l)
                                        .bdf_inf_reg(k, l) = bdf_inf2(i_fig, k, l)
                                        .bdf_sup_reg(k, l) = bdf_sup2(i_fig, k, l)
                                        ' A correction coefficient of 1 leaves every intensity
                                        ' unchanged.
                                        .Coef_Cor_reg(k, l) = 1
                                    Next
                                Next
                            Case 2
                                .Regular_Grid = False
                                .Canal_BKG = False
                                ' Conversion de scan par scan.
                                .nbpo_crm = lo_V4_Extra_Rec_texture.lo_structure_Texture(i_fig - 1).Range_num

                                ' These arrays are 0-based with nbpo_crm entries, unlike the
                                ' 1-based grid.
                                ReDim .Int_crm(.nbpo_crm - 1)
                                ReDim .khi_crm(.nbpo_crm - 1)
                                ReDim .phi_crm(.nbpo_crm - 1)
                                ReDim .dphi_crm(.nbpo_crm - 1)
                                ReDim .dkhi_crm(.nbpo_crm - 1)
                                ReDim .FWHM_crm(.nbpo_crm - 1)
                                ReDim .d2T_crm(.nbpo_crm - 1)
                                ReDim .FormFact_crm(.nbpo_crm - 1)
                                ReDim .Dyss_crm(.nbpo_crm - 1)
                                ReDim .WRP_crm(.nbpo_crm - 1)
                                ReDim .BkG_crm(.nbpo_crm - 1)

                                For k As Integer = 0 To .nbpo_crm - 1
                                    ik = ik + 1
                                    ' Int_crm comes from data_raw, indexed by counted Standard
                                    ' range. Phi_RAW and Khi_RAW are indexed by file range and are
                                    ' allocated only by Extract_Texture_From_PSD or
                                    ' Convert_to_TORVATRO_Prof. The two indexings line up when every
                                    ' range is a Standard range.
                                    .phi_crm(k) = Phi_RAW(ik)
                                    .khi_crm(k) = Khi_RAW(ik)
                                    .Int_crm(k) = data_raw(ik)
                                    ' Angular widths are fixed at 5 and the shape values at 0.
                                    ' PasKhi and PasPhi below are also set to 5.
                                    .dphi_crm(k) = 5
                                    .dkhi_crm(k) = 5
                                    .FWHM_crm(k) = 0
                                    .d2T_crm(k) = 0
                                    .FormFact_crm(k) = 0
                                    .Dyss_crm(k) = 0
                                    .WRP_crm(k) = 0
                                    .BkG_crm(k) = 0

                                Next


                                ' For method 2 these fixed slit and collimator values replace the
                                ' per-figure ones assigned above.
                                .Fentes_Largeur = 12
                                .Fentes_Hauteur = 10
                                .Collimateur_Largeur = 0.8
                                .Collimateur_Hauteur = 0.8

                                .PasKhi = 5
                                .PasPhi = 5
                                ' Zero rings and cells mark that no regular grid is attached.
                                .Nbe_Cour = 0
                                .Nbe_Cases = 0

                            Case Else

                                MsgBox("Unknown texture measurement code : " & lo_V4_Extra_Rec_texture.ICode_Meas_Method.ToString)
                        End Select


                    End With  ' End With (fig)

                    ' The figure is added whatever the method code, the unknown case included.
                    XIPF_Out.Les_figure_pole.Add(fig)


                Next i_fig

            End With
        Catch ex As Exception
            ' XIPF_Out is still returned, holding the figures added before the error.
            MsgBox("Something went wrong during RAW4.00 to TORVATRO data conversion, please contact the TORVATRO team.")
        End Try
        Return XIPF_Out
    End Function

    ''' <summary>
    ''' Derives a texture description when the file has no type-90 record. From each Standard
    ''' texture range it collects the start positions of the Theta, 2Theta, Chi and Phi drives.
    ''' Distinct 2Theta values become reflections, and the ranges sharing a Theta give each
    ''' reflection's point count. When range 0 is a "PSD Fix Scan" range it tests for a regular
    ''' chi-phi grid and, if one is found, averages each range into one cell. Otherwise each range
    ''' is one chi ring whose points are the phi cells. It also fills Phi_RAW and Khi_RAW.
    ''' </summary>
    Private Sub Extract_Texture_From_PSD()
        '
        ' recherche les informations de texture : choix de 
        ' IRange
        ' IPhi retour
        ' IChi va et vient

        If lo_Header.Nb_Ranges < 80 Then
            ' Below 80 ranges a dialog asks the user. Only Cancel ends the method, leaving
            ' lo_V4_Extra_Rec_texture unchanged; Yes and No continue.
            Dim Boite_Message As New MessageBox("Please check your data, the number of scans seems too low.", False, False, "info")
            Dim Reponse As DialogResult = Boite_Message.ShowDialog()
            Select Case Reponse
                Case DialogResult.Yes
                Case DialogResult.No
                Case DialogResult.Cancel
                    Exit Sub
            End Select
        End If

        ' This record stays in place when fewer than two distinct 2Theta values are found. That
        ' gives Nb_Reflections 0 and therefore no pole figures; otherwise it is replaced below.
        lo_V4_Extra_Rec_texture = New V4_Extra_Rec_texture
        lo_V4_Extra_Rec_texture.Nb_Reflections = 0

        ' identify columns and reflection
        Dim list2Theta As New List(Of Double)
        Dim listTheta As New List(Of Double)
        Dim listPhi As New List(Of Double)
        Dim listKhi As New List(Of Double)

        ' ReDim clears values from an earlier call. Ranges that are not Standard texture ranges
        ' keep 0.
        ReDim Phi_RAW(lo_Header.Nb_Ranges - 1)
        ReDim Khi_RAW(lo_Header.Nb_Ranges - 1)

        For Irange As Integer = 0 To lo_Header.Nb_Ranges - 1 ' Irg+1
            ' AndAlso tests the slot for Nothing before the And inside the parentheses evaluates
            ' both InStr calls.
            If les_V4_Variable_Info(Irange, 0) IsNot Nothing AndAlso (InStr(les_V4_Variable_Info(Irange, 0).info_type, "TEXTURE_METHODTYPE") > 0 And InStr(les_V4_Variable_Info(Irange, 0).Donnees, "Standard") > 0) Then
                ' identify the PF columns
                For icol As Integer = 0 To 9
                    ' Slots 0 To 9 are scanned, though Read_bin can fill up to slot 10.
                    If Not les_V4_Extra_Rec_DRIVE(Irange, icol) Is Nothing Then
                        ' Names are matched exactly after Trim, unlike the InStr test in Read_bin.
                        ' The DRIVE reader drops zero bytes, so padding does not spoil the
                        ' comparison.
                        Dim data As String = Trim(les_V4_Extra_Rec_DRIVE(Irange, icol).Drive_name)
                        Select Case data
                            Case "Theta"
                                listTheta.Add(les_V4_Extra_Rec_DRIVE(Irange, icol).Start_Position)
                            Case "2Theta"
                                list2Theta.Add(les_V4_Extra_Rec_DRIVE(Irange, icol).Start_Position)
                            Case "Chi"
                                listKhi.Add(les_V4_Extra_Rec_DRIVE(Irange, icol).Start_Position)
                                Khi_RAW(Irange) = les_V4_Extra_Rec_DRIVE(Irange, icol).Start_Position
                            Case "Phi"
                                listPhi.Add(les_V4_Extra_Rec_DRIVE(Irange, icol).Start_Position)
                                Phi_RAW(Irange) = les_V4_Extra_Rec_DRIVE(Irange, icol).Start_Position
                        End Select
                    End If
                Next
            End If
        Next

        ' GroupBy keys on exact Double equality and keeps groups in order of first appearance.
        ' Starts 38.2, 38.2, 44.4, 44.4 give two reflections, 38.2 then 44.4.
        Dim Group2Theta = list2Theta.GroupBy(Function(value) value)

        ' 2theta must be more than 1
        If Group2Theta.Count > 1 Then
            Dim compteur As Integer = -1
            lo_V4_Extra_Rec_texture = New V4_Extra_Rec_texture
            ' One reflection per distinct 2Theta; the structure array is 0-based with that many
            ' entries.
            lo_V4_Extra_Rec_texture.Nb_Reflections = Group2Theta.Count
            ReDim lo_V4_Extra_Rec_texture.lo_structure_Texture(lo_V4_Extra_Rec_texture.Nb_Reflections - 1)
            For Each group As IGrouping(Of Double, Double) In Group2Theta
                compteur = compteur + 1
                ' Console output only traces each value and its count.
                Console.WriteLine(group(0) & " - " & group.Count)
                lo_V4_Extra_Rec_texture.lo_structure_Texture(compteur).Two_Theta = group(0)
            Next
            ' Theta groups are matched to reflections by position: group n sets Theta and
            ' Range_num of reflection n. Starts 19.1 ×1368 and 22.2 ×1368 give Range_num 1368 for
            ' both. More Theta groups than reflections index past the array, and the exception
            ' reaches the Catch of Convert_to_TORVATRO_PF.
            Dim GroupTheta = listTheta.GroupBy(Function(value) value)
            If GroupTheta.Count > 1 Then
                Dim compteur2 As Integer = -1
                For Each group As IGrouping(Of Double, Double) In GroupTheta
                    compteur2 = compteur2 + 1
                    Console.WriteLine(group(0) & " - " & group.Count)
                    lo_V4_Extra_Rec_texture.lo_structure_Texture(compteur2).Theta = group(0)
                    lo_V4_Extra_Rec_texture.lo_structure_Texture(compteur2).Range_num = group.Count
                Next

                ' Or evaluates both comparisons. A mismatch only warns and processing continues.
                If compteur2 + 1 <> lo_V4_Extra_Rec_texture.Nb_Reflections Or compteur + 1 <> lo_V4_Extra_Rec_texture.Nb_Reflections Then
                    MsgBox("The number of pole figures does not match the number of Theta or 2Theta. The process tries to continue.")
                End If


                ' Drive positions carry no Miller indices, so h, k and l are zero and the
                ' background settings get neutral values.
                For iTheta As Integer = 0 To lo_V4_Extra_Rec_texture.Nb_Reflections - 1
                    lo_V4_Extra_Rec_texture.lo_structure_Texture(iTheta).h = 0
                    lo_V4_Extra_Rec_texture.lo_structure_Texture(iTheta).k = 0
                    lo_V4_Extra_Rec_texture.lo_structure_Texture(iTheta).l = 0
                    lo_V4_Extra_Rec_texture.lo_structure_Texture(iTheta).Icode_BKG = 0
                    lo_V4_Extra_Rec_texture.lo_structure_Texture(iTheta).Time_Fact_BKG = 1
                    lo_V4_Extra_Rec_texture.lo_structure_Texture(iTheta).Two_Theta_BKG_Inf = 0
                    lo_V4_Extra_Rec_texture.lo_structure_Texture(iTheta).Two_Theta_BKG_Sup = 0
                    lo_V4_Extra_Rec_texture.lo_structure_Texture(iTheta).Sample_Ref = ""
                Next

                ' mesure PRC => Nb_chi égnal 1
                ' mesure PSD_Fixe et premier range psd_fix => liste chi contient les différents chi
                ' on actraira les phi d'après le premier range psd_fixe
                If InStr(les_Range_Header(0).texte, "PSD Fix Scan") > 0 Then
                    ' lire toutes les valeurs de phi = une reflexion
                    ' lire tous les chi = 0 stop

                    Dim groupPhi = listPhi.GroupBy(Function(value) value)

                    ' A grid needs more than one distinct phi and more than one distinct chi.
                    ' Otherwise nothing more is set and ICode_Meas_Method stays 0 on this record.
                    If groupPhi.Count > 1 Then
                        lo_V4_Extra_Rec_texture.Nb_Phi = groupPhi.Count

                        Dim groupKhi = listKhi.GroupBy(Function(value) value)

                        If groupKhi.Count > 1 Then
                            lo_V4_Extra_Rec_texture.Nb_Khi = groupKhi.Count
                            ' we try here to test the method and see if it is regular phi or equal area
                            lo_V4_Extra_Rec_texture.ICode_Meas_Method = 1
                            Equal_Area_Texture = 0
                            For Rang As Integer = 0 To lo_V4_Extra_Rec_texture.Nb_Reflections - 1
                                ' / is floating division, so ranges per reflection must equal chi
                                ' count times phi count exactly. 1368 ranges with 19 chi values
                                ' give 72, a grid when Nb_Phi is 72. 1000 ranges give 52.63 and
                                ' switch to method 2. One failing reflection marks the whole file
                                ' as equal-area.
                                If (lo_V4_Extra_Rec_texture.lo_structure_Texture(Rang).Range_num / lo_V4_Extra_Rec_texture.Nb_Khi) <> lo_V4_Extra_Rec_texture.Nb_Phi Then
                                    lo_V4_Extra_Rec_texture.ICode_Meas_Method = 2 ' equal area method
                                    Equal_Area_Texture = 1
                                End If
                            Next
                            If Equal_Area_Texture = 0 Then
                                Console.WriteLine(" * regular grid ")
                                ' For example, 2 reflections × 19 chi × 72 phi must give 2736
                                ' ranges. A mismatch only warns.
                                If lo_V4_Extra_Rec_texture.Nb_Reflections * lo_V4_Extra_Rec_texture.Nb_Khi * lo_V4_Extra_Rec_texture.Nb_Phi <> lo_Header.Nb_Ranges Then
                                    MsgBox("The number of ranges does not match the number of reflexions * number of Chi * number of Phi.")
                                End If

                                lo_V4_Extra_Rec_texture.Phi_Start = 0
                                lo_V4_Extra_Rec_texture.Phi_Stop = 360


                                ' These per-figure arrays become 0 To Nb_Reflections, with index 0
                                ' unused.
                                ReDim pasKhi(lo_V4_Extra_Rec_texture.Nb_Reflections)
                                ReDim pasphi(lo_V4_Extra_Rec_texture.Nb_Reflections)
                                ReDim nbe_cour(lo_V4_Extra_Rec_texture.Nb_Reflections)
                                ReDim Nbe_cases(lo_V4_Extra_Rec_texture.Nb_Reflections)

                                If groupKhi.Count > 1 Then
                                    lo_V4_Extra_Rec_texture.Khi_Start = listKhi(0)
                                    lo_V4_Extra_Rec_texture.Khi_Stop = listKhi(listKhi.Count - 1)
                                    lo_V4_Extra_Rec_texture.Khi_Inc = listKhi(lo_V4_Extra_Rec_texture.Nb_Phi + 1) - listKhi(0)
                                End If

                                If groupPhi.Count > 1 Then
                                    lo_V4_Extra_Rec_texture.Phi_Start = listPhi(0)
                                    lo_V4_Extra_Rec_texture.Phi_Stop = listPhi(listPhi.Count - 1)
                                    ' Phi_Inc is the difference of the first two phi starts, which
                                    ' holds when phi changes from one range to the next.
                                    lo_V4_Extra_Rec_texture.Phi_Inc = listPhi(1) - listPhi(0)
                                End If


                                For i_fig = 1 To lo_V4_Extra_Rec_texture.Nb_Reflections
                                    pasKhi(i_fig) = lo_V4_Extra_Rec_texture.Khi_Inc
                                    ' Start and stop are both measured cells, so the span is
                                    ' divided by Nb_Phi - 1: 0 to 355 with 72 values gives 5.
                                    pasphi(i_fig) = (lo_V4_Extra_Rec_texture.Phi_Stop - lo_V4_Extra_Rec_texture.Phi_Start) / (lo_V4_Extra_Rec_texture.Nb_Phi - 1)
                                    nbe_cour(i_fig) = lo_V4_Extra_Rec_texture.Nb_Khi
                                    Nbe_cases(i_fig) = lo_V4_Extra_Rec_texture.Nb_Phi
                                Next i_fig


                                ' All figures share figure 1's counts, which the loop above sets
                                ' to the same values for every figure.
                                ReDim khi2(lo_V4_Extra_Rec_texture.Nb_Reflections, nbe_cour(1), Nbe_cases(1))
                                ReDim Phix2(lo_V4_Extra_Rec_texture.Nb_Reflections, nbe_cour(1), Nbe_cases(1))
                                ReDim intensite(lo_V4_Extra_Rec_texture.Nb_Reflections, nbe_cour(1), Nbe_cases(1))
                                ReDim bdf_inf2(lo_V4_Extra_Rec_texture.Nb_Reflections, nbe_cour(1), Nbe_cases(1))
                                ReDim bdf_sup2(lo_V4_Extra_Rec_texture.Nb_Reflections, nbe_cour(1), Nbe_cases(1))

                                ' nb_bdf points at each end of a range are taken as background and
                                ' the rest as peak. With 30 points, the intensity is the mean of
                                ' points 5 To 24 (20 points). bdf_inf is the mean of points 0 To
                                ' 4, and bdf_sup the mean of 25 To 29.
                                Dim nb_bdf As Integer = 5

                                ' monComteur advances once per cell in figure, ring, cell order.
                                ' It serves both as the range header index and as the
                                ' data_complete row. The file must therefore hold its ranges in
                                ' that order, and rows line up only when every range is a Standard
                                ' range.
                                Dim monComteur As Integer = -1
                                For i_fig = 1 To lo_V4_Extra_Rec_texture.Nb_Reflections
                                    For k As Integer = 1 To nbe_cour(i_fig)
                                        For l As Integer = 1 To Nbe_cases(i_fig)
                                            monComteur = monComteur + 1
                                            ' Coordinates start at 0, not at Khi_Start or
                                            ' Phi_Start: with pasKhi 5, ring 3 is at chi 10.
                                            khi2(i_fig, k, l) = (k - 1) * pasKhi(i_fig)
                                            Phix2(i_fig, k, l) = (l - 1) * pasphi(i_fig)

                                            ' With nb_bdf 0 the cell takes the range sum from
                                            ' data_raw, and both backgrounds are zero.
                                            If nb_bdf = 0 Then
                                                intensite(i_fig, k, l) = data_raw(monComteur)
                                                bdf_inf2(i_fig, k, l) = 0.0
                                                bdf_sup2(i_fig, k, l) = 0.0
                                            Else
                                                For i As Integer = nb_bdf To Me.les_Range_Header(monComteur).Nb_donnees - 1 - nb_bdf
                                                    intensite(i_fig, k, l) += data_complete(monComteur, i)
                                                Next i
                                                ' Divides by the number of summed points, Nb_donnees
                                                ' - 2 * nb_bdf.
                                                intensite(i_fig, k, l) /= (Me.les_Range_Header(monComteur).Nb_donnees - 2 * nb_bdf)

                                                For i As Integer = 0 To nb_bdf - 1
                                                    bdf_inf2(i_fig, k, l) += data_complete(monComteur, i)
                                                    bdf_sup2(i_fig, k, l) += data_complete(monComteur, Me.les_Range_Header(monComteur).Nb_donnees - i - 1)
                                                Next i
                                                bdf_inf2(i_fig, k, l) /= nb_bdf
                                                bdf_sup2(i_fig, k, l) /= nb_bdf
                                            End If


                                        Next l

                                    Next k
                                Next i_fig
                            Else
                                ' For an equal-area file no grid is built. Method 2 of
                                ' Convert_to_TORVATRO_PF uses Phi_RAW, Khi_RAW and data_raw
                                ' instead.
                                Console.WriteLine(" * irregular grid ")
                            End If


                        End If
                    End If


                Else ' methode PRC

                    ' Each range is one chi ring and each point of range 0 is one phi cell, so
                    ' Nb_Phi is range 0's point count.
                    lo_V4_Extra_Rec_texture.Nb_Phi = les_Range_Header(0).Nb_donnees
                    lo_V4_Extra_Rec_texture.Phi_Start = 0
                    lo_V4_Extra_Rec_texture.Phi_Stop = 360
                    ReDim pasKhi(lo_V4_Extra_Rec_texture.Nb_Reflections)
                    ReDim pasphi(lo_V4_Extra_Rec_texture.Nb_Reflections)
                    ReDim nbe_cour(lo_V4_Extra_Rec_texture.Nb_Reflections)
                    ReDim Nbe_cases(lo_V4_Extra_Rec_texture.Nb_Reflections)

                    Dim groupKhi = listKhi.GroupBy(Function(value) value)

                    ' Needs more than one distinct chi. Otherwise ICode_Meas_Method stays 0, and
                    ' Convert_to_TORVATRO_PF reports an unknown method.
                    If groupKhi.Count > 1 Then
                        lo_V4_Extra_Rec_texture.Khi_Start = listKhi(0)
                        ' Khi_Stop is the entry at index groupKhi.Count - 1 of the chi list in
                        ' range order. Khi_Inc is the difference of the first two chi starts.
                        lo_V4_Extra_Rec_texture.Khi_Stop = listKhi(groupKhi.Count - 1)
                        lo_V4_Extra_Rec_texture.Khi_Inc = listKhi(1) - listKhi(0)



                        For i_fig = 1 To lo_V4_Extra_Rec_texture.Nb_Reflections
                            pasKhi(i_fig) = lo_V4_Extra_Rec_texture.Khi_Inc
                            ' Here the full 360 is divided by Nb_Phi, so the last cell is one step
                            ' short of 360: 72 points give 5, with the last cell at 355.
                            pasphi(i_fig) = (lo_V4_Extra_Rec_texture.Phi_Stop - lo_V4_Extra_Rec_texture.Phi_Start) / lo_V4_Extra_Rec_texture.Nb_Phi
                            nbe_cour(i_fig) = groupKhi.Count
                            Nbe_cases(i_fig) = lo_V4_Extra_Rec_texture.Nb_Phi
                        Next

                        ReDim khi2(lo_V4_Extra_Rec_texture.Nb_Reflections, nbe_cour(1), Nbe_cases(1))
                        ReDim Phix2(lo_V4_Extra_Rec_texture.Nb_Reflections, nbe_cour(1), Nbe_cases(1))
                        ReDim intensite(lo_V4_Extra_Rec_texture.Nb_Reflections, nbe_cour(1), Nbe_cases(1))
                        ReDim bdf_inf2(lo_V4_Extra_Rec_texture.Nb_Reflections, nbe_cour(1), Nbe_cases(1))
                        ReDim bdf_sup2(lo_V4_Extra_Rec_texture.Nb_Reflections, nbe_cour(1), Nbe_cases(1))

                        ' Cpt_PSD_Fix advances once per ring across all figures and is the
                        ' data_complete row. 2 figures × 19 rings use rows 0 To 37, and point l -
                        ' 1 of a row fills cell l.
                        Dim Cpt_PSD_Fix As Integer = -1
                        For i_fig = 1 To lo_V4_Extra_Rec_texture.Nb_Reflections
                            For k As Integer = 1 To nbe_cour(i_fig)
                                Cpt_PSD_Fix = Cpt_PSD_Fix + 1
                                For l As Integer = 1 To Nbe_cases(i_fig)
                                    khi2(i_fig, k, l) = (k - 1) * pasKhi(i_fig)
                                    Phix2(i_fig, k, l) = (l - 1) * pasphi(i_fig)
                                    intensite(i_fig, k, l) = data_complete(Cpt_PSD_Fix, l - 1)
                                    bdf_inf2(i_fig, k, l) = 0.0
                                    bdf_sup2(i_fig, k, l) = 0.0
                                Next l
                            Next k
                        Next i_fig
                        ' Method 1 lets Convert_to_TORVATRO_PF copy the grid just filled.
                        lo_V4_Extra_Rec_texture.ICode_Meas_Method = 1
                    End If
                End If

                listTheta.Clear()
                list2Theta.Clear()
                listPhi.Clear()
                listKhi.Clear()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Builds a PROF with one Scan per range. A scan's 2θ axis comes from the range header start
    ''' and step, and its intensities from the data_complete row of the same index. Angles come from
    ''' each range's drives, wavelengths and anode from lo_Hardware_Conf, and one phase from the
    ''' lattice record or Set_Phase_to_default_Cubic. Scans get zones by distinct 2Theta drive
    ''' position. A missing hardware record or a range with no points raises an exception that ends
    ''' in the Catch, which returns the partly built PROF.
    ''' </summary>
    Public Function Convert_to_TORVATRO_Prof() As PROF
        Dim Prof_define As New PROF

        ' Becomes True if any variable-info record of any range contains "PSD", and then applies
        ' to every range.
        Dim PSD_Fixed As Boolean = False
        Try
            ' Re-allocated here, so values set by Extract_Texture_From_PSD are cleared and now
            ' cover every range, not only Standard texture ranges.
            ReDim Phi_RAW(lo_Header.Nb_Ranges - 1)
            ReDim Khi_RAW(lo_Header.Nb_Ranges - 1)
            ReDim Theta_Raw(lo_Header.Nb_Ranges - 1)
            ReDim DTheta_Raw(lo_Header.Nb_Ranges - 1)

            For Irange As Integer = 0 To lo_Header.Nb_Ranges - 1
                For i_DRIVE As Integer = 0 To 9
                    If Not les_V4_Extra_Rec_DRIVE(Irange, i_DRIVE) Is Nothing Then
                        Dim data As String = Trim(les_V4_Extra_Rec_DRIVE(Irange, i_DRIVE).Drive_name)
                        Select Case data
                            Case "Theta"
                                Theta_Raw(Irange) = les_V4_Extra_Rec_DRIVE(Irange, i_DRIVE).Start_Position
                            Case "2Theta"
                                DTheta_Raw(Irange) = les_V4_Extra_Rec_DRIVE(Irange, i_DRIVE).Start_Position
                            Case "Chi"
                                Khi_RAW(Irange) = les_V4_Extra_Rec_DRIVE(Irange, i_DRIVE).Start_Position
                            Case "Phi"
                                Phi_RAW(Irange) = les_V4_Extra_Rec_DRIVE(Irange, i_DRIVE).Start_Position
                        End Select
                    End If
                Next
                For i_Var As Integer = 0 To 9
                    If Not les_V4_Variable_Info(Irange, i_Var) Is Nothing Then
                        If InStr(les_V4_Variable_Info(Irange, i_Var).Donnees, "PSD") > 0 Then
                            PSD_Fixed = True
                        End If
                    End If
                Next i_Var
            Next Irange


            ' data_complete stays Nothing when no range stored points. Nothing is returned then,
            ' not an empty PROF.
            If Me.data_complete Is Nothing Then
                MsgBox("No data To convert, please contact the TORVATRO team")
                Return Nothing
            End If


            With Prof_define

                .Origine_Data = "Bruker RAW4.00"


                .Nb_Scans = lo_Header.Nb_Ranges
                ReDim .khi(.Nb_Scans - 1)
                ReDim .phi(.Nb_Scans - 1)

                For k As Integer = 0 To 59
                    .Echantillon(k) += entete_nom_echantillon(k)
                Next k

                .type_scan = 1
                .Num_Manip = 1

                ' Each scan's khi and phi are the Chi and Phi drive starts, or 0 for a range
                ' without them.
                For k As Integer = 0 To .Nb_Scans - 1
                    .khi(k) = Khi_RAW(k)
                    .phi(k) = Phi_RAW(k)
                Next

                Dim DTheta_Liste As New List(Of Single)
                Dim Theta_Liste As New List(Of Single)
                Dim Theta_Raw_d As New List(Of Double)
                Dim DTheta_Raw_d As New List(Of Double)
                For Irange As Integer = 0 To .Nb_Scans - 1 ' Irg+1

                    DTheta_Raw_d.Add(Khi_RAW(Irange))
                    Theta_Raw_d.Add(Phi_RAW(Irange))

                    Theta_Liste.Add(Theta_Raw(Irange))
                    DTheta_Liste.Add(DTheta_Raw(Irange))
                Next

                ' Distinct 2Theta start positions, as Single, give the zone count. A single value
                ' gives one zone.
                Dim GroupTheta = DTheta_Liste.GroupBy(Function(value) value)
                .NB_Zones = GroupTheta.Count

                ' Filled in order of first appearance only when there is more than one zone, which
                ' is also the only case where it is read.
                Dim DTheta_Zones(.NB_Zones - 1) As Single
                If GroupTheta.Count > 1 Then
                    Dim compteur As Integer = -1
                    For Each group As IGrouping(Of Single, Single) In GroupTheta
                        compteur = compteur + 1
                        DTheta_Zones(compteur) = group(0)
                    Next
                End If

                Dim Profi_def As New Structure_Phase

                If lo_Vis_Edit_DQL Is Nothing Then
                    .Nb_Phases = 1
                    Profi_def.Set_Phase_to_default_Cubic()
                Else

                    .Nb_Phases = 1
                    With Profi_def
                        .latt_a = lo_Vis_Edit_DQL.L_param_a
                        .Latt_b = lo_Vis_Edit_DQL.L_param_b
                        .latt_c = lo_Vis_Edit_DQL.L_param_c
                        .latt_al = lo_Vis_Edit_DQL.L_param_al
                        .latt_be = lo_Vis_Edit_DQL.L_param_be
                        .latt_ga = lo_Vis_Edit_DQL.L_param_ga
                        .SystemCrist = detectsym(.latt_a, .Latt_b, .latt_c, .latt_al, .latt_be, .latt_ga)
                        .space_group_from_Laue(.SystemCrist)
                    End With
                End If

                ' This single phase is also the one each scan receives below.
                .les_Phases.Add(Profi_def)

                For Irange As Integer = 0 To .Nb_Scans - 1
                    active_PGB(Irange, .Nb_Scans - 1, 0, 0)

                    Dim lo_Scan As New Scan
                    With lo_Scan
                        .Nb_Donnees_lu = les_Range_Header(Irange).Nb_donnees

                        ' The range header never reads Zone_Index, so it is 1 unless several zones
                        ' exist. In that case it is the 1-based position of the range's 2Theta
                        ' among the distinct values: with 30 and 50, a range at 50 gets zone 2.
                        .Zone_Index = les_Range_Header(Irange).Zone_Index
                        If Prof_define.NB_Zones > 1 Then
                            For i_Zone As Integer = 0 To Prof_define.NB_Zones - 1
                                ' DTheta_Zones holds Single values and DTheta_Raw Double ones. The
                                ' 0.00001 tolerance covers the rounding between them.
                                If Math.Abs(DTheta_Raw(Irange) - DTheta_Zones(i_Zone)) < 0.00001 Then
                                    .Zone_Index = i_Zone + 1
                                End If
                            Next
                        End If
                        ' Every per-point array has Nb_Donnees_lu entries, 0-based.
                        ReDim .X_intensTOUT(.Nb_Donnees_lu - 1)
                        ReDim .Deux_theta(.Nb_Donnees_lu - 1)
                        ReDim .I_Calcul(.Nb_Donnees_lu - 1)
                        ReDim .DeuxTheta_Calcul(.Nb_Donnees_lu - 1)
                        ReDim .BkGd_intens(.Nb_Donnees_lu - 1)
                        ReDim .BkGd_2theta(.Nb_Donnees_lu - 1)

                        ' Up to four characters are copied, fewer when the string is shorter.
                        ' Codes below 31 become spaces, so "Cu" followed by two zero bytes gives
                        ' "C", "u", " ", " ".
                        For lk As Integer = 0 To Math.Min(3, lo_Hardware_Conf.Anode_mat.Length - 1)
                            .tube(lk) = Mid(lo_Hardware_Conf.Anode_mat, lk + 1, 1)
                            If Asc(.tube(lk)) < 31 Then
                                .tube(lk) = " "
                            End If
                        Next lk
                        For lk As Integer = 0 To Math.Min(3, lo_Hardware_Conf.Wave_Unit.Length - 1)
                            .Unite_Long_Onde(lk) = Mid(lo_Hardware_Conf.Wave_Unit, lk + 1, 1)
                            If Asc(.Unite_Long_Onde(lk)) < 31 Then
                                .Unite_Long_Onde(lk) = " "
                            End If
                        Next lk

                        .mA = les_Range_Header(Irange).HV_current
                        .kV = les_Range_Header(Irange).HV_voltage

                        If InStr(lo_Hardware_Conf.Wave_Unit, "A") > 0 Then
                            ' Longueur d'onde Moyenne (raies_K_alpha)

                            .Long_Onde_Moy = les_Range_Header(Irange).used_Lambda
                            .Long_Onde_Ka1 = lo_Hardware_Conf.K_Alpha_1
                            .Long_Onde_Ka2 = lo_Hardware_Conf.K_Alpha_2
                            .Long_Onde_Kb = lo_Hardware_Conf.K_Beta
                            .Ratio_Long_Onde = lo_Hardware_Conf.K_Alpha_ratio
                        Else

                            .Long_Onde_Moy = les_Range_Header(Irange).used_Lambda
                            .Long_Onde_Ka1 = lo_Hardware_Conf.K_Alpha_1
                            .Long_Onde_Ka2 = lo_Hardware_Conf.K_Alpha_2
                            .Long_Onde_Kb = lo_Hardware_Conf.K_Beta
                            .Ratio_Long_Onde = lo_Hardware_Conf.K_Alpha_ratio
                        End If

                        .Temps_PPas = les_Range_Header(Irange).Temps_par_pas


                        ' And evaluates both sides. For PSD data with a negative start, the start
                        ' is an offset from the 2Theta drive position. Drive 40, start -2 and step
                        ' 0.02 put point 0 at 38 and point 10 at 38.2. Otherwise the start is the
                        ' absolute 2θ of point 0.
                        If PSD_Fixed And les_Range_Header(Irange).Mvt_depart < 0 Then

                            For l As Long = 0 To .Nb_Donnees_lu - 1

                                .Deux_theta(l) = DTheta_Raw(Irange) + (les_Range_Header(Irange).Mvt_depart + l * les_Range_Header(Irange).Mvt_increment)
                                ' Row Irange of data_complete must exist with at least
                                ' Nb_Donnees_lu columns, which holds when Read_bin stored rows by
                                ' file range.
                                .X_intensTOUT(l) = data_complete(Irange, l)

                            Next l
                        Else
                            For l As Long = 0 To .Nb_Donnees_lu - 1
                                .Deux_theta(l) = les_Range_Header(Irange).Mvt_depart + l * les_Range_Header(Irange).Mvt_increment
                                .X_intensTOUT(l) = data_complete(Irange, l)
                            Next l

                        End If


                        Select Case lo_Scan.Zone_Index
                            Case 1
                            Case 2
                            Case 3

                        End Select

                        ' Needs at least one point. An empty range raises an index error here, and
                        ' the conversion ends in the Catch.
                        .Deux_theta_Ini = .Deux_theta(0)

                        .Deux_theta_Fin = .Deux_theta(.Nb_Donnees_lu - 1)
                        .Pas2theta = les_Range_Header(Irange).Mvt_increment
                        .ROI_deb = .Deux_theta(0)
                        .ROI_fin = .Deux_theta(.Nb_Donnees_lu - 1)
                        ' ROI indices are 1-based and cover the whole scan, 1 To Nb_Donnees_lu.
                        .ROI_Indice_debut = 1
                        .ROI_Indice_fin = .Nb_Donnees_lu
                    End With
                    lo_Scan.Deux_theta_Offset = 0
                    lo_Scan.Phi = Phi_RAW(Irange)
                    lo_Scan.Khi = Khi_RAW(Irange)

                    lo_Scan.Fit_nb_phase = 1
                    Dim laphase As Structure_Phase = .les_Phases(0)
                    lo_Scan.Phases.Add(laphase)
                    ' Fixed fit settings; none of them come from the file.
                    lo_Scan.Fit_Nb_Calls = 5000
                    lo_Scan.Fit_Loops = 5
                    lo_Scan.Fit_Big_Loops = 5
                    lo_Scan.Fit_precision = 0.00001
                    lo_Scan.Fit_nb_phase = 1
                    lo_Scan.Code_Phase(0) = 7


                    lo_Scan.fit_delta_param_a(0) = 0.5
                    lo_Scan.fit_delta_param_b(0) = 0.5
                    lo_Scan.fit_delta_param_c(0) = 0.5
                    lo_Scan.fit_delta_param_alpha(0) = 0.5
                    lo_Scan.fit_delta_param_beta(0) = 0.5
                    lo_Scan.fit_delta_param_gamma(0) = 0.5
                    lo_Scan.fit_delta_fact_form(0) = 0.002


                    ' The fit starts from the phase's lattice parameters.
                    lo_Scan.Fit_param_a(0) = lo_Scan.Phases(0).latt_a
                    lo_Scan.Fit_param_b(0) = lo_Scan.Phases(0).Latt_b
                    lo_Scan.Fit_param_c(0) = lo_Scan.Phases(0).latt_c
                    lo_Scan.Fit_param_alpha(0) = lo_Scan.Phases(0).latt_al
                    lo_Scan.Fit_param_beta(0) = lo_Scan.Phases(0).latt_be
                    lo_Scan.Fit_param_gamma(0) = lo_Scan.Phases(0).latt_ga
                    lo_Scan.Fit_fact_form(0) = 1
                    lo_Scan.Fit_nb_planParPhase(0) = 1

                    ' The peak window drops two points at each end: with 100 points it runs from
                    ' index 2 to index 97. With two points or fewer, both ends sit at the first
                    ' point.
                    If lo_Scan.Nb_Donnees_lu > 2 Then
                        lo_Scan.Fit_peak_deb(0, 0) = lo_Scan.Deux_theta(2)
                        lo_Scan.Fit_peak_fin(0, 0) = lo_Scan.Deux_theta(lo_Scan.Nb_Donnees_lu - 3)
                    Else


                        lo_Scan.Fit_peak_deb(0, 0) = lo_Scan.Deux_theta(0)
                        lo_Scan.Fit_peak_fin(0, 0) = lo_Scan.Deux_theta(0)


                    End If
                    lo_Scan.Fit_hkl(0, 0, 0) = 1
                    lo_Scan.Fit_hkl(0, 0, 1) = 1
                    lo_Scan.Fit_hkl(0, 0, 3) = 1

                    lo_Scan.fit_delta_FWHM(0, 0) = 50
                    lo_Scan.fit_delta_intens(0, 0) = 50

                    Prof_define.les_scans.Add(lo_Scan)

                Next Irange


                ' Profile-level wavelengths come from range 0 and the hardware record, the same
                ' sources each scan used.
                .Long_Onde_Used = les_Range_Header(0).used_Lambda
                .Long_Onde_Moy = les_Range_Header(0).used_Lambda
                .Long_Onde_Ka1 = lo_Hardware_Conf.K_Alpha_1
                .Long_Onde_Ka2 = lo_Hardware_Conf.K_Alpha_2
                .Long_Onde_Kb = lo_Hardware_Conf.K_Beta
                .Ratio_Long_Onde = lo_Hardware_Conf.K_Alpha_ratio

                For lk As Integer = 0 To Math.Min(3, lo_Hardware_Conf.Anode_mat.Length - 1)
                    .tube(lk) = Mid(lo_Hardware_Conf.Anode_mat, lk + 1, 1)
                    If Asc(.tube(lk)) < 31 Then
                        .tube(lk) = " "
                    End If
                Next lk

                For lk As Integer = 0 To Math.Min(3, lo_Hardware_Conf.Wave_Unit.Length - 1)
                    .Unite_Long_Onde(lk) = Mid(lo_Hardware_Conf.Wave_Unit, lk + 1, 1)
                    If Asc(.Unite_Long_Onde(lk)) < 31 Then
                        .Unite_Long_Onde(lk) = " "
                    End If
                Next lk

                ' The phase count comes from the first scan, which holds the one phase added
                ' above.
                .Nb_Phases = .les_scans(0).Phases.Count
            End With

        Catch ex As Exception
            ' Prof_define is still returned after this message, holding the scans added before the
            ' error.
            MsgBox("Something went wrong during data conversion, please contact the TORVATRO team.")

        End Try

        Return Prof_define
    End Function

    ' ==========================================

    Public Class V4_RAW_File_Header

        ''' <summary>
        ''' Has 11 slots. read_bin fills 8 of them and compares the first 7 with "RAW4.00".
        ''' </summary>
        Public entete_1(10) As Char ' RAW4.00
        Public IStatus_Fichier As Integer
        Public Icode_Byte_Order As Integer
        Public date_heure(24) As Char
        Public Nb_Ranges As Integer
        Public Nb_Ranges_Mesure As Integer
        Public Temps_Total_estime As Single
        Public Temps_Total_lu As Single
        Public Extra_Record_Size As Integer


        ''' <summary>
        ''' Reads the fixed file header field by field from the current position. Status values 0,
        ''' 2, 3, 4, 5, 10 and 11 only produce a message and stop after the status field, leaving
        ''' Nb_Ranges, Nb_Ranges_Mesure and Extra_Record_Size at 0. Any other status reads the
        ''' counts, times, extra-record size and one trailing byte.
        ''' </summary>
        Public Sub read_bin(ByVal Num_Fich As Integer)

            Dim i As Integer
            Dim Rdummy As Byte
            For i = 0 To 7
                FileGet(Num_Fich, entete_1(i))
            Next i


            ' Concatenating the Char values builds a String. A mismatch only warns, and reading
            ' goes on.
            If entete_1(0) & entete_1(1) & entete_1(2) & entete_1(3) & entete_1(4) & entete_1(5) & entete_1(6) <> "RAW4.00" Then
                MsgBox("Pb during reading RAW file, incorrect version.")
            End If

            FileGet(Num_Fich, Icode_Byte_Order)

            For i = 0 To 23
                FileGet(Num_Fich, date_heure(i))
            Next i

            FileGet(Num_Fich, IStatus_Fichier)

            Select Case IStatus_Fichier
                Case 0
                    MsgBox("RAW file status : not yet measured.")
                Case 2
                    MsgBox("RAW file status : currently active.")
                Case 3
                    MsgBox("RAW file status : job has been aborded.")
                Case 4
                    MsgBox("RAW file status : job has been interrupted.")
                Case 5
                    MsgBox("RAW file status : this file is just a DQL file yet.")
                Case 10
                    MsgBox("RAW file status : this file contains simulation data.")
                Case 11
                    MsgBox("RAW file status : this file contains calculated Rietveld pattern.")
                Case Else
                    FileGet(Num_Fich, Nb_Ranges)
                    FileGet(Num_Fich, Nb_Ranges_Mesure)
                    ' Planned and measured range counts that differ only trigger a warning.
                    ' Nb_Ranges is the count the range loop uses.
                    If Nb_Ranges <> Nb_Ranges_Mesure Then
                        MsgBox("Pb during reading RAW file, incomplete file.")
                    End If
                    FileGet(Num_Fich, Temps_Total_estime)
                    FileGet(Num_Fich, Temps_Total_lu)
                    FileGet(Num_Fich, Extra_Record_Size)
                    ' The trailing byte is read and dropped so the position lands on the first
                    ' extra record.
                    FileGet(Num_Fich, Rdummy)
            End Select

        End Sub

    End Class

    Public Class V4_RAW_RAnge_Header

        Public Record_length As Integer
        Public Nb_donnees As Integer
        Public Nb_donnees_lu As Integer
        Public offset_to_data As Integer
        Public Mvt_depart As Double
        Public Mvt_increment As Double
        Public Nb_increments As Integer
        Public Temps_par_pas As Single
        Public Vitesse_spinner As Single
        Public HV_voltage As Single
        Public HV_current As Single
        Public used_Lambda As Double
        Public Data_record_length As Integer
        Public Extra_record_size As Integer

        Public Nb_Mvt_Configures As Integer
        Public Moteur_fentes As Integer
        Public NB_Detecteurs As Integer
        Public Nb_Detecteurs_additionnels As Integer
        Public Scan_Mode As Integer

        Public Synchronisation As Integer
        Public Temps_estime As Integer
        ''' <summary>
        ''' Not read from the file. Convert_to_TORVATRO_Prof keeps this 1 as every scan's zone when
        ''' only one 2Theta value exists.
        ''' </summary>
        Public Zone_Index As Integer = 1

        Public Delai_Depart_Mesure As Single
        Public Temps_Depart_Scan As Single

        Public Display_Layer As Integer
        Public Nb_Param_Variables As Integer
        Public Nb_Coups_Position As Integer
        Public Nb_Encodeurs As Integer
        Public Flag_Extra_Param As Integer

        Public Smooth_Param As Single

        Public Flag_Simulation As Integer
        Public Increment_KS As Double

        ''' <summary>
        ''' Holds the 24 raw header bytes as characters, zero bytes included. Read_bin and
        ''' Extract_Texture_From_PSD search it for "PSD Fix Scan".
        ''' </summary>
        Public texte As String

        ''' <summary>
        ''' Reads 160 bytes in file order, which differs from the declaration order above. The
        ''' fields are eight Integers, 24 text bytes, timing values, the 2θ start and step as
        ''' Doubles, tube settings, wavelength, counts, data and extra-record sizes, smoothing and
        ''' the KS increment. Record_length is not used to skip, so the range's extra records must
        ''' begin right after these fields.
        ''' </summary>
        Public Sub read_bin(ByVal Num_fich As Integer)

            FileGet(Num_fich, Record_length)
            FileGet(Num_fich, Nb_donnees)
            FileGet(Num_fich, Nb_donnees_lu)

            FileGet(Num_fich, Nb_Mvt_Configures)
            FileGet(Num_fich, Moteur_fentes)
            FileGet(Num_fich, NB_Detecteurs)
            FileGet(Num_fich, Nb_Detecteurs_additionnels)

            FileGet(Num_fich, Scan_Mode)
            texte = ""
            Dim ctmp As Byte
            For ik As Integer = 0 To 23
                FileGet(Num_fich, ctmp)
                ' Chr maps each byte to one character, and trailing padding stays in the string.
                texte &= Chr(ctmp)
            Next

            FileGet(Num_fich, Synchronisation)
            FileGet(Num_fich, Delai_Depart_Mesure)
            FileGet(Num_fich, Temps_estime)
            FileGet(Num_fich, Temps_Depart_Scan)
            FileGet(Num_fich, Mvt_depart)
            FileGet(Num_fich, Mvt_increment)
            FileGet(Num_fich, Nb_increments)
            FileGet(Num_fich, Temps_par_pas)
            FileGet(Num_fich, Vitesse_spinner)
            FileGet(Num_fich, HV_voltage)
            FileGet(Num_fich, HV_current)
            FileGet(Num_fich, Display_Layer)
            FileGet(Num_fich, used_Lambda)
            FileGet(Num_fich, Nb_Param_Variables)
            FileGet(Num_fich, Nb_Coups_Position)
            FileGet(Num_fich, Nb_Encodeurs)
            FileGet(Num_fich, Flag_Extra_Param)
            FileGet(Num_fich, Data_record_length)
            FileGet(Num_fich, Extra_record_size)
            FileGet(Num_fich, Smooth_Param)
            FileGet(Num_fich, Flag_Simulation)
            FileGet(Num_fich, Increment_KS)
        End Sub

    End Class

    Public Class V4_Vis_Edit_DQL

        Public Record_length As Integer
        Public ICode_Meas_Type As Integer
        Public ICode_Crystal_System As Integer
        Public L_Code_Crystal_System As Integer
        Public S_Miller_Plan As String
        Public S_Miller_Direction As String
        Public L_Miller_Plan As String
        Public L_Miller_Direction As String
        Public param_a As Double
        Public param_b As Double
        Public param_c As Double
        Public param_al As Single
        Public param_be As Single
        Public param_ga As Single

        ''' <summary>
        ''' The L_ set is the one both conversions copy into the phase.
        ''' </summary>
        Public L_param_a As Double
        Public L_param_b As Double
        Public L_param_c As Double
        Public L_param_al As Single
        Public L_param_be As Single
        Public L_param_ga As Single

        Public Flag_Mapping As Integer
        Public Mapping_Drive As Integer
        Public Mapping_Start As Double
        Public Mapping_Stop As Double
        Public Mapping_Inc As Double

        Public Reciprocal_Space_Unit As Integer
        Public Align_Miller_Plan As String
        Public Incident_Angle As Integer

        ''' <summary>
        ''' Reads the lattice record in file order: codes, two 12-byte Miller strings, the first
        ''' lattice set, a second code, two more strings, the L_ lattice set, mapping values and an
        ''' alignment string. It consumes 188 bytes counting the length field.
        ''' </summary>
        Public Sub read_bin(ByVal Num_fich As Integer)
            Dim i As Integer
            Dim Rdummy As Byte
            FileGet(Num_fich, Record_length)
            FileGet(Num_fich, ICode_Meas_Type)
            Select Case ICode_Meas_Type
                Case 0

                Case 1

                Case 2

                Case 3

                Case 4

                Case 5

            End Select
            FileGet(Num_fich, ICode_Crystal_System)
            Select Case ICode_Crystal_System
                Case 0

                Case 1

                Case 2

                Case 3

                Case 4

                Case 5

                Case 6

            End Select

            S_Miller_Plan = ""
            For i = 0 To 11
                FileGet(Num_fich, Rdummy)
                S_Miller_Plan += Chr(Rdummy)
            Next i
            S_Miller_Direction = ""
            For i = 0 To 11
                FileGet(Num_fich, Rdummy)
                S_Miller_Direction += Chr(Rdummy)
            Next i
            ' Lengths a, b, c are 8-byte Doubles and angles are 4-byte Singles, in both parameter
            ' sets.
            FileGet(Num_fich, param_a)
            FileGet(Num_fich, param_b)
            FileGet(Num_fich, param_c)
            FileGet(Num_fich, param_al)
            FileGet(Num_fich, param_be)
            FileGet(Num_fich, param_ga)

            FileGet(Num_fich, L_Code_Crystal_System)
            Select Case L_Code_Crystal_System
                Case 0

                Case 1

                Case 2

                Case 3

                Case 4

                Case 5

                Case 6

            End Select

            L_Miller_Plan = ""
            For i = 0 To 11
                FileGet(Num_fich, Rdummy)
                L_Miller_Plan += Chr(Rdummy)
            Next i
            L_Miller_Direction = ""

            For i = 0 To 11
                FileGet(Num_fich, Rdummy)
                L_Miller_Direction += Chr(Rdummy)
            Next i

            FileGet(Num_fich, L_param_a)
            FileGet(Num_fich, L_param_b)
            FileGet(Num_fich, L_param_c)
            FileGet(Num_fich, L_param_al)
            FileGet(Num_fich, L_param_be)
            FileGet(Num_fich, L_param_ga)

            FileGet(Num_fich, Flag_Mapping)
            FileGet(Num_fich, Mapping_Start)
            FileGet(Num_fich, Mapping_Stop)
            FileGet(Num_fich, Mapping_Inc)
            ' In the file, Mapping_Drive comes after the three mapping Doubles, unlike the field
            ' order above.
            FileGet(Num_fich, Mapping_Drive)
            FileGet(Num_fich, Reciprocal_Space_Unit)
            Align_Miller_Plan = ""
            For i = 0 To 11
                FileGet(Num_fich, Rdummy)
                Align_Miller_Plan += Chr(Rdummy)
            Next i
            FileGet(Num_fich, Incident_Angle)

        End Sub

    End Class

    Public Class V4_RAW_Variable_Info

        Public Record_Length As Integer
        Public Flag_binaire_ASCII As Integer
        Public info_type As String
        Public Donnees As String

        ''' <summary>
        ''' The fixed part is 4 + 4 + 24 = 32 bytes, and the caller's 4-byte type code makes 36. The
        ''' payload is therefore Record_Length - 36 bytes: a Record_Length of 100 leaves 64, indices
        ''' 0 To 63.
        ''' </summary>
        Public Sub read_bin(ByVal Num_Fich As Integer)
            Dim i As Integer
            Dim Fic_entete_extra_Rec() As Byte
            FileGet(Num_Fich, Record_Length)
            FileGet(Num_Fich, Flag_binaire_ASCII)
            info_type = ""
            ReDim Fic_entete_extra_Rec(23)
            ' FileGet fills the whole 24-byte array in one call.
            FileGet(Num_Fich, Fic_entete_extra_Rec)
            For i = 0 To 23
                info_type += Chr(Fic_entete_extra_Rec(i))
            Next i

            ' CLng widens before subtracting. A payload longer than the rest of the file is
            ' rejected before ReDim allocates it.
            If CLng(Record_Length) - 36 > Remaining_Bytes(Num_Fich) Then
                Throw New System.IO.InvalidDataException("Record size exceeds the file length.")
            End If
            ReDim Fic_entete_extra_Rec(Record_Length - 1 - 36)

            ' For OPTICS_V5 the payload is read only to move past it, and Donnees holds just the
            ' trimmed type name.
            If InStr(info_type, "OPTICS_V5") > 0 Then
                Donnees = Trim(info_type)
                FileGet(Num_Fich, Fic_entete_extra_Rec)
            Else

                Donnees = Trim(info_type)
                FileGet(Num_Fich, Fic_entete_extra_Rec)
                For i = 0 To Record_Length - 1 - 36
                    ' Zero bytes are dropped, so NUL padding never enters Donnees. It reads as the
                    ' type name followed directly by the payload text, which is what the InStr
                    ' searches in the other methods look at.
                    If Fic_entete_extra_Rec(i) > 0 Then
                        Donnees += Chr(Fic_entete_extra_Rec(i))
                    End If
                Next i
            End If
        End Sub


    End Class

    Public Class V4_Hardware_Conf

        ''' <summary>
        ''' Record type 30. It holds the wavelengths, anode and unit used by Convert_to_TORVATRO_Prof,
        ''' which needs this record.
        ''' </summary>
        Public Record_length As Integer

        Public ICode_Gonio_Model As Integer
        Public ICode_Gonio_Stage As Integer
        Public ICode_Sample_Changer As Integer
        Public ICode_Gonio_Control As Integer

        Public Gonio_Radius As Single

        Public Icode_Synchro_Axe As Integer
        Public Icode_Beam_Optics As Integer


        Public Div_Slits_Width As Single
        Public Near_Sample_Slits As Single
        Public Prim_Soller_Slits As Single

        Public Icode_Monochromator As Integer
        Public Anti_Scat_Slits_Width As Single
        Public Detector_Slits As Single
        Public Second_Soller_Slits As Single
        Public Thin_Film_Attach As Single
        Public Icode_Analyser As Integer

        Public K_Alpha_Average As Double
        Public K_Alpha_1 As Double
        Public K_Alpha_2 As Double
        Public K_Beta As Double
        Public K_Alpha_ratio As Double

        Public K_Beta_relativ As Single

        Public Anode_mat As String
        Public Wave_Unit As String


        Public Activate_Absorber As Single
        Public Deactivate_Absorber As Single
        Public Abs_Factor As Single

        ''' <summary>
        ''' Reads the hardware record field by field in file order: goniometer and optics codes and
        ''' sizes, the five wavelength Doubles, the relative K-beta, the anode and unit strings, and
        ''' the absorber values.
        ''' </summary>
        Public Sub read_bin(ByVal Num_fich As Integer)
            Dim Rdummy As Byte
            Dim i As Integer
            FileGet(Num_fich, Record_length)

            FileGet(Num_fich, ICode_Gonio_Model)
            FileGet(Num_fich, ICode_Gonio_Stage)
            FileGet(Num_fich, ICode_Sample_Changer)
            FileGet(Num_fich, ICode_Gonio_Control)

            FileGet(Num_fich, Gonio_Radius)

            FileGet(Num_fich, Icode_Synchro_Axe)
            FileGet(Num_fich, Icode_Beam_Optics)

            FileGet(Num_fich, Div_Slits_Width)
            FileGet(Num_fich, Near_Sample_Slits)
            FileGet(Num_fich, Prim_Soller_Slits)

            FileGet(Num_fich, Icode_Monochromator)

            FileGet(Num_fich, Anti_Scat_Slits_Width)
            FileGet(Num_fich, Detector_Slits)
            FileGet(Num_fich, Second_Soller_Slits)
            FileGet(Num_fich, Thin_Film_Attach)
            FileGet(Num_fich, Icode_Analyser)

            ' K_Alpha_1, K_Alpha_2, K_Beta and K_Alpha_ratio are passed on to each scan and to the
            ' profile by Convert_to_TORVATRO_Prof.
            FileGet(Num_fich, K_Alpha_Average)
            FileGet(Num_fich, K_Alpha_1)
            FileGet(Num_fich, K_Alpha_2)
            FileGet(Num_fich, K_Beta)
            FileGet(Num_fich, K_Alpha_ratio)

            FileGet(Num_fich, K_Beta_relativ)


            ' Anode and unit are 4 raw bytes each, padding kept; Convert_to_TORVATRO_Prof turns
            ' control characters into spaces.
            Anode_mat = ""
            For i = 0 To 3
                FileGet(Num_fich, Rdummy)
                Anode_mat += Chr(Rdummy)
            Next i
            Wave_Unit = ""
            For i = 0 To 3
                FileGet(Num_fich, Rdummy)
                Wave_Unit += Chr(Rdummy)
            Next i

            FileGet(Num_fich, Activate_Absorber)
            FileGet(Num_fich, Deactivate_Absorber)
            FileGet(Num_fich, Abs_Factor)

        End Sub
    End Class

    Public Class V4_Extra_Rec_Detector

        Public Record_length As Integer
        Public ICode_Interface_Board As Integer
        Public Detector_Name As String
        Public TTL_Detector_Name As String
        Public ICode_Detector As Integer
        Public Flag_Detector As Integer
        Public High_Tension As Single
        Public Amplification As Single
        Public Discri_1_LL As Single
        Public Discri_1_WW As Single
        Public Discri_2_LL As Single
        Public Discri_2_WW As Single
        Public ICode_Pulse_Shape As Integer
        Public Dead_Time As Integer
        Public Pile_Up_Time As Single

        ''' <summary>
        ''' Reads the detector record. Its two 40-byte names keep every byte, zero padding included,
        ''' unlike the DRIVE reader.
        ''' </summary>
        Public Sub read_bin(ByVal Num_fich As Integer)
            Dim Rdummy As Byte
            Dim i As Integer
            FileGet(Num_fich, Record_length)
            FileGet(Num_fich, ICode_Interface_Board)

            Detector_Name = ""
            For i = 0 To 39
                FileGet(Num_fich, Rdummy)
                Detector_Name += Chr(Rdummy)
            Next i

            TTL_Detector_Name = ""
            For i = 0 To 39
                FileGet(Num_fich, Rdummy)
                TTL_Detector_Name += Chr(Rdummy)
            Next i


            FileGet(Num_fich, ICode_Detector)
            FileGet(Num_fich, Flag_Detector)
            FileGet(Num_fich, High_Tension)
            FileGet(Num_fich, Amplification)
            FileGet(Num_fich, Discri_1_LL)
            FileGet(Num_fich, Discri_1_WW)
            FileGet(Num_fich, Discri_2_LL)
            FileGet(Num_fich, Discri_2_WW)
            FileGet(Num_fich, ICode_Pulse_Shape)
            FileGet(Num_fich, Dead_Time)
            FileGet(Num_fich, Pile_Up_Time)
        End Sub

    End Class

    Public Class V4_Extra_Rec_DRIVE
        Public Record_length As Integer
        Public Drive_Code As Integer
        Public Drive_name As String
        Public Drive_Flag As Integer
        Public Start_Position As Double
        Public Offset_Index As Integer
        Public Offset_Position As Double
        Public Amplitude As Double
        Public Speed As Double

        ''' <summary>
        ''' Reads one drive record: code, 40-byte name, flag, start position, offset index and
        ''' position, amplitude and speed. Start_Position is the value the conversions take as the
        ''' range's angle for that drive.
        ''' </summary>
        Public Sub read_bin(ByVal Num_fich As Integer)

            FileGet(Num_fich, Record_length)
            FileGet(Num_fich, Drive_Code)

            Dim i As Integer
            Drive_name = ""
            Dim Rdummy As Byte
            For i = 0 To 39
                FileGet(Num_fich, Rdummy)
                ' Zero bytes are skipped, so the name carries no padding and the equality tests
                ' against "Theta", "2Theta", "Chi" and "Phi" work after Trim.
                If Rdummy > 0 Then
                    Drive_name += Chr(Rdummy)
                End If
            Next i
            FileGet(Num_fich, Drive_Flag)
            FileGet(Num_fich, Start_Position)
            FileGet(Num_fich, Offset_Index)
            FileGet(Num_fich, Offset_Position)
            FileGet(Num_fich, Amplitude)
            FileGet(Num_fich, Speed)
        End Sub

    End Class

    Public Class V4_Extra_Rec_DRIVE_Align

        Public Record_length As Integer
        Public Drive_name As String
        Public Flag_Align As Integer

        Public Theoretical_Value As Double
        Public Offset_to_Theorie As Integer
        Public Delta As Double

        ''' <summary>
        ''' Reads an alignment record: length, flag, a 40-byte name kept with its padding, the
        ''' theoretical value, the offset and the delta.
        ''' </summary>
        Public Sub read_bin(ByVal Num_fich As Integer)


            Dim i As Integer
            Dim Rdummy As Byte

            FileGet(Num_fich, Record_length)
            FileGet(Num_fich, Flag_Align)
            Drive_name = ""
            For i = 0 To 39
                FileGet(Num_fich, Rdummy)
                Drive_name += Chr(Rdummy)
            Next i
            FileGet(Num_fich, Theoretical_Value)
            FileGet(Num_fich, Offset_to_Theorie)
            FileGet(Num_fich, Delta)

        End Sub
    End Class

    Public Class V4_Extra_Rec_LOOP_Desc

        Public Record_length As Integer
        Public Loop_Type As Integer
        Public Loop_Spec As Integer

        Public Structure loop_Structure
            Public Drive_name As String
            Public Start As Double
            Public Increment As Double
            Public Nb_Step As Integer
            Public Delay_time As Single
            Public Position As Double
            Public Caractere As Char
        End Structure

        ''' <summary>
        ''' Reads the loop type and specification, then one loop entry: a 40-byte drive name, start,
        ''' increment, step count, delay, position and one character.
        ''' </summary>
        Public Sub read_bin(ByVal Num_fich As Integer)
            Dim Rval As loop_Structure
            Dim RDummy As Byte
            Dim i As Integer
            FileGet(Num_fich, Record_length)
            FileGet(Num_fich, Loop_Type)
            FileGet(Num_fich, Loop_Spec)

            Rval.Drive_name = ""
            For i = 0 To 39
                FileGet(Num_fich, RDummy)
                Rval.Drive_name += Chr(RDummy)
            Next i
            FileGet(Num_fich, Rval.Start)
            FileGet(Num_fich, Rval.Increment)
            FileGet(Num_fich, Rval.Nb_Step)
            FileGet(Num_fich, Rval.Delay_time)
            FileGet(Num_fich, Rval.Position)
            FileGet(Num_fich, Rval.Caractere)


        End Sub
    End Class

    Public Class V4_Extra_Rec_texture

        Public Record_length As Integer
        Public Icode_Structure_Version As Integer
        ''' <summary>
        ''' Sets how many pole figures Convert_to_TORVATRO_PF builds.
        ''' </summary>
        Public Nb_Reflections As Integer
        Public ICode_Meas_Method As Integer

        Public Structure Texture_Reflection
            Public Range_num As Integer
            Public h, k, l As Short
            Public Two_Theta As Double
            Public Theta As Double
            Public Icode_BKG As Integer
            Public Time_Fact_BKG As Integer
            Public Two_Theta_BKG_Inf As Double
            Public Two_Theta_BKG_Sup As Double
            Public Sample_Ref As String
            Public Reserve As String
        End Structure

        Public Phi_Start As Double
        Public Phi_Stop As Double
        Public Phi_Inc As Double
        Public Nb_Phi As Integer

        Public Time_Step As Single
        Public Khi_Start As Double
        Public Khi_Stop As Double
        Public Khi_Inc As Double
        ''' <summary>
        ''' Set by Extract_Texture_From_PSD; read_bin leaves it at 0.
        ''' </summary>
        Public Nb_Khi As Integer
        Public lo_structure_Texture() As Texture_Reflection


        ''' <summary>
        ''' Reads the type-90 record: version and reflection count, 32 reserved bytes, the method,
        ''' the phi range and count, the time step and the chi range, then one block per reflection.
        ''' </summary>
        Public Sub read_bin(ByVal Num_fich As Integer)
            Dim Rdummy As Byte
            Dim i, N_Reflection As Integer

            FileGet(Num_fich, Record_length)
            FileGet(Num_fich, Icode_Structure_Version)
            FileGet(Num_fich, Nb_Reflections)
            ' Checked against the unread bytes so a corrupt count cannot drive the ReDim below.
            If Nb_Reflections > Remaining_Bytes(Num_fich) Then
                Throw New System.IO.InvalidDataException("Number of reflections exceeds the file length.")
            End If

            For i = 0 To 31
                FileGet(Num_fich, Rdummy)
            Next i

            FileGet(Num_fich, ICode_Meas_Method)
            FileGet(Num_fich, Phi_Start)
            FileGet(Num_fich, Phi_Stop)
            FileGet(Num_fich, Nb_Phi)
            ' Phi_Inc divides the span by Nb_Phi: 0 to 360 with 72 gives 5. The division is in
            ' Double, so Nb_Phi 0 yields Infinity or NaN rather than an exception.
            Phi_Inc = (Phi_Stop - Phi_Start) / Nb_Phi
            FileGet(Num_fich, Time_Step)
            FileGet(Num_fich, Khi_Start)
            FileGet(Num_fich, Khi_Stop)
            FileGet(Num_fich, Khi_Inc)

            ' Each reflection takes 4 + 3 × 2 + 8 + 8 + 4 + 4 + 8 + 8 + 32 + 32 = 114 bytes; h, k
            ' and l are 2-byte Shorts.
            ReDim lo_structure_Texture(Nb_Reflections - 1)
            For N_Reflection = 0 To Nb_Reflections - 1

                FileGet(Num_fich, lo_structure_Texture(N_Reflection).Range_num)
                FileGet(Num_fich, lo_structure_Texture(N_Reflection).h)
                FileGet(Num_fich, lo_structure_Texture(N_Reflection).k)
                FileGet(Num_fich, lo_structure_Texture(N_Reflection).l)
                FileGet(Num_fich, lo_structure_Texture(N_Reflection).Two_Theta)
                FileGet(Num_fich, lo_structure_Texture(N_Reflection).Theta)
                FileGet(Num_fich, lo_structure_Texture(N_Reflection).Icode_BKG)
                FileGet(Num_fich, lo_structure_Texture(N_Reflection).Time_Fact_BKG)
                FileGet(Num_fich, lo_structure_Texture(N_Reflection).Two_Theta_BKG_Inf)
                FileGet(Num_fich, lo_structure_Texture(N_Reflection).Two_Theta_BKG_Sup)
                lo_structure_Texture(N_Reflection).Sample_Ref = ""
                For i = 0 To 31
                    FileGet(Num_fich, Rdummy)
                    lo_structure_Texture(N_Reflection).Sample_Ref += Chr(Rdummy)
                Next i
                lo_structure_Texture(N_Reflection).Reserve = ""
                For i = 0 To 31
                    FileGet(Num_fich, Rdummy)
                    lo_structure_Texture(N_Reflection).Reserve += Chr(Rdummy)
                Next i

            Next N_Reflection
        End Sub


    End Class

    Public Class V4_Extra_Rec_STRESS_DESC
        Public Record_length As Integer
        Public Code_Version As Integer
        Public Nb_Phi As Integer
        Public Nb_Khi As Integer
        Public Mode_Mesure As Integer
        Public Two_Theta_Start As Double
        Public Two_Theta_Stop As Double
        Public Nb_Two_Theta As Integer
        Public Temps_par_pas As Single
        Public Phi As Double()
        Public Khi As Double()
        Public range_Phi() As Integer
        Public Speed As Double


        ''' <summary>
        ''' Reads the stress record: counts, 32 reserved bytes and scan settings. It then reads
        ''' Nb_Khi entries of an 8-byte chi plus 16 skipped bytes, and Nb_Phi entries of a 4-byte
        ''' range number, an 8-byte phi and 16 skipped bytes. A count of 0 still reads one entry.
        ''' Nb_Khi 3 and Nb_Phi 4 read 3 × 24 + 4 × 28 = 184 bytes after the settings.
        ''' </summary>
        Public Sub read_bin(ByVal Num_fich As Integer)
            Dim Rdummy As Byte
            Dim Index As Integer

            FileGet(Num_fich, Record_length)
            FileGet(Num_fich, Code_Version)
            FileGet(Num_fich, Nb_Phi)
            FileGet(Num_fich, Nb_Khi)
            ' Or evaluates both comparisons. Either count exceeding the unread bytes is rejected
            ' before the arrays are allocated.
            If Nb_Phi > Remaining_Bytes(Num_fich) Or Nb_Khi > Remaining_Bytes(Num_fich) Then
                Throw New System.IO.InvalidDataException("Number of Phi or Chi values exceeds the file length.")
            End If

            For Index = 0 To 31
                FileGet(Num_fich, Rdummy)
            Next Index

            FileGet(Num_fich, Mode_Mesure)
            FileGet(Num_fich, Two_Theta_Start)
            FileGet(Num_fich, Two_Theta_Stop)
            FileGet(Num_fich, Nb_Two_Theta)
            FileGet(Num_fich, Temps_par_pas)
            If Nb_Khi > 0 Then
                ReDim Khi(Nb_Khi - 1)
                For i_Khi As Integer = 0 To Nb_Khi - 1
                    FileGet(Num_fich, Khi(i_Khi))
                    For for_i As Integer = 0 To 15
                        FileGet(Num_fich, Rdummy)
                    Next
                Next i_Khi

            Else
                ReDim Khi(0)
                FileGet(Num_fich, Khi(0))
                For for_i As Integer = 0 To 15
                    FileGet(Num_fich, Rdummy)
                Next
            End If

            If Nb_Phi > 0 Then
                ReDim Phi(Nb_Phi - 1)
                ReDim range_Phi(Nb_Phi - 1)

                For i_unknow As Integer = 0 To Nb_Phi - 1
                    FileGet(Num_fich, range_Phi(i_unknow))

                    FileGet(Num_fich, Phi(i_unknow))
                    For for_i As Integer = 0 To 15
                        FileGet(Num_fich, Rdummy)
                    Next
                Next

            Else
                ReDim Phi(0)
                ReDim range_Phi(0)
                FileGet(Num_fich, range_Phi(0))

                FileGet(Num_fich, Phi(0))
                For for_i As Integer = 0 To 15
                    FileGet(Num_fich, Rdummy)
                Next
            End If


        End Sub

    End Class

    Public Class V4_Extra_Rec_PSD

        Public Record_length As Integer
        Public Two_Theta As Double
        Public First_used_channel As Integer
        Public Opening_Angle As Single
        Public PSD_Type As Integer
        Public PSD_Fixed As Integer
        ''' <summary>
        ''' Reads 28 bytes: length, 2θ as a Double, first used channel, opening angle, PSD type and
        ''' the fixed flag. Read_bin reads this record and does not keep it.
        ''' </summary>
        Public Sub read_bin(ByVal Num_fich As Integer)

            FileGet(Num_fich, Record_length)
            FileGet(Num_fich, Two_Theta)
            FileGet(Num_fich, First_used_channel)
            FileGet(Num_fich, Opening_Angle)
            FileGet(Num_fich, PSD_Type)
            FileGet(Num_fich, PSD_Fixed)
            ' typePSD ='PHI rg+1 => 2theta intensité autant de Phi que de rg + 1 (PSD Phy Scan)
            ' psd_fix aucun phi . données diusposées en gradins (1 * Nv, ... 1 * Nv , etc. par Phi) autant de 2theta que de rg+1
            ' quand on lit le fichier pour plusieurs psd_Fix => Theta et D2Theta 1er => rg+1, ce sont les 1ers angles du range
            ' Les treta au cours du range1 à n sont définis par le 1er de
            ' - déterminer le step size
            ' - lire data pour cahque rg (1 Phi par rg : acquisitions = autant de rgs. 
            '           n2Tet * rg+1 (PHI) * Phi gradins

        End Sub

    End Class

    Public Class V4_Extra_Rec_Humidity
        Public Record_length As Integer
        Public HumidityControler As Integer
        Public RelHumidity As Single
        Public MixRatio As Single
        Public WaterTemp As Double
        Public reserved(19) As Byte

        ''' <summary>
        ''' Reads 44 bytes: length, controller code, two Singles, a Double water temperature and the
        ''' 20-byte reserved array, which FileGet fills in one call.
        ''' </summary>
        Public Sub read_bin(ByVal Num_fich As Integer)
            FileGet(Num_fich, Record_length)
            FileGet(Num_fich, HumidityControler)
            FileGet(Num_fich, RelHumidity)
            FileGet(Num_fich, MixRatio)
            FileGet(Num_fich, WaterTemp)
            FileGet(Num_fich, reserved)

        End Sub
    End Class
End Class
