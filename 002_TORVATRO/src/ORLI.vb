''' <summary>
''' Holds one set of orientation data: nine parallel Single arrays, all sized to nbpoint_orli, plus
''' a phase description. read_orli fills them from a binary file that is already open and positioned
''' past its header strings, reading the count, then the phase, then the arrays in a fixed order.
''' WRITE_ORLI writes that same order between start and end marker strings on file number 66, so the
''' two methods must change together. copy duplicates another instance's data.
''' </summary>
Public Class ORLI
    Public nbpoint_orli As Integer
    Public Origine As String
    Public phi1() As Single
    Public phi0() As Single
    Public phi2() As Single
    Public volfrac() As Single
    Public C1() As Single
    Public C2() As Single
    Public C3() As Single
    Public C4() As Single
    Public C5() As Single
    Public laphase As Structure_Phase

    Sub read_orli(Num_fichier As Integer)
        FileGet(Num_fichier, nbpoint_orli) 'ENTETE
        ' Each orientation needs nine 4-byte values, so the count is checked against the bytes
        ' left, with +1 because Seek is 1-based; for example, 100 orientations need 3600 bytes.
        ' CLng keeps the product from overflowing Integer.
        If nbpoint_orli < 0 OrElse CLng(nbpoint_orli) * 9L * 4L > LOF(Num_fichier) - Seek(Num_fichier) + 1 Then
            Throw New System.IO.InvalidDataException("Invalid number of orientations in TORVATRO file")
        End If
        ' FileGet reads as many elements as each array holds, so the arrays are sized first; a
        ' count of 0 gives empty arrays.
        ReDim phi1(nbpoint_orli - 1)
        ReDim phi0(nbpoint_orli - 1)
        ReDim phi2(nbpoint_orli - 1)
        ReDim volfrac(nbpoint_orli - 1)
        ReDim C1(nbpoint_orli - 1)
        ReDim C2(nbpoint_orli - 1)
        ReDim C3(nbpoint_orli - 1)
        ReDim C4(nbpoint_orli - 1)
        ReDim C5(nbpoint_orli - 1)

        laphase = New Structure_Phase
        laphase.Read(Num_fichier)

        FileGet(Num_fichier, phi1)
        FileGet(Num_fichier, phi0)
        FileGet(Num_fichier, phi2)
        FileGet(Num_fichier, volfrac)
        FileGet(Num_fichier, C1)
        FileGet(Num_fichier, C2)
        FileGet(Num_fichier, C3)
        FileGet(Num_fichier, C4)
        FileGet(Num_fichier, C5)
        ' Completes the phase fields from its space group once that has been read.
        laphase.rempli_structure_phase_from_space_groupe(laphase.Spatial_Grp)
    End Sub

    Sub WRITE_ORLI(filename As String, Optional flag_message As Boolean = True)
        Dim ch As String

        ' File number 66 is fixed, so it is closed first in case an earlier call left it open.
        FileClose(66)
        'Ouverture du fichier à compléter par FileOpen 
        FileOpen(66, filename, OpenMode.Binary)
        debut_PGB("Writing TORVATRO File")

        ch = "ATEXFILE"
        FilePut(66, ch)
        ch = "CODE_TORVATRO_DEB ORLI"
        FilePut(66, ch)

        FilePut(66, nbpoint_orli) 'ENTETE

        laphase.Write(66)

        FilePut(66, phi1)
        FilePut(66, phi0)
        FilePut(66, phi2)
        FilePut(66, volfrac)
        FilePut(66, C1)
        FilePut(66, C2)
        FilePut(66, C3)
        FilePut(66, C4)
        FilePut(66, C5)

        ch = "CODE_TORVATRO_FIN ORLI"
        FilePut(66, ch)
        ch = "ENDOFFILE_ATEXFILE"
        FilePut(66, ch)
        FileClose(66)
        fin_PGB()
        If flag_message Then
            Dim reponse As DialogResult
            Dim laMessage As New MessageBox(filename & " file has been created in your working directory, you can now open it", True, True, "succes")
            reponse = laMessage.ShowDialog
            ' Yes reopens the written file through the main form.
            If reponse = DialogResult.Yes Then
                MAIN.OPEN_TORVATRO_FILE(filename)
            ElseIf reponse = DialogResult.No Then

            End If
        End If
    End Sub


    Public Sub copy(ByVal lo_orli_ini As ORLI)
        With lo_orli_ini
            Me.nbpoint_orli = .nbpoint_orli
            Me.laphase = .laphase
            ' Clone gives each array its own copy, so later edits to one instance do not change
            ' the other; Origine is not copied.
            Me.phi1 = .phi1.Clone
            Me.phi0 = .phi0.Clone
            Me.phi2 = .phi2.Clone
            Me.volfrac = .volfrac.Clone
            Me.C1 = .C1.Clone
            Me.C2 = .C2.Clone
            Me.C3 = .C3.Clone
            Me.C4 = .C4.Clone
            Me.C5 = .C5.Clone
        End With
    End Sub
End Class
