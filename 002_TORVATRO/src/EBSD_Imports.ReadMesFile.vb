' Builds the shared LEBSD map from the values typed into the form rather than from the contents of
' filefull. Map size, step sizes and phase count come from the text boxes, and each phase's
' lattice parameters and name come from the DGW_Phases grid. Every pixel gets phase 1, random
' Euler angles and random band values. init_read_files and fin_PGB run first, then the form-level
' size fields are set before the arrays are sized from them.
Imports System.IO
Imports HDF5DotNet
Imports PureHDF
Imports PureHDF.Filters


Partial Public Class EBSD_Imports
    Inherits System.Windows.Forms.Form

    Public Function read_MES_file_to_EBSD(filefull As String) As EBSD
        init_read_files(filefull)
        fin_PGB()

        NbPhase = TBoxNbPhase.Text
        NbPixX = TBoxNbX.Text
        NbPixY = TBoxNbY.Text
        StepX = TBoxStepX.Text
        StepY = TBoxStepY.Text
        NbPhase = TBoxNbPhase.Text

        With LEBSD
            .NbpixX = TBoxNbX.Text
            .NbpixY = TBoxNbY.Text
            .stepX = TBoxStepX.Text
            .stepY = TBoxStepY.Text
            .Nbphase = TBoxNbPhase.Text

            .DataRotation_EUL1 = 0
            .DataRotation_EUL2 = 0
            .DataRotation_EUL3 = 0
            .Magnification = 0
            .Coverage = 0
            .Device = 0
            .Tension = 0
            .TiltAngle = 0
            .TiltAxis = 0
            .DetectorOrientationE1 = 0
            .DetectorOrientationE2 = 0
            .DetectorOrientationE3 = 0
            .WorkingDistance = 0
            .InsertionDistance = 0

            ' ReDim without Preserve discards the old phases, so this reference is kept to copy
            ' their colours across by index.
            Dim anciennes_phases As Structure_Phase() = .les_phases
            ReDim .les_phases(NbPhase - 1)
            Dim nompas As String
            For nPh = 0 To NbPhase - 1
                .les_phases(nPh) = New Structure_Phase
                ' Each grid column is one phase; rows 0 to 6 hold a, b, c, alpha, beta, gamma and
                ' space group, and row 7 holds the name.
                .les_phases(nPh).latt_a = DGW_Phases.Rows(0).Cells(nPh).Value
                .les_phases(nPh).Latt_b = DGW_Phases.Rows(1).Cells(nPh).Value
                .les_phases(nPh).latt_c = DGW_Phases.Rows(2).Cells(nPh).Value
                .les_phases(nPh).latt_al = DGW_Phases.Rows(3).Cells(nPh).Value
                .les_phases(nPh).latt_be = DGW_Phases.Rows(4).Cells(nPh).Value
                .les_phases(nPh).latt_ga = DGW_Phases.Rows(5).Cells(nPh).Value
                .les_phases(nPh).Spatial_Grp = DGW_Phases.Rows(6).Cells(nPh).Value
                nompas = "phase " & (nPh + 1).ToString
                If DGW_Phases.Rows(7).Cells(nPh).Value IsNot Nothing Then nompas = DGW_Phases.Rows(7).Cells(nPh).Value.ToString
                ' Names are fixed at 30 characters, so "Ferrite" (7 characters) gets 23 trailing
                ' spaces and longer names are cut.
                If nompas.Length() > 30 Then
                    nompas = nompas.Substring(0, 30)
                Else
                    For i2 = nompas.Length() To 29
                        nompas += " "
                    Next
                End If
                .les_phases(nPh).Nom = nompas
                ' When the old array is Nothing or has fewer phases, the exception is swallowed
                ' and the colour keeps its default.
                Try
                    .les_phases(nPh).couleur = anciennes_phases(nPh).couleur
                Catch erx As Exception

                End Try
            Next

            ReDim .Phase(NbPixX - 1, NbPixY - 1)
            ReDim .Phi1(NbPixX - 1, NbPixY - 1)
            ReDim .Phi0(NbPixX - 1, NbPixY - 1)
            ReDim .Phi2(NbPixX - 1, NbPixY - 1)
            ReDim .MAD(NbPixX - 1, NbPixY - 1)
            ReDim .BC(NbPixX - 1, NbPixY - 1)
            ReDim .BS(NbPixX - 1, NbPixY - 1)

            Dim JY, IX As Integer
            nbpix = CInt(TBoxNbX.Text) * CInt(TBoxNbY.Text) ' Taille de l'image 
            For i = 0 To nbpix - 1
                ' The linear index maps row by row; with NbPixX = 4, i = 9 gives JY = 2 and IX =
                ' 1.
                JY = Int(i / NbPixX) : IX = Int(i Mod NbPixX)
                .Phase(IX, JY) = 1
            Next

            Dim rng As New Random()
            For i = 0 To nbpix - 1
                JY = Int(i / NbPixX) : IX = Int(i Mod NbPixX)
                ' Random.Next excludes its upper bound, so angles are integers 0 to 359, MAD is
                ' always 0, and BC and BS range from 32 to 254.
                .Phi1(IX, JY) = rng.Next(0, 360)
                .Phi0(IX, JY) = rng.Next(0, 360)
                .Phi2(IX, JY) = rng.Next(0, 360)

                .MAD(IX, JY) = rng.Next(0, 1)
                .BC(IX, JY) = rng.Next(32, 255)
                .BS(IX, JY) = rng.Next(32, 255)
            Next
        End With

        ' Border is filled with 1 but is local and not returned.
        Dim Border(NbPixX - 1, NbPixY - 1) As Integer
        For i = 0 To NbPixX - 1
            For j = 0 To NbPixY - 1
                Border(i, j) = 1
            Next
        Next

        StatusLabel.Text = "File written successfully"

        Return LEBSD
    End Function

End Class
