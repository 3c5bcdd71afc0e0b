' Reads the result files an external texture calculation leaves in the executable directory, and
' can also run that calculation in-process; either way the results go into the shared pole-figure,
' inverse-pole-figure, component and ODF objects. Lecture_Resultats_XRAY reads resultat.dat into
' l_ODF and then calls Lecture_CLM, which reads clmn.bin and overwrites Texture_Index with a value
' computed from the harmonic coefficients. Calcul_CLMN_VB fills a Texturex_Fortran object from
' l_ODF, Lo_Sample and the pole figures, runs Calcul_Texture, and writes the recalculated pole
' figures and coefficients back. Calcul_CLMN_VB writes the flat coefficient order that Lecture_CLM
' unpacks. Three of the four readers report failures with a message box rather than throwing.
Imports System.Threading

Partial Public Class XIPF

    ''' <summary>
    ''' Builds one Inverse_Pole_Figure per record of Texture_out.fpc and appends each to
    ''' Les_figure_pole_inverse. The direction of figure i comes from row i-1 of IPF_xyz, not from
    ''' the file, so that table must hold at least as many rows as the file declares figures.
    ''' </summary>
    Private Sub Lecture_IPF_FPC(ByVal Nom_Repertoire_Exe As String)

        Dim Ioch As Integer
        Dim Mess As Integer
        Dim fich As String
        Dim nombre_de_figures_inverse_lues As Integer

        Dim i As Integer
        Dim j As Integer
        Dim k As Integer
        Dim l As Integer


        Try

            ' A missing file is not an error here: the Dir$ check below leaves the method at once,
            ' without a message.
            fich = Trim(Nom_Repertoire_Exe) & "\Texture_out.fpc"

            Dim x(3) As Byte
            Dim Titre(255) As Byte
            Dim I_hkl(3) As Integer
            Ioch = FreeFile()

            ' Retries forever, once per second, while the file exists but cannot be opened.
            ' DoEvents keeps the UI responsive while the writer still holds the file.
            While True
444:
                Try
                    If Dir$(fich) <> "" Then FileOpen(Ioch, fich, OpenMode.Binary, OpenAccess.Read) Else Exit Sub
                    Exit While

                Catch ex As Exception

                    Thread.Sleep(1000)
                    Application.DoEvents()
                End Try
            End While


            ' Header layout read in order: 4 bytes, the figure count, one Integer, three 256-byte
            ' title blocks (Titre(255) holds 256 bytes), then 62 Integers that are read and
            ' discarded.
            FileGet(Ioch, x)
            FileGet(Ioch, nombre_de_figures_inverse_lues)
            FileGet(Ioch, Mess)
            FileGet(Ioch, Titre)
            FileGet(Ioch, Titre)
            FileGet(Ioch, Titre)


            For i = 1 To 61
                FileGet(Ioch, l)
            Next i
            FileGet(Ioch, j)

            Dim deg As Single
            Dim defoc As Single

            Dim encoche As Integer


            ' Each record: an ignored Integer, three Miller indices into I_hkl(1..3), an Integer,
            ' the start angle deg, and Single and Integer fields that are skipped. Then come the
            ' grid sizes Nbe_Cour and Nbe_Cases, the steps PasKhi and PasPhi, 8 skipped Integers,
            ' and Nbe_Cour*Nbe_Cases intensities.
            For i = 1 To nombre_de_figures_inverse_lues

                Dim LFP_inv As New Inverse_Pole_Figure

                FileGet(Ioch, l)

                For k = 1 To 3
                    FileGet(Ioch, I_hkl(k))
                Next k

                LFP_inv.xyz(0) = IPF_xyz(i - 1, 0)
                LFP_inv.xyz(1) = IPF_xyz(i - 1, 1)
                LFP_inv.xyz(2) = IPF_xyz(i - 1, 2)

                FileGet(Ioch, j)
                FileGet(Ioch, deg)
                FileGet(Ioch, defoc)
                For k = 1 To 4
                    FileGet(Ioch, j)
                Next k
                FileGet(Ioch, defoc)         'donnee identique a la precidente
                FileGet(Ioch, defoc)
                For k = 1 To 4
                    FileGet(Ioch, j)
                Next k
                FileGet(Ioch, defoc)
                FileGet(Ioch, defoc)
                FileGet(Ioch, LFP_inv.Nbe_Cour)
                FileGet(Ioch, LFP_inv.Nbe_Cases)
                FileGet(Ioch, LFP_inv.PasKhi)
                FileGet(Ioch, LFP_inv.PasPhi)
                For k = 1 To 8
                    FileGet(Ioch, j)
                Next k
                ' Arrays are sized (Nbe_Cour+1) x (Nbe_Cases+1) so they can be used from index 1;
                ' row and column 0 stay unused.
                LFP_inv.khi_reg = New Single(LFP_inv.Nbe_Cour, LFP_inv.Nbe_Cases) {}
                LFP_inv.Phi_reg = New Single(LFP_inv.Nbe_Cour, LFP_inv.Nbe_Cases) {}
                LFP_inv.intensite_reg = New Single(LFP_inv.Nbe_Cour, LFP_inv.Nbe_Cases) {}
                LFP_inv.khi_reg(1, 1) = deg
                ' Intensities are stored ring by ring: k (khi ring) is the outer loop, j (azimuth
                ' cell) the inner one.
                For k = 1 To LFP_inv.Nbe_Cour
                    For j = 1 To LFP_inv.Nbe_Cases
                        FileGet(Ioch, LFP_inv.intensite_reg(k, j))
                    Next j
                Next k

                ' A separator Integer sits between records but not after the last one, so reading
                ' it for the last record would run past the end of the file.
                If i < nombre_de_figures_inverse_lues Then FileGet(Ioch, encoche)

                Dim Imax As Single
                Dim Imin As Single

                ' Min and max start at -10000 and +10000, so the extremes found are exact only if
                ' the data lie between those bounds.
                Imax = -10000
                Imin = +10000
                For k = 1 To LFP_inv.Nbe_Cour
                    For j = 1 To LFP_inv.Nbe_Cases
                        If LFP_inv.intensite_reg(k, j) > Imax Then Imax = LFP_inv.intensite_reg(k, j)
                        If LFP_inv.intensite_reg(k, j) < Imin Then Imin = LFP_inv.intensite_reg(k, j)
                        ' Khi starts at deg and steps per ring, while phi is centred in each cell.
                        ' Example: deg=0, PasKhi=PasPhi=5 gives khi 10 for k=3 and phi 2.5 for
                        ' j=1.
                        LFP_inv.khi_reg(k, j) = deg + (k - 1) * LFP_inv.PasKhi
                        LFP_inv.Phi_reg(k, j) = (j - 1 + 0.5) * LFP_inv.PasPhi
                    Next j
                Next k

                LFP_inv.Intens_Max = Imax
                LFP_inv.Intens_Min = Imin
                LFP_inv.la_phase = Lo_Sample.la_Phase

                Les_figure_pole_inverse.Add(LFP_inv)

            Next i


            FileClose(Ioch)
            Exit Sub

        Catch ex As Exception

            FileClose(Ioch)
            MsgBox(" An error occured during reading a temporary data file. Please contact the TORVATRO team", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, Title:="A T E X")

        End Try

    End Sub

    ''' <summary>
    ''' Reads resultat.dat in Input mode. It takes the harmonic spectrum into local arrays, then,
    ''' when the file declares components, the volume fraction and Fdeg of each checked entry of
    ''' lo_Components.
    ''' </summary>
    Public Sub Lecture_Composantes(ByVal Nom_Repertoire_Exe As String)

        Dim Ioch As Integer
        Dim j As Integer

        Dim fich As String
        Dim Fibre_Index As Single
        Dim lmaxpp As Integer
        Dim Nombre_Composante_cubique As Integer
        Dim Nombre_Composante_Fibre As Integer

        Try

            fich = Trim(Nom_Repertoire_Exe) & "\resultat.dat"
            Ioch = FreeFile()

            While True
444:
                Try
                    ' As in Lecture_IPF_FPC, a missing file returns silently and a locked file is
                    ' retried every second.
                    If Dir$(fich) <> "" Then FileOpen(Ioch, fich, OpenMode.Input, OpenAccess.Read) Else Exit Sub
                    Exit While
                Catch ex As Exception
                    Thread.Sleep(1000)
                    Application.DoEvents()
                End Try
            End While

            Input(Ioch, Fibre_Index)
            Input(Ioch, lmaxpp)
            ' Orders run from 2 to lmaxpp, so each array has lmaxpp-1 entries. Example: lmaxpp=22
            ' gives indices 0..20 with ligne(0)=2 and ligne(20)=22.
            Dim ligne(lmaxpp - 2) As Integer
            Dim Spectre_Reel(lmaxpp - 2) As Single
            Dim Spectre_Imag(lmaxpp - 2) As Single
            For i As Integer = 0 To lmaxpp - 2
                ligne(i) = i + 2
                Input(Ioch, Spectre_Reel(i))
                Input(Ioch, Spectre_Imag(i))
                ' Any imaginary part below 1e-7, negative values included, becomes -1.
                If Spectre_Imag(i) < 0.0000001 Then
                    Spectre_Imag(i) = -1
                End If
            Next i

            Dim WH As String
            WH = ""
            Input(Ioch, Nombre_Composante_cubique)
            Input(Ioch, Nombre_Composante_Fibre)
            ' Lines are matched to components by position: the n-th checked component takes the
            ' n-th record, so the file must list them in the order of lo_Components. Each record
            ' is split on spaces with empty entries dropped.
            If Nombre_Composante_Fibre + Nombre_Composante_cubique > 0 Then

                j = 0
                For Each Lacom In lo_Components
                    If Lacom.Checked Then

                        If Lacom.Fibre = False Then
                            j = j + 1
                            Input(Ioch, WH)
                            WH = Trim(WH)
                            Dim separators() As Char = {CChar(" ")}
                            Dim sourceArray() As String = WH.Split(separators, StringSplitOptions.RemoveEmptyEntries)
                            Dim S11 As String = sourceArray(0)
                            Dim S12 As String = sourceArray(1)
                            Dim S21 As Single = CSng(sourceArray(2))
                            Dim S22 As Single = CSng(sourceArray(3))
                            Dim S23 As Single = CSng(sourceArray(4))
                            Dim S24 As Single = CSng(sourceArray(5))
                            ' A non-fibre record has 8 fields; the last two are the volume and
                            ' Fdeg.
                            Lacom.Volume = CSng(sourceArray(6))
                            Lacom.Fdeg = CSng(sourceArray(7))

                        Else

                            ' Both fibre forms have 11 fields with the volume and Fdeg at
                            ' positions 9 and 10. Too few fields raise an exception that ends in
                            ' the error message.
                            If Lacom.Miller_Fibre = True Then
                                j = j + 1
                                Input(Ioch, WH)
                                WH = Trim(WH)
                                Dim separators() As Char = {CChar(" ")}
                                Dim sourceArray() As String = WH.Split(separators, StringSplitOptions.RemoveEmptyEntries)
                                Dim S11 As String = sourceArray(0)
                                Dim S12 As String = sourceArray(1)
                                Dim S21 As Single = CSng(sourceArray(2))
                                Dim S22 As Single = CSng(sourceArray(3))
                                Dim S23 As Single = CSng(sourceArray(4))
                                Dim S24 As Single = CSng(sourceArray(5))
                                Dim SFi As Single = CSng(sourceArray(6))
                                Dim DFi As Single = CSng(sourceArray(7))
                                Dim S220 As Single = CSng(sourceArray(8))
                                Lacom.Volume = CSng(sourceArray(9))
                                Lacom.Fdeg = CSng(sourceArray(10))
                            Else
                                j = j + 1
                                Input(Ioch, WH)
                                WH = Trim(WH)
                                Dim separators() As Char = {CChar(" ")}
                                Dim sourceArray() As String = WH.Split(separators, StringSplitOptions.RemoveEmptyEntries)
                                Dim S11 As String = sourceArray(0)
                                Dim S12 As String = sourceArray(1)
                                Dim S21 As Single = CSng(sourceArray(2))
                                Dim S22 As Single = CSng(sourceArray(3))
                                Dim S23 As Single = CSng(sourceArray(4))
                                Dim S24 As Single = CSng(sourceArray(5))
                                Dim XF1 As Single = CSng(sourceArray(6))
                                Dim XF2 As Single = CSng(sourceArray(7))
                                Dim DXF3 As Single = CSng(sourceArray(8))
                                Lacom.Volume = CSng(sourceArray(9))
                                Lacom.Fdeg = CSng(sourceArray(10))
                            End If
                        End If

                    End If
                Next
            End If

        Catch ex As Exception
            FileClose(Ioch)
            MsgBox(" An error occured during reading a temporary data file. Please contact the TORVATRO team", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, Title:="A T E X")
        End Try
        FileClose(Ioch)

    End Sub

    ''' <summary>
    ''' Reads the real and imaginary coefficient arrays from clmn.bin and computes
    ''' l_ODF.Texture_Index from them. FileGet fills each array to its current length, so CLMN_R and
    ''' CLMN_I must already hold at least 47*46*46 = 99452 values.
    ''' </summary>
    Private Sub Lecture_CLM(ByVal Nom_Repertoire_Exe As String)

        Dim Ioch As Integer
        Dim fich As String

        Try

            Ioch = FreeFile()

            fich = Trim(Nom_Repertoire_Exe) & "\clmn.bin"

            FileOpen(Ioch, fich, OpenMode.Binary, OpenAccess.Read)

            FileGet(Ioch, l_ODF.CLMN_R)
            FileGet(Ioch, l_ODF.CLMN_I)

            FileClose(Ioch)

            l_ODF.la_phase = Lo_Sample.la_Phase

            Dim Col_R_Reel(46, 45, 45) As Single
            Dim Col_I_Imag(46, 45, 45) As Single
            Dim Index_C As Double

            Index_C = 1.0

            With l_ODF

                Dim NC As Integer

                ' The flat index is I*2116 + J*46 + K. Example: I=1, J=0, K=0 gives NC=2116.
                NC = -1
                For I As Integer = 0 To 46
                    For J As Integer = 0 To 45
                        For K As Integer = 0 To 45
                            NC = NC + 1
                            Col_R_Reel(I, J, K) = .CLMN_R(NC)
                            Col_I_Imag(I, J, K) = .CLMN_I(NC)
                        Next K
                    Next J
                Next I

                For I As Integer = 0 To 45
                    Dim Somme1 As Double
                    Somme1 = 0.0
                    For J As Integer = 0 To 46
                        Dim Coeff_M_P_S As Double
                        If J = 0 Then
                            Coeff_M_P_S = 2.0
                        Else
                            Coeff_M_P_S = 1.0
                        End If
                        Dim Somme_M_P_S As Double
                        Somme_M_P_S = 0.0
                        For K As Integer = 0 To 45
                            Somme_M_P_S = Somme_M_P_S + (Col_R_Reel(J, K, I) * Col_R_Reel(J, K, I) + Col_I_Imag(J, K, I) * Col_I_Imag(J, K, I)) * Coeff_M_P_S
                        Next K
                        Somme1 = Somme1 + Somme_M_P_S / (2 * (I + 1) + 1)
                    Next J
                    Index_C = Index_C + Somme1
                Next I

                l_ODF.Texture_Index = Index_C

            End With

        Catch ex As Exception
            FileClose(Ioch)
            MsgBox(" An error occured during reading a temporary data file. Please contact the TORVATRO team", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, Title:="A T E X")
        End Try

    End Sub

    ''' <summary>
    ''' Loads the run summary from resultat.dat into l_ODF, then calls Lecture_CLM. That call
    ''' replaces the Texture_Index read here with the one computed from clmn.bin.
    ''' </summary>
    Public Sub Lecture_Resultats_XRAY(ByVal Nom_Repertoire_Exe As String)

        Dim Ioch = FreeFile()

        Dim Incrementeur As Integer = 0

        ' Retries the open with no delay and gives up after 11 failed attempts, with a message and
        ' no exception.
        While True
            Try
                FileOpen(Ioch, Nom_Repertoire_Exe & "\resultat.dat", OpenMode.Input, OpenAccess.Read)
            Catch ex As Exception
                Incrementeur = Incrementeur + 1
                If Incrementeur >= 11 Then
                    MsgBox("An error occured during reading the temporary file : resultats.dat. Please contact the TORVATRO team.")
                    Exit Sub
                End If
                Continue While
            End Try
            Exit While
        End While

        Try
        With l_ODF
            Input(Ioch, .Texture_Index)
            Input(Ioch, .lmaxpp)
            ReDim .Spectre_Reel(.lmaxpp - 2)
            ReDim .Spectre_Imag(.lmaxpp - 2)
            For i As Integer = 0 To .lmaxpp - 2
                Input(Ioch, .Spectre_Reel(i))
                ' Unlike Lecture_Composantes, real parts below 1e-7 are also replaced by -1.
                If .Spectre_Reel(i) < 0.0000001 Then
                    .Spectre_Reel(i) = -1
                End If
                Input(Ioch, .Spectre_Imag(i))
                If .Spectre_Imag(i) < 0.0000001 Then
                    .Spectre_Imag(i) = -1
                End If
            Next i

            Dim WH As String
            WH = ""
            Input(Ioch, .Nb_Iteration)
            ReDim .Sum_Neg_Values(.Nb_Iteration - 1)
            For k As Integer = 0 To .Nb_Iteration - 1

                Input(Ioch, .Sum_Neg_Values(k))
            Next k
            Input(Ioch, .Nb_Fig_Exp)
            ReDim .hkl(.Nb_Fig_Exp - 1)
            ReDim .Exp_Max(.Nb_Fig_Exp - 1)
            ReDim .Exp_Min(.Nb_Fig_Exp - 1)
            ReDim .Rec_Max(.Nb_Fig_Exp - 1)
            ReDim .Rec_Min(.Nb_Fig_Exp - 1)
            ReDim .Rp(.Nb_Fig_Exp - 1)
            ReDim .RP1(.Nb_Fig_Exp - 1)
            ' Each figure line is fixed-width: columns 1-5 hold hkl, then six 7-character numbers
            ' start at columns 6, 13, 20, 27, 34 and 41 (Exp_Max, Exp_Min, Rec_Max, Rec_Min, Rp,
            ' RP1).
            For k As Integer = 0 To .Nb_Fig_Exp - 1
                Input(Ioch, WH)
                .hkl(k) = Mid$(WH, 1, 5)
                .Exp_Max(k) = CSng(Mid$(WH, 6, 7))
                .Exp_Min(k) = CSng(Mid$(WH, 13, 7))
                .Rec_Max(k) = CSng(Mid$(WH, 20, 7))
                .Rec_Min(k) = CSng(Mid$(WH, 27, 7))
                .Rp(k) = CSng(Mid$(WH, 34, 7))
                .RP1(k) = CSng(Mid$(WH, 41, 7))
            Next k
            Input(Ioch, .Fdeg_Max)
            Input(Ioch, .Fdeg_Min)
        End With
        Catch ex As Exception
            ' This reader closes the file and rethrows, so callers see the exception and
            ' Lecture_CLM is not reached.
            FileClose(Ioch)
            Throw
        End Try

        FileClose(Ioch)

        Lecture_CLM(Nom_Repertoire_Exe)

    End Sub

    ''' <summary>
    ''' Runs the texture calculation in-process from the current settings. It then overwrites every
    ''' "REC" pole figure with the recalculated grid and copies the resulting coefficients into
    ''' l_ODF in the layout Lecture_CLM reads.
    ''' </summary>
    Public Sub Calcul_CLMN_VB(ByVal Nom_Repertoire_Exe As String, ByVal Nom_Repertoire_Data As String)

        Dim Param_Fortran_Drx As New Texturex_Fortran

        With Param_Fortran_Drx
            .From_CLM = 1
            If l_ODF.Boxing = True Then
                .Boxing = 1
                .Boxing_Step = l_ODF.Box_Size
            Else
                .Boxing = 0
                ' Boxing_Step is passed whether or not boxing is on; only the Boxing flag changes.
                .Boxing_Step = l_ODF.Box_Size
            End If
            .Angular_Step = CDbl(5.0)
            .Gauss_Phi0 = l_ODF.Gauss_Phi_0
            .Isotropic_part = l_ODF.Isotropic_Part
            .Lmaxp = l_ODF.lmaxpp
            .lmaxi = l_ODF.lmaxi
            ' Only the listed spellings are recognised; any other symmetry text falls back to
            ' "TRIC".
            Select Case Lo_Sample.Sample_Symmetry
                Case ("Triclinic"), ("TRICLINIC"), ("None"), ("NONE"), ("none")
                    .TSymE = "TRIC"
                Case ("Monoclinic / X"), ("MONOCLINIC / X")
                    .TSymE = "MONX"
                Case ("Monoclinic / Y"), ("MONOCLINIC / Y")
                    .TSymE = "MONY"
                Case ("Monoclinic / Z"), ("MONOCLINIC / Z")
                    .TSymE = "MONZ"
                Case ("Orthorhombic"), ("ORTHORHOMBIC")
                    .TSymE = "ORTH"
                Case ("Axisymmetric / Z"), ("AXISYMMETRIC / Z")
                    .TSymE = "AXIZ"
                Case Else
                    .TSymE = "TRIC"
            End Select
            .Code_FDP_ODF = 1
            .NbFigure = 0
            For Each Fig_Pole In Les_figure_pole
                If Fig_Pole.PF_Type = "REC" Then .NbFigure += 1
            Next

            Dim IR As Integer = 0
            For Each Fig_Pole In Les_figure_pole
                If Fig_Pole.PF_Type = "REC" Then
                    IR = IR + 1
                    ' Elements 0, 1 and 3 of each figure's hkl are passed as the three indices,
                    ' converted with CInt.
                    .IHKL(1, IR) = CInt(Fig_Pole.hkl(0))
                    .IHKL(2, IR) = CInt(Fig_Pole.hkl(1))
                    .IHKL(3, IR) = CInt(Fig_Pole.hkl(3))
                End If
            Next

            ' The grid steps come from the first pole figure of any type, so Les_figure_pole must
            ' not be empty.
            .Pas_Azimuth_deg = Les_figure_pole.Item(0).PasPhi
            .Pas_Decli_deg = Les_figure_pole.Item(0).PasKhi

            Dim NbePhase As Integer
            NbePhase = Euler_Phi1.Length
            ' Phase arrays are used from index 1, so they get NbePhase+1 slots, and entry n comes
            ' from element n-1 of the Euler and weight arrays.
            ReDim .Phi1_Phase(NbePhase)
            ReDim .Phi_Phase(NbePhase)
            ReDim .Phi2_Phase(NbePhase)
            ReDim .POIDS(NbePhase)
            For IPhi As Integer = 1 To NbePhase
                .Phi1_Phase(IPhi) = Euler_Phi1(IPhi - 1)
                .Phi_Phase(IPhi) = Euler_Phi(IPhi - 1)
                .Phi2_Phase(IPhi) = Euler_Phi2(IPhi - 1)
                .POIDS(IPhi) = Poids(IPhi - 1)
            Next

            .la_Phase = Lo_Sample.la_Phase
            .i_phase = 1
        End With

        Dim Nbre_Axe_Phi1 As Integer

        Nbre_Axe_Phi1 = Param_Fortran_Drx.Lmaxp

        Public_Functions.debut_PGB("Texture calculation in progress", 0, 0)

        Param_Fortran_Drx.Calcul_Texture()

        Public_Functions.fin_PGB()
        Dim Nume_FPole As Integer = 0
        ' Engine results are indexed by each "REC" figure's position among the "REC" figures.
        For Each Fig_Pole In Les_figure_pole
            If Fig_Pole.PF_Type <> "REC" Then Continue For
            Nume_FPole = Nume_FPole + 1
            ' The grid covers khi 0-90 and phi 0-360. Example: 5-degree steps give 18 rings of 72
            ' cells.
            Fig_Pole.Nbe_Cour = 90.0F / CSng(Param_Fortran_Drx.Pas_Decli_deg)
            Fig_Pole.Nbe_Cases = 360.0F / CSng(Param_Fortran_Drx.Pas_Azimuth_deg)
            Fig_Pole.PasKhi = CSng(Param_Fortran_Drx.Pas_Decli_deg)
            Fig_Pole.PasPhi = CSng(Param_Fortran_Drx.Pas_Azimuth_deg)
            Fig_Pole.Intens_Max = Param_Fortran_Drx.FDPMAX(Nume_FPole)
            Fig_Pole.Intens_Min = Param_Fortran_Drx.FDPMIN(Nume_FPole)
            Fig_Pole.khi_reg = New Single(Fig_Pole.Nbe_Cour, Fig_Pole.Nbe_Cases) {}
            Fig_Pole.Phi_reg = New Single(Fig_Pole.Nbe_Cour, Fig_Pole.Nbe_Cases) {}
            Fig_Pole.intensite_reg = New Single(Fig_Pole.Nbe_Cour, Fig_Pole.Nbe_Cases) {}
            For k As Integer = 1 To Fig_Pole.Nbe_Cour
                For j As Integer = 1 To Fig_Pole.Nbe_Cases
                    ' The engine's intensity array is indexed (azimuth, ring, figure), the reverse
                    ' of intensite_reg's (ring, azimuth).
                    Fig_Pole.intensite_reg(k, j) = Param_Fortran_Drx.vfpp(j, k, Nume_FPole)
                Next j
            Next k
            For k As Integer = 1 To Fig_Pole.Nbe_Cour
                For j As Integer = 1 To Fig_Pole.Nbe_Cases
                    ' Both angles are cell centres here. Example: PasKhi=5 gives khi 2.5 for k=1
                    ' and 7.5 for k=2.
                    Fig_Pole.khi_reg(k, j) = Fig_Pole.PasKhi / 2.0F + (k - 1) * Fig_Pole.PasKhi
                    Fig_Pole.Phi_reg(k, j) = Fig_Pole.PasPhi / 2.0F + (j - 1) * Fig_Pole.PasPhi
                Next j
            Next k
            Fig_Pole.PF_Type = "REC"
            Fig_Pole.Experimental = False
            Fig_Pole.Regular_Grid = True
            Fig_Pole.Norme = 1.0
            Fig_Pole.la_phase = Lo_Sample.la_Phase
        Next

        ' i (1..47) is the outermost loop and k the innermost, so flat position
        ' (i-1)*2116+(j-1)*46+(k-1) holds Coef_C(k,j,i). Lecture_CLM then unpacks it as Col(i-1,
        ' j-1, k-1).
        Dim Nbe_Moi As Integer = 46
        Dim Nbe_Pri As Integer = Nbe_Moi + 1
        Dim ii As Integer = -1
        For i As Integer = 1 To Nbe_Pri
            For j As Integer = 1 To Nbe_Moi
                For k As Integer = 1 To Nbe_Moi
                    ii = ii + 1
                    l_ODF.CLMN_R(ii) = Param_Fortran_Drx.Coef_C(k, j, i)
                    l_ODF.CLMN_I(ii) = Param_Fortran_Drx.Coef_CI(k, j, i)
                Next k
            Next j
        Next i

        l_ODF.Origine = "EBSD"

    End Sub

End Class
