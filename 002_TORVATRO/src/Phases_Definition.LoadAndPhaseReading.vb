' Fills the phase list when the form opens. The load handler resets the video, drawing and atom
' controls, then scans the phases folder for XML files. It parses each file through Phases_IO and
' lists in the combo box only the names of files that yield a phase. Enable_DGW is set False
' before this work and True after it, and a progress bar is started before it and closed after it.
' A separate reader parses a plain-text file of phase blocks into structure_phases_lues, counting
' the blocks first so it can size the array.
Imports System.Runtime.InteropServices
Imports Microsoft.Win32.SafeHandles
Imports Microsoft.Win32
Imports System.IO
Imports Microsoft.VisualBasic.FileIO
Imports System.Math
Imports Accord.Video.FFMPEG
Imports System.Drawing.Imaging

Partial Public Class Phases_Definition
    Inherits System.Windows.Forms.Form

    Private Sub Lattice3D_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Selecting item 0 needs each of these combo boxes to hold at least one item, or the
        ' indexer throws.
        CB_VIDEO_HROT_EVOL.SelectedItem = CB_VIDEO_HROT_EVOL.Items(0)
        CB_VIDEO_VROT_EVOL.SelectedItem = CB_VIDEO_VROT_EVOL.Items(0)
        CB_VIDEO_ZOOM_EVOL.SelectedItem = CB_VIDEO_ZOOM_EVOL.Items(0)
        CB_VIDEO_CODEC.SelectedItem = CB_VIDEO_CODEC.Items(0)
        nb_plan_cryst = 0

        debut_PGB("Loading Phases", 0, 0)
        Enable_DGW = False
        EBSD_Interface.SaveUnitCellToPngToolStripMenuItem.Enabled = True
        EBSD_Interface.AddUnitCellToReportToolStripMenuItem.Enabled = True

        CmB_Draw_Quality.SelectedItem = CmB_Draw_Quality.Items(0)
        CB_Maille_Multiple.Visible = False
        CmB_Draw_Quality.Enabled = True
        NUD_Taille_Atome.Enabled = True
        CB_ShowAtoms.Checked = True

        read_phases2()

        ' The current phase colour goes onto the button only when the EBSD_Interface window's
        ' handle exists.
        If EBSD_Interface.IsHandleCreated Then Btn_Couleur.BackColor = la_phase_courante.couleur
        Enable_DGW = True
        fin_PGB()
    End Sub
    Private Sub read_phases2()
        Dim filter As String

        filter = "*.xml"
        Dim num_ok() As String
        Dim files_name() As String
        Dim nb_files As Integer
        nb_files = 0
        'determinating the number of phases
        For Each foundFile As String In System.IO.Directory.GetFiles(mypath + "\phases" _
                                                                     , filter)
            ' The example file is skipped by a substring test on the full path, so any path
            ' containing that text is skipped too.
            If foundFile.IndexOf("0000_MATERIAL_FILE_EXAMPLE") < 0 Then
                nb_files = nb_files + 1
                ReDim Preserve num_ok(nb_files - 1)
                ' Both arrays grow together, so num_ok(i) is always the display name of
                ' files_name(i).
                ReDim Preserve files_name(nb_files - 1)
                num_ok(nb_files - 1) = System.IO.Path.GetFileNameWithoutExtension(foundFile)
                ' Drops the "TORVATRO_" prefix of the file name, so "TORVATRO_Fe_alpha" lists as
                ' "Fe_alpha"; a name shorter than nine characters makes Substring throw.
                num_ok(nb_files - 1) = num_ok(nb_files - 1).Substring(9, num_ok(nb_files - 1).Length - 9)
                files_name(nb_files - 1) = foundFile
            End If
        Next
        CmB_Phases_lues.Items.Clear()
        ' files_name is still Nothing when no file qualified, so the combo box, already cleared,
        ' stays empty.
        If files_name Is Nothing Then Exit Sub

        Dim not_null As Integer = 0
        Dim old_num_ok() As String
        Dim structure_phases_temp As New Structure_Phase
        For i = 0 To files_name.Length - 1

            ' A file whose parse returns Nothing is left out, so the combo box lists loaded phases
            ' in folder order.
            structure_phases_temp = Phases_IO.phase_from_fichier_xml(files_name(i))
            If Not structure_phases_temp Is Nothing Then
                not_null = not_null + 1
                ReDim Preserve old_num_ok(not_null - 1)
                ' old_num_ok follows the combo box indices, not those of files_name, once any file
                ' fails to load.
                old_num_ok(not_null - 1) = num_ok(i)
                CmB_Phases_lues.Items.Add(old_num_ok(not_null - 1))
            End If
        Next

    End Sub
    ''' <summary>
    ''' Each block holds a name line, a comment line, a space group line, a line with a b c, a line
    ''' with alpha beta gamma, and an atom count line. Each atom then has a line "name wyckoff
    ''' occupancy" followed by its coordinate lines, and the block ends with one separator line.
    ''' </summary>
    Private Sub read_Phases(ByVal FileName As String)
        Dim i As Integer
        Dim StreamReader As StreamReader
        Dim mot_lu As String
        Dim j As Integer
        Dim j1 As Integer
        Dim ligne() As String
        i = 0
        StreamReader = New StreamReader(FileName)
        While Not StreamReader.EndOfStream
            ' The first pass counts lines that contain the asterisk run, and that count sizes the
            ' array, one phase per separator.
            If InStr(StreamReader.ReadLine(), "********************************") > 0 Then
                i = i + 1
            End If
        End While
        StreamReader.Close()

        NbPhases_lues = i
        ReDim structure_phases_lues(0 To NbPhases_lues - 1)
        i = -1
        StreamReader = New StreamReader(FileName)
        While Not StreamReader.EndOfStream
            i = i + 1
            structure_phases_lues(i) = New Structure_Phase
            With structure_phases_lues(i)
                .Nom = StreamReader.ReadLine()
                .Comment = StreamReader.ReadLine()
                ligne = StreamReader.ReadLine().Split(New Char() {" ", ",", ";", ":", vbTab}, StringSplitOptions.RemoveEmptyEntries)
                .Spatial_Grp = CInt(ligne(0))
                ligne = StreamReader.ReadLine.Split(New Char() {",", ";", " ", vbTab}, StringSplitOptions.RemoveEmptyEntries)
                .latt_a = CDbl(ligne(0))
                .Latt_b = CDbl(ligne(1))
                .latt_c = CDbl(ligne(2))
                ligne = StreamReader.ReadLine.Split(New Char() {",", ";", " ", vbTab}, StringSplitOptions.RemoveEmptyEntries)
                .latt_al = CDbl(ligne(0))
                .latt_be = CDbl(ligne(1))
                .latt_ga = CDbl(ligne(2))
                ligne = StreamReader.ReadLine.Split(New Char() {",", ";", " ", vbTab}, StringSplitOptions.RemoveEmptyEntries)
                .NbAtome = CInt(ligne(0))
                ReDim .NomAtome(0 To .NbAtome - 1)
                ReDim .symbol(0 To .NbAtome - 1)

                ReDim .Occupancy(0 To .NbAtome - 1)
                ReDim .wyckoff_letter(0 To .NbAtome - 1)
                ReDim .wyckoff_multi(0 To .NbAtome - 1)
                ReDim .Coord_X(0 To .NbAtome - 1)
                ReDim .Coord_Y(0 To .NbAtome - 1)
                ReDim .Coord_Z(0 To .NbAtome - 1)
                ReDim .atome_couleur(0 To .NbAtome - 1)
                For j = 0 To .NbAtome - 1
                    ligne = StreamReader.ReadLine.Split(New Char() {",", ";", " ", vbTab}, StringSplitOptions.RemoveEmptyEntries)
                    .NomAtome(j) = ligne(0)
                    .symbol(j) = ligne(0)
                    mot_lu = ligne(1)

                    .Occupancy(j) = CSng(ligne(2))
                    ' This scan stops at the first non-digit. For "4a" it stops at j1 = 2, so Left
                    ' gives multiplicity 4 and Mid gives letter "a". For an all-digit token j1
                    ' ends at Len + 1 and the letter is empty.
                    For j1 = 1 To Len(mot_lu)
                        If Asc(Mid(mot_lu, j1, 1)) < Asc(Chr(48)) Or Asc(Mid(mot_lu, j1, 1)) > Asc(Chr(57)) Then
                            Exit For
                        End If
                    Next
                    .wyckoff_multi(j) = CInt(Microsoft.VisualBasic.Left(mot_lu, j1 - 1))
                    .wyckoff_letter(j) = Mid(mot_lu, j1, 1)
                    ' One coordinate line is read per multiplicity position to keep the reader
                    ' aligned, but only the first line is stored.
                    For jj = 0 To .wyckoff_multi(j) - 1
                        ligne = StreamReader.ReadLine.Split(New Char() {",", ";", " ", vbTab}, StringSplitOptions.RemoveEmptyEntries)

                        If jj = 0 Then
                            .Coord_X(j) = CSng(ligne(0))
                            .Coord_Y(j) = CSng(ligne(1))
                            .Coord_Z(j) = CSng(ligne(2))
                        End If
                    Next jj
                    ' A single atom is drawn gold. Otherwise colours come from jetcolorbarJET
                    ' spread over the index range 0 to NbAtome - 1.
                    If .NbAtome = 1 Then
                        .atome_couleur(j) = Drawing.Color.Gold
                    Else
                        .atome_couleur(j) = jetcolorbarJET(0, .NbAtome - 1, j)
                    End If
                Next
                ' Consumes the separator line that closes the block, so the next pass of the loop
                ' starts on a name line.
                StreamReader.ReadLine()

            End With
        End While
        StreamReader.Close()

        Dim temp_type_space_grp As Space_groupe
        temp_type_space_grp = les_spaces_groupes(0)

    End Sub
End Class
