' Converts a BCF file into an EBSD object and runs the import form's input checks and file
' handling. readbcf_to_EBSD reads the map size, step sizes, phases and per-pixel maps through the
' shared reader lebcf, sets shared variables such as NbPixX, NbPixY, StepX, StepY and NbPhase, and
' copies everything into a new EBSD. The file-dialog handler sets the shared directory, full path,
' extension and padded base name that the header reader, the import button and readbcf_to_EBSD all
' use, so it must run before them. The text-box handlers write one validity flag each into TablVal
' and then call CtrlVal, while the column selectors and the separator call CtrlTable. Two helpers
' read a number that follows a keyword in a line of text.
Imports System.IO
Partial Public Class EBSD_Imports
    Inherits System.Windows.Forms.Form

    ' permettent d'échanger les données entre les 3 modules

    Public Function readbcf_to_EBSD(ByVal lefile As String) As EBSD

        ' Ouvrir 1 fichier ebsd au format .bcf
        ' Renvoie une erreur en cas de corruption
        Dim l As EBSD
        Dim tablemasq() As System.Drawing.Point
        Dim NbBandesDetectees As Single

        ' Each call makes a new reader, replacing the one any earlier import left in lebcf.
        lebcf = New BCFReader

        ' This starts the indeterminate progress bar; the failure path below closes it with
        ' fin_PGB_indet before leaving.
        debut_PGB_indet("Reading BCF file")


        Try
            ' Any exception raised while parsing is treated as an unreadable file format, and the
            ' user gets one fixed message.
            lebcf.GetEBSDData(lefile)

        Catch ex As Exception
            Dim mydial As DialogResult
            ' Whatever button is pressed, the function then closes the progress bar and exits
            ' without assigning l, so it returns Nothing and callers must test the result.
            Dim reponse As New MessageBox("TORVATRO can only read BCF from 2.x version, open your bcf file with a newest version of Esprit and save it or export the ctf file if you don't need the patterns", False, False, "info")
            mydial = reponse.ShowDialog
            If mydial = Windows.Forms.DialogResult.Yes Then
            ElseIf mydial = Windows.Forms.DialogResult.No Then
            End If
            fin_PGB_indet()
            Exit Function
        End Try

        Dim PatternWidth, PatternHeight As Integer

        PatternWidth = lebcf.MapInformations.PatternWidth
        PatternHeight = lebcf.MapInformations.PatternHeight

        Dim nbbits As UShort = lebcf.MapInformations.NbBit

        ' Bytes per pattern pixel: 8 bits gives 1 and 16 bits gives 2; any other depth leaves 0.
        Dim typehit As Integer
        Select Case nbbits
            Case 8
                typehit = 1
            Case 16
                typehit = 2
        End Select


        NbPixX = lebcf.MapInformations.Width
        NbPixY = lebcf.MapInformations.Height
        ' Steps are rounded to three decimals, so 0.24999 becomes 0.25; the rounded values also
        ' feed the file code computed below.
        StepX = Math.Round(lebcf.MapInformations.PixelSizeX, 3)
        StepY = Math.Round(lebcf.MapInformations.PixelSizeY, 3)


        ' cas où les données ebsd sont en pixels, sans dimension calibrée (pour mapstre par ex)
        If StepX = 0 Then
            ' Only StepX is tested, but StepY is reset too, so both axes stay in the same pixel
            ' unit.
            StepX = 1
            StepY = 1
        End If

        NbPhase = lebcf.PhaseList.Count
        ' nbpix is the total pixel count, for example 200 × 150 = 30000.
        nbpix = NbPixY * NbPixX

        ' With zero phases every bound is -1, so these arrays are empty and the copy loop does not
        ' run.
        Dim a(NbPhase - 1), b(NbPhase - 1), c(NbPhase - 1), alpha(NbPhase - 1), beta(NbPhase - 1), gamma(NbPhase - 1) As Single
        Dim nomphases(NbPhase - 1) As String
        Dim spacegroup(NbPhase - 1), laueclass(NbPhase - 1) As Integer


        For i As Integer = 0 To NbPhase - 1
            a(i) = lebcf.PhaseList.Item(i).A
            b(i) = lebcf.PhaseList.Item(i).B
            c(i) = lebcf.PhaseList.Item(i).C
            alpha(i) = lebcf.PhaseList.Item(i).alpha
            beta(i) = lebcf.PhaseList.Item(i).beta
            gamma(i) = lebcf.PhaseList.Item(i).gamma
            nomphases(i) = lebcf.PhaseList.Item(i).Name
            spacegroup(i) = lebcf.PhaseList.Item(i).SpaceGroup
            laueclass(i) = lebcf.PhaseList.Item(i).LaueClass
        Next

        ' All maps are indexed (column, row), with the first dimension running across the width
        ' NbPixX.
        Dim phasemap(NbPixX - 1, NbPixY - 1) As Single
        Dim phi1(NbPixX - 1, NbPixY - 1), phi2(NbPixX - 1, NbPixY - 1), phi3(NbPixX - 1, NbPixY - 1) As Single
        Dim mad1(NbPixX - 1, NbPixY - 1) As Single
        Dim bc1(NbPixX - 1, NbPixY - 1), bs1(NbPixX - 1, NbPixY - 1) As Single

        Dim ipixel As Integer = 0


        ReDim Preserve tablemasq(NbPixX * NbPixY - 1)

        Dim i2 As Integer

        ' x walks the rows and y the columns. The reader's flat arrays are row by row, so on a
        ' 100-wide map, row 2 and column 5 give i2 = 2*100+5 = 205, which is stored at (5, 2).
        For x As Integer = 0 To NbPixY - 1
            For y As Integer = 0 To NbPixX - 1

                i2 = x * NbPixX + y

                phasemap(y, x) = lebcf.PhaseMap(i2)
                phi1(y, x) = lebcf.Phi1Map(i2)
                phi2(y, x) = lebcf.Phi2Map(i2)
                phi3(y, x) = lebcf.Phi3Map(i2)
                mad1(y, x) = lebcf.MADMap(i2)
                ' BC is scaled by 255 and the band count by 255/12, so 12 detected bands give 255
                ' and 6 give 127.5.
                bc1(y, x) = lebcf.BCMap(i2) * 255
                bs1(y, x) = (lebcf.NBandesMap(i2) * 255) / 12
                ' Masked pixels are packed in scan order at the front of tablemasq, and ipixel
                ' counts them.
                If lebcf.MaskMap(i2) Then
                    tablemasq(ipixel) = New Point(y, x)
                    ipixel += 1
                End If
            Next
        Next

        ' This shrinks the point list to upper bound ipixel and keeps the packed points in order.
        ReDim Preserve tablemasq(ipixel)


        Dim totalpatterns As Integer = lebcf.MapInformations.PatternsInFile


        FileClose(55)


        ' The target name is built from the shared directory and the padded base name set when the
        ' file was chosen, with the suffix .ebsd.torvatro.
        Dim datafilename = DirName_TORVATRO & "\" & FileSansExt & ".ebsd.torvatro"

        l = New EBSD

        ' Despite its name, this is a sum of map sizes and steps, not a date. NbBandesDetectees is
        ' never assigned, so it adds 0. For 200 × 150 pixels and steps of 0.25, the sum is 200 +
        ' 150 + 0 + 2500 + 2500 = 5350.
        Dim date_mesure As Single = NbPixX + NbPixY + CInt(NbBandesDetectees) + CInt(10000 * StepX) + CInt(10000 * StepY)

        l.lecodefichier = date_mesure
        l.NbpixX = NbPixX
        l.NbpixY = NbPixY
        l.stepX = StepX
        l.stepY = StepY
        l.Nbphase = NbPhase
        ' Acquisition settings that the reader does not supply are all set to zero.
        l.Magnification = 0
        l.Coverage = 0
        l.Device = 0
        l.Tension = 0
        l.TiltAngle = 0
        l.TiltAxis = 0
        l.DataRotation_EUL1 = 0
        l.DataRotation_EUL2 = 0
        l.DataRotation_EUL3 = 0
        l.DetectorOrientationE1 = 0
        l.DetectorOrientationE2 = 0
        l.DetectorOrientationE3 = 0
        l.WorkingDistance = 0
        l.InsertionDistance = 0

        ' Each map is sized (NbpixX, NbpixY), the same as the temporary maps it is copied from.
        l.Phase = New Single(l.NbpixX - 1, l.NbpixY - 1) {}
        l.Phi1 = New Single(l.NbpixX - 1, l.NbpixY - 1) {}
        l.Phi0 = New Single(l.NbpixX - 1, l.NbpixY - 1) {}
        l.Phi2 = New Single(l.NbpixX - 1, l.NbpixY - 1) {}
        l.BC = New Single(l.NbpixX - 1, l.NbpixY - 1) {}
        l.BS = New Single(l.NbpixX - 1, l.NbpixY - 1) {}
        l.MAD = New Single(l.NbpixX - 1, l.NbpixY - 1) {}

        For ix = 0 To l.NbpixX - 1
            For iy = 0 To l.NbpixY - 1
                l.Phase(ix, iy) = phasemap(ix, iy)
                l.Phi1(ix, iy) = phi1(ix, iy)
                ' The reader's second Euler angle goes into Phi0 and its third into Phi2; this
                ' pairing must match how EBSD uses those fields.
                l.Phi0(ix, iy) = phi2(ix, iy)
                l.Phi2(ix, iy) = phi3(ix, iy)
                l.BC(ix, iy) = bc1(ix, iy)
                l.BS(ix, iy) = bs1(ix, iy)
                l.MAD(ix, iy) = mad1(ix, iy)
            Next
        Next

        ' Every pixel gets a mask flag of 1, whatever MaskMap held.
        Dim tablemasq2(l.NbpixX - 1, l.NbpixY - 1) As Integer

        For ix = 0 To l.NbpixX - 1
            For iy = 0 To l.NbpixY - 1
                tablemasq2(ix, iy) = 1
            Next
        Next

        ' Phases are copied one by one into new Structure_Phase entries; i3 always equals i.
        l.les_phases = New Structure_Phase(NbPhase - 1) {}
        Dim i3 As Integer

        For i = 0 To NbPhase - 1
            l.les_phases(i) = New Structure_Phase
            i3 = i
            l.les_phases(i3).latt_a = a(i)
            l.les_phases(i3).Latt_b = b(i)
            l.les_phases(i3).latt_c = c(i)
            l.les_phases(i3).latt_al = alpha(i)
            l.les_phases(i3).latt_be = beta(i)
            l.les_phases(i3).latt_ga = gamma(i)
            l.les_phases(i3).Nom = nomphases(i)
            l.les_phases(i3).Spatial_Grp = spacegroup(i)
            l.les_phases(i3).Laue_Grp = laueclass(i)
        Next

        ' When flagkiku is set, the pattern fields get fixed values (1244 by 1000, KIKU_pixoct 2)
        ' rather than the PatternWidth and PatternHeight read above.
        If flagkiku Then
            l.Constructeur_cliches = "Bruker"
            l.Configuration_cliches = ""
            l.KIKU_largeur = 1244
            l.KIKU_hauteur = 1000
            l.KIKU_pixoct = 2
        End If


        Return l


    End Function
    Private Sub DGW_Phases_ButtonClick(ByVal sender As DataGridView, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DGW_Phases.CellClick
        ' Row 8 holds the per-phase buttons; the clicked column becomes the 1-based phase number.
        If e.RowIndex = 8 Then
            numero_phase_courante = e.ColumnIndex + 1
            ' If les_phases is Nothing or too short, the exception is swallowed and
            ' la_phase_courante keeps its previous value for the dialog to edit.
            Try
                la_phase_courante = LEBSD.les_phases(e.ColumnIndex)
            Catch ex As Exception

            End Try

            phases_test.ShowDialog()
            ' After the dialog, a positive gamma angle is taken to mean a phase was defined;
            ' otherwise the grid and les_phases stay unchanged.
            If la_phase_courante.latt_ga > 0.0 Then
                If LEBSD.les_phases Is Nothing OrElse LEBSD.les_phases.Length < numero_phase_courante Then
                    ' ReDim Preserve grows the phase array up to the clicked column and keeps the
                    ' phases already set.
                    ReDim Preserve LEBSD.les_phases(numero_phase_courante - 1)
                End If
                LEBSD.les_phases(numero_phase_courante - 1) = New Structure_Phase
                LEBSD.les_phases(numero_phase_courante - 1) = la_phase_courante
                ' The grid shows the three cell lengths multiplied by 10, so 0.405 is shown as
                ' 4.05, while the angles are shown unchanged. Rows 0 to 8 are a, b, c, alpha,
                ' beta, gamma, space group, name and the button.
                DGW_Phases.Rows(0).Cells(numero_phase_courante - 1).Value = (la_phase_courante.latt_a) * 10
                DGW_Phases.Rows(1).Cells(numero_phase_courante - 1).Value = (la_phase_courante.Latt_b) * 10
                DGW_Phases.Rows(2).Cells(numero_phase_courante - 1).Value = (la_phase_courante.latt_c) * 10
                DGW_Phases.Rows(3).Cells(numero_phase_courante - 1).Value = la_phase_courante.latt_al
                DGW_Phases.Rows(4).Cells(numero_phase_courante - 1).Value = la_phase_courante.latt_be
                DGW_Phases.Rows(5).Cells(numero_phase_courante - 1).Value = la_phase_courante.latt_ga
                DGW_Phases.Rows(6).Cells(numero_phase_courante - 1).Value = la_phase_courante.Spatial_Grp
                DGW_Phases.Rows(7).Cells(numero_phase_courante - 1).Value = la_phase_courante.Nom
                DGW_Phases.Rows(8).Cells(numero_phase_courante - 1).Value = "Modified"
                DGW_Phases.Rows(8).Cells(numero_phase_courante - 1).Style.BackColor = Color.GreenYellow
                DGW_Phases.Rows(8).Cells(numero_phase_courante - 1).Style.ForeColor = Color.FromArgb(255, 38, 46, 54)

            End If
        End If
    End Sub
    Private Sub OpenFileDialog1_FileOk(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles OpenFileDialog1.FileOk
        ' These shared values are what the header reader, the import button and readbcf_to_EBSD
        ' use to find the chosen file.
        DirName_TORVATRO = Path.GetDirectoryName(OpenFileDialog1.FileName)
        datafilefull_TORVATRO = Path.GetFullPath(OpenFileDialog1.FileName)
        ' Mid starting at Len-2 and reading up to four characters returns the last three
        ' characters, so "D:\x\map.ctf" gives "ctf".
        FileExtension_TORVATRO = Mid(datafilefull_TORVATRO, Len(datafilefull_TORVATRO) - 2, 4)
        FileSansExt = Path.GetFileNameWithoutExtension(OpenFileDialog1.FileName)
        ' Base names shorter than 8 characters are padded with underscores, so "map" becomes
        ' "map_____".
        While FileSansExt.Length < 8
            FileSansExt = FileSansExt & "_"
        End While

        FileExtension_TORVATRO = StrConv(FileExtension_TORVATRO, VbStrConv.Lowercase)

    End Sub
#Region "Timer0Master"
    ' Etre sur que la valeur du NumericUpDows possède bien une valeur initiale inférieure au nombre de colonnes crées en coordination avec le NbDecod
    Private Sub NUDPhase_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NUDPhase.ValueChanged
        ' Every change of a column selector rechecks the column table through CtrlTable.
        CtrlTable()
    End Sub
    Private Sub NUDEuler1_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NUDEuler1.ValueChanged
        CtrlTable()
    End Sub
    Private Sub NUDEuler2_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NUDEuler2.ValueChanged
        CtrlTable()
    End Sub
    Private Sub NUDEuler3_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NUDEuler3.ValueChanged
        CtrlTable()
    End Sub
    Private Sub NUDMAD_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NUDMAD.ValueChanged
        CtrlTable()
    End Sub
    Private Sub NUDBC_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NUDBC.ValueChanged
        CtrlTable()
    End Sub
    Private Sub NUDBS_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NUDBS.ValueChanged
        CtrlTable()
    End Sub
    Private Sub ComboBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CB_separator.SelectedIndexChanged
        ' Item 1 becomes a tab and item 2 a space; for other items, the item text itself is the
        ' separator. Item 0 is shown in red as an invalid choice.
        separator = CB_separator.SelectedItem
        If CB_separator.SelectedItem = CB_separator.Items(1) Then separator = Chr(9)
        If CB_separator.SelectedItem = CB_separator.Items(2) Then separator = Chr(32)
        If CB_separator.SelectedItem = CB_separator.Items(0) Then
            CB_separator.BackColor = Color.OrangeRed
        Else
            CB_separator.BackColor = Color.DodgerBlue
        End If
        CtrlTable()
    End Sub
#End Region


#Region "Timer1Master"
    Private Sub TBoxNbX_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TBoxNbX.TextChanged
        ' Each box below follows the same pattern: trim the text, put 1 in its TablVal slot when
        ' invalid or 0 when valid, color the box, then call CtrlVal. Slots 0 to 5 are NbX, NbY,
        ' StepX, StepY, the phase count and the header lines.
        TBoxNbX.Text = Trim(TBoxNbX.Text)
        If Not IsNumeric(TBoxNbX.Text) Then
            TBoxNbX.BackColor = Color.OrangeRed
            TablVal(0) = 1
        Else
            If CDbl(TBoxNbX.Text) < 1 Then
                TBoxNbX.BackColor = Color.OrangeRed
                TablVal(0) = 1
            Else
                TBoxNbX.BackColor = Color.DodgerBlue
                TablVal(0) = 0
            End If
        End If
        CtrlVal()
    End Sub
    Private Sub TBoxNbY_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TBoxNbY.TextChanged
        TBoxNbY.Text = Trim(TBoxNbY.Text)
        If Not IsNumeric(TBoxNbY.Text) Then
            TBoxNbY.BackColor = Color.OrangeRed
            TablVal(1) = 1
        Else
            If CDbl(TBoxNbY.Text) < 1 Then
                TBoxNbY.BackColor = Color.OrangeRed
                TablVal(1) = 1
            Else
                TBoxNbY.BackColor = Color.DodgerBlue
                TablVal(1) = 0
            End If
        End If
        CtrlVal()
    End Sub
    Private Sub TBoxStepX_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TBoxStepX.TextChanged
        TBoxStepX.Text = Trim(TBoxStepX.Text)
        If Not IsNumeric(TBoxStepX.Text) Then
            TBoxStepX.BackColor = Color.OrangeRed
            TablVal(2) = 1
        Else
            ' A step must be at least 1e-8, so zero and negative steps are rejected.
            If CDbl(TBoxStepX.Text) < 0.00000001 Then
                TBoxStepX.BackColor = Color.OrangeRed
                TablVal(2) = 1
            Else
                TBoxStepX.BackColor = Color.DodgerBlue
                TablVal(2) = 0
            End If
        End If
        CtrlVal()
    End Sub
    Private Sub TBoxStepY_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TBoxStepY.TextChanged
        TBoxStepY.Text = Trim(TBoxStepY.Text)
        If Not IsNumeric(TBoxStepY.Text) Then
            TBoxStepY.BackColor = Color.OrangeRed
            TablVal(3) = 1
        Else
            If CDbl(TBoxStepY.Text) < 0.00000001 Then
                TBoxStepY.BackColor = Color.OrangeRed
                TablVal(3) = 1
            Else
                TBoxStepY.BackColor = Color.DodgerBlue
                TablVal(3) = 0
            End If
        End If
        CtrlVal()
    End Sub
    Private Sub TBoxNbPhase_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TBoxNbPhase.TextChanged
        Dim DGW_Phases_ButtonColumn As DataGridViewButtonCell
        Dim iphase As Integer
        TBoxNbPhase.Text = Trim(TBoxNbPhase.Text)
        'Valeur numeric >= 1
        If Not IsNumeric(TBoxNbPhase.Text) Then
            TBoxNbPhase.BackColor = Color.OrangeRed
            TablVal(4) = 1
        Else
            If CDbl(TBoxNbPhase.Text) < 1 Then
                TBoxNbPhase.BackColor = Color.OrangeRed
                TablVal(4) = 1
            Else
                Dim i As Integer
                ' on incrémente i sans supprimer les valeurs déjà entrées
                NbPhase = TBoxNbPhase.Text
                ReDim Preserve sym_a(NbPhase - 1)
                ReDim Preserve sym_b(NbPhase - 1)
                ReDim Preserve sym_c(NbPhase - 1)
                ReDim Preserve sym_alpha(NbPhase - 1)
                ReDim Preserve sym_beta(NbPhase - 1)
                ReDim Preserve sym_gamma(NbPhase - 1)
                ' The grid always has 9 rows and one column per phase, with row 8 given a cloned
                ' button cell in each column.
                DGW_Phases.RowCount = 9
                DGW_Phases.ColumnCount = NbPhase
                DGW_Phases_ButtonColumn = New DataGridViewButtonCell
                DGW_Phases_ButtonColumn.FlatStyle = FlatStyle.Flat
                DGW_Phases_ButtonColumn.Style.ForeColor = Color.GhostWhite
                DGW_Phases_ButtonColumn.Style.BackColor = Color.DodgerBlue


                For iphase = 0 To NbPhase - 1

                    DGW_Phases.Columns(iphase).HeaderText = "#" + Str(iphase + 1)
                    DGW_Phases.Columns(iphase).Width = 70
                    DGW_Phases.Item(iphase, 8) = DGW_Phases_ButtonColumn.Clone
                    DGW_Phases.Rows(8).Cells(iphase).Value = "modify..."
                    CtrlPhase()
                Next

                DGW_Phases.Visible = True
                TBoxNbPhase.BackColor = Color.DodgerBlue
                TablVal(4) = 0
            End If
        End If
        CtrlVal()
    End Sub
    Private Sub TextBoxNbLineHeader_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBoxNbLineHeader.TextChanged
        TextBoxNbLineHeader.Text = Trim(TextBoxNbLineHeader.Text)
        ' Valeur numeric >= 0
        If Not IsNumeric(TextBoxNbLineHeader.Text) Then
            TextBoxNbLineHeader.BackColor = Color.OrangeRed
            TablVal(5) = 1
        Else
            ' Zero header lines is allowed; only negative counts are rejected.
            If CDbl(TextBoxNbLineHeader.Text) < 0 Then
                TextBoxNbLineHeader.BackColor = Color.OrangeRed
                TablVal(5) = 1
            Else
                TextBoxNbLineHeader.BackColor = Color.DodgerBlue
                TablVal(5) = 0
            End If
        End If
        CtrlVal()
    End Sub
    Private Sub TextBoxNbLineHeader_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBoxNbLineHeader.Leave
        ' Lors de la sorie du composant TextBox, processing
        ' Nb de ligne de Header -----------------------------------------------------
        ' Détermination du nombre de lignes et colonnes identifiées 'Cas du tableau unique'
        Dim i As Integer
        ' The file opens before the checks, so every exit path below closes the stream.
        Dim stream As New StreamReader(datafilefull_TORVATRO)

        If Not IsNumeric(TextBoxNbLineHeader.Text) Then
            TextBoxNbLineHeader.BackColor = Color.OrangeRed
            TablVal(5) = 1
            CtrlVal()
            stream.Close()
            Exit Sub
        Else
            If CDbl(TextBoxNbLineHeader.Text) < 0 Then
                TextBoxNbLineHeader.BackColor = Color.OrangeRed
                TablVal(5) = 1
                stream.Close()
                Exit Sub
            Else

                Try
                    'lecture des premières lignes
                    ' le nombre de ligne à ignorer est TextBoxNbLineHeader.Text ==> variable globale
                    TextBoxNbLineHeader.BackColor = Color.DodgerBlue
                    TablVal(5) = 0
                    ' lecture du Nbr de lignes de Header ==> variable globale "header
                    For i = 1 To CInt(TextBoxNbLineHeader.Text)
                        sline = stream.ReadLine
                    Next

                    sline = stream.ReadLine


                    ' lecture de la première ligne = titre `
                    sline = Trim(sline)

                    ' RemplTab, then Engt, Rempl and Resu turn the title line into a
                    ' space-separated code string.
                    RemplTab(sline)
                    Engt = sline
                    Rempl()
                    sline = Resu
                    sline = Trim(sline)
                    Dim CharTab() As String
                    ' Resu contient un code binaire qui traduit la présence ou absence des mots clés utiles
                    ' Décomposition de Resu pour identifier les colonnes contenant les mots clés utiles
                    CharTab = sline.Split(" ")
                    ' The number of tokens in the code caps every column selector and sizes
                    ' TablCtl with nbcol+1 entries.
                    nbcol = CharTab.Length
                    ' Phase
                    NUDPhase.Maximum = nbcol
                    ' Euler1
                    NUDEuler1.Maximum = nbcol
                    ' Euler2
                    NUDEuler2.Maximum = nbcol
                    ' Euler3
                    NUDEuler3.Maximum = nbcol
                    '  MAD
                    NUDMAD.Maximum = nbcol
                    '  BC
                    NUDBC.Maximum = nbcol
                    '  BS
                    NUDBS.Maximum = nbcol
                    ReDim TablCtl(nbcol)

                Catch ex As Exception
                    MsgBox("Error" + ex.ToString, MsgBoxStyle.OkOnly, "Error")
                Finally
                    stream.Close()
                End Try
            End If
        End If
    End Sub
#End Region
#Region "Tableau"
    Private Sub DataGridView1_Cellval(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DGW_Phases.CellContentClick, DGW_Phases.CellValidated
        ' Any click or validated edit in the phase grid rechecks the phase data through CtrlPhase.
        CtrlPhase()
    End Sub
#End Region
    Private Sub Btn_Open_import_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Open_import.Click
        Call OpenFileDialog1.ShowDialog()
    End Sub

    Private Sub Btn_noisered_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_noisered.Click

        Dim l As New EBSD


        ' FichierType picks the reader. For "3" and "7", l stays the empty EBSD created above.
        Select Case FichierType
            Case "0"
                l = read_TXT_file_to_EBSD(datafilefull_TORVATRO)
            Case "1"
                l = read_CTF_file_to_EBSD(datafilefull_TORVATRO)
            Case "2"
                l = read_ANG_file_to_EBSD(datafilefull_TORVATRO)
            Case "3"
            Case "4"
                l = read_MES_file_to_EBSD(datafilefull_TORVATRO)
            Case "5"
                l = read_NDF_file_to_EBSD(datafilefull_TORVATRO)
            Case "6"
                l = read_CRC_file_to_EBSD(datafilefull_TORVATRO)
            Case "7"
        End Select

        Btn_noisered.Enabled = True
        Btn_Open_import.Enabled = True
        Cursor = Cursors.Default
        Btn_noisered.Visible = True
        Enabled = True
        tablePixels.Dispose()
        ' The form is disposed and closed before l is saved, so nothing after this point may use
        ' its controls.
        Dispose()
        Close()


        ' on enregistre l'ebsd importé dans le fichier torvatro
        l?.Entete_vers_RS()
        Save_un_dataset_h5(l, True)

        fin_PGB()

    End Sub
    ''' <summary>
    ''' Reads the number that directly follows the first case-sensitive occurrence of code. Only
    ''' digits, '-' and '.' are taken. For chaine "Step=0.25;" and code "Step=", the result is 0.25.
    ''' If code is absent, or is followed by no digit, the result is -9999.
    ''' </summary>
    Private Function Extract_Single_Texte(ByRef chaine As String, ByRef code As String) As Single
        Const filler As String = " "
        Dim len_s As Long
        Dim len_code As Long
        Dim pos_code_deb As Integer
        Dim pos_code_fin As Long
        Dim ascii As Integer
        Dim bloc As String

        ' Mid is 1-based, so IndexOf gets +1 and a missing code gives 0. For "Step=0.25;", the
        ' code is found at position 1 and the scan starts at 6. The characters 0, ., 2 and 5 are
        ' accepted and ; stops the scan, so pos_code_fin is 4 and Mid gives "0.25".
        len_s = Len(chaine)
        len_code = Len(code)

        'Recherche du borne depart
        pos_code_deb = chaine.IndexOf(code) + 1

        'Si la borne depart est detectee
        If pos_code_deb >= 1 Then
            'Recherche du borne du bloc
            pos_code_fin = 0
            For i = pos_code_deb + len_code To len_s
                ascii = Asc(Mid(chaine, i, 1))
                'Si fin du bloc
                If Not ((ascii > 47 And ascii < 58) Or ascii = 45 Or ascii = 46) Then
                    Exit For
                End If
                pos_code_fin += 1
            Next
            bloc = Mid(chaine, pos_code_deb + len_code, pos_code_fin)
            If pos_code_fin > 0 Then
                ' CSng raises an exception on blocks such as "-" or "1.2.3", which pass the
                ' character test but are not numbers.
                Extract_Single_Texte = CSng(bloc)
            Else
                Extract_Single_Texte = -9999
            End If
        Else
            Extract_Single_Texte = -9999
        End If

        Return Extract_Single_Texte
    End Function


    ''' <summary>
    ''' Works like Extract_Single_Texte, but '.' ends the block, so "Step=0.25" reads only "0" and
    ''' gives 0, while "Nb=12;" gives 12. It returns -9999 when the code is missing or has no digit
    ''' after it.
    ''' </summary>
    Private Function Extract_Integer_Texte(ByRef chaine As String, ByRef code As String) As Integer
        Const filler As String = " "
        Dim len_s As Long
        Dim len_code As Long
        Dim pos_code_deb As Integer
        Dim pos_code_fin As Long
        Dim ascii As Integer
        Dim bloc As String

        len_s = Len(chaine)
        len_code = Len(code)

        'Recherche du borne depart
        pos_code_deb = chaine.IndexOf(code) + 1

        'Si la borne depart est detectee
        If pos_code_deb >= 1 Then
            'Recherche du borne du bloc
            pos_code_fin = 0
            For i = pos_code_deb + len_code To len_s
                ascii = Asc(Mid(chaine, i, 1))
                'Si fin du bloc
                If Not ((ascii > 47 And ascii < 58) Or ascii = 45) Then
                    Exit For
                End If
                pos_code_fin += 1
            Next
            bloc = Mid(chaine, pos_code_deb + len_code, pos_code_fin)
            If pos_code_fin > 0 Then
                ' The block goes through CSng and is then converted to Integer; a lone "-" raises
                ' an exception here.
                Extract_Integer_Texte = CSng(bloc)
            Else
                Extract_Integer_Texte = -9999
            End If
        Else
            Extract_Integer_Texte = -9999
        End If

        Return Extract_Integer_Texte
    End Function

End Class
