' Collects section files in a list box, hands them to lire_sections in list order on import, and
' gets back one volume. lire_sections reads each file's header until the data column line, then
' reads nx × ny data rows into flat lists shared across all sections. The volume grid is filled
' from those lists last. On success the shared lo_E_3D and TORVATRO_TYPE are set, space groups are
' read, the 3-D view opens and this window closes. Any exception while reading shows a message and
' keeps the window open.
Imports System.IO
Imports System.Globalization

''' <summary>
''' 3-D EBSD import: serial sections, one .ctf map per section in the order listed, all of the
''' same size, stacked along Z with the step given into lo_E_3D, then shown in EBSD3D.
''' </summary>
Public Class import_EB3D

    Private Sub btn_add_sections_Click(sender As Object, e As EventArgs) Handles btn_add_sections.Click
        Dim choix As New OpenFileDialog With {.Multiselect = True, .Filter = "Channel text files (*.ctf)|*.ctf"}
        If choix.ShowDialog() <> DialogResult.OK Then Exit Sub
        ' Sorting is by full path with the default string comparison, and only within one batch,
        ' so a later batch always goes after earlier ones. Example: "s10.ctf" sorts before
        ' "s2.ctf".
        For Each fichier As String In choix.FileNames.OrderBy(Function(f) f)
            ListBox_sections.Items.Add(fichier)
        Next
    End Sub

    Private Sub btn_clear_Click(sender As Object, e As EventArgs) Handles btn_clear.Click
        ListBox_sections.Items.Clear()
    End Sub

    Private Sub btn_import_Click(sender As Object, e As EventArgs) Handles btn_import.Click
        If ListBox_sections.Items.Count = 0 Then Exit Sub
        Try
            ' lo_E_3D is replaced only when every section was read, so a failure leaves the
            ' previous volume in place.
            lo_E_3D = lire_sections(ListBox_sections.Items.Cast(Of Object).Select(Function(o) o.ToString).ToList, NUD_stepZ.Value)
        Catch ex As Exception
            Dim msg As New MessageBox("The sections could not be read: " & ex.Message, False, False, "echec")
            msg.ShowDialog()
            Exit Sub
        End Try
        TORVATRO_TYPE = "E_3D"
        read_space_groupe()
        EBSD3D.Show()
        Me.Close()
    End Sub

    ''' <summary>
    ''' Stacks the .ctf sections: size, steps and phases come from the first one, Euler angles are
    ''' turned from degrees to radians, phase 0 stays not indexed.
    ''' </summary>
    Public Shared Function lire_sections(ByVal fichiers As List(Of String), ByVal pasZ As Single) As E_3D
        Dim e3 As New E_3D
        Dim inv As CultureInfo = CultureInfo.InvariantCulture
        Dim phas, phi1, phi0, phi2, mad, bc, bs As New List(Of Single)
        For k As Integer = 0 To fichiers.Count - 1
            Dim lignes() As String = File.ReadAllLines(fichiers(k))
            Dim i As Integer = 0, nx As Integer = 0, ny As Integer = 0
            ' Ends after the line whose first field is "Phase" (the column header), so i then
            ' points at the first data row. A file without that line runs past the end and throws,
            ' which the caller reports.
            Do
                Dim mots() As String = lignes(i).Split(vbTab)
                Select Case mots(0)
                    Case "XCells" : nx = CInt(mots(1))
                    Case "YCells" : ny = CInt(mots(1))
                    Case "XStep" : If k = 0 Then e3.stepX = Single.Parse(mots(1), inv)
                    Case "YStep" : If k = 0 Then e3.stepY = Single.Parse(mots(1), inv)
                    Case "Phases"
                        Dim nbph As Integer = CInt(mots(1))
                        If k = 0 Then
                            e3.Nbphase = nbph
                            ' The phase arrays are sized from the first section only, and later
                            ' sections never resize them.
                            ReDim e3.sym_a(nbph - 1), e3.sym_b(nbph - 1), e3.sym_c(nbph - 1), e3.sym_al(nbph - 1), e3.sym_be(nbph - 1), e3.sym_ga(nbph - 1), e3.LesMatSyms(nbph - 1)
                        End If
                        For p As Integer = 0 To nbph - 1
                            ' The phase lines are always stepped over, even when not parsed, so
                            ' they are never mistaken for header keywords.
                            i += 1
                            If k = 0 Then
                                Dim champs() As String = lignes(i).Split(vbTab)
                                ' The first tab field holds a;b;c and the second holds
                                ' alpha;beta;gamma.
                                Dim abc() As String = champs(0).Split(";"c), angles() As String = champs(1).Split(";"c)
                                e3.sym_a(p) = Single.Parse(abc(0), inv) : e3.sym_b(p) = Single.Parse(abc(1), inv) : e3.sym_c(p) = Single.Parse(abc(2), inv)
                                e3.sym_al(p) = Single.Parse(angles(0), inv) : e3.sym_be(p) = Single.Parse(angles(1), inv) : e3.sym_ga(p) = Single.Parse(angles(2), inv)
                                e3.LesMatSyms(p) = SymMatLoad_3d(detectsym_3d(e3.sym_a(p), e3.sym_b(p), e3.sym_c(p), e3.sym_al(p), e3.sym_be(p), e3.sym_ga(p)))
                            End If
                        Next
                End Select
                i += 1
                If mots(0) = "Phase" Then Exit Do
            Loop
            If k = 0 Then
                e3.NbpixX = nx : e3.NbpixY = ny
            ElseIf nx <> e3.NbpixX Or ny <> e3.NbpixY Then
                Throw New InvalidDataException(Path.GetFileName(fichiers(k)) & " is not the size of the first section.")
            End If
            ' Phase X Y Bands Error Euler1 Euler2 Euler3 MAD BC BS
            For n As Integer = 0 To nx * ny - 1
                ' Each section adds exactly nx × ny rows, so the lists line up with the z, y, x
                ' loop below.
                Dim v() As String = lignes(i + n).Split(vbTab)
                phas.Add(Single.Parse(v(0), inv))
                phi1.Add(Single.Parse(v(5), inv) * PI / 180)
                phi0.Add(Single.Parse(v(6), inv) * PI / 180)
                phi2.Add(Single.Parse(v(7), inv) * PI / 180)
                mad.Add(Single.Parse(v(8), inv))
                bc.Add(Single.Parse(v(9), inv))
                bs.Add(Single.Parse(v(10), inv))
            Next
        Next
        With e3
            .NbpixZ = fichiers.Count
            .stepZ = pasZ
            ' Example: 3 sections of 100 × 80 give 24000, which is the length of every list.
            .NbPix = .NbpixX * .NbpixY * .NbpixZ
            .phas = phas.ToArray : .phi1 = phi1.ToArray : .phi0 = phi0.ToArray : .phi2 = phi2.ToArray
            ReDim .lepixEuler(.NbpixX - 1, .NbpixY - 1, .NbpixZ - 1)
            ReDim .lepixBCBSMA(.NbpixX - 1, .NbpixY - 1, .NbpixZ - 1)
            Dim m As Integer = 0
            ' Since x runs fastest, row n of section z lands at x = n Mod nx and y = n \ nx.
            ' Example: with nx 100, row 250 goes to x 50, y 2.
            For z As Integer = 0 To .NbpixZ - 1
                For y As Integer = 0 To .NbpixY - 1
                    For x As Integer = 0 To .NbpixX - 1
                        .lepixEuler(x, y, z).F1 = .phi1(m) : .lepixEuler(x, y, z).F0 = .phi0(m)
                        .lepixEuler(x, y, z).F2 = .phi2(m) : .lepixEuler(x, y, z).PH = .phas(m)
                        .lepixBCBSMA(x, y, z).BC = bc(m) : .lepixBCBSMA(x, y, z).BS = bs(m) : .lepixBCBSMA(x, y, z).MA = mad(m)
                        m += 1
                    Next
                Next
            Next
        End With
        Return e3
    End Function

End Class
