' Drives the import of an orientation data file into a dataset that is saved in HDF5. On load, the
' form takes the file chosen in the open dialog, derives its folder, name and extension, and
' creates the empty LORLI record with its phase. Leaving the header-line box skips that many
' lines, then counts the columns of the first data line to bound the column selectors. Picking a
' Laue group fills the lattice fields. The run button checks the phase, sends the file to the
' reader matching FichierType, then saves LORLI and closes the form.
Imports System.IO
Partial Public Class import_ORLI
    Inherits System.Windows.Forms.Form

#Region "Deplacement formulaire"
#End Region

    Private Sub TextBoxNbLineHeader_Leave(sender As Object, e As EventArgs) Handles TextBoxNbLineHeader.Leave
        ' The header-line count is ignored when FichierType is 4, so that file type never goes
        ' through this column scan.
        If FichierType <> 4 Then
            Dim sr As StreamReader
            sr = New StreamReader(DataFileFull)
            Using sr
            If Not IsNumeric(TextBoxNbLineHeader.Text) Then
                TextBoxNbLineHeader.BackColor = Color.OrangeRed
                ' TablVal(5) holds this box's error flag: 1 for invalid, 0 for valid.
                TablVal(5) = 1
                CtrlVal()
            Else
                If TextBoxNbLineHeader.Text < 0 Then
                    TextBoxNbLineHeader.BackColor = Color.OrangeRed
                    TablVal(5) = 1
                Else
                    Try
                        TextBoxNbLineHeader.BackColor = Color.DodgerBlue
                        TablVal(5) = 0

                        For i = 1 To CInt(TextBoxNbLineHeader.Text)
                            sline = sr.ReadLine
                        Next
                        sline = sr.ReadLine
                        sline = Trim(sline)
                        RemplTab(sline)
                        ' The trimmed line is passed to Rempl through Engt, and the rewritten line
                        ' comes back in Resu.
                        Engt = sline
                        Rempl()
                        sline = Resu
                        'Fichiers entêtes
                        sline = Trim(sline)

                        ' The line is split on single spaces, and the number of pieces becomes the
                        ' column count. For example, "1 2.5 3" gives nbcol = 3, so every column
                        ' selector stops at 3.
                        Dim values() As String = sline.Split(" "c)
                        nbcol = values.Length
                        NUDPhase.Maximum = nbcol
                        NUDEuler1.Maximum = nbcol
                        NUDEuler2.Maximum = nbcol
                        NUDEuler3.Maximum = nbcol
                        NUDMAD.Maximum = nbcol
                        NUDC1.Maximum = nbcol
                        NUDC2.Maximum = nbcol
                        NUDC3.Maximum = nbcol
                        NUDC4.Maximum = nbcol
                        NUDC5.Maximum = nbcol
                        ' ReDim with nbcol gives indices 0 to nbcol, so a 1-based column number up
                        ' to nbcol fits.
                        ReDim TablCtl(nbcol)

                    Catch ex As Exception
                        MsgBox("Error" + ex.ToString, , "Error")
                        ' The Using block still disposes the reader on this early exit.
                        Exit Sub
                    End Try
                End If
            End If
            End Using
        End If
    End Sub

    Private Sub ComboBox2_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox_laue.SelectedIndexChanged
        Dim NumPhase As Integer = NUD_SelPhase.Value - 1
        Dim groupe As String = ComboBox_laue.Text
        ' Parameters fixed by the symmetry get set values, and free ones are blanked for the user
        ' to fill in. For example, Hexagonal sets a = b = 1 and gamma = 120 and leaves c empty.
        Select Case groupe
            Case "Cubic m3m", "Cubic m3"
                TB_a.Text = 1
                TB_b.Text = 1
                TB_c.Text = 1
                TB_al.Text = 90
                TB_be.Text = 90
                TB_ga.Text = 90
                Panel_phase.Visible = True
            Case "Hexagonal 6/mmm", "Hexagonal 6/m"
                TB_a.Text = 1
                TB_b.Text = 1
                TB_c.Text = ""
                TB_al.Text = 90
                TB_be.Text = 90
                TB_ga.Text = 120
                Panel_phase.Visible = True
            Case "Trigonal -3m", "Trigonal -3"
                TB_a.Text = 1
                TB_b.Text = 1
                TB_c.Text = ""
                TB_al.Text = 90
                TB_be.Text = 90
                TB_ga.Text = 120
                Panel_phase.Visible = True
            Case "Tetragonal 4/mmm", "Tetragonal 4/m"
                TB_a.Text = 1
                TB_b.Text = 1
                TB_c.Text = ""
                TB_al.Text = 90
                TB_be.Text = 90
                TB_ga.Text = 90
                Panel_phase.Visible = True
            Case "Orthorhombic mmm"
                TB_a.Text = ""
                TB_b.Text = ""
                TB_c.Text = ""
                TB_al.Text = 90
                TB_be.Text = 90
                TB_ga.Text = 90
                Panel_phase.Visible = True
            Case "Monoclinic 2/m"
                TB_a.Text = ""
                TB_b.Text = ""
                TB_c.Text = ""
                TB_al.Text = 90
                TB_be.Text = 120
                TB_ga.Text = 90
                Panel_phase.Visible = True
            Case "Triclinic -1"
                TB_a.Text = ""
                TB_b.Text = ""
                TB_c.Text = ""
                TB_al.Text = ""
                TB_be.Text = ""
                TB_ga.Text = ""
                Panel_phase.Visible = True
            Case Else
                ' An unknown group hides the phase panel, but CtrlPhase still runs below.
                Panel_phase.Visible = False
        End Select
        CtrlPhase()
    End Sub

    Private Sub btn_run_Click(sender As Object, e As EventArgs) Handles btn_run.Click
        ' The flag is reset first, so it cannot keep a success value from an earlier run.
        IMP_flagOK = False
        CtrlPhase()
        ' Nothing is read unless CtrlPhase left ErrPhase at zero or below.
        If ErrPhase <= 0 Then
            Try
                Select Case FichierType
                    Case 0 'fichier texte
                        readTXT()
                    Case 3 'fichier SMT
                        readSMT(DataFileFull)
                    Case 4 'fichier commercial (après stem)
                        readGEOM(DataFileFull)
                    Case 5 'fichier format smt2
                        readSMT2(DataFileFull)
                End Select
                ' The source name is rebuilt with its dot, so "scan" and "txt" give "scan.txt".
                LORLI.Origine = FileSansExt + "." + FileExtension
                Dim torvatroDirec As String = DirName_TORVATRO
                Save_un_dataset_h5(LORLI, True)
                Me.Close()
            Catch ex As Exception
                Dim MyMessage As String = "Data can not be read sorry, did you choose a symmetry ?"
                Dim MyReponse As DialogResult = New MessageBox(MyMessage, Nothing, Nothing, "echec").ShowDialog

                ' After a failure, any partly written output file is removed and the form is
                ' enabled again.
                If My.Computer.FileSystem.FileExists(FileDeSortie) Then File.Delete(FileDeSortie)
                Me.Enabled = True
                Exit Sub
            End Try
        End If
    End Sub


    Private Sub Panel1_MouseDown(sender As Object, e As MouseEventArgs)
        ' Stores the cursor's offset from the form's corner. For example, a form at (100,50)
        ' clicked at (130,60) stores (30,10).
        leX = MousePosition.X - Me.Location.X
        leY = MousePosition.Y - Me.Location.Y
    End Sub

    Private Sub Panel1_MouseMove(sender As Object, e As MouseEventArgs)
        If e.Button = MouseButtons.Left Then
            newpoint = MousePosition
            ' Keeps the stored offset while dragging. For example, if the mouse reaches (200,80),
            ' the form moves to (170,70).
            newpoint.X -= leX
            newpoint.Y -= leY
            Me.Location = newpoint
        End If
    End Sub

    Private Sub Btn_Small_Exit_Click(sender As Object, e As EventArgs)
        Me.Close()
        Me.Dispose()
    End Sub

    Private Sub Btn_Small_mini_Click(sender As Object, e As EventArgs)
        Me.WindowState = FormWindowState.Minimized
    End Sub

    Private Sub import_ORLI_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        mypath = Application.StartupPath
        ToolTip1.AutoPopDelay = 10000
        ToolTip1.InitialDelay = 100
        ToolTip1.ReshowDelay = 100
        ' All paths come from the file already chosen in OpenFileDialog_orli.
        DirName = Path.GetDirectoryName(OpenFileDialog_orli.FileName)
        DataFileFull = Path.GetFullPath(OpenFileDialog_orli.FileName)
        ' Takes the extension without its dot, so "scan.txt" gives "txt".
        FileExtension = Path.GetExtension(DataFileFull).TrimStart("."c)
        FileSansExt = Path.GetFileNameWithoutExtension(OpenFileDialog_orli.FileName)
        ' "scan.txt" gives "scanorli.torvatro" in the same folder.
        Label21.Text = DirName + "\" + FileSansExt + "orli.torvatro"
        ' LORLI and its phase are created before openOK runs and before any reader fills them.
        LORLI = New ORLI
        LORLI.laphase = New Structure_Phase
        openOK()
    End Sub

End Class
