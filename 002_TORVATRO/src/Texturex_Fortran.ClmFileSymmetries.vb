' Picks the symmetry set for the current phase from la_Phase.SystemCrist and loads it into
' class-level fields. Each crystal-system block sets the four-letter code in TSym and
' Symm_Cristal, the operator count in nbsym(0) and xKc, the values lmin, MulZ and Angle_Deso_Max,
' and the three Euler-angle limits. It then copies that system's 3x3 matrices and 4-component
' quaternions from its own asym and quat arrays into sym and symquat. All output goes to slot 0,
' so a second call overwrites the first.
Imports System.Math
Imports Accord.Statistics
Imports HDF5DotNet
Imports DenseType = System.Double
Imports PureHDF
Imports PureHDF.Filters
Imports Accord.Math
Imports Accord.Statistics.Filters
Imports Accord.Statistics.Models.Regression.Fitting
Imports System.Security.Cryptography
Imports Accord

Partial Friend Class Texturex_Fortran
    '-------------- SYPROKS

    '------ cubiques 
    '-------------hexa

    '------ qadra
    '--------------- ortho

    '------------ mono
    '------Reduce
    ''' <summary>
    ''' Fills slot 0 of nbsym, sym and symquat for la_Phase.SystemCrist. The blocks are separate
    ''' Ifs, but the names differ, so at most one runs. A name matching none leaves every field
    ''' unchanged. nbsym, sym, symquat and the asym/quat source arrays must already be allocated and
    ''' filled for up to 24 operators.
    ''' </summary>
    Private Sub SYMMETRIES_CLM()
        Dim i As Integer
        Dim j As Integer
        Dim k As Integer

        Dim I0 As Integer

        ' I0 stays 0 throughout, so only the first slot of nbsym, sym and symquat is written here.
        I0 = 0

        If la_Phase.SystemCrist = "Cubic" Then
            TSym = "CUBI"

            Symm_Cristal = TSym
            MulZ = 1
            lmin = 4
            nbsym(I0) = 24
            xKc = 24

            ' The incoming limits survive only when all three are negative, and then only as
            ' magnitudes: -360, -90, -90 becomes 360, 90, 90. If any one is zero or positive, all
            ' three are replaced by the defaults below, so positive values passed in are never
            ' kept.
            If Phi1_limite < 0 And Phi_limite < 0 And Phi2_limite < 0 Then
                Phi1_limite = Abs(Phi1_limite)
                Phi_limite = Abs(Phi_limite)
                Phi2_limite = Abs(Phi2_limite)
            Else
                Phi1_limite = 360
                Phi_limite = 90
                Phi2_limite = 90
            End If

            Angle_Deso_Max = CSng(61.5)


            ' The source holds the operator index last, as in asym1(k, j, i), while sym holds it
            ' second, as in sym(0, i, k, j); row and column order is unchanged. The bound nbsym(0)
            ' - 1 means asym1 needs at least 24 entries in its last dimension.
            For i = 0 To nbsym(I0) - 1
                For j = 0 To 2
                    For k = 0 To 2
                        sym(I0, i, k, j) = asym1(k, j, i)
                    Next k
                Next j
            Next i
            ' Quaternions move the same way: component j (0 to 3) of operator i comes from
            ' quat_Cubique(j, i) and lands in symquat(0, i, j).
            For i = 0 To nbsym(I0) - 1
                For j = 0 To 3
                    symquat(I0, i, j) = quat_Cubique(j, i)
                Next j
            Next i
        End If


        ' The steps match the cubic block, with 12 operators taken from asym2 and quat_hexa.
        If la_Phase.SystemCrist = "Hexagonal" Then
            TSym = "HEXA"
            Symm_Cristal = TSym
            lmin = 2
            MulZ = 6

            nbsym(I0) = 12

            xKc = 12

            If Phi1_limite < 0 And Phi_limite < 0 And Phi2_limite < 0 Then
                Phi1_limite = Abs(Phi1_limite)
                Phi_limite = Abs(Phi_limite)
                Phi2_limite = Abs(Phi2_limite)
            Else
                Phi1_limite = 360
                Phi_limite = 90
                ' The default third limit is 60 here, not the 90 used by the cubic and tetragonal
                ' blocks.
                Phi2_limite = 60
            End If

            Angle_Deso_Max = CSng(60)
            For i = 0 To nbsym(I0) - 1
                For j = 0 To 2
                    For k = 0 To 2
                        sym(I0, i, k, j) = asym2(k, j, i)
                    Next k
                Next j
            Next i

            For i = 0 To nbsym(I0) - 1
                For j = 0 To 3
                    symquat(I0, i, j) = quat_hexa(j, i)

                Next j
            Next i
        End If

        ' Tetragonal copies 8 operators from asym3 and quat_tetra and uses the same default limits
        ' as the cubic block.
        If la_Phase.SystemCrist = "Tetragonal" Then
            TSym = "QUAD"

            Symm_Cristal = TSym
            lmin = 2
            MulZ = 4

            nbsym(I0) = 8
            xKc = 8

            If Phi1_limite < 0 And Phi_limite < 0 And Phi2_limite < 0 Then
                Phi1_limite = Abs(Phi1_limite)
                Phi_limite = Abs(Phi_limite)
                Phi2_limite = Abs(Phi2_limite)
            Else
                Phi1_limite = 360
                Phi_limite = 90
                Phi2_limite = 90
            End If
            Angle_Deso_Max = CSng(90)
            For i = 0 To nbsym(I0) - 1
                For j = 0 To 2
                    For k = 0 To 2
                        sym(I0, i, k, j) = asym3(k, j, i)

                    Next k
                Next j
            Next i

            For i = 0 To nbsym(I0) - 1
                For j = 0 To 3
                    symquat(I0, i, j) = quat_tetra(j, i)
                Next j
            Next i
        End If

        ' Unlike the tetragonal block, orthorhombic sets MulZ to 2 and defaults Phi_limite to 180
        ' and Phi2_limite to 360.
        If la_Phase.SystemCrist = "Orthorhombic" Then
            TSym = "ORTH"

            Symm_Cristal = TSym
            lmin = 2
            MulZ = 2

            nbsym(I0) = 8

            ' The first 8 operators of asym4 and quat_ortho are copied, matching xKc.
            xKc = 8
            If Phi1_limite < 0 And Phi_limite < 0 And Phi2_limite < 0 Then
                Phi1_limite = Abs(Phi1_limite)
                Phi_limite = Abs(Phi_limite)
                Phi2_limite = Abs(Phi2_limite)
            Else
                Phi1_limite = 360
                Phi_limite = 180
                Phi2_limite = 360

            End If
            Angle_Deso_Max = CSng(90)
            For i = 0 To nbsym(I0) - 1
                For j = 0 To 2
                    For k = 0 To 2
                        sym(I0, i, k, j) = asym4(k, j, i)
                    Next k
                Next j
            Next i

            For i = 0 To nbsym(I0) - 1
                For j = 0 To 3
                    symquat(I0, i, j) = quat_ortho(j, i)
                Next j
            Next i
        End If

        ' Monoclinic copies 4 operators from asym5 and quat_mono. Its defaults keep Phi_limite at
        ' 90 while Phi2_limite spans 360.
        If la_Phase.SystemCrist = "Monoclinic" Then

            TSym = "MONO"

            Symm_Cristal = TSym

            lmin = 2
            MulZ = 1
            nbsym(I0) = 4
            xKc = 4
            If Phi1_limite < 0 And Phi_limite < 0 And Phi2_limite < 0 Then
                Phi1_limite = Abs(Phi1_limite)
                Phi_limite = Abs(Phi_limite)
                Phi2_limite = Abs(Phi2_limite)
            Else
                Phi1_limite = 360
                Phi_limite = 90
                Phi2_limite = 360
            End If
            Angle_Deso_Max = CSng(180)
            For i = 0 To nbsym(I0) - 1
                For j = 0 To 2
                    For k = 0 To 2
                        sym(I0, i, k, j) = asym5(k, j, i)
                    Next k
                Next j
            Next i

            For i = 0 To nbsym(I0) - 1
                For j = 0 To 3
                    symquat(I0, i, j) = quat_mono(j, i)
                Next j
            Next i

        End If

        'Symétrie Reduce
        If la_Phase.SystemCrist = "Triclinic" Then
            ' Triclinic copies only 2 operators, from asym6 and quat_triclin. Its Angle_Deso_Max
            ' matches the monoclinic block and its default limits match the orthorhombic block.
            TSym = "TRIC"

            Symm_Cristal = TSym
            Angle_Deso_Max = CSng(180)
            lmin = 2
            MulZ = 1


            nbsym(I0) = 2

            xKc = 2
            If Phi1_limite < 0 And Phi_limite < 0 And Phi2_limite < 0 Then
                Phi1_limite = Abs(Phi1_limite)
                Phi_limite = Abs(Phi_limite)
                Phi2_limite = Abs(Phi2_limite)
            Else
                Phi1_limite = 360
                Phi_limite = 180
                Phi2_limite = 360
            End If


            ' The index reordering matches the other blocks: sym(0, i, k, j) takes asym6(k, j, i)
            ' for i = 0 and 1.
            For i = 0 To nbsym(I0) - 1
                For j = 0 To 2
                    For k = 0 To 2
                        sym(I0, i, k, j) = asym6(k, j, i)
                    Next k
                Next j
            Next i
            For i = 0 To nbsym(I0) - 1
                For j = 0 To 3
                    symquat(I0, i, j) = quat_triclin(j, i)
                Next j
            Next i
        End If


    End Sub

End Class
