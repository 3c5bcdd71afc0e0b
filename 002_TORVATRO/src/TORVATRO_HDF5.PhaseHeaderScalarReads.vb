' Reads and writes the HDF5 layout of a phase description and of a file header through
' HDF.PInvoke. read_une_phase_dans_H5atex builds dataset paths under PHASES/<index>/ and reads, in
' order, the phase metadata, the lattice parameters, the per-element atom positions and the
' property tables through the hdf5_read_* helpers. It then copies symmetry fields from a
' space-group table entry. The scalar readers open the dataset, size a pinned buffer from the
' dataspace, read it with the file's own type, decode only the first bytes with BitConverter, and
' return 0 or False on any exception. The array readers size a managed array with
' hdf5_element_count, read it with a fixed native memory type, and return a one-element sentinel
' when the dataset cannot be opened.
Imports System.Runtime.InteropServices
Imports System.Text
Imports HDF.PInvoke
Imports System.Runtime.InteropServices.Marshal

Partial Module TORVATRO_HDF5

    ''' <summary>
    ''' dataset is joined directly in front of "PHASES/", so any separator must already be in it:
    ''' dataset "/" with indexphase 2 gives "/PHASES/2/name". Only the name, the lattice parameters
    ''' and the space group are wrapped in Try with affichemessagemandatory. Every other field
    ''' relies on the helpers' own fallbacks: "Not specified" for strings, 0 for scalars, {999} for
    ''' float or integer arrays.
    ''' </summary>
    Function read_une_phase_dans_H5atex(ByVal fileID As Long, ByVal dataset As String, ByVal indexphase As Integer) As Structure_Phase
        Dim struct_TORVATRO_Phase As New TORVATRO.Structure_Phase
        Dim group As String
        Dim Space_Grp As Space_groupe = Nothing
        group = "PHASES/"
        Dim sousgroup As String = indexphase.ToString & "/"
        Dim Chemin As String = dataset & group & sousgroup
        '-----------------------
        Try
            ' The string helper returns "Not specified" rather than throwing when the dataset is
            ' missing, so the Catch only runs for exceptions raised later in the read.
            struct_TORVATRO_Phase.Nom = hdf5_read_string_H5T_STRING(fileID, Chemin & "name")
        Catch ex As Exception
            affichemessagemandatory(Chemin & "name")
        End Try
        struct_TORVATRO_Phase.formule = hdf5_read_string_H5T_STRING(fileID, Chemin & "chemical_formula")
        struct_TORVATRO_Phase.temperature = hdf5_read_single_H5T_NATIVE_FLOAT(fileID, Chemin & "temperature")
        struct_TORVATRO_Phase.source = hdf5_read_string_H5T_STRING(fileID, Chemin & "source")
        struct_TORVATRO_Phase.categorie_1 = hdf5_read_string_H5T_STRING(fileID, Chemin & "category")
        Dim R_G_B() As Integer
        ' A missing "color" dataset comes back as the one-element sentinel {999}. That length
        ' selects the red fallback below.
        R_G_B = hdf5_read_integer_H5T_NATIVE_INT_1Darray(fileID, Chemin & "color")
        ' With more than one entry, entries 0 to 2 are used as R, G, B at full alpha; a stored [0,
        ' 128, 255] gives FromArgb(255, 0, 128, 255).
        If R_G_B.Length > 1 Then
            struct_TORVATRO_Phase.couleur = Color.FromArgb(255, Math.Min(Math.Max(CByte(R_G_B(0)), 0), 255), Math.Min(Math.Max(CByte(R_G_B(1)), 0), 255), Math.Min(Math.Max(CByte(R_G_B(2)), 0), 255))
        Else
            ' Opaque red is used when the color dataset is absent or holds a single value.
            struct_TORVATRO_Phase.couleur = Color.FromArgb(255, 255, 0, 0)
        End If
        struct_TORVATRO_Phase.hexa_conv = hdf5_read_string_H5T_STRING(fileID, Chemin & "hcp Convention")
        '-----------------------
        '-----CRYSTALLO-------------
        group = "PHASES/"
        ' From here on, every relative name resolves inside PHASES/<index>/crystallographic_info/.
        sousgroup = indexphase.ToString & "/crystallographic_info/"
        Chemin = dataset & group & sousgroup
        '--------------------
        Try
            ' Each lattice parameter has its own Try, so a problem with one does not stop the
            ' others from being read. The float helper already turns exceptions into 0, so a
            ' missing value usually shows up as 0 rather than as a message.
            struct_TORVATRO_Phase.latt_a = hdf5_read_single_H5T_NATIVE_FLOAT(fileID, Chemin & "a")
        Catch ex As Exception
            affichemessagemandatory(Chemin & "a")
        End Try
        Try
            struct_TORVATRO_Phase.Latt_b = hdf5_read_single_H5T_NATIVE_FLOAT(fileID, Chemin & "b")
        Catch ex As Exception
            affichemessagemandatory(Chemin & "b")
        End Try
        Try
            struct_TORVATRO_Phase.latt_c = hdf5_read_single_H5T_NATIVE_FLOAT(fileID, Chemin & "c")
        Catch ex As Exception
            affichemessagemandatory(Chemin & "c")
        End Try
        Try
            struct_TORVATRO_Phase.latt_al = hdf5_read_single_H5T_NATIVE_FLOAT(fileID, Chemin & "alpha")
        Catch ex As Exception
            affichemessagemandatory(Chemin & "alpha")
        End Try
        Try
            struct_TORVATRO_Phase.latt_be = hdf5_read_single_H5T_NATIVE_FLOAT(fileID, Chemin & "beta")
        Catch ex As Exception
            affichemessagemandatory(Chemin & "beta")
        End Try
        Try
            struct_TORVATRO_Phase.latt_ga = hdf5_read_single_H5T_NATIVE_FLOAT(fileID, Chemin & "gamma")
        Catch ex As Exception
            affichemessagemandatory(Chemin & "gamma")
        End Try
        Try
            ' A missing space_group comes back from the integer helper as 0. That value, like any
            ' number of 231 or more, triggers inference from the lattice further down.
            struct_TORVATRO_Phase.Spatial_Grp = hdf5_read_integer_H5T_NATIVE_INT(fileID, Chemin & "space_group")
        Catch ex As Exception
            affichemessagemandatory(Chemin & "space_group")
        End Try
        '--------Les atomes------------------
        struct_TORVATRO_Phase.NbElement = hdf5_read_integer_H5T_NATIVE_INT(fileID, Chemin & "Nbelement")
        ' The per-element arrays are sized from NbElement. When NbElement is 0, including a
        ' missing "Nbelement", ReDim x(-1) gives empty arrays and the loop below does not run.
        ReDim struct_TORVATRO_Phase.NomAtome(struct_TORVATRO_Phase.NbElement - 1)
        ReDim struct_TORVATRO_Phase.Occupancy(struct_TORVATRO_Phase.NbElement - 1)
        ReDim struct_TORVATRO_Phase.wyckoff_multi(struct_TORVATRO_Phase.NbElement - 1)
        ReDim struct_TORVATRO_Phase.wyckoff_letter(struct_TORVATRO_Phase.NbElement - 1)
        ReDim struct_TORVATRO_Phase.atom_position(struct_TORVATRO_Phase.NbElement - 1)
        Dim i As Integer
        Dim j As Integer
        ' Elements are stored 1-based in the file (Element_1 … Element_N) and map to the 0-based
        ' slot i.
        For i = 0 To struct_TORVATRO_Phase.NbElement - 1
            group = "PHASES/"
            sousgroup = indexphase.ToString & "/crystallographic_info/Element_" & (i + 1).ToString & "/"
            Chemin = dataset & group & sousgroup
            struct_TORVATRO_Phase.NomAtome(i) = hdf5_read_string_H5T_STRING(fileID, Chemin & "atome_name")
            struct_TORVATRO_Phase.wyckoff_letter(i) = hdf5_read_string_H5T_STRING(fileID, Chemin & "wyckoff_letter")
            struct_TORVATRO_Phase.wyckoff_multi(i) = hdf5_read_integer_H5T_NATIVE_INT(fileID, Chemin & "wyckoff_multi")
            struct_TORVATRO_Phase.Occupancy(i) = hdf5_read_single_H5T_NATIVE_FLOAT(fileID, Chemin & "Occupancy")
            '-----------------------------
            Dim nbpos As Integer = hdf5_read_integer_H5T_NATIVE_INT(fileID, Chemin & "nb_positions")
            ' Each element gets its own new list, so the position lists of different elements are
            ' never shared.
            struct_TORVATRO_Phase.atom_position(i) = New List(Of Structure_Phase.atom_pos)
            ' Positions are stored as X_Y_Z_1 … X_Y_Z_nbpos under the element's positions/
            ' subgroup. A count of 0 leaves the list empty.
            For j = 0 To nbpos - 1
                group = "PHASES/"
                sousgroup = indexphase.ToString & "/crystallographic_info/Element_" & (i + 1).ToString & "/positions/"
                Chemin = dataset & group & sousgroup
                Dim position() As Single
                ' Each position dataset must hold at least three floats; only entries 0, 1 and 2
                ' are used, as X, Y, Z.
                position = hdf5_read_single_H5T_NATIVE_FLOAT_1Darray(fileID, Chemin & "X_Y_Z_" & (j + 1).ToString)
                Dim struct_posHDF5 As Structure_Phase.atom_pos
                struct_posHDF5.X = position(0)
                struct_posHDF5.Y = position(1)
                struct_posHDF5.Z = position(2)
                struct_TORVATRO_Phase.atom_position(i).Add(struct_posHDF5)
            Next j
        Next i
        '---------------------------
        group = "PHASES/"
        sousgroup = indexphase.ToString & "/properties/"
        Chemin = dataset & group & sousgroup
        ' The six property tables are read as 2-D single arrays from PHASES/<index>/properties/.
        struct_TORVATRO_Phase.Elastic_Constants = hdf5_read_single_H5T_NATIVE_FLOAT_2Darray(fileID, Chemin & "Elastic_Constants")
        struct_TORVATRO_Phase.Mechanical_Loss_Coefficients_tan_delta = hdf5_read_single_H5T_NATIVE_FLOAT_2Darray(fileID, Chemin & "Mechanical_Loss_Coefficients_tan_delta")
        struct_TORVATRO_Phase.Thermal_Expansion_coefficients_ustrain_per_C = hdf5_read_single_H5T_NATIVE_FLOAT_2Darray(fileID, Chemin & "Thermal_Expansion_coefficients_ustrain_per_C")
        struct_TORVATRO_Phase.Thermal_Conductivity_W_per_m_per_C = hdf5_read_single_H5T_NATIVE_FLOAT_2Darray(fileID, Chemin & "Thermal_Conductivity_W_per_m_per_C")
        struct_TORVATRO_Phase.Electrical_Resistivity_uohm_cm = hdf5_read_single_H5T_NATIVE_FLOAT_2Darray(fileID, Chemin & "Electrical_Resistivity_uohm_cm")
        struct_TORVATRO_Phase.piezo_electric = hdf5_read_single_H5T_NATIVE_FLOAT_2Darray(fileID, Chemin & "piezo_electric")
        ' The space-group, Wyckoff and periodic-table reads run on every phase read, before
        ' les_spaces_groupes is indexed below. The Wyckoff file is taken from mypath.
        read_space_groupe()
        Phases_IO.read_Wyckoff_ini(mypath & "\INI_FILE_TORVATRO_wyckoff.ini")
        Tableau_periodique.read_atome()
        '----Infer Spatial Grp from the crystallo-----
        If struct_TORVATRO_Phase.Spatial_Grp = 0 Or struct_TORVATRO_Phase.Spatial_Grp >= 231 Then
            Dim index_spatialgroup As Integer
            index_spatialgroup = space_group_from_crystal_sym(detectsym(struct_TORVATRO_Phase.latt_a, struct_TORVATRO_Phase.Latt_b, struct_TORVATRO_Phase.latt_c, struct_TORVATRO_Phase.latt_al, struct_TORVATRO_Phase.latt_be, struct_TORVATRO_Phase.latt_ga))
            Space_Grp = les_spaces_groupes(Math.Max(index_spatialgroup - 1, 0))
            ' The inferred number is stored back, so System_from_SpcGrp at the end sees it rather
            ' than the 0 or out-of-range value that was read.
            struct_TORVATRO_Phase.Spatial_Grp = index_spatialgroup
        Else
            Space_Grp = les_spaces_groupes(struct_TORVATRO_Phase.Spatial_Grp - 1)
        End If
        ' Black (0, 0, 0), for example a stored [0, 0, 0], counts as no color. It is replaced by
        ' the cluster color at position indexphase when that index is within
        ' labels_clusters_couleurs. Otherwise a random color is used whose components come from
        ' Random.Next(32, 255), that is 32 to 254, so the result is never near black.
        If struct_TORVATRO_Phase.couleur.R = 0 And struct_TORVATRO_Phase.couleur.G = 0 And struct_TORVATRO_Phase.couleur.B = 0 Then
            If indexphase < ModulepublicDeclarations.labels_clusters_couleurs.Length Then
                Debug.Print(struct_TORVATRO_Phase.Nom)
                Debug.Print(ModulepublicDeclarations.labels_clusters_couleurs(indexphase).ToString)
                struct_TORVATRO_Phase.couleur = ModulepublicDeclarations.labels_clusters_couleurs(indexphase)
            Else
                Dim r As New Random()
                struct_TORVATRO_Phase.couleur = Color.FromArgb(255, CByte(r.Next(32, 255)), CByte(r.Next(32, 255)), CByte(r.Next(32, 255)))
            End If
        End If
        ' The symmetry and Euler-range fields are copied from the chosen space-group entry. Motif
        ' fills both Motif and ModeReseau.
        struct_TORVATRO_Phase.Motif = Space_Grp.Motif
        struct_TORVATRO_Phase.ModeReseau = Space_Grp.Motif
        struct_TORVATRO_Phase.El_Sym_X = Space_Grp.El_Sym_X
        struct_TORVATRO_Phase.El_Sym_Y = Space_Grp.El_Sym_Y
        struct_TORVATRO_Phase.El_Sym_Z = Space_Grp.El_Sym_Z
        struct_TORVATRO_Phase.Groupe_Ponc1 = Space_Grp.Groupe_Ponc1
        struct_TORVATRO_Phase.Groupe_Ponc2 = Space_Grp.Groupe_Ponc2
        struct_TORVATRO_Phase.SystemCrist = Space_Grp.Reseau
        struct_TORVATRO_Phase.flag_ODF = Space_Grp.flag_ODF
        struct_TORVATRO_Phase.eul_max_phi1 = Space_Grp.eul_max_phi1
        struct_TORVATRO_Phase.eul_max_phi0 = Space_Grp.eul_max_phi0
        struct_TORVATRO_Phase.eul_max_phi2 = Space_Grp.eul_max_phi2
        struct_TORVATRO_Phase.maxdeso = Space_Grp.maxdeso
        struct_TORVATRO_Phase.SYM = Space_Grp.SYM
        ' This overwrites SystemCrist taken from Space_Grp.Reseau above. The system derived from
        ' the final Spatial_Grp is what the returned phase carries.
        struct_TORVATRO_Phase.SystemCrist = struct_TORVATRO_Phase.System_from_SpcGrp(struct_TORVATRO_Phase.Spatial_Grp)
        read_une_phase_dans_H5atex = struct_TORVATRO_Phase
    End Function


    ''' <summary>
    ''' Creates the group "/0_FILE HEADER" under the file root and writes five string datasets into
    ''' it. Destination Software and the two versions are fixed literals, the creation date comes
    ''' from LADATE, and Comments is empty. read_enetete_dans_H5atex reads the same five names back.
    ''' The group handle is closed after the last write.
    ''' </summary>
    Sub write_enetete_dans_H5atex(ByVal fileId As Long)
        Dim subgroupId As Long
        subgroupId = H5G.create(fileId, "/0_FILE HEADER", 0, 0, 0)
        hdf5_write_string_H5T_STRING(subgroupId, "Destination Software", "TORVATRO-SOFTWARE")
        hdf5_write_string_H5T_STRING(subgroupId, "Creation Date", LADATE)
        hdf5_write_string_H5T_STRING(subgroupId, "Software Version", "V5.00")
        hdf5_write_string_H5T_STRING(subgroupId, "File Format Version", "V1")
        hdf5_write_string_H5T_STRING(subgroupId, "Comments", "")
        H5G.close(subgroupId)
    End Sub

    ''' <summary>
    ''' Fills H5_file_header from the five header datasets. A missing dataset becomes "Not
    ''' specified" through the string helper, and only the two version reads are wrapped in Try.
    ''' </summary>
    Sub read_enetete_dans_H5atex(ByVal fileId As Long)
        H5_file_header.Destination_Software = hdf5_read_string_H5T_STRING(fileId, "/0_FILE HEADER/Destination Software")
        H5_file_header.ladate = hdf5_read_string_H5T_STRING(fileId, "/0_FILE HEADER/Creation Date")
        Try
            H5_file_header.Software_Version = hdf5_read_string_H5T_STRING(fileId, "/0_FILE HEADER/Software Version")
        Catch ex As Exception
            affichemessagemandatory("Software Version")
        End Try
        Try
            H5_file_header.File_Format_Version = hdf5_read_string_H5T_STRING(fileId, "/0_FILE HEADER/File Format Version")
        Catch ex As Exception
            affichemessagemandatory("File Format Version")
        End Try
        H5_file_header.Comments = hdf5_read_string_H5T_STRING(fileId, "/0_FILE HEADER/Comments")
    End Sub

    ''' <summary>
    ''' Decodes the same raw bytes with a series of encodings. Each result overwrites retval_str, so
    ''' only the last one, BigEndianUnicode, is returned. TrimEnd(Chr(0)) strips the NUL padding of
    ''' a fixed-length string. A missing dataset returns "Not specified".
    ''' </summary>
    Function hdf5_read_string_H5T_STRING_test(ByVal fileId As Long, ByVal datasetName As String) As String
        Dim retval_str As String = ""
        Dim dataSet As Long
        dataSet = H5D.open(fileId, datasetName)
        If dataSet < 0 Then
            retval_str = "Not specified"
            hdf5_read_string_H5T_STRING_test = retval_str
            Exit Function
        End If
        Dim type As Long = H5D.get_type(dataSet)
        Dim str_size As Integer = CInt(H5T.get_size(type))
        Dim data(0 To str_size - 1) As Byte
        Dim dataspace As Long = H5D.get_space(dataSet)
        Dim dataSize As Long = H5T.get_size(H5D.get_type(dataSet))
        Dim myData(0 To str_size - 1) As Byte
        ' The byte array is pinned so HDF5 can write into it through a raw address. The handle is
        ' freed after decoding.
        Dim dataHandle As GCHandle = GCHandle.Alloc(myData, GCHandleType.Pinned)
        If H5D.read(dataSet, type, 0, 0, 0, dataHandle.AddrOfPinnedObject) >= 0 Then
            retval_str = System.Text.Encoding.ASCII.GetString(myData).TrimEnd(Chr(0))
            retval_str = ConvertChrWStringToManagedString(retval_str)

            retval_str = System.Text.Encoding.Unicode.GetString(myData).TrimEnd(Chr(0))
            retval_str = ConvertChrWStringToManagedString(retval_str)

            retval_str = System.Text.Encoding.UTF8.GetString(myData).TrimEnd(Chr(0))
            retval_str = ConvertChrWStringToManagedString(retval_str)

            retval_str = System.Text.Encoding.UTF7.GetString(myData).TrimEnd(Chr(0))
            retval_str = ConvertChrWStringToManagedString(retval_str)

            retval_str = System.Text.Encoding.UTF8.GetString(myData).TrimEnd(Chr(0))
            retval_str = ConvertChrWStringToManagedString(retval_str)

            retval_str = System.Text.Encoding.UTF32.GetString(myData).TrimEnd(Chr(0))
            retval_str = ConvertChrWStringToManagedString(retval_str)

            retval_str = System.Text.Encoding.Default.GetString(myData).TrimEnd(Chr(0))
            retval_str = ConvertChrWStringToManagedString(retval_str)

            retval_str = System.Text.Encoding.BigEndianUnicode.GetString(myData).TrimEnd(Chr(0))
            retval_str = ConvertChrWStringToManagedString(retval_str)
        End If
        dataHandle.Free()
        hdf5_read_string_H5T_STRING_test = retval_str
    End Function


    ''' <summary>
    ''' Main string reader. The dataset's own type serves as the memory type, and its size is the
    ''' byte width of the string. A missing dataset returns "Not specified"; a failed read returns
    ''' "".
    ''' </summary>
    Function hdf5_read_string_H5T_STRING(ByVal fileId As Long, ByVal datasetName As String) As String
        Dim retval_str As String = ""
        Dim dataSet As Long
        dataSet = H5D.open(fileId, datasetName)
        If dataSet < 0 Then
            retval_str = "Not specified"
            hdf5_read_string_H5T_STRING = retval_str
            Exit Function
        End If
        Dim dataspace As Long = H5D.get_space(dataSet)
        Dim dataType As Long = H5D.get_type(dataSet)
        Dim str_size As Integer = CInt(H5T.get_size(dataType))
        ' One extra byte is allocated, and a 0 is written at offset str_size, so the buffer stays
        ' NUL-terminated even when the stored string fills its whole width. For width 8,
        ' "abcdefgh" still converts cleanly, and a NUL-padded "abc" converts to "abc" because
        ' PtrToStringAnsi stops at the first NUL.
        Dim Data As IntPtr = AllocHGlobal(str_size + 1)
        WriteByte(Data, str_size, 0)
        If H5D.read(dataSet, dataType, 0, 0, 0, Data) >= 0 Then
            retval_str = Runtime.InteropServices.Marshal.PtrToStringAnsi(Data)
        End If
        ' The unmanaged buffer is freed only after PtrToStringAnsi has copied it into a managed
        ' string. Then the type, space and dataset ids are closed.
        FreeHGlobal(Data)
        H5T.close(dataType)
        H5S.close(dataspace)
        H5D.close(dataSet)
        hdf5_read_string_H5T_STRING = retval_str
    End Function

    ''' <summary>
    ''' The element count is the product of the dataspace dims, and a scalar dataspace (rank 0)
    ''' gives empty dims and a count of 1. The whole dataset is read with its file type as the
    ''' memory type, so the bytes arrive unconverted. Only the first 4 bytes are decoded as a
    ''' Single, so the dataset must be stored as 32-bit float. Any exception in the body returns 0.
    ''' </summary>
    Public Function hdf5_read_single_H5T_NATIVE_FLOAT(ByRef fileId As Long, ByVal datasetname As String) As Single
        ' Rappel http://www.hdfgroup.org/HDF5/doc/UG/UG_frame13Datasets.html
        Try
            Dim dt_h5d As Long
            Dim dt_h5s As Long
            Dim b_h5t As Long
            Dim dtatom As Long
            dt_h5d = H5D.open(fileId, datasetname)
            dt_h5s = H5D.get_space(dt_h5d)
            b_h5t = H5D.get_type(dt_h5d)
            '-------------------
            Dim rank As Integer = H5S.get_simple_extent_ndims(dt_h5s)
            Dim aspacedims(rank - 1) As ULong
            Dim amaxdims(rank - 1) As ULong
            Dim indim As Integer
            H5S.get_simple_extent_dims(dt_h5s, aspacedims, amaxdims)
            Dim mysize As IntPtr = H5T.get_size(b_h5t)
            Dim sizetype As Integer = CType(mysize.ToInt32(), Integer)
            Dim index As Integer
            Dim nbatom As Integer = 1
            For index = 0 To aspacedims.Length - 1
                nbatom = nbatom * aspacedims(index)
            Next
            ' A VB array bound is its upper index, so this allocates nbatom*sizetype+1 bytes: dims
            ' [3] of 4-byte floats give 13 bytes, and element 0 is returned.
            Dim myData(nbatom * sizetype) As Byte
            ' Pinning gives HDF5 a fixed address to write into. The handle is freed right after
            ' the value is decoded.
            Dim dataHandle As GCHandle = GCHandle.Alloc(myData, GCHandleType.Pinned)
            dtatom = H5D.read(dt_h5d, b_h5t, 0, 0, 0, dataHandle.AddrOfPinnedObject)
            Dim retval_float As Single
            retval_float = BitConverter.ToSingle(myData, 0)
            dataHandle.Free()
            H5T.close(b_h5t)
            H5S.close(dt_h5s)
            H5D.close(dt_h5d)
            hdf5_read_single_H5T_NATIVE_FLOAT = retval_float
            Exit Function
        Catch
            hdf5_read_single_H5T_NATIVE_FLOAT = 0
        End Try
    End Function

    ''' <summary>
    ''' Same pattern as the float reader, but the first 8 bytes are decoded as a Double. Any
    ''' exception returns 0.
    ''' </summary>
    Public Function hdf5_read_double_H5T_NATIVE_DOUBLE(ByRef fileId As Long, ByVal datasetname As String) As Double
        ' Rappel http://www.hdfgroup.org/HDF5/doc/UG/UG_frame13Datasets.html
        Try
            Dim dt_h5d As Long
            Dim dt_h5s As Long
            Dim b_h5t As Long
            Dim dtatom As Long
            dt_h5d = H5D.open(fileId, datasetname)
            dt_h5s = H5D.get_space(dt_h5d)
            b_h5t = H5D.get_type(dt_h5d)
            '-------------------
            Dim rank As Integer = H5S.get_simple_extent_ndims(dt_h5s)
            Dim aspacedims(rank - 1) As ULong
            Dim amaxdims(rank - 1) As ULong
            Dim indim As Integer
            H5S.get_simple_extent_dims(dt_h5s, aspacedims, amaxdims)
            Dim mysize As IntPtr = H5T.get_size(b_h5t)
            Dim sizetype As Integer = CType(mysize.ToInt32(), Integer)
            Dim index As Integer
            Dim nbatom As Integer = 1
            For index = 0 To aspacedims.Length - 1
                nbatom = nbatom * aspacedims(index)
            Next
            Dim myData(nbatom * sizetype) As Byte
            Dim dataHandle As GCHandle = GCHandle.Alloc(myData, GCHandleType.Pinned)
            dtatom = H5D.read(dt_h5d, b_h5t, 0, 0, 0, dataHandle.AddrOfPinnedObject)
            Dim retval_double As Double
            retval_double = BitConverter.ToDouble(myData, 0)
            dataHandle.Free()
            H5T.close(b_h5t)
            H5S.close(dt_h5s)
            H5D.close(dt_h5d)
            hdf5_read_double_H5T_NATIVE_DOUBLE = retval_double
            Exit Function
        Catch
            hdf5_read_double_H5T_NATIVE_DOUBLE = 0
        End Try
    End Function
    ''' <summary>
    ''' Same pattern, with the first 4 bytes decoded as Int32. The 0 returned on an exception is
    ''' what the phase reader treats as "no elements", "no positions" or "unknown space group".
    ''' </summary>
    Public Function hdf5_read_integer_H5T_NATIVE_INT(ByRef fileId As Long, ByVal datasetname As String) As Integer
        Try
            Dim dt_h5d As Long
            Dim dt_h5s As Long
            Dim b_h5t As Long
            Dim dtatom As Long
            dt_h5d = H5D.open(fileId, datasetname)
            dt_h5s = H5D.get_space(dt_h5d)
            b_h5t = H5D.get_type(dt_h5d)
            '-------------------
            Dim rank As Integer = H5S.get_simple_extent_ndims(dt_h5s)
            Dim aspacedims(rank - 1) As ULong
            Dim amaxdims(rank - 1) As ULong
            Dim indim As Integer
            H5S.get_simple_extent_dims(dt_h5s, aspacedims, amaxdims)
            Dim mysize As IntPtr = H5T.get_size(b_h5t)
            Dim sizetype As Integer = CType(mysize.ToInt32(), Integer)
            Dim index As Integer
            Dim nbatom As Integer = 1
            For index = 0 To aspacedims.Length - 1
                nbatom = nbatom * aspacedims(index)
            Next
            Dim myData(nbatom * sizetype) As Byte
            Dim dataHandle As GCHandle = GCHandle.Alloc(myData, GCHandleType.Pinned)
            dtatom = H5D.read(dt_h5d, b_h5t, 0, 0, 0, dataHandle.AddrOfPinnedObject)
            Dim retval_integer As Integer
            retval_integer = BitConverter.ToInt32(myData, 0)
            dataHandle.Free()
            H5T.close(b_h5t)
            H5S.close(dt_h5s)
            H5D.close(dt_h5d)
            hdf5_read_integer_H5T_NATIVE_INT = retval_integer
            Exit Function
        Catch
            hdf5_read_integer_H5T_NATIVE_INT = 0
        End Try
    End Function

    ''' <summary>
    ''' Same buffer pattern, but only the first byte of the pinned array, taken through
    ''' dataHandle.Target, is inspected. Only a value of 1 gives True; every other value, or an
    ''' exception, gives False.
    ''' </summary>
    Public Function hdf5_read_boolean_H5T_NATIVE_HBOOL(ByRef fileId As Long, ByVal datasetname As String) As Boolean
        Try
            Dim dt_h5d As Long
            Dim dt_h5s As Long
            Dim b_h5t As Long
            Dim dtatom As Long
            dt_h5d = H5D.open(fileId, datasetname)
            dt_h5s = H5D.get_space(dt_h5d)
            b_h5t = H5D.get_type(dt_h5d)
            '-------------------
            Dim rank As Integer = H5S.get_simple_extent_ndims(dt_h5s)
            Dim aspacedims(rank - 1) As ULong
            Dim amaxdims(rank - 1) As ULong
            Dim indim As Integer
            H5S.get_simple_extent_dims(dt_h5s, aspacedims, amaxdims)
            Dim mysize As IntPtr = H5T.get_size(b_h5t)
            Dim sizetype As Integer = CType(mysize.ToInt32(), Integer)
            Dim index As Integer
            Dim nbatom As Integer = 1
            For index = 0 To aspacedims.Length - 1
                nbatom = nbatom * aspacedims(index)
            Next
            Dim myData(nbatom * sizetype) As Byte
            Dim dataHandle As GCHandle = GCHandle.Alloc(myData, GCHandleType.Pinned)
            dtatom = H5D.read(dt_h5d, b_h5t, 0, 0, 0, dataHandle.AddrOfPinnedObject)
            Dim retval_integer As Integer
            retval_integer = dataHandle.Target(0)
            dataHandle.Free()
            H5T.close(b_h5t)
            H5S.close(dt_h5s)
            H5D.close(dt_h5d)
            hdf5_read_boolean_H5T_NATIVE_HBOOL = False
            If retval_integer = 1 Then hdf5_read_boolean_H5T_NATIVE_HBOOL = True
            Exit Function
        Catch
            hdf5_read_boolean_H5T_NATIVE_HBOOL = False
        End Try
    End Function

    ''' <summary>
    ''' Same pattern, with the first 8 bytes decoded as Int64. Any exception returns 0.
    ''' </summary>
    Public Function hdf5_read_Long_H5T_NATIVE_INT64(ByRef fileId As Long, ByVal datasetname As String) As Long
        Try
            Dim dt_h5d As Long
            Dim dt_h5s As Long
            Dim b_h5t As Long
            Dim dtatom As Long
            dt_h5d = H5D.open(fileId, datasetname)
            dt_h5s = H5D.get_space(dt_h5d)
            b_h5t = H5D.get_type(dt_h5d)
            '-------------------
            Dim rank As Integer = H5S.get_simple_extent_ndims(dt_h5s)
            Dim aspacedims(rank - 1) As ULong
            Dim amaxdims(rank - 1) As ULong
            Dim indim As Integer
            H5S.get_simple_extent_dims(dt_h5s, aspacedims, amaxdims)
            Dim mysize As IntPtr = H5T.get_size(b_h5t)
            Dim sizetype As Integer = CType(mysize.ToInt32(), Integer)
            Dim index As Integer
            Dim nbatom As Integer = 1
            For index = 0 To aspacedims.Length - 1
                nbatom = nbatom * aspacedims(index)
            Next
            Dim myData(nbatom * sizetype) As Byte
            Dim dataHandle As GCHandle = GCHandle.Alloc(myData, GCHandleType.Pinned)
            dtatom = H5D.read(dt_h5d, b_h5t, 0, 0, 0, dataHandle.AddrOfPinnedObject)
            Dim retval_integer As Long
            retval_integer = BitConverter.ToInt64(myData, 0)
            dataHandle.Free()
            H5T.close(b_h5t)
            H5S.close(dt_h5s)
            H5D.close(dt_h5d)
            hdf5_read_Long_H5T_NATIVE_INT64 = retval_integer
            Exit Function
        Catch
            hdf5_read_Long_H5T_NATIVE_INT64 = 0
        End Try
    End Function

    ''' <summary>
    ''' Reads with H5T.NATIVE_FLOAT as the memory type, so HDF5 converts the stored numeric type to
    ''' Single. The array length is the product of all dims, so data of rank 2 or more comes back
    ''' flattened. A missing dataset returns the sentinel {999}.
    ''' </summary>
    Function hdf5_read_single_H5T_NATIVE_FLOAT_1Darray(ByVal fileId As Long, ByVal datasetname As String) As Single()
        ' Rappel http://www.hdfgroup.org/HDF5/doc/UG/UG_frame13Datasets.html
        Dim dataSet As Long
        dataSet = H5D.open(fileId, datasetname)
        If dataSet < 0 Then
            hdf5_read_single_H5T_NATIVE_FLOAT_1Darray = {999}
            Exit Function
        End If
        Dim dataSpace As Long = H5D.get_space(dataSet)
        Dim dataDim() As ULong
        ReDim dataDim(H5S.get_simple_extent_ndims(dataSpace) - 1)
        H5S.get_simple_extent_dims(dataSpace, dataDim, Nothing)
        ' hdf5_element_count gives the total number of elements, so dims [2, 3] give a 6-element
        ' array with upper bound 5.
        Dim myData(hdf5_element_count(dataDim) - 1) As Single
        Dim dataHandle As GCHandle = GCHandle.Alloc(myData, GCHandleType.Pinned)
        Dim hPtr As IntPtr = dataHandle.AddrOfPinnedObject()
        Dim errcode As Integer
        errcode = H5D.read(dataSet, H5T.NATIVE_FLOAT, 0, 0, 0, hPtr)
        dataHandle.Free()
        H5S.close(dataSpace)
        H5D.close(dataSet)
        hdf5_read_single_H5T_NATIVE_FLOAT_1Darray = myData
    End Function


    ''' <summary>
    ''' Integer counterpart of the float array reader, using H5T.NATIVE_INT and the same {999}
    ''' sentinel. The phase color depends on that sentinel having length 1.
    ''' </summary>
    Function hdf5_read_integer_H5T_NATIVE_INT_1Darray(ByRef fileId As Long, ByVal datasetname As String) As Integer()
        ' Rappel http://www.hdfgroup.org/HDF5/doc/UG/UG_frame13Datasets.html
        Dim dataSet As Long
        dataSet = H5D.open(fileId, datasetname)
        If dataSet < 0 Then
            hdf5_read_integer_H5T_NATIVE_INT_1Darray = {999}
            Exit Function
        End If
        Dim dataSpace As Long = H5D.get_space(dataSet)
        Dim dataDim() As ULong
        ReDim dataDim(H5S.get_simple_extent_ndims(dataSpace) - 1)
        H5S.get_simple_extent_dims(dataSpace, dataDim, Nothing)
        Dim myData(hdf5_element_count(dataDim) - 1) As Integer
        Dim dataHandle As GCHandle = GCHandle.Alloc(myData, GCHandleType.Pinned)
        Dim hPtr As IntPtr = dataHandle.AddrOfPinnedObject()
        Dim errcode As Integer
        errcode = H5D.read(dataSet, H5T.NATIVE_INT, 0, 0, 0, hPtr)
        dataHandle.Free()
        H5S.close(dataSpace)
        H5D.close(dataSet)
        hdf5_read_integer_H5T_NATIVE_INT_1Darray = myData
    End Function

    ''' <summary>
    ''' Reads the dataset as unsigned bytes through H5T.NATIVE_UINT8. A missing dataset returns the
    ''' one-element sentinel {255}.
    ''' </summary>
    Function hdf5_read_bytes_H5T_NATIVE_UINT8_1Darray(ByRef fileId As Long, ByVal datasetname As String) As Byte()
        ' Rappel http://www.hdfgroup.org/HDF5/doc/UG/UG_frame13Datasets.html
        Dim dataSet As Long
        dataSet = H5D.open(fileId, datasetname)
        If dataSet < 0 Then
            hdf5_read_bytes_H5T_NATIVE_UINT8_1Darray = {255}
            Exit Function
        End If
        Dim dataSpace As Long = H5D.get_space(dataSet)
        Dim dataDim() As ULong
        ReDim dataDim(H5S.get_simple_extent_ndims(dataSpace) - 1)
        H5S.get_simple_extent_dims(dataSpace, dataDim, Nothing)
        Dim myData(hdf5_element_count(dataDim) - 1) As Byte
        Dim dataHandle As GCHandle = GCHandle.Alloc(myData, GCHandleType.Pinned)
        Dim hPtr As IntPtr = dataHandle.AddrOfPinnedObject()
        Dim errcode As Integer
        errcode = H5D.read(dataSet, H5T.NATIVE_UINT8, 0, 0, 0, hPtr)
        dataHandle.Free()
        H5S.close(dataSpace)
        H5D.close(dataSet)
        hdf5_read_bytes_H5T_NATIVE_UINT8_1Darray = myData
    End Function

    ''' <summary>
    ''' Returns a WPF color, unlike the System.Drawing colors used in the phase reader. A missing
    ''' dataset gives opaque black. Otherwise the first four bytes are taken in A, R, G, B order, so
    ''' [255, 10, 20, 30] becomes alpha 255 with RGB (10, 20, 30).
    ''' </summary>
    Function hdf5_read_colorbytes_H5T_NATIVE_UINT8_1Darray(ByRef fileId As Long, ByVal datasetname As String) As Windows.Media.Color
        ' Rappel http://www.hdfgroup.org/HDF5/doc/UG/UG_frame13Datasets.html
        Dim dataSet As Long
        dataSet = H5D.open(fileId, datasetname)
        Dim dataColor As Windows.Media.Color
        If dataSet < 0 Then
            dataColor.A = 255
            dataColor.R = 0
            dataColor.G = 0
            dataColor.B = 0
            hdf5_read_colorbytes_H5T_NATIVE_UINT8_1Darray = dataColor
            Exit Function
        End If
        Dim dataSpace As Long = H5D.get_space(dataSet)
        Dim dataDim() As ULong
        ReDim dataDim(H5S.get_simple_extent_ndims(dataSpace) - 1)
        H5S.get_simple_extent_dims(dataSpace, dataDim, Nothing)
        Dim myData(hdf5_element_count(dataDim) - 1) As Byte
        Dim dataHandle As GCHandle = GCHandle.Alloc(myData, GCHandleType.Pinned)
        Dim hPtr As IntPtr = dataHandle.AddrOfPinnedObject()
        Dim errcode As Integer
        errcode = H5D.read(dataSet, H5T.NATIVE_UINT8, 0, 0, 0, hPtr)
        dataHandle.Free()
        H5S.close(dataSpace)
        H5D.close(dataSet)
        dataColor.A = myData(0)
        dataColor.R = myData(1)
        dataColor.G = myData(2)
        dataColor.B = myData(3)
        hdf5_read_colorbytes_H5T_NATIVE_UINT8_1Darray = dataColor
    End Function

    ''' <summary>
    ''' A missing dataset returns {999} like the other array readers, but a failed dataspace query
    ''' or a failed read throws. The dataset is closed before the throw.
    ''' </summary>
    Public Function hdf5_read_double_H5T_NATIVE_DOUBLE_1Darray(ByRef fileId As Long, ByVal datasetname As String) As Double()
        ' Rappel http://www.hdfgroup.org/HDF5/doc/UG/UG_frame13Datasets.html
        Dim dataSet As Long
        ' Ouvrir le dataset
        dataSet = H5D.open(fileId, datasetname)
        If dataSet < 0 Then
            hdf5_read_double_H5T_NATIVE_DOUBLE_1Darray = {999}
            Exit Function
        End If
        ' Obtenir l'espace des données
        Dim dataSpace As Long = H5D.get_space(dataSet)
        If dataSpace < 0 Then
            H5D.close(dataSet) ' Fermer le dataset en cas d'erreur
            Throw New Exception("Erreur lors de l'obtention de l'espace des données.")
        End If
        ' Obtenir les dimensions des données
        Dim dataDim() As ULong
        ReDim dataDim(H5S.get_simple_extent_ndims(dataSpace) - 1)
        H5S.get_simple_extent_dims(dataSpace, dataDim, Nothing)
        ' Préparer un tableau pour recevoir les données
        Dim myData(hdf5_element_count(dataDim) - 1) As Double
        Dim dataHandle As GCHandle = GCHandle.Alloc(myData, GCHandleType.Pinned)
        ' Finally frees the pin and closes both ids whether or not the read throws, so no handle
        ' outlives the call.
        Try
            ' Lire les données
            If H5D.read(dataSet, H5T.NATIVE_DOUBLE, 0, 0, 0, dataHandle.AddrOfPinnedObject()) < 0 Then
                Throw New Exception("Erreur lors de la lecture des données du dataset.")
            End If
        Finally
            dataHandle.Free()
            ' Fermer les identifiants pour libérer les ressources
            H5S.close(dataSpace)
            H5D.close(dataSet)
        End Try
        hdf5_read_double_H5T_NATIVE_DOUBLE_1Darray = myData
    End Function

    ''' <summary>
    ''' Multiplies the dims to get the element count; empty dims, as from a scalar dataspace, give
    ''' 1, and [4, 5] gives 20. CInt throws an OverflowException when the product exceeds
    ''' Integer.MaxValue.
    ''' </summary>
    Private Function hdf5_element_count(ByVal dataDim() As ULong) As Integer
        Dim total As ULong = 1
        For Each d As ULong In dataDim
            total = total * d
        Next
        Return CInt(total)
    End Function

End Module
