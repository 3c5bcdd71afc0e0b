' Stores and retrieves three kinds of records, ORLI, CLMN and VPSC, as HDF5 groups named
' "<index>_<type>" at the root of a file, such as "/3_CLMN". Each writer receives a file id that
' the caller has already opened, builds a group tree under it with H5G.create, writes every value
' as a dataset through the hdf5_write_* helpers, and closes each group it created while leaving
' the file itself open. Each reader instead opens the file by name, builds full paths from the
' record name, fills a new object through the matching hdf5_read_* helpers and ends with
' H5_CloseAllObjects. All three records carry a HEADER group with the phase under PHASES/1. ORLI
' and CLMN add a DATA group, CLMN adds EXP_POLE_FIGURE, and VPSC adds simulation parameters,
' per-step RESULTS and MOVIE image lists. A reader finds a value only when it uses exactly the
' path and dataset name its writer used.
Imports HDF.PInvoke
Imports Accord.Imaging

Imports System.IO

Partial Module TORVATRO_HDF5

    ''' <summary>
    ''' Write a ORLI data in the hdf5 file
    ''' </summary>
    Public Sub write_torvatro_hdf5_ORLI(ByVal fileId As Int64, ByVal lORLI As ORLI, ByVal lindex As Integer)

        ' write_basic is set to True and never changed in this method, so every section guarded by
        ' it runs; the If blocks only group the sections.
        Dim write_basic As Boolean = True

        ' s'il n'y a pas de numéro spécifié, on crée un indissociable = nombre de groupes racine
        If lindex < 0 Then
            ' A negative lindex means no index was given, so one is derived from the names of the
            ' groups already at the root "/" of the open file.
            Dim liste_groupe_racine As New List(Of String)
            ListerGroupesRacineHDF5_id(fileId, "/", liste_groupe_racine)
            ' get_last_number_listgroup turns the collected root group names into the index; a
            ' zero or positive lindex skips this block and is used as given.
            lindex = get_last_number_listgroup(liste_groupe_racine)
        End If

        ' The index becomes the numeric prefix of the group name: with lindex = 3 the group is
        ' "/3_ORLI". If a group with that name already exists at the root, H5G.create fails and
        ' returns a negative id, which the following writes then receive. A caller passing an
        ' explicit index must therefore choose one not yet used for this type.
        Dim indissociable As Integer = lindex
        ' The type suffix lets records of different kinds share one index, so "/3_ORLI" and
        ' "/3_CLMN" can coexist; a reader is given the whole name, such as "3_ORLI", as
        ' nomdudataset.
        Dim The_EchanType As String = "ORLI"

        ' Create ORLI Group at the root of the flat file = /1_ORLI
        Dim group_id_number_orli As Int64 = H5G.create(fileId, "/" + indissociable.ToString + "_" + The_EchanType, H5P.DEFAULT, H5P.DEFAULT, H5P.DEFAULT)

        ' write HEADER content
        If write_basic Then
            ' HEADER holds the scalar description of the record; the reader addresses each value
            ' as "/<name>/HEADER/<dataset>".
            Dim group_id_HEADER As Int64 = H5G.create(group_id_number_orli, "HEADER", H5P.DEFAULT, H5P.DEFAULT, H5P.DEFAULT)
            ' Attributes cannot be written, because of the HDF5 plugin filter mechanism installed under the form of dlls 
            hdf5_write_string_H5T_STRING(group_id_HEADER, "Origine", lORLI.Origine)
            ' nbpoint_orli is stored under the key "Nb_Orientations", the key
            ' read_torvatro_hdf5_ORLI looks up; nothing here checks it against the length of the
            ' DATA arrays.
            hdf5_write_integer_H5T_NATIVE_INT32(group_id_HEADER, "Nb_Orientations", lORLI.nbpoint_orli)

            If write_basic Then
                ' write the phases in the current group
                Dim group_id_PHASES As Int64 = H5G.create(group_id_HEADER, "PHASES", H5P.DEFAULT, H5P.DEFAULT, H5P.DEFAULT)
                ' The phase goes into a group named "1" under HEADER/PHASES. The reader passes the
                ' HEADER path and the number 1 to read_une_phase_dans_H5atex, so this name and
                ' that number must stay in step.
                write_une_phase_dans_H5atex(group_id_PHASES, "1", lORLI.laphase)
                ' Groups are closed innermost first, PHASES before HEADER and every child before
                ' the record group, mirroring the order of the creates.
                H5G.close(group_id_PHASES)
            End If
            H5G.close(group_id_HEADER)
        End If

        ' write the DATAs
        If write_basic Then
            ' DATA holds one 1-D float dataset per quantity, each written with the length of its
            ' own array, so the arrays are not forced to have equal sizes.
            Dim group_id_DATA As Int64 = H5G.create(group_id_number_orli, "DATA", H5P.DEFAULT, H5P.DEFAULT, H5P.DEFAULT)
            ' Orientation reconstituée du biphasé
            hdf5_write_single_H5T_NATIVE_FLOAT_1Darray(group_id_DATA, "phi1", lORLI.phi1)
            hdf5_write_single_H5T_NATIVE_FLOAT_1Darray(group_id_DATA, "phi0", lORLI.phi0)
            hdf5_write_single_H5T_NATIVE_FLOAT_1Darray(group_id_DATA, "phi2", lORLI.phi2)
            ' Volume fraction of the microstructural state
            hdf5_write_single_H5T_NATIVE_FLOAT_1Darray(group_id_DATA, "volume fraction", lORLI.volfrac)
            ' The five channel arrays are stored as "Channel 1" to "Channel 5", with a space
            ' before the digit, and the reader uses the same spellings.
            hdf5_write_single_H5T_NATIVE_FLOAT_1Darray(group_id_DATA, "Channel 1", lORLI.C1)
            hdf5_write_single_H5T_NATIVE_FLOAT_1Darray(group_id_DATA, "Channel 2", lORLI.C2)
            hdf5_write_single_H5T_NATIVE_FLOAT_1Darray(group_id_DATA, "Channel 3", lORLI.C3)
            hdf5_write_single_H5T_NATIVE_FLOAT_1Darray(group_id_DATA, "Channel 4", lORLI.C4)
            hdf5_write_single_H5T_NATIVE_FLOAT_1Darray(group_id_DATA, "Channel 5", lORLI.C5)
            ' DATA is closed before the record group so that every handle opened by this method is
            ' released before it returns.
            H5G.close(group_id_DATA)
        End If

        ' Close the ORLI group
        H5G.close(group_id_number_orli)

    End Sub

    ''' <summary>
    ''' Read a ORLI dataset from the hdf5 file
    ''' </summary>
    Public Function read_torvatro_hdf5_ORLI(ByVal filename As String, ByVal nomdudataset As String, ByVal read_imagelist As Boolean) As ORLI

        ' Ouverture du File
        Dim fileId As Int64 = HDF5Compat.H5FOpenUTF8(filename, H5F.ACC_RDONLY, H5P.DEFAULT)
        ' The file is opened with H5F.ACC_RDONLY, so reading needs no write access to it.
        Dim lEbsd As New TORVATRO.EBSD
        ' lread_ok is an Integer set to 1 and never changed; Visual Basic treats a nonzero Integer
        ' in an If as True, so both the HEADER and DATA blocks run.
        Dim lread_ok As Integer = 1

        ' rootPath has a slash at both ends so that a group name and then a dataset name can be
        ' appended directly: with nomdudataset "3_ORLI" it is "/3_ORLI/".
        Dim rootPath As String = "/" + nomdudataset + "/"
        Dim Groupe_ As String = ""
        Dim attr_dset_ As String = ""
        ' path_attr_name is rebuilt from rootPath, Groupe_ and attr_dset_ before each block, and
        ' the dataset name is appended at each read call.
        Dim path_attr_name As String = rootPath + Groupe_ + attr_dset_

        ' Fields that are not read below keep the values a new ORLI gives them.
        Dim lORLI As New ORLI

        '-----------------------------------------------------------------------
        'HEADER
        read_enetete_dans_H5atex(fileId)
        '-----------------------------------------------------------------------

        If lread_ok Then
            Groupe_ = "HEADER" + "/"
            attr_dset_ = ""
            ' For the "3_ORLI" example this gives "/3_ORLI/HEADER/", so the next call reads
            ' "/3_ORLI/HEADER/Origine".
            path_attr_name = rootPath + Groupe_ + attr_dset_
            lORLI.Origine = hdf5_read_string_H5T_STRING(fileId, path_attr_name + "Origine")

            lORLI.nbpoint_orli = hdf5_read_integer_H5T_NATIVE_INT(fileId, path_attr_name + "Nb_Orientations")

            ' read_une_phase_dans_H5atex receives the HEADER path and the phase number 1, matching
            ' the PHASES/1 group that write_torvatro_hdf5_ORLI creates.
            lORLI.laphase = read_une_phase_dans_H5atex(fileId, path_attr_name, 1)

        End If

        '-----------------------------------------------------------------------
        'DATA

        If lread_ok Then
            Groupe_ = "DATA" + "/"
            attr_dset_ = ""
            ' Switches the base path to "/3_ORLI/DATA/" for the array reads.
            path_attr_name = rootPath + Groupe_ + attr_dset_

            ' Each array takes the length stored in its dataset; this reader does not compare it
            ' with nbpoint_orli or with the other arrays.
            lORLI.phi1 = hdf5_read_single_H5T_NATIVE_FLOAT_1Darray(fileId, path_attr_name + "phi1")
            lORLI.phi0 = hdf5_read_single_H5T_NATIVE_FLOAT_1Darray(fileId, path_attr_name + "phi0")
            lORLI.phi2 = hdf5_read_single_H5T_NATIVE_FLOAT_1Darray(fileId, path_attr_name + "phi2")

            ' "volume fraction" contains a space and must match the writer's dataset name exactly.
            lORLI.volfrac = hdf5_read_single_H5T_NATIVE_FLOAT_1Darray(fileId, path_attr_name + "volume fraction")

            lORLI.C1 = hdf5_read_single_H5T_NATIVE_FLOAT_1Darray(fileId, path_attr_name + "Channel 1")
            lORLI.C2 = hdf5_read_single_H5T_NATIVE_FLOAT_1Darray(fileId, path_attr_name + "Channel 2")
            lORLI.C3 = hdf5_read_single_H5T_NATIVE_FLOAT_1Darray(fileId, path_attr_name + "Channel 3")
            lORLI.C4 = hdf5_read_single_H5T_NATIVE_FLOAT_1Darray(fileId, path_attr_name + "Channel 4")
            lORLI.C5 = hdf5_read_single_H5T_NATIVE_FLOAT_1Darray(fileId, path_attr_name + "Channel 5")

        End If
        ' The file was opened by this function, so it is closed here before the object is
        ' returned; the writers, by contrast, leave their fileId open for the caller.
        H5_CloseAllObjects(fileId)
        Return lORLI
    End Function

    ''' <summary>
    ''' Write a CLMN data in the hdf5 file
    ''' </summary>
    Public Sub write_torvatro_hdf5_CLMN(ByVal fileId As Int64, ByVal lCLMN As CLMN, ByVal lindex As Integer)

        ' As in the ORLI writer, this flag is always True, so the HEADER, DATA and, when figures
        ' exist, EXP_POLE_FIGURE sections all run.
        Dim write_basic As Boolean = True

        ' s'il n'y a pas de numéro spécifié, on crée un indissociable = nombre de groupes racine
        If lindex < 0 Then
            Dim liste_groupe_racine As New List(Of String)
            ListerGroupesRacineHDF5_id(fileId, "/", liste_groupe_racine)
            ' Same index rule as the ORLI writer: a negative lindex is replaced by the value
            ' get_last_number_listgroup derives from the root group names.
            lindex = get_last_number_listgroup(liste_groupe_racine)
        End If

        ' With lindex = 2 the record group becomes "/2_CLMN".
        Dim indissociable As Integer = lindex
        Dim The_EchanType As String = "CLMN"

        ' Create the CLMN Group at the root of the flat file = /1_CLMN
        Dim group_id_CLMN As Int64 = H5G.create(fileId, "/" + indissociable.ToString + "_" + The_EchanType, H5P.DEFAULT, H5P.DEFAULT, H5P.DEFAULT)

        ' write HEADER content
        If write_basic Then
            Dim group_id_HEADER As Int64 = H5G.create(group_id_CLMN, "HEADER", H5P.DEFAULT, H5P.DEFAULT, H5P.DEFAULT)
            ' Attributes cannot be written, because of the HDF5 plugin filter mechanism installed under the form of dlls 

            hdf5_write_string_H5T_STRING(group_id_HEADER, "Data Origine", lCLMN.Origine)
            ' Lmaxp, lmaxpp and lmaxi are 32-bit integer datasets whose names differ in case; HDF5
            ' names are case-sensitive, so the reader must use these exact spellings.
            hdf5_write_integer_H5T_NATIVE_INT32(group_id_HEADER, "Lmaxp", lCLMN.Lmaxp)
            hdf5_write_integer_H5T_NATIVE_INT32(group_id_HEADER, "lmaxpp", lCLMN.lmaxpp)
            hdf5_write_integer_H5T_NATIVE_INT32(group_id_HEADER, "lmaxi", lCLMN.lmaxi)
            ' Boxing is stored with the HDF5 native hbool type and read back with the matching
            ' boolean reader.
            hdf5_write_boolean_H5T_NATIVE_HBOOL(group_id_HEADER, "Boxing", lCLMN.Boxing)
            ' Box_Size and Isotropic_Part are scalar floats, written through the scalar writer
            ' rather than the 1-D array writer.
            hdf5_write_single_H5T_NATIVE_FLOAT(group_id_HEADER, "Box_Size", lCLMN.Box_Size)
            hdf5_write_single_H5T_NATIVE_FLOAT(group_id_HEADER, "Isotropic_Part", lCLMN.Isotropic_Part)

            If write_basic Then
                ' write the phases in the current group
                Dim group_id_PHASES As Int64 = H5G.create(group_id_HEADER, "PHASES", H5P.DEFAULT, H5P.DEFAULT, H5P.DEFAULT)
                ' The CLMN phase field is la_phase, whereas ORLI and VPSC use laphase; in every
                ' case it lands under HEADER/PHASES/1.
                write_une_phase_dans_H5atex(group_id_PHASES, "1", lCLMN.la_phase)
                H5G.close(group_id_PHASES)
            End If

            H5G.close(group_id_HEADER)

        End If

        ' write the DATAs
        If write_basic Then
            Dim group_id_DATA As Int64 = H5G.create(group_id_CLMN, "DATA", H5P.DEFAULT, H5P.DEFAULT, H5P.DEFAULT)

            ' The real and imaginary parts are stored as separate float arrays, CLMN_R and CLMN_I,
            ' and likewise Spectre_Reel and Spectre_Imag; the reader restores each pair under the
            ' same names.
            hdf5_write_single_H5T_NATIVE_FLOAT_1Darray(group_id_DATA, "CLMN_R", lCLMN.CLMN_R)
            hdf5_write_single_H5T_NATIVE_FLOAT_1Darray(group_id_DATA, "CLMN_I", lCLMN.CLMN_I)
            hdf5_write_single_H5T_NATIVE_FLOAT_1Darray(group_id_DATA, "Spectre_Reel", lCLMN.Spectre_Reel)
            hdf5_write_single_H5T_NATIVE_FLOAT_1Darray(group_id_DATA, "Spectre_Imag", lCLMN.Spectre_Imag)
            ' Nb_Iteration is a scalar integer stored in DATA alongside the arrays.
            hdf5_write_integer_H5T_NATIVE_INT32(group_id_DATA, "Nb_Iteration", lCLMN.Nb_Iteration)

            ' An exception while writing Sum_Neg_Values is dropped so that Fdeg_Max and Fdeg_Min
            ' are still written. The dataset can then be absent, yet read_torvatro_hdf5_CLMN reads
            ' "Sum_Neg_Values" with no such guard.
            Try
                hdf5_write_single_H5T_NATIVE_FLOAT_1Darray(group_id_DATA, "Sum_Neg_Values", lCLMN.Sum_Neg_Values)
            Catch ex As Exception

            End Try
            ' Fdeg_Max and Fdeg_Min are single scalar floats, not arrays, and are read back with
            ' the scalar reader.
            hdf5_write_single_H5T_NATIVE_FLOAT(group_id_DATA, "Fdeg_Max", lCLMN.Fdeg_Max)
            hdf5_write_single_H5T_NATIVE_FLOAT(group_id_DATA, "Fdeg_Min", lCLMN.Fdeg_Min)

            H5G.close(group_id_DATA)
        End If

        ' write the EXP_POLE_FIGURE group
        ' A CLMN dataset has either no EXP_POLE_FIGURE group, or one holding the dataset "Nb_Fig_Exp",
        ' necessary for the reading, and one group per experimental pole figure, named
        ' "Exp. Pole Figure1" to "Exp. Pole FigureN", each containing the data of that pole figure
        If write_basic AndAlso lCLMN.Nb_Fig_Exp > 0 Then
            ' Create the EXP_POLE_FIGURE Group = /1_CLMN/EXP_POLE_FIGURE/
            Dim group_id_EXP_POLE_FIGURE As Int64 = H5G.create(group_id_CLMN, "EXP_POLE_FIGURE", H5P.DEFAULT, H5P.DEFAULT, H5P.DEFAULT)

            ' Nb_Fig_Exp is written inside EXP_POLE_FIGURE before the per-figure groups; the
            ' reader uses it to size its arrays and to know how many figure groups to visit.
            hdf5_write_integer_H5T_NATIVE_INT32(group_id_EXP_POLE_FIGURE, "Nb_Fig_Exp", lCLMN.Nb_Fig_Exp)

            ' hkl, Exp_Max, Exp_Min, Rec_Max, Rec_Min, Rp and RP1 are indexed from 0 to Nb_Fig_Exp
            ' - 1, so each must hold at least Nb_Fig_Exp entries.
            For lg As Integer = 0 To lCLMN.Nb_Fig_Exp - 1
                ' Group names count from 1 while the arrays count from 0: with Nb_Fig_Exp = 3,
                ' entries 0, 1 and 2 go to "Exp. Pole Figure1", "Exp. Pole Figure2" and "Exp. Pole
                ' Figure3".
                Dim group_id_Figure As Int64 = H5G.create(group_id_EXP_POLE_FIGURE, "Exp. Pole Figure" + (lg + 1).ToString, H5P.DEFAULT, H5P.DEFAULT, H5P.DEFAULT)

                ' HKL is stored as a string dataset in each figure group, and the six values after
                ' it as scalar floats.
                hdf5_write_string_H5T_STRING(group_id_Figure, "HKL", lCLMN.hkl(lg))
                hdf5_write_single_H5T_NATIVE_FLOAT(group_id_Figure, "Exp_Max", lCLMN.Exp_Max(lg))
                hdf5_write_single_H5T_NATIVE_FLOAT(group_id_Figure, "Exp_Min", lCLMN.Exp_Min(lg))
                hdf5_write_single_H5T_NATIVE_FLOAT(group_id_Figure, "Rec_Max", lCLMN.Rec_Max(lg))
                hdf5_write_single_H5T_NATIVE_FLOAT(group_id_Figure, "Rec_Min", lCLMN.Rec_Min(lg))
                hdf5_write_single_H5T_NATIVE_FLOAT(group_id_Figure, "Rp", lCLMN.Rp(lg))
                hdf5_write_single_H5T_NATIVE_FLOAT(group_id_Figure, "RP1", lCLMN.RP1(lg))

                ' Each figure group is closed inside the loop, so handles do not accumulate across
                ' figures.
                H5G.close(group_id_Figure)
            Next
            ' Close the group EXP_POLE_FIGURE
            H5G.close(group_id_EXP_POLE_FIGURE)
        End If

        ' I close the whole group
        H5G.close(group_id_CLMN)

    End Sub

    ''' <summary>
    ''' Read a CLMN dataset from the hdf5 file
    ''' </summary>
    Public Function read_torvatro_hdf5_CLMN(ByVal filename As String, ByVal nomdudataset As String, ByVal read_imagelist As Boolean) As CLMN

        ' Ouverture du File
        Dim fileId As Int64 = HDF5Compat.H5FOpenUTF8(filename, H5F.ACC_RDONLY, H5P.DEFAULT)
        ' As in the ORLI reader, this nonzero Integer makes every If lread_ok block below run.
        Dim lread_ok As Integer = 1

        ' With nomdudataset "2_CLMN" this is "/2_CLMN/", the prefix of every path read below.
        Dim rootPath As String = "/" + nomdudataset + "/"
        Dim Groupe_ As String = ""
        Dim attr_dset_ As String = ""
        Dim path_attr_name As String = rootPath + Groupe_ + attr_dset_

        ' Fields not read below keep the values a new CLMN gives them.
        Dim lCLMN As New CLMN

        '-----------------------------------------------------------------------
        'HEADER
        read_enetete_dans_H5atex(fileId)
        '-----------------------------------------------------------------------

        If lread_ok Then
            Groupe_ = "HEADER" + "/"
            attr_dset_ = ""
            path_attr_name = rootPath + Groupe_ + attr_dset_
            ' The CLMN header keeps its origin under "Data Origine", whereas ORLI and VPSC use
            ' "Origine". The key must stay the same here and in write_torvatro_hdf5_CLMN.
            lCLMN.Origine = hdf5_read_string_H5T_STRING(fileId, path_attr_name + "Data Origine")
            ' The header integers are read back under the same case-sensitive names the writer
            ' used.
            lCLMN.Lmaxp = hdf5_read_integer_H5T_NATIVE_INT(fileId, path_attr_name + "Lmaxp")
            lCLMN.lmaxpp = hdf5_read_integer_H5T_NATIVE_INT(fileId, path_attr_name + "lmaxpp")
            lCLMN.lmaxi = hdf5_read_integer_H5T_NATIVE_INT(fileId, path_attr_name + "lmaxi")
            lCLMN.Boxing = hdf5_read_boolean_H5T_NATIVE_HBOOL(fileId, path_attr_name + "Boxing")
            lCLMN.Box_Size = hdf5_read_single_H5T_NATIVE_FLOAT(fileId, path_attr_name + "Box_Size")
            lCLMN.Isotropic_Part = hdf5_read_single_H5T_NATIVE_FLOAT(fileId, path_attr_name + "Isotropic_Part")
            ' The phase is read from HEADER/PHASES/1, as written by write_une_phase_dans_H5atex in
            ' the CLMN writer.
            lCLMN.la_phase = read_une_phase_dans_H5atex(fileId, path_attr_name, 1)
        End If

        '-----------------------------------------------------------------------
        'DATA

        If lread_ok Then
            Groupe_ = "DATA" + "/"
            attr_dset_ = ""
            path_attr_name = rootPath + Groupe_ + attr_dset_

            ' Each array takes the length stored in its dataset, so CLMN_R and CLMN_I are not
            ' checked against each other.
            lCLMN.CLMN_R = hdf5_read_single_H5T_NATIVE_FLOAT_1Darray(fileId, path_attr_name + "CLMN_R")
            lCLMN.CLMN_I = hdf5_read_single_H5T_NATIVE_FLOAT_1Darray(fileId, path_attr_name + "CLMN_I")
            lCLMN.Spectre_Reel = hdf5_read_single_H5T_NATIVE_FLOAT_1Darray(fileId, path_attr_name + "Spectre_Reel")
            lCLMN.Spectre_Imag = hdf5_read_single_H5T_NATIVE_FLOAT_1Darray(fileId, path_attr_name + "Spectre_Imag")
            ' Nb_Iteration is read back as a scalar integer from DATA.
            lCLMN.Nb_Iteration = hdf5_read_integer_H5T_NATIVE_INT(fileId, path_attr_name + "Nb_Iteration")
            lCLMN.Sum_Neg_Values = hdf5_read_single_H5T_NATIVE_FLOAT_1Darray(fileId, path_attr_name + "Sum_Neg_Values")
            lCLMN.Fdeg_Max = hdf5_read_single_H5T_NATIVE_FLOAT(fileId, path_attr_name + "Fdeg_Max")
            lCLMN.Fdeg_Min = hdf5_read_single_H5T_NATIVE_FLOAT(fileId, path_attr_name + "Fdeg_Min")
        End If

        ' EXP_POLE_FIGURE/Nb_Fig_Exp is always read here, although write_torvatro_hdf5_CLMN only
        ' creates that group when Nb_Fig_Exp is greater than 0.
        If lread_ok Then
            Groupe_ = "EXP_POLE_FIGURE" + "/"
            attr_dset_ = ""
            path_attr_name = rootPath + Groupe_ + attr_dset_
            ' Nb_Fig_Exp is read first because it sizes every array below and bounds the loop.
            lCLMN.Nb_Fig_Exp = hdf5_read_integer_H5T_NATIVE_INT(fileId, path_attr_name + "Nb_Fig_Exp")
            ' ReDim takes an upper bound: with Nb_Fig_Exp = 3 each array gets indices 0 to 2, and
            ' with 0 the bound is -1, which yields empty arrays and the loop below does not run.
            ReDim lCLMN.hkl(lCLMN.Nb_Fig_Exp - 1)
            ReDim lCLMN.Exp_Max(lCLMN.Nb_Fig_Exp - 1)
            ReDim lCLMN.Exp_Min(lCLMN.Nb_Fig_Exp - 1)
            ReDim lCLMN.Rec_Max(lCLMN.Nb_Fig_Exp - 1)
            ReDim lCLMN.Rec_Min(lCLMN.Nb_Fig_Exp - 1)
            ReDim lCLMN.Rp(lCLMN.Nb_Fig_Exp - 1)
            ReDim lCLMN.RP1(lCLMN.Nb_Fig_Exp - 1)
            ' Mirrors the writer's loop: index lg reads the group named with lg + 1.
            For lg As Integer = 0 To lCLMN.Nb_Fig_Exp - 1
                Groupe_ = "EXP_POLE_FIGURE" + "/"
                ' attr_dset_ holds a subgroup name with a trailing slash here, not a dataset,
                ' giving paths such as "/2_CLMN/EXP_POLE_FIGURE/Exp. Pole Figure1/HKL".
                attr_dset_ = "Exp. Pole Figure" + (lg + 1).ToString + "/"
                path_attr_name = rootPath + Groupe_ + attr_dset_
                lCLMN.hkl(lg) = hdf5_read_string_H5T_STRING(fileId, path_attr_name + "HKL")
                lCLMN.Exp_Max(lg) = hdf5_read_single_H5T_NATIVE_FLOAT(fileId, path_attr_name + "Exp_Max")
                lCLMN.Exp_Min(lg) = hdf5_read_single_H5T_NATIVE_FLOAT(fileId, path_attr_name + "Exp_Min")
                lCLMN.Rec_Max(lg) = hdf5_read_single_H5T_NATIVE_FLOAT(fileId, path_attr_name + "Rec_Max")
                lCLMN.Rec_Min(lg) = hdf5_read_single_H5T_NATIVE_FLOAT(fileId, path_attr_name + "Rec_Min")
                lCLMN.Rp(lg) = hdf5_read_single_H5T_NATIVE_FLOAT(fileId, path_attr_name + "Rp")
                lCLMN.RP1(lg) = hdf5_read_single_H5T_NATIVE_FLOAT(fileId, path_attr_name + "RP1")
            Next
        End If
        ' The file opened at the top of this function is closed here, after every read and before
        ' the object is returned.
        H5_CloseAllObjects(fileId)
        Return lCLMN
    End Function

    ''' <summary>
    ''' Ecriture de VPSC à partir du flat file
    ''' </summary>
    Public Sub write_torvatro_hdf5_VPSC(ByVal fileId As Int64, ByVal lVPSC As VPSC, ByVal lindex As Integer)

        ' Always True in this method, so the HEADER, parameter, RESULTS and MOVIE sections all
        ' run.
        Dim write_basic As Boolean = True

        ' i_step is declared at method level and serves as the counter of the RESULTS loop.
        Dim i_step As Integer

        ' s'il n'y a pas de numéro spécifié, on crée un indissociable = nombre de groupes racine
        If lindex < 0 Then
            Dim liste_groupe_racine As New List(Of String)
            ListerGroupesRacineHDF5_id(fileId, "/", liste_groupe_racine)
            ' Same index rule as the other writers: a negative lindex is replaced by a value
            ' derived from the root group names.
            lindex = get_last_number_listgroup(liste_groupe_racine)
        End If

        ' With lindex = 1 the record group becomes "/1_VPSC".
        Dim indissociable As Integer = lindex
        Dim The_EchanType As String = "VPSC"

        ' Create the VPSC Group at the root of the flat file = /1_VPSC
        Dim group_id_VPSC As Int64 = H5G.create(fileId, "/" + indissociable.ToString + "_" + The_EchanType, H5P.DEFAULT, H5P.DEFAULT, H5P.DEFAULT)

        ' write HEADER content
        If write_basic Then

            Dim group_id_HEADER As Int64 = H5G.create(group_id_VPSC, "HEADER", H5P.DEFAULT, H5P.DEFAULT, H5P.DEFAULT)
            ' Attributes cannot be written, because of the HDF5 plugin filter mechanism installed under the form of dlls 
            hdf5_write_integer_H5T_NATIVE_INT32(group_id_HEADER, "Nb Steps", lVPSC.Nb_Orli)
            ' The "Nb Steps" dataset written just above holds Nb_Orli, the same count that drives
            ' the RESULTS loop, so it matches the number of ORLI_k groups written below.
            hdf5_write_string_H5T_STRING(group_id_HEADER, "Origine", lVPSC.Origine)

            If write_basic Then

                ' write the phases in the current group
                Dim group_id_PHASES As Int64 = H5G.create(group_id_HEADER, "PHASES", H5P.DEFAULT, H5P.DEFAULT, H5P.DEFAULT)
                ' The VPSC phase is stored under HEADER/PHASES/1, the same layout as ORLI and
                ' CLMN.
                write_une_phase_dans_H5atex(group_id_PHASES, "1", lVPSC.laphase)
                H5G.close(group_id_PHASES)

            End If
            H5G.close(group_id_HEADER)
        End If

        ' Create the Global Parameters of Simulation Group at the root of the flat file = /1_VPSC/Global SIMULATION PARAMETRES
        If write_basic Then

            ' The group name contains spaces, "Global SIMULATION PARAMETRES", and any reader must
            ' use it verbatim.
            Dim group_id_Global_Simu_Param As Int64 = H5G.create(group_id_VPSC, "Global SIMULATION PARAMETRES", H5P.DEFAULT, H5P.DEFAULT, H5P.DEFAULT)

            hdf5_write_integer_H5T_NATIVE_INT32(group_id_Global_Simu_Param, "N_Increments", lVPSC.Lo_Parametre_Global_Simu.N_Increments)
            hdf5_write_single_H5T_NATIVE_FLOAT(group_id_Global_Simu_Param, "Rate_Sensitivite", lVPSC.Lo_Parametre_Global_Simu.Rate_Sensitivite)
            hdf5_write_single_H5T_NATIVE_FLOAT(group_id_Global_Simu_Param, "Alpha_Interaction", lVPSC.Lo_Parametre_Global_Simu.Alpha_Interaction)
            hdf5_write_integer_H5T_NATIVE_INT32(group_id_Global_Simu_Param, "Hardening_Type", lVPSC.Lo_Parametre_Global_Simu.Hardening_Type)
            ' Initial_Grain_Shape and Initial_Vel_Grad_Tensor go through the 2-D array writer, so
            ' their datasets keep both dimensions.
            hdf5_write_single_H5T_NATIVE_FLOAT_2Darray(group_id_Global_Simu_Param, "Initial_Grain_Shape", lVPSC.Lo_Parametre_Global_Simu.Initial_Grain_Shape)
            hdf5_write_single_H5T_NATIVE_FLOAT_2Darray(group_id_Global_Simu_Param, "Initial_Vel_Grad_Tensor", lVPSC.Lo_Parametre_Global_Simu.Initial_Vel_Grad_Tensor)
            hdf5_write_integer_H5T_NATIVE_INT32(group_id_Global_Simu_Param, "Constant_Strain_Path", lVPSC.Lo_Parametre_Global_Simu.Constant_Strain_Path)
            hdf5_write_single_H5T_NATIVE_FLOAT(group_id_Global_Simu_Param, "Strain_Increment", lVPSC.Lo_Parametre_Global_Simu.Strain_Increment)
            hdf5_write_integer_H5T_NATIVE_INT32(group_id_Global_Simu_Param, "Ihcp", lVPSC.Lo_Parametre_Global_Simu.Ihcp)
            hdf5_write_integer_H5T_NATIVE_INT32(group_id_Global_Simu_Param, "Calculation_Type", lVPSC.Lo_Parametre_Global_Simu.Calculation_Type)
            hdf5_write_integer_H5T_NATIVE_INT32(group_id_Global_Simu_Param, "Model_Type", lVPSC.Lo_Parametre_Global_Simu.Model_Type)
            hdf5_write_single_H5T_NATIVE_FLOAT(group_id_Global_Simu_Param, "Bronkhorst_TauSat", lVPSC.Lo_Parametre_Global_Simu.Bronkhorst_TauSat)
            hdf5_write_single_H5T_NATIVE_FLOAT(group_id_Global_Simu_Param, "Bronkhorst_h0", lVPSC.Lo_Parametre_Global_Simu.Bronkhorst_h0)
            hdf5_write_single_H5T_NATIVE_FLOAT(group_id_Global_Simu_Param, "Bronkhorst_ap", lVPSC.Lo_Parametre_Global_Simu.Bronkhorst_ap)
            hdf5_write_integer_H5T_NATIVE_INT32(group_id_Global_Simu_Param, "Cluster_effect", lVPSC.Lo_Parametre_Global_Simu.Cluster_effect)
            hdf5_write_single_H5T_NATIVE_FLOAT(group_id_Global_Simu_Param, "Mu_SC", lVPSC.Lo_Parametre_Global_Simu.Mu_SC)
            hdf5_write_integer_H5T_NATIVE_INT32(group_id_Global_Simu_Param, "Shape_Effect", lVPSC.Lo_Parametre_Global_Simu.Shape_Effect)
            hdf5_write_integer_H5T_NATIVE_INT32(group_id_Global_Simu_Param, "Shape_Initial", lVPSC.Lo_Parametre_Global_Simu.Shape_Initial)
            hdf5_write_integer_H5T_NATIVE_INT32(group_id_Global_Simu_Param, "Nb_total_Slip_Sys", lVPSC.Lo_Parametre_Global_Simu.Nb_total_Slip_Sys)
            ' Total_Number_Families drives the family loop below; Number_Twin_Families and
            ' Number_Slip_Families are stored as given and not used further in this method.
            hdf5_write_integer_H5T_NATIVE_INT32(group_id_Global_Simu_Param, "Total_Number_Families", lVPSC.Lo_Parametre_Global_Simu.Total_Number_Families)
            hdf5_write_integer_H5T_NATIVE_INT32(group_id_Global_Simu_Param, "Number_Twin_Families", lVPSC.Lo_Parametre_Global_Simu.Number_Twin_Families)
            hdf5_write_integer_H5T_NATIVE_INT32(group_id_Global_Simu_Param, "Number_Slip_Families", lVPSC.Lo_Parametre_Global_Simu.Number_Slip_Families)

            ' lo_Slip_System must hold at least Total_Number_Families entries, indexed from 0;
            ' with 0 families the loop is skipped and only the scalar parameters are written.
            For i_family As Integer = 0 To lVPSC.Lo_Parametre_Global_Simu.Total_Number_Families - 1
                Dim group_id_Slip_System_Family As Int64 = H5G.create(group_id_Global_Simu_Param, "Slip System Family_" + (i_family + 1).ToString, H5P.DEFAULT, H5P.DEFAULT, H5P.DEFAULT)
                ' Slip_System_Nr is both stored and used as the number of Systems_hkluvw entries
                ' written for this family.
                hdf5_write_integer_H5T_NATIVE_INT32(group_id_Slip_System_Family, "Slip_System_Nr", lVPSC.lo_Slip_System(i_family).Slip_System_Nr)
                hdf5_write_single_H5T_NATIVE_FLOAT(group_id_Slip_System_Family, "Shear_Twin", lVPSC.lo_Slip_System(i_family).Shear_Twin)
                hdf5_write_single_H5T_NATIVE_FLOAT(group_id_Slip_System_Family, "Hardening_Q1", lVPSC.lo_Slip_System(i_family).Hardening_Q1)
                hdf5_write_single_H5T_NATIVE_FLOAT(group_id_Slip_System_Family, "Hardening_Q2", lVPSC.lo_Slip_System(i_family).Hardening_Q2)
                hdf5_write_single_H5T_NATIVE_FLOAT(group_id_Slip_System_Family, "Hardening_Q3", lVPSC.lo_Slip_System(i_family).Hardening_Q3)
                hdf5_write_single_H5T_NATIVE_FLOAT(group_id_Slip_System_Family, "Hardening_Q4", lVPSC.lo_Slip_System(i_family).Hardening_Q4)
                ' Shear_Stress_Minus and Shear_Stress_Plus appear both here and inside each Slip
                ' System_ group; the names do not clash because they sit in different groups.
                hdf5_write_single_H5T_NATIVE_FLOAT(group_id_Slip_System_Family, "Shear_Stress_Minus", lVPSC.lo_Slip_System(i_family).Shear_Stress_Minus)
                hdf5_write_single_H5T_NATIVE_FLOAT(group_id_Slip_System_Family, "Shear_Stress_Plus", lVPSC.lo_Slip_System(i_family).Shear_Stress_Plus)
                ' Two families with Slip_System_Nr 3 and 2 give "Slip System Family_1/Slip
                ' System_1" to "Slip System_3" and "Slip System Family_2/Slip System_1" to "Slip
                ' System_2", reading Systems_hkluvw indices 0 to 2 and then 0 to 1.
                For i_slipsys As Integer = 0 To lVPSC.lo_Slip_System(i_family).Slip_System_Nr - 1
                    Dim group_id_Slip_System As Int64 = H5G.create(group_id_Slip_System_Family, "Slip System_" + (i_slipsys + 1).ToString, H5P.DEFAULT, H5P.DEFAULT, H5P.DEFAULT)
                    ' The six integer components h, k, l, u, v and w each get their own scalar
                    ' dataset in the slip system group.
                    hdf5_write_integer_H5T_NATIVE_INT32(group_id_Slip_System, "h", lVPSC.lo_Slip_System(i_family).Systems_hkluvw(i_slipsys).h)
                    hdf5_write_integer_H5T_NATIVE_INT32(group_id_Slip_System, "k", lVPSC.lo_Slip_System(i_family).Systems_hkluvw(i_slipsys).k)
                    hdf5_write_integer_H5T_NATIVE_INT32(group_id_Slip_System, "l", lVPSC.lo_Slip_System(i_family).Systems_hkluvw(i_slipsys).l)
                    hdf5_write_integer_H5T_NATIVE_INT32(group_id_Slip_System, "u", lVPSC.lo_Slip_System(i_family).Systems_hkluvw(i_slipsys).u)
                    hdf5_write_integer_H5T_NATIVE_INT32(group_id_Slip_System, "v", lVPSC.lo_Slip_System(i_family).Systems_hkluvw(i_slipsys).v)
                    hdf5_write_integer_H5T_NATIVE_INT32(group_id_Slip_System, "w", lVPSC.lo_Slip_System(i_family).Systems_hkluvw(i_slipsys).w)
                    hdf5_write_single_H5T_NATIVE_FLOAT(group_id_Slip_System, "Shear_rate", lVPSC.lo_Slip_System(i_family).Systems_hkluvw(i_slipsys).Shear_rate)
                    hdf5_write_single_H5T_NATIVE_FLOAT(group_id_Slip_System, "Stress_rate", lVPSC.lo_Slip_System(i_family).Systems_hkluvw(i_slipsys).Stress_rate)
                    hdf5_write_single_H5T_NATIVE_FLOAT(group_id_Slip_System, "Shear_Stress_Minus", lVPSC.lo_Slip_System(i_family).Systems_hkluvw(i_slipsys).Shear_Stress_Minus)
                    hdf5_write_single_H5T_NATIVE_FLOAT(group_id_Slip_System, "Shear_Stress_Plus", lVPSC.lo_Slip_System(i_family).Systems_hkluvw(i_slipsys).Shear_Stress_Plus)
                    ' Each slip system group is closed before the next iteration, and the family
                    ' group after its last system, so the nesting of creates and closes stays
                    ' balanced.
                    H5G.close(group_id_Slip_System)
                Next i_slipsys
                H5G.close(group_id_Slip_System_Family)
            Next i_family

            ' Close the group Global_Simu_Param
            H5G.close(group_id_Global_Simu_Param)
        End If

        ' Create the Simulation Results group at the root of the flat file =/1_VPSC/RESULTS/**
        If write_basic Then
            ' RESULTS receives one ORLI_k group per step, numbered from 1.
            Dim group_id_Results As Int64 = H5G.create(group_id_VPSC, "RESULTS", H5P.DEFAULT, H5P.DEFAULT, H5P.DEFAULT)

            ' Lo_Resultats_Simu must hold at least Nb_Orli entries, indexed from 0; with Nb_Orli =
            ' 0 RESULTS stays empty.
            For i_step = 0 To lVPSC.Nb_Orli - 1
                ' Step index 0 is written as "ORLI_1", index 1 as "ORLI_2", and so on.
                Dim group_id_ORLI As Int64 = H5G.create(group_id_Results, "ORLI_" + (i_step + 1).ToString, H5P.DEFAULT, H5P.DEFAULT, H5P.DEFAULT)
                ' CInt converts I_step to the Integer the 32-bit writer takes; a value outside the
                ' Integer range would throw here.
                hdf5_write_integer_H5T_NATIVE_INT32(group_id_ORLI, "I_step", CInt(lVPSC.Lo_Resultats_Simu(i_step).I_step))
                hdf5_write_integer_H5T_NATIVE_INT32(group_id_ORLI, "Nb_Orientations", lVPSC.Lo_Resultats_Simu(i_step).Nb_Orientations)
                ' Activ_System and TWN_Vol_Frac are scalar floats per step, while
                ' Nb_Re_Orientation, below, is an integer.
                hdf5_write_single_H5T_NATIVE_FLOAT(group_id_ORLI, "Activ_System", lVPSC.Lo_Resultats_Simu(i_step).Activ_System)
                hdf5_write_single_H5T_NATIVE_FLOAT(group_id_ORLI, "TWN_Vol_Frac", lVPSC.Lo_Resultats_Simu(i_step).TWN_Vol_Frac)
                hdf5_write_integer_H5T_NATIVE_INT32(group_id_ORLI, "Nb_Re_Orientation", lVPSC.Lo_Resultats_Simu(i_step).Nb_Re_Orientation)
                ' The field Velgrad is stored under the dataset name "Vel_Grad", so field and
                ' dataset names differ here.
                hdf5_write_single_H5T_NATIVE_FLOAT_2Darray(group_id_ORLI, "Vel_Grad", lVPSC.Lo_Resultats_Simu(i_step).Velgrad)
                hdf5_write_single_H5T_NATIVE_FLOAT_2Darray(group_id_ORLI, "Shape", lVPSC.Lo_Resultats_Simu(i_step).Shape)
                hdf5_write_single_H5T_NATIVE_FLOAT_2Darray(group_id_ORLI, "Stress_Tensor", lVPSC.Lo_Resultats_Simu(i_step).Stress_Tensor)
                hdf5_write_single_H5T_NATIVE_FLOAT_2Darray(group_id_ORLI, "Stress_Dev_Tensor", lVPSC.Lo_Resultats_Simu(i_step).Stress_Dev_Tensor)
                hdf5_write_single_H5T_NATIVE_FLOAT_2Darray(group_id_ORLI, "Strain_Tensor", lVPSC.Lo_Resultats_Simu(i_step).Strain_Tensor)
                hdf5_write_single_H5T_NATIVE_FLOAT_2Darray(group_id_ORLI, "Strain_Dev_Tensor", lVPSC.Lo_Resultats_Simu(i_step).Strain_Dev_Tensor)
                ' The per-orientation arrays of the step are 1-D, each written with its own
                ' length.
                hdf5_write_single_H5T_NATIVE_FLOAT_1Darray(group_id_ORLI, "phi1", lVPSC.Lo_Resultats_Simu(i_step).phi1)
                hdf5_write_single_H5T_NATIVE_FLOAT_1Darray(group_id_ORLI, "phi0", lVPSC.Lo_Resultats_Simu(i_step).phi0)
                hdf5_write_single_H5T_NATIVE_FLOAT_1Darray(group_id_ORLI, "phi2", lVPSC.Lo_Resultats_Simu(i_step).phi2)
                hdf5_write_single_H5T_NATIVE_FLOAT_1Darray(group_id_ORLI, "volfrac", lVPSC.Lo_Resultats_Simu(i_step).volfrac)
                hdf5_write_single_H5T_NATIVE_FLOAT_1Darray(group_id_ORLI, "Taylor_Factor", lVPSC.Lo_Resultats_Simu(i_step).Taylor_Factor)
                hdf5_write_single_H5T_NATIVE_FLOAT_1Darray(group_id_ORLI, "Plastic_Power", lVPSC.Lo_Resultats_Simu(i_step).Plastic_Power)
                hdf5_write_single_H5T_NATIVE_FLOAT_1Darray(group_id_ORLI, "Omega_1", lVPSC.Lo_Resultats_Simu(i_step).Omega_1)
                hdf5_write_single_H5T_NATIVE_FLOAT_1Darray(group_id_ORLI, "Omega_2", lVPSC.Lo_Resultats_Simu(i_step).Omega_2)
                hdf5_write_single_H5T_NATIVE_FLOAT_1Darray(group_id_ORLI, "Omega_3", lVPSC.Lo_Resultats_Simu(i_step).Omega_3)
                ' gamdot and Tau_S use the 2-D writer, unlike the 1-D orientation arrays above.
                hdf5_write_single_H5T_NATIVE_FLOAT_2Darray(group_id_ORLI, "gamdot", lVPSC.Lo_Resultats_Simu(i_step).gamdot)
                hdf5_write_single_H5T_NATIVE_FLOAT_2Darray(group_id_ORLI, "Tau_S", lVPSC.Lo_Resultats_Simu(i_step).Tau_S)

                ' The eight arrays in this block come from lVPSC itself, not from
                ' Lo_Resultats_Simu(i_step), so every ORLI_k group receives the same values. An
                ' exception in any one skips the rest of the block for that step and is dropped,
                ' and the loop then closes the group and continues.
                Try
                    hdf5_write_single_H5T_NATIVE_FLOAT_1Darray(group_id_ORLI, "stability", lVPSC.stability_param_gr)
                    hdf5_write_single_H5T_NATIVE_FLOAT_1Darray(group_id_ORLI, "rate_of_change", lVPSC.rate_of_change_gr)
                    hdf5_write_single_H5T_NATIVE_FLOAT_1Darray(group_id_ORLI, "phi1point", lVPSC.phi1point_gr)
                    hdf5_write_single_H5T_NATIVE_FLOAT_1Darray(group_id_ORLI, "phi0point", lVPSC.phi0point_gr)
                    hdf5_write_single_H5T_NATIVE_FLOAT_1Darray(group_id_ORLI, "phi2point", lVPSC.phi2point_gr)
                    hdf5_write_single_H5T_NATIVE_FLOAT_1Darray(group_id_ORLI, "dphi1p_dphi1", lVPSC.dphi1p_dphi1_gr)
                    hdf5_write_single_H5T_NATIVE_FLOAT_1Darray(group_id_ORLI, "dphi0p_dphi0", lVPSC.dphi0p_dphi0_gr)
                    hdf5_write_single_H5T_NATIVE_FLOAT_1Darray(group_id_ORLI, "dphi2p_dphi2", lVPSC.dphi2p_dphi2_gr)
                Catch ex As Exception

                End Try

                ' Close the i ORLI group
                H5G.close(group_id_ORLI)
            Next
            ' RESULTS is closed only after all step groups inside it have been closed.
            H5G.close(group_id_Results)
        End If

        ' Add the Images to Image List associated with the simulation
        ' Create the Movie Group at the root of the flat file =/1_VPSC/MOVIE/
        If write_basic Then


            ' MOVIE holds the four image lists written below, each under its own name.
            Dim group_id_Image_Movie As Int64 = H5G.create(group_id_VPSC, "MOVIE", H5P.DEFAULT, H5P.DEFAULT, H5P.DEFAULT)
            ' I_Step_G and N_Step_G are shared counters set to 1 of 4 before the first list;
            ' fin_PGB is called before debut_PGB, which receives the message text.
            I_Step_G = 1
            N_Step_G = 4
            fin_PGB()
            debut_PGB("Saving the Images In h5atex file", 0, 0)
            Try
                ' An exception from any write_imagelist is dropped and skips the lists after it: a
                ' failure on the Taylor list leaves ImageList_Chart_Activi unwritten, while MOVIE
                ' is still closed below.
                write_imagelist(group_id_Image_Movie, "ImageList_Chart_Stress", lVPSC.ImageList_Chart_Stress)
                ' I_Step_G moves to 2, 3 and 4 as each list completes, so its value shows how far
                ' the writes got if one throws.
                I_Step_G = 2
                write_imagelist(group_id_Image_Movie, "ImageList_Chart_VelGra", lVPSC.ImageList_Chart_VelGra)
                I_Step_G = 3
                write_imagelist(group_id_Image_Movie, "ImageList_Chart_Taylor", lVPSC.ImageList_Chart_Taylor)
                I_Step_G = 4
                write_imagelist(group_id_Image_Movie, "ImageList_Chart_Activi", lVPSC.ImageList_Chart_Activi)
            Catch ex As Exception

            End Try
            ' The counters go back to 0 and fin_PGB runs again whether or not an image write
            ' failed, because the Try above catches every exception.
            I_Step_G = 0
            N_Step_G = 0
            fin_PGB()

            ' Close the group MOVIE
            H5G.close(group_id_Image_Movie)
        End If
        '------------------------------------------------------------------------- 
        ' Close the whole group = "/1_VPSC"
        H5G.close(group_id_VPSC)

    End Sub

End Module
