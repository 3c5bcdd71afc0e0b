' Loads the header of an EBSD map file into the import form and turns it into the phase list held
' by LEBSD. oklis clears the form, shows a numbered preview of the first lines, decides the file
' type from the first line and then runs one of four readers: a fixed-layout tab file, two
' '#'-keyword headers that differ in a few rules, and a file of bracketed sections. Each reader
' fills the map size and step boxes, presets which data columns hold the phase, the three Euler
' angles and three further per-point values, and writes one grid column per phase. The readers
' share class-level state: sline, LimNbLigne, NbPhase, the sym_ lattice arrays, the
' Engt/Rempl/Resu replacement helper and file number 44. The final step copies the grid columns
' into LEBSD.les_phases, so whatever the grid holds at that moment becomes the phase list.
Imports System.IO
Imports System.ComponentModel
Imports System.Windows.Forms.DataVisualization.Charting

Imports NationalInstruments.DAQmx

Imports System.Xml.XPath


Imports Accord.Collections
Imports System.Threading.Timer
Imports System.Runtime.InteropServices
Partial Public Class EBSD_Imports
    Inherits Form

#Region "CSV FILE"

    ''' <summary>
    ''' Takes the full path, its folder and the name without extension. The preview, the
    ''' fixed-layout reader, the first pass of both '#'-header readers and the section reader open
    ''' filefull. The second pass of the '#'-header readers and the Input File label use
    ''' datafilefull_TORVATRO, so the two must name the same file for the form to agree with itself.
    ''' </summary>
    Sub oklis(filefull As String, filedir As String, filesansext As String)
        ' Example: directory C:\data and name map give C:\data\map.ebsd.torvatro.
        FileDeSortie = filedir + "\" + filesansext + ".ebsd.torvatro"
        ' Every box, selector and flag is reset before anything is read. A second file loaded into
        ' the same form therefore starts blank, and a box that a reader leaves untouched shows
        ' empty rather than the previous file's value.
        StatusLabel.Text = ""
        TextBox2.Clear()
        TextBox2.Visible = True
        TextBox1.Clear()
        TBoxNbX.Text = ""
        TBoxNbY.Text = ""
        TBoxStepX.Text = ""
        TBoxStepY.Text = ""
        TBoxNbPhase.Text = ""
        TextBoxNbLineHeader.Text = ""
        NUDPhase.Value = 0
        NUDEuler1.Value = 0
        NUDEuler2.Value = 0
        NUDEuler3.Value = 0
        NUDMAD.Value = 0
        NUDBC.Value = 0
        NUDBS.Value = 0
        ' Item 0 is the neutral separator choice. Items 1 and 2 are later turned into a tab and a
        ' single space once the file type is known.
        CB_separator.SelectedItem = CB_separator.Items(0)
        ' The grid drops to zero rows and columns here. Each reader rebuilds it with nine rows and
        ' one column per phase.
        DGW_Phases.RowCount = 0
        DGW_Phases.ColumnCount = 0
        ' TablVal holds six per-box error flags, 0 meaning no error. The unknown-type branch at
        ' the end sets them in the order map width, height, X step, Y step, phase count and header
        ' line count.
        For si = 0 To 5
            TablVal(si) = 0
        Next
        ' These three flags decide at the end whether Btn_noisered is enabled. In this method only
        ' the unknown-type branch changes them, setting ErrCol and ErrVal to 1.
        ErrCol = 0
        ErrVal = 0
        ErrPhase = 0
        ' flag becomes 1 at the first data line of a fixed-layout or '#'-header file and is not
        ' cleared inside the loop. From then on every further line read adds one to nbligne.
        Dim flag As Integer
        Dim Laue_grp As Integer
        ' Starts as an empty array. For file types that never resize it, the final copy into
        ' les_phases falls back to Laue_grp.
        Dim Laue_grp_phase() As Integer = {}
        Dim values() As String
        ' This reader serves the preview pass only and reads at most 500 lines. Every reader below
        ' opens the file again from its start.
        Dim reader As New StreamReader(filefull)
        FichierType = 0
        Dim nbligne As Integer = 0
        For i = 1 To 500
            Try
                ' At end of file ReadLine returns Nothing. The Split on the next line then throws,
                ' and the Catch turns that into the normal end of the preview.
                sline = reader.ReadLine()
                values = sline.Split(" ")
                ' Lets the form repaint and handle input while lines are appended to the preview
                ' box.
                Application.DoEvents()

                ' The type is decided from the first line alone, by its space-separated tokens,
                ' tested in this order. A first token "#" gives type 2 even if the second token is
                ' "HEADER:". Type 3 depends only on FileExtension_TORVATRO, and anything else
                ' stays 0. Example: "Channel Text File" has first token "Channel", so the type is
                ' 1.
                If i = 1 Then
                    If values(0) = "Channel" Then
                        FichierType = 1 ' Type chanel Oxford
                    ElseIf values(0) = "#" Then
                        FichierType = 2 ' Type hkl
                    ElseIf values(0).Substring(0, Math.Min(values(0).Length, 8)) = "[NORDIF]" Then
                        FichierType = 5
                    ElseIf (values.Length > 1) AndAlso values(1) = "HEADER:" Then
                        FichierType = 4
                    ElseIf (FileExtension_TORVATRO = "ben" Or FileExtension_TORVATRO = "atm") Then
                        FichierType = 3
                    End If
                End If

                ' The line was split on spaces, so values(0) runs up to the first space. A table
                ' header whose first six characters are "Phase" and a tab marks the start of the
                ' data in a type-1 file.
                If ((FichierType = 1) And Mid(values(0), 1, 6) = "Phase" & vbTab) Then
                    flag = 1
                End If

                ' In a '#'-header file, the first line whose first character is not '#' is the
                ' first data line.
                If (FichierType = 2 And Mid(values(0), 1, 1) <> "#") Then
                    flag = 1
                End If

                If (flag = 1) Then
                    nbligne = nbligne + 1
                End If
                ' The 100-character cut applies only to the preview text. The readers below read
                ' their own lines again into sline.
                If sline.Length > 100 Then
                    sline = Mid(sline, 1, 100)
                End If
                EditZero = ""
                If i < 10 Then
                    EditZero = "00"
                End If
                If i > 9 And i < 100 Then
                    EditZero = "0"
                End If
                TextBox2.Text = TextBox2.Text + EditZero + CStr(i) & " :     " + sline & vbCrLf
                If (nbligne = 30) Then
                    Exit For
                End If
                ' Types 0 and 3 have no data marker that sets flag, so their preview stops at a
                ' fixed 50 lines instead.
                If ((FichierType = 0 Or FichierType = 3) And i = 50) Then
                    Exit For
                End If

            Catch ex As Exception
                Exit For
            End Try
        Next
        TextBox1.ReadOnly = True
        TextBox2.ReadOnly = True
        ' The preview reader is closed before any reader reopens the file.
        reader.Close()
        Label17.Text = "Input File: " + datafilefull_TORVATRO
        Label2.Text = "Output File: " + FileDeSortie
        Label2.Visible = True
        Btn_noisered.Visible = True
        ' Preselect the proper spacer
        If (FichierType = 1) Then ' Oxford style
            CB_separator.SelectedItem = CB_separator.Items(1)
        End If
        If (FichierType = 2 Or FichierType = 3) Then
            CB_separator.SelectedItem = CB_separator.Items(2)
        End If
        If (FichierType = 4) Then
            CB_separator.SelectedItem = CB_separator.Items(2)
        End If
        ' separator first takes the selected item as it stands. Item 1 is then replaced by a tab
        ' and item 2 by a single space. Type 0 keeps item 0 unchanged.
        separator = CB_separator.SelectedItem
        If (CB_separator.SelectedItem = CB_separator.Items(1)) Then
            separator = vbTab
        End If
        If (CB_separator.SelectedItem = CB_separator.Items(2)) Then
            separator = " "
        End If

#Region "READING CHANNEL FILE"
        ' Type-1 files get a fixed eleven-column layout with angles in degrees. The phase is in
        ' column 1, the Euler angles in 6 to 8, and the three other values in 9 to 11.
        If (FichierType = 1) Then
            nbcol = 11
            ' Maxima are raised before the values are set, because a NumericUpDown rejects a Value
            ' above its Maximum.
            NUDPhase.Maximum = nbcol
            NUDEuler1.Maximum = nbcol
            NUDEuler2.Maximum = nbcol
            NUDEuler3.Maximum = nbcol
            NUDMAD.Maximum = nbcol
            NUDBC.Maximum = nbcol
            NUDBS.Maximum = nbcol
            NUDPhase.Value = 1
            NUDEuler1.Value = 6
            NUDEuler2.Value = 7
            NUDEuler3.Value = 8
            NUDMAD.Value = 9
            NUDBC.Value = 10
            NUDBS.Value = 11
            RdBtonDegre.Checked = True
            ' File number 44 is the legacy VB file handle used by types 1, 2 and 4. Each of those
            ' branches closes it at its own end label, and type 1 also closes it in its Catch.
            N_file = 44
            Try
                ' If the file cannot be opened, a message is shown and the whole method returns.
                ' The form is left in its reset state and the phases are not copied.
                FileOpen(N_file, filefull, OpenMode.Input, OpenAccess.Read)
            Catch ex As Exception
                MsgBox("Error" & ex.ToString, vbOKOnly, "Error")
                Exit Sub
            End Try

            ' A failure anywhere in the fixed header lines or the phase count closes file 44 and
            ' rethrows. The caller then gets the exception, and the grid and les_phases are not
            ' filled.
            Try
            ' The first four lines are skipped. The next four give the map width, map height, X
            ' step and Y step, each as its second tab field.
            For i = 1 To 4
                sline = LineInput(N_file)
            Next

            sline = LineInput(N_file)
            ' The comma is replaced only when it is not the first character. "0,25" becomes
            ' "0.25", while ",25" is left as it is.
            If sline.IndexOf(",") > 0 Then
                sline = sline.Replace(",", ".")
            End If

            ' values(1) is the second tab field. A line with no tab makes this index throw, which
            ' ends the header read through the Catch below.
            values = sline.Split(vbTab)
            TBoxNbX.Text = values(1)
            sline = LineInput(N_file)
            If sline.IndexOf(",") > 0 Then
                sline = sline.Replace(",", ".")
            End If

            values = sline.Split(vbTab)
            TBoxNbY.Text = values(1)
            sline = LineInput(N_file)
            If sline.IndexOf(",") > 0 Then
                sline = sline.Replace(",", ".")
            End If

            values = sline.Split(vbTab)
            TBoxStepX.Text = values(1)
            sline = LineInput(N_file)
            If sline.IndexOf(",") > 0 Then
                sline = sline.Replace(",", ".")
            End If

            values = sline.Split(vbTab)
            TBoxStepY.Text = values(1)

            ''Récupération des valeurs Euler1 Euler 2 et Euler 3 de la rotation des détecteurs 
            sline = LineInput(N_file)
            If sline.IndexOf(",") > 0 Then
                sline = sline.Replace(",", ".")
            End If

            values = sline.Split(vbTab)
            ' The three detector-rotation angles go into shared Single fields and are not shown on
            ' the form.
            le_DataRotation_EUL1 = CSng((values(1)))
            sline = LineInput(N_file)
            If sline.IndexOf(",") > 0 Then
                sline = sline.Replace(",", ".")
            End If

            values = sline.Split(vbTab)
            le_DataRotation_EUL2 = CSng((values(1)))
            sline = LineInput(N_file)
            If sline.IndexOf(",") > 0 Then
                sline = sline.Replace(",", ".")
            End If

            values = sline.Split(vbTab)
            le_DataRotation_EUL3 = CSng((values(1)))
            sline = LineInput(N_file)
            If sline.IndexOf(",") > 0 Then
                sline = sline.Replace(",", ".")
            End If

            values = sline.Split(vbTab)

            ' The line holds tab-separated key/value pairs. Each recognised key takes the field
            ' right after it: "Mag", tab, "200", tab, "KV", tab, "20" sets le_Magnification to 200
            ' and le_Tension to 20. Fields that are not keys are passed over.
            For pi As Integer = 0 To values.Length - 1
                Select Case values(pi)
                    Case "Mag"
                        ' If a recognised key is the last field, pi+1 is out of range. The
                        ' resulting exception reaches the outer Catch, which closes the file and
                        ' rethrows.
                        le_Magnification = CSng(values(pi + 1))
                    Case "Coverage"
                        le_Coverage = CSng(values(pi + 1))
                    Case "Device"
                        le_Device = CSng(values(pi + 1))
                    Case "KV"
                        le_Tension = CSng(values(pi + 1))
                    Case "TiltAngle"
                        le_TiltAngle = CSng(values(pi + 1))
                    Case "TiltAxis"
                        le_TiltAxis = CSng(values(pi + 1))

                    Case "DetectorOrientationE1"
                        le_DetectorOrientationE1 = CSng(values(pi + 1))
                    Case "DetectorOrientationE2"
                        le_DetectorOrientationE2 = CSng(values(pi + 1))
                    Case "DetectorOrientationE3"
                        le_DetectorOrientationE3 = CSng(values(pi + 1))
                    Case "WorkingDistance"
                        le_WorkingDistance = CSng(values(pi + 1))
                    Case "InsertionDistance"
                        le_InsertionDistance = CSng(values(pi + 1))

                End Select 'switch on values

            Next pi
            ' Input reads comma-delimited items. The first goes to Info and the second to Donn,
            ' whose text, with a comma turned into a point, becomes the phase count shown in
            ' TBoxNbPhase.
            Input(N_file, Info)
            Input(N_file, Donn)
            sline = Donn.ToString()
            If sline.IndexOf(",") > 0 Then
                sline = sline.Replace(",", ".")
            End If

            TBoxNbPhase.Text = sline
            Catch ex As Exception
                FileClose(N_file)
                Throw
            End Try
            If ErrVal <> 1 Then
                ' The header length is 14 fixed lines plus one line per phase. With 2 phases
                ' TextBoxNbLineHeader shows 16, and LimNbLigne is set from that same text.
                TextBoxNbLineHeader.Text = CStr(14 + NbPhase)
                LimNbLigne = TextBoxNbLineHeader.Text
                ' The six lattice arrays and Laue_grp_phase get one slot per phase, indices 0 to
                ' NbPhase-1. With NbPhase 0 the upper bound is -1 and each becomes an empty array.
                ReDim sym_a(NbPhase - 1)
                ReDim sym_b(NbPhase - 1)
                ReDim sym_c(NbPhase - 1)
                ReDim sym_alpha(NbPhase - 1)
                ReDim sym_beta(NbPhase - 1)
                ReDim sym_gamma(NbPhase - 1)
                ReDim Laue_grp_phase(NbPhase - 1)
                ' Grid layout used by every reader: rows 0 to 5 hold a, b, c, alpha, beta and
                ' gamma; row 6 the space-group number; row 7 the phase name; row 8 an edit button.
                DGW_Phases.RowCount = 9
                DGW_Phases.ColumnCount = NbPhase
                ' This styled button cell is a prototype. It is cloned for each column, because
                ' one cell object can occupy only one grid position.
                Dim TextBtnCell As New DataGridViewButtonCell
                TextBtnCell.FlatStyle = FlatStyle.Flat
                TextBtnCell.Style.ForeColor = Color.GhostWhite
                TextBtnCell.Style.BackColor = Color.DodgerBlue
                Dim choix_sym As Integer
                ' The phase lines come straight after the two Input items, one line per phase,
                ' read from file 44.
                For j = 0 To NbPhase - 1
                    Try
                        sline = LineInput(N_file)
                        If sline.IndexOf(",") > 0 Then
                            sline = sline.Replace(",", ".")
                        End If

                        ' Example phase line, with fields separated by tabs: "3.61;3.61;3.61",
                        ' "90;90;90", "Copper", "11", "225". This gives a=b=c=3.61, all angles 90,
                        ' the name Copper, Laue group 11 and space group 225.
                        values = sline.Split(vbTab)
                        Dim SpaceGroup As String = values(2)

                        abc = values(0)
                        Dim READ_abc() As String = abc.Split(";")
                        abg = values(1)
                        Dim READ_abg() As String = abg.Split(";")
                        sym_a(j) = READ_abc(0)
                        sym_b(j) = READ_abc(1)
                        sym_c(j) = READ_abc(2)
                        sym_alpha(j) = READ_abg(0)
                        sym_beta(j) = READ_abg(1)
                        sym_gamma(j) = READ_abg(2)
                        ' Each phase keeps its own value; Laue_grp holds the last one read.
                        Laue_grp = values(3)
                        Laue_grp_phase(j) = Laue_grp

                        Try
                            ' The fifth field is the space-group number. A missing field or
                            ' non-numeric text throws, and a number outside 1 to 230 is rejected.
                            ' Either way the number is derived from the crystal system that
                            ' detectsym returns for the lattice. If detectsym returns a name not
                            ' listed, choix_sym keeps its value from the previous phase, or 0 for
                            ' the first phase.
                            choix_sym = values(4)

                            If choix_sym <= 0 Or choix_sym > 230 Then
                                Select Case detectsym(sym_a(j), sym_b(j), sym_c(j), sym_alpha(j), sym_beta(j), sym_gamma(j))
                                    Case "Triclinic"
                                        choix_sym = 1
                                    Case "Monoclinic"
                                        choix_sym = 2
                                    Case "Orthorhombic"
                                        choix_sym = 16
                                    Case "Tetragonal"
                                        choix_sym = 89
                                    Case "TRIGONAL"
                                        choix_sym = 149
                                    Case "Hexagonal"
                                        choix_sym = 191
                                    Case "Cubic"
                                        choix_sym = 222
                                End Select
                            End If
                        Catch ex As Exception
                            Select Case detectsym(sym_a(j), sym_b(j), sym_c(j), sym_alpha(j), sym_beta(j), sym_gamma(j))
                                Case "Triclinic"
                                    choix_sym = 1
                                Case "Monoclinic"
                                    choix_sym = 2
                                Case "Orthorhombic"
                                    choix_sym = 16
                                Case "Tetragonal"
                                    choix_sym = 89
                                Case "TRIGONAL"
                                    choix_sym = 149
                                Case "Hexagonal"
                                    choix_sym = 191
                                Case "Cubic"
                                    choix_sym = 222
                            End Select
                        End Try

                        ' Str gives positive numbers a leading space, so the headers read "# 1",
                        ' "# 2" and so on.
                        DGW_Phases.Columns(j).HeaderText = "#" + Str(j + 1)
                        DGW_Phases.Columns(j).Width = 70
                        DGW_Phases.Rows(0).Cells(j).Value = sym_a(j)
                        DGW_Phases.Rows(1).Cells(j).Value = sym_b(j)
                        DGW_Phases.Rows(2).Cells(j).Value = sym_c(j)
                        DGW_Phases.Rows(3).Cells(j).Value = sym_alpha(j)
                        DGW_Phases.Rows(4).Cells(j).Value = sym_beta(j)
                        DGW_Phases.Rows(5).Cells(j).Value = sym_gamma(j)
                        DGW_Phases.Rows(6).Cells(j).Value = choix_sym
                        DGW_Phases.Rows(7).Cells(j).Value = SpaceGroup
                        ' Item takes the column index first and the row index second, so this
                        ' places the button in row 8 of column j.
                        DGW_Phases.Item(j, 8) = TextBtnCell.Clone
                        DGW_Phases.Rows(8).Cells(j).Value = "Custom..."
                    Catch ex As Exception
                        ' A bad phase line stops the phase loop. CtrlPhase and the nbpix update
                        ' are skipped, but file 44 is still closed at the label.
                        MsgBox("Error NbPhase", vbOKOnly, "Error")
                        GoTo FinLectureType1
                    End Try
                Next
                ' nbpix is the product of NbPixX and NbPixY as they stand after CtrlPhase, for
                ' example 200 by 150 gives 30000.
                CtrlPhase()
                nbpix = NbPixX * NbPixY
            End If
FinLectureType1:
            FileClose(N_file)
        End If
#End Region

#Region "READING HEADER FILE"
        ' Two passes. A StreamReader first finds the first line whose first space-separated token
        ' is not "#". File 44 then reads the header lines for their keywords.
        If FichierType = 2 Then
            NUD_phase_start.Value = 0
            Dim FileReading As New StreamReader(filefull)
            Dim ilec As Integer
            ' Example: 30 '#' lines followed by data gives LimNbLigne 31, the position of the
            ' first data line.
            For ilec = 1 To 10000000
                sline = FileReading.ReadLine()
                values = sline.Split(" ")

                If values(0) <> "#" Then
                    LimNbLigne = ilec
                    Exit For
                End If
            Next ilec
            ' The scan above has already consumed the first data line, so this reads the second.
            ' Its token count, after runs of spaces are collapsed and commas become points, sets
            ' nbcol.
            sline = FileReading.ReadLine()

            sline = Trim(sline)
            RemplTab(sline)
            Engt = sline
            ' Rempl takes its input from Engt and leaves its result in Resu. Setting Engt, calling
            ' Rempl and reading Resu must stay in that order wherever the helper is used.
            Rempl()
            sline = Resu
            sline = Trim(sline)
            values = sline.Split(" ")
            nbcol = values.Length

            FileReading.Close()
            NUDPhase.Maximum = nbcol
            NUDEuler1.Maximum = nbcol
            NUDEuler2.Maximum = nbcol
            NUDEuler3.Maximum = nbcol
            NUDMAD.Maximum = nbcol
            NUDBC.Maximum = nbcol
            NUDBS.Maximum = nbcol

            ' Default column choice for this type, with angles in radians: Euler angles in columns
            ' 1 to 3, BC in 6, MAD in 7, phase in 8 and BS in the last column. With 10 columns BS
            ' becomes 10. A file with fewer than eight columns makes the value 8 exceed the
            ' maximum, which throws.
            NUDPhase.Value = 8
            NUDEuler1.Value = 1
            NUDEuler2.Value = 2
            NUDEuler3.Value = 3
            NUDMAD.Value = 7
            NUDBC.Value = 6
            NUDBS.Value = nbcol
            RdBtonRadian.Checked = True
            N_file = 44
            Try
                ' The second pass opens datafilefull_TORVATRO as file 44.
                FileOpen(N_file, datafilefull_TORVATRO, OpenMode.Input, OpenAccess.Read)
            Catch ex As Exception
                MsgBox("Error" & ex.ToString, vbOKOnly, "Error")
                Exit Sub
            End Try
            Dim icount As Integer = 0
            Dim Phasenumber As Integer = 0
            Dim ione As Integer
            Dim SpaceGroup() As String
            Dim Laue_Group() As Integer

            ' LimNbLigne is the position of the first data line. The loop therefore reads every
            ' header line plus that data line, where it stops and stores the same position again.
            For ione = 1 To LimNbLigne
                sline = LineInput(N_file)
                Engt = sline          'met dans la variable String Engt la ligne lue
                Rempl()               'fait le remplacement de la virgule par un point
                sline = Resu          'Resu devient Engt après le remplacement

                ' Splitting on spaces and tabs with empty entries dropped makes values(0) the "#",
                ' values(1) the keyword and values(2) its first value. For example "# NROWS:  151"
                ' gives "NROWS:" and "151".
                values = sline.Split({" ", vbTab}, StringSplitOptions.RemoveEmptyEntries)
                ' The test uses Engt, the line as read before comma replacement, so the first
                ' character of the raw line decides.
                If Mid(Engt, 1, 1) <> "#" Then
                    LimNbLigne = ione
                    Exit For
                End If
                sline = Trim(sline)

                ' Lines of one character or less, such as a bare "#", carry no keyword and are
                ' passed over.
                If Len(sline) > 1 Then
                    If values(1) = "GRID:" Then
                        ' Any GRID value that does not contain "SqrGrid" sets hexaflag to True.
                        If InStr(values(2), "SqrGrid") > 0 Then hexaflag = False Else hexaflag = True
                    End If
                    If values(1) = "NCOLS_ODD:" Then
                        TBoxNbX.Text = values(2)
                    End If
                    ' NCOLS_EVEN is used only when NCOLS_ODD has set the width to "0". If
                    ' NCOLS_ODD never appeared, the box is still empty and NCOLS_EVEN is ignored.
                    If TBoxNbX.Text = "0" Then
                        If values(1) = "NCOLS_EVEN:" Then
                            TBoxNbX.Text = CInt(values(2))
                        End If
                    End If
                    If values(1) = "NROWS:" Then
                        TBoxNbY.Text = values(2)
                    End If
                    If values(1) = "XSTEP:" Then
                        TBoxStepX.Text = values(2)
                    End If
                    If values(1) = "YSTEP:" Then
                        TBoxStepY.Text = values(2)

                    End If
                    ' Each "Phase" line followed by a number opens a new phase: "# Phase 1" makes
                    ' icount 1. TBoxNbPhase temporarily holds the highest phase number seen so
                    ' far.
                    If values(1) = "Phase" AndAlso IsNumeric(values(2)) Then
                        icount += 1
                        ' Phasenumber keeps the number of the first phase only. A value above 1
                        ' later reverses the column order in the grid.
                        If icount = 1 Then Phasenumber = CInt(values(2))
                        If TBoxNbPhase.Text = "" Then
                            TBoxNbPhase.Text = values(2)
                        Else
                            TBoxNbPhase.Text = Math.Max(CInt(values(2)), CInt(TBoxNbPhase.Text)).ToString()
                        End If
                        ' The sym_ arrays are shared fields. Each new phase grows them by one slot
                        ' and keeps the values of earlier phases.
                        ReDim Preserve sym_a(0 To icount - 1)
                        ReDim Preserve sym_b(0 To icount - 1)
                        ReDim Preserve sym_c(0 To icount - 1)
                        ReDim Preserve sym_alpha(0 To icount - 1)
                        ReDim Preserve sym_beta(0 To icount - 1)
                        ReDim Preserve sym_gamma(0 To icount - 1)
                        DGW_Phases.RowCount = 9
                    End If
                    ' NUD_phase_start moves to 1 once a second phase has been seen and stays 0 for
                    ' a single phase.
                    If icount > 1 Then
                        NUD_phase_start.Value = 1
                    End If
                    ' The name is every token from the third on, joined by single spaces. "#
                    ' MaterialName   Nickel   alloy" gives "Nickel alloy". SpaceGroup grows with
                    ' each name and supplies row 7 of the grid.
                    If values(1) = "MaterialName" Then
                        ReDim Preserve SpaceGroup(icount - 1)
                        For iq = 2 To values.Count - 1
                            SpaceGroup(icount - 1) = SpaceGroup(icount - 1) + values(iq) + " "
                        Next
                        SpaceGroup(icount - 1) = SpaceGroup(icount - 1).Trim
                    End If

                    ' A point group outside 1 to 230, or one whose check throws, is replaced by
                    ' the number for the crystal system that detectsym derives from this phase's
                    ' lattice arrays.
                    If values(1) = "PointGroupID" Then
                        ReDim Laue_Group(icount - 1)
                        Laue_Group(icount - 1) = CInt(values(2))
                        Try

                            If Laue_Group(icount - 1) <= 0 Or Laue_Group(icount - 1) > 230 Then
                                Select Case detectsym(sym_a(icount - 1), sym_b(icount - 1), sym_c(icount - 1), sym_alpha(icount - 1), sym_beta(icount - 1), sym_gamma(icount - 1))
                                    Case "Triclinic"
                                        Laue_Group(icount - 1) = 1
                                    Case "Monoclinic"
                                        Laue_Group(icount - 1) = 2
                                    Case "Orthorhombic"
                                        Laue_Group(icount - 1) = 16
                                    Case "Tetragonal"
                                        Laue_Group(icount - 1) = 89
                                    Case "TRIGONAL"
                                        Laue_Group(icount - 1) = 149
                                    Case "Hexagonal"
                                        Laue_Group(icount - 1) = 191
                                    Case "Cubic"
                                        Laue_Group(icount - 1) = 222
                                End Select
                            End If
                        Catch ex As Exception
                            Select Case detectsym(sym_a(icount - 1), sym_b(icount - 1), sym_c(icount - 1), sym_alpha(icount - 1), sym_beta(icount - 1), sym_gamma(icount - 1))
                                Case "Triclinic"
                                    Laue_Group(icount - 1) = 1
                                Case "Monoclinic"
                                    Laue_Group(icount - 1) = 2
                                Case "Orthorhombic"
                                    Laue_Group(icount - 1) = 16
                                Case "Tetragonal"
                                    Laue_Group(icount - 1) = 89
                                Case "TRIGONAL"
                                    Laue_Group(icount - 1) = 149
                                Case "Hexagonal"
                                    Laue_Group(icount - 1) = 191
                                Case "Cubic"
                                    Laue_Group(icount - 1) = 222
                            End Select
                        End Try

                    End If
                    ' Reads the six lattice values of the current phase.
                    If values(1) = "LatticeConstants" Then
                        ilen = values.Length
                        Dim retval(ilen) As String
                        Dim pos As Integer = 0 'position in retval
                        ' If no Phase line has come first, this line opens a phase of its own.
                        ' flagANGspec then stays True, so every later LatticeConstants line also
                        ' opens a new phase.
                        If icount = 0 Or flagANGspec = True Then
                            icount += 1
                            flagANGspec = True
                            If TBoxNbPhase.Text = "" Then
                                TBoxNbPhase.Text = values(2)
                            Else
                                TBoxNbPhase.Text = Math.Max(CInt(values(2)), CInt(TBoxNbPhase.Text)).ToString()
                            End If
                            ReDim Preserve sym_a(0 To icount - 1)
                            ReDim Preserve sym_b(0 To icount - 1)
                            ReDim Preserve sym_c(0 To icount - 1)
                            ReDim Preserve sym_alpha(0 To icount - 1)
                            ReDim Preserve sym_beta(0 To icount - 1)
                            ReDim Preserve sym_gamma(0 To icount - 1)
                            DGW_Phases.RowCount = 9
                        End If
                        Try
                            ' retval collects tokens from index 1 on, so retval(1) is "#",
                            ' retval(2) is "LatticeConstants" and retval(3) to retval(8) are the
                            ' six values.
                            For ij = 0 To ilen - 1
                                If (values(ij) <> "") Then
                                    pos = pos + 1
                                    retval(pos) = values(ij)
                                End If
                            Next ij
                            ' Example: "# LatticeConstants 3.520 3.520 3.520 90.000 90.000 90.000"
                            ' gives a=b=c=3.52 and alpha=beta=gamma=90. A line with fewer than six
                            ' values leaves an empty slot, and converting it throws into the
                            ' Catch.
                            sym_a(icount - 1) = CSng(retval(3))
                            sym_b(icount - 1) = CSng(retval(4))
                            sym_c(icount - 1) = CSng(retval(5))
                            sym_alpha(icount - 1) = CSng(retval(6))
                            sym_beta(icount - 1) = CSng(retval(7))
                            sym_gamma(icount - 1) = CSng(retval(8))
                        Catch ex As Exception
                            MsgBox("Error NbPhase", vbOKOnly, "Error")
                            GoTo FinLectureType2
                        End Try

                    End If
                End If
            Next ione

            ' With no NCOLS line in the header, the map size is inferred from the data. The loop
            ' stopped after reading the first data line, so this reads the second one.
            If (TBoxNbX.Text = "") Then
                sline = LineInput(N_file)
                sline = Trim(sline)
                RemplTab(sline)              'remplace dans résultat les espace successifs par un espace
                Engt = sline          'met dans la variable String Engt la ligne lue
                Rempl()               'fait le remplacement de la virgule par un point
                sline = Resu          'Resu devient Engt après le remplacement

                sline = Trim(sline)
                values = sline.Split(" ")
                ' The fourth field of the second data point is taken as the step for both X and Y.
                ' This equals the step when the scan starts at 0 and runs along that field first.
                TBoxStepX.Text = values(3).ToString
                TBoxStepY.Text = values(3).ToString
                ' Reads on to the last line of the file. Its fourth and fifth fields are the
                ' largest coordinates.
                While Not EOF(N_file)
                    sline = LineInput(N_file)
                End While
                sline = Trim(sline)
                RemplTab(sline)              'remplace dans résultat les espace successifs par un espace
                Engt = sline          'met dans la variable String Engt la ligne lue
                Rempl()               'fait le remplacement de la virgule par un point
                sline = Resu          'Resu devient Engt après le remplacement

                sline = Trim(sline)
                values = sline.Split(" ")
                ' Both counts divide by the X step. With step 0.5 and a last line at 99.5 and
                ' 49.5, NbX = 199 + 1 = 200 and NbY = 99 + 1 = 100.
                TBoxNbX.Text = CInt(values(3) / CSng(TBoxStepX.Text)) + 1
                TBoxNbY.Text = CInt(values(4) / CSng(TBoxStepX.Text)) + 1
            End If
            ' The phase count becomes the number of phase blocks read, replacing the highest phase
            ' number stored earlier. TBoxNbPhase is overwritten to match.
            NbPhase = icount
            TBoxNbPhase.Text = NbPhase.ToString()
            DGW_Phases.ColumnCount = icount
            Dim TextBtnCell_1 As New DataGridViewButtonCell
            TextBtnCell_1.FlatStyle = FlatStyle.Flat
            TextBtnCell_1.Style.ForeColor = Color.GhostWhite
            TextBtnCell_1.Style.BackColor = Color.DodgerBlue
            Dim lsq As Integer
            ' Phase i goes into column i, and the header of column i reads "#" plus
            ' Str(i+1); Str puts a leading space on positive numbers, giving "# 1". So the
            ' grid, and the les_phases array built from it column by column, list phases in
            ' file order. When the first Phase line carries a number above 1 (phases listed
            ' from the last down), phase i goes into column NbPhase-1-i instead, as in the ANG
            ' header reader, so column i still holds phase number i+1.
            For i = 0 To NbPhase - 1
                Dim j As Integer = If(Phasenumber > 1, NbPhase - 1 - i, i)
                Try
                    ' lsq is always derived from the lattice by detectsym here, never from the
                    ' file's PointGroupID. If detectsym returns an unlisted name, lsq keeps the
                    ' previous phase's value, or 0 for the first phase.
                    Dim SymStr = detectsym(sym_a(i), sym_b(i), sym_c(i), sym_alpha(i), sym_beta(i), sym_gamma(i))
                    Select Case SymStr
                        Case "Triclinic"
                            lsq = 1
                        Case "Monoclinic"
                            lsq = 2
                        Case "Orthorhombic"
                            lsq = 16
                        Case "Tetragonal"
                            lsq = 89
                        Case "TRIGONAL"
                            lsq = 149
                        Case "Hexagonal"
                            lsq = 191
                        Case "Cubic"
                            lsq = 222
                    End Select
                    DGW_Phases.Columns(i).HeaderText = "#" + Str(i + 1)
                    DGW_Phases.Columns(j).Width = 70
                    DGW_Phases.Rows(0).Cells(j).Value = sym_a(i)
                    DGW_Phases.Rows(1).Cells(j).Value = sym_b(i)
                    DGW_Phases.Rows(2).Cells(j).Value = sym_c(i)
                    DGW_Phases.Rows(3).Cells(j).Value = sym_alpha(i)
                    DGW_Phases.Rows(4).Cells(j).Value = sym_beta(i)
                    DGW_Phases.Rows(5).Cells(j).Value = sym_gamma(i)
                    DGW_Phases.Rows(6).Cells(j).Value = lsq
                    ' If no MaterialName line was read, SpaceGroup is still Nothing. This access
                    ' then throws, shows the error message and skips CtrlPhase and CtrlTable.
                    DGW_Phases.Rows(7).Cells(j).Value = SpaceGroup(i)
                    DGW_Phases.Item(j, 8) = TextBtnCell_1.Clone
                    DGW_Phases.Rows(8).Cells(j).Value = "modify..."
                Catch ex As Exception
                    MsgBox("Error NbPhase", vbOKOnly, "Error")
                    GoTo FinLectureType2
                End Try
            Next i
            ' Errors from CtrlPhase and CtrlTable are ignored, and the header line count is still
            ' written.
            Try
                CtrlPhase()
                CtrlTable()
            Catch
            End Try
            ' The header line count is the position of the first data line minus one: 31 gives 30.
            TextBoxNbLineHeader.Text = LimNbLigne - 1

FinLectureType2:
            FileClose(N_file)

        End If
#End Region

        ' Same two-pass reader as type 2, with two differences. Phase lines may carry a
        ' non-numeric label, and "Phase index:" lines are not counted as phases.
        If FichierType = 4 Then
            NUD_phase_start.Value = 0
            Dim FileReading As New StreamReader(filefull)
            Dim ilec As Integer
            For ilec = 1 To 10000000
                sline = FileReading.ReadLine()
                values = sline.Split(" ")

                If values(0) <> "#" Then
                    LimNbLigne = ilec
                    Exit For
                End If
            Next ilec
            sline = FileReading.ReadLine()

            sline = Trim(sline)
            RemplTab(sline)
            Engt = sline
            Rempl()
            sline = Resu
            sline = Trim(sline)
            values = sline.Split(" ")
            nbcol = values.Length
            FileReading.Close()
            NUDPhase.Maximum = nbcol
            NUDEuler1.Maximum = nbcol
            NUDEuler2.Maximum = nbcol
            NUDEuler3.Maximum = nbcol
            NUDMAD.Maximum = nbcol
            NUDBC.Maximum = nbcol
            NUDBS.Maximum = nbcol

            NUDPhase.Value = 8
            NUDEuler1.Value = 1
            NUDEuler2.Value = 2
            NUDEuler3.Value = 3
            NUDMAD.Value = 7
            NUDBC.Value = 6
            NUDBS.Value = nbcol
            RdBtonRadian.Checked = True
            N_file = 44
            Try
                FileOpen(N_file, datafilefull_TORVATRO, OpenMode.Input, OpenAccess.Read)
            Catch ex As Exception
                MsgBox("Error" & ex.ToString, vbOKOnly, "Error")
                Exit Sub
            End Try
            Dim icount As Integer = 0
            Dim Phasenumber As Integer = 0
            Dim SpaceGroup() As String
            Dim Laue_Group() As Integer

            For ione = 1 To LimNbLigne
                sline = LineInput(N_file)
                Engt = sline          'met dans la variable String Engt la ligne lue
                Rempl()               'fait le remplacement de la virgule par un point
                sline = Resu          'Resu devient Engt après le remplacement

                sline = Trim(sline)
                ' Here runs of spaces are collapsed after the comma replacement. The token split
                ' below drops empty entries either way.
                RemplTab(sline)
                values = sline.Split({" ", vbTab}, StringSplitOptions.RemoveEmptyEntries)
                If Mid(Engt, 1, 1) <> "#" Then
                    LimNbLigne = ione
                    Exit For
                End If
                If Len(sline) > 1 Then
                    If values(1) = "GRID:" Then
                        If InStr(values(2), "SqrGrid") > 0 Then hexaflag = False Else hexaflag = True
                    End If
                    If values(1) = "NCOLS_ODD:" Then
                        TBoxNbX.Text = values(2)
                    End If
                    If TBoxNbX.Text = "0" Then
                        If values(1) = "NCOLS_EVEN:" Then
                            TBoxNbX.Text = CInt(values(2))
                        End If
                    End If
                    If values(1) = "NROWS:" Then
                        TBoxNbY.Text = values(2)
                    End If
                    If values(1) = "XSTEP:" Then
                        TBoxStepX.Text = values(2)
                    End If
                    If values(1) = "YSTEP:" Then
                        TBoxStepY.Text = values(2)

                    End If

                    ' Any "Phase" keyword opens a phase unless its next token is "index:", so "#
                    ' Phase Ferrite" counts too.
                    If ((values(1) = "Phase") AndAlso Not (values(2) = "index:")) Then
                        icount += 1
                        ' Phasenumber is set only when the first phase label is a number.
                        ' Otherwise it stays 0 and the grid keeps file order.
                        If icount = 1 AndAlso IsNumeric(values(2)) Then Phasenumber = CInt(values(2))
                        If TBoxNbPhase.Text = "" Then
                            TBoxNbPhase.Text = values(2)
                        ElseIf IsNumeric(values(2)) AndAlso IsNumeric(TBoxNbPhase.Text) Then
                            TBoxNbPhase.Text = Math.Max(CInt(values(2)), CInt(TBoxNbPhase.Text)).ToString()
                        End If
                        ReDim Preserve sym_a(0 To icount - 1)
                        ReDim Preserve sym_b(0 To icount - 1)
                        ReDim Preserve sym_c(0 To icount - 1)
                        ReDim Preserve sym_alpha(0 To icount - 1)
                        ReDim Preserve sym_beta(0 To icount - 1)
                        ReDim Preserve sym_gamma(0 To icount - 1)
                        DGW_Phases.RowCount = 9
                    End If
                    If icount > 1 Then
                        NUD_phase_start.Value = 1
                    End If
                    If values(1) = "MaterialName" Then
                        ReDim Preserve SpaceGroup(icount - 1)
                        For iq = 2 To values.Count - 1
                            SpaceGroup(icount - 1) = SpaceGroup(icount - 1) + values(iq) + " "
                        Next
                        SpaceGroup(icount - 1) = SpaceGroup(icount - 1).Trim
                    End If

                    If values(1) = "PointGroupID" Then
                        ReDim Laue_Group(icount - 1)
                        Laue_Group(icount - 1) = CInt(values(2))

                        Try

                            If Laue_Group(icount - 1) <= 0 Or Laue_Group(icount - 1) > 230 Then
                                Select Case detectsym(sym_a(icount - 1), sym_b(icount - 1), sym_c(icount - 1), sym_alpha(icount - 1), sym_beta(icount - 1), sym_gamma(icount - 1))
                                    Case "Triclinic"
                                        Laue_Group(icount - 1) = 1
                                    Case "Monoclinic"
                                        Laue_Group(icount - 1) = 2
                                    Case "Orthorhombic"
                                        Laue_Group(icount - 1) = 16
                                    Case "Tetragonal"
                                        Laue_Group(icount - 1) = 89
                                    Case "TRIGONAL"
                                        Laue_Group(icount - 1) = 149
                                    Case "Hexagonal"
                                        Laue_Group(icount - 1) = 191
                                    Case "Cubic"
                                        Laue_Group(icount - 1) = 222
                                End Select
                            End If
                        Catch ex As Exception
                            Select Case detectsym(sym_a(icount - 1), sym_b(icount - 1), sym_c(icount - 1), sym_alpha(icount - 1), sym_beta(icount - 1), sym_gamma(icount - 1))
                                Case "Triclinic"
                                    Laue_Group(icount - 1) = 1
                                Case "Monoclinic"
                                    Laue_Group(icount - 1) = 2
                                Case "Orthorhombic"
                                    Laue_Group(icount - 1) = 16
                                Case "Tetragonal"
                                    Laue_Group(icount - 1) = 89
                                Case "TRIGONAL"
                                    Laue_Group(icount - 1) = 149
                                Case "Hexagonal"
                                    Laue_Group(icount - 1) = 191
                                Case "Cubic"
                                    Laue_Group(icount - 1) = 222
                            End Select
                        End Try
                    End If
                    If values(1) = "LatticeConstants" Then
                        ilen = values.Length
                        Dim retval(ilen) As String
                        Dim pos As Integer = 0 'position in retval
                        If icount = 0 Or flagANGspec = True Then
                            icount += 1
                            flagANGspec = True
                            If TBoxNbPhase.Text = "" Then
                                TBoxNbPhase.Text = values(2)
                            Else
                                TBoxNbPhase.Text = Math.Max(CInt(values(2)), CInt(TBoxNbPhase.Text)).ToString()
                            End If
                            ReDim Preserve sym_a(0 To icount - 1)
                            ReDim Preserve sym_b(0 To icount - 1)
                            ReDim Preserve sym_c(0 To icount - 1)
                            ReDim Preserve sym_alpha(0 To icount - 1)
                            ReDim Preserve sym_beta(0 To icount - 1)
                            ReDim Preserve sym_gamma(0 To icount - 1)
                            DGW_Phases.RowCount = 9
                        End If
                        Try
                            For ij = 0 To ilen - 1
                                If (values(ij) <> "") Then
                                    pos = pos + 1
                                    retval(pos) = values(ij)
                                End If
                            Next ij
                            sym_a(icount - 1) = CSng(retval(3))
                            sym_b(icount - 1) = CSng(retval(4))
                            sym_c(icount - 1) = CSng(retval(5))
                            sym_alpha(icount - 1) = CSng(retval(6))
                            sym_beta(icount - 1) = CSng(retval(7))
                            sym_gamma(icount - 1) = CSng(retval(8))
                        Catch ex As Exception
                            MsgBox("Error NbPhase", vbOKOnly, "Error")
                            GoTo FinLectureType4
                        End Try

                    End If
                End If
            Next ione

            If (TBoxNbX.Text = "") Then
                sline = LineInput(N_file)
                sline = Trim(sline)
                RemplTab(sline)              'remplace dans résultat les espace successifs par un espace
                Engt = sline          'met dans la variable String Engt la ligne lue
                Rempl()               'fait le remplacement de la virgule par un point
                sline = Resu          'Resu devient Engt après le remplacement

                sline = Trim(sline)
                values = sline.Split(" ")
                TBoxStepX.Text = values(3).ToString
                TBoxStepY.Text = values(3).ToString
                While Not EOF(N_file)
                    sline = LineInput(N_file)
                End While
                sline = Trim(sline)
                RemplTab(sline)              'remplace dans résultat les espace successifs par un espace
                Engt = sline          'met dans la variable String Engt la ligne lue
                Rempl()               'fait le remplacement de la virgule par un point
                sline = Resu          'Resu devient Engt après le remplacement

                sline = Trim(sline)
                values = sline.Split(" ")
                TBoxNbX.Text = CInt(values(3) / CSng(TBoxStepX.Text)) + 1
                TBoxNbY.Text = CInt(values(4) / CSng(TBoxStepX.Text)) + 1
            End If
            NbPhase = icount
            TBoxNbPhase.Text = NbPhase.ToString()
            DGW_Phases.ColumnCount = icount
            Dim TextBtnCell_1 As New DataGridViewButtonCell
            TextBtnCell_1.FlatStyle = FlatStyle.Flat
            TextBtnCell_1.Style.ForeColor = Color.GhostWhite
            TextBtnCell_1.Style.BackColor = Color.DodgerBlue
            Dim lsq As Integer
            ' Same fill as the HEADER-section reader: phase i goes into column
            ' i, or NbPhase-1-i when the first Phase line carries a number above 1, and the
            ' header of column i is numbered i+1.
            For i = 0 To NbPhase - 1
                Dim j As Integer = If(Phasenumber > 1, NbPhase - 1 - i, i)
                Try
                    Dim SymStr = detectsym(sym_a(i), sym_b(i), sym_c(i), sym_alpha(i), sym_beta(i), sym_gamma(i))
                    Select Case SymStr
                        Case "Triclinic"
                            lsq = 1
                        Case "Monoclinic"
                            lsq = 2
                        Case "Orthorhombic"
                            lsq = 16
                        Case "Tetragonal"
                            lsq = 89
                        Case "TRIGONAL"
                            lsq = 149
                        Case "Hexagonal"
                            lsq = 191
                        Case "Cubic"
                            lsq = 222
                    End Select
                    DGW_Phases.Columns(i).HeaderText = "#" + Str(i + 1)
                    DGW_Phases.Columns(j).Width = 70
                    DGW_Phases.Rows(0).Cells(j).Value = sym_a(i)
                    DGW_Phases.Rows(1).Cells(j).Value = sym_b(i)
                    DGW_Phases.Rows(2).Cells(j).Value = sym_c(i)
                    DGW_Phases.Rows(3).Cells(j).Value = sym_alpha(i)
                    DGW_Phases.Rows(4).Cells(j).Value = sym_beta(i)
                    DGW_Phases.Rows(5).Cells(j).Value = sym_gamma(i)
                    DGW_Phases.Rows(6).Cells(j).Value = lsq
                    DGW_Phases.Rows(7).Cells(j).Value = SpaceGroup(i)
                    DGW_Phases.Item(j, 8) = TextBtnCell_1.Clone
                    DGW_Phases.Rows(8).Cells(j).Value = "modify..."
                Catch ex As Exception
                    MsgBox("Error NbPhase", vbOKOnly, "Error")
                    GoTo FinLectureType4
                End Try
            Next i
            Try
                CtrlPhase()
                CtrlTable()
            Catch

            End Try
            TextBoxNbLineHeader.Text = LimNbLigne - 1

FinLectureType4:
            FileClose(N_file)
        End If

        ' Reads a file of bracketed sections. This branch does not open file 44 and does not use
        ' the LimNbLigne line count.
        If FichierType = 5 Then
            Dim reader_NORDIF As New StreamReader(filefull)
            Dim sline As String
            While Not reader_NORDIF.EndOfStream
                sline = reader_NORDIF.ReadLine()
                ' Lines containing "Phase" are also split on spaces and "]", so "[Phase 1]" yields
                ' "[Phase" and matches the empty case below. InStr returns a position, and any
                ' nonzero position counts as True.
                If InStr(sline, "Phase") Then
                    values = sline.Split({" ", "]", vbTab}, StringSplitOptions.RemoveEmptyEntries)
                Else
                    ' Other lines are split on tabs only, so a header with spaces such as "[Region
                    ' of interest]" stays one token.
                    values = sline.Split({vbTab}, StringSplitOptions.RemoveEmptyEntries)
                End If
                If values.Length > 0 Then

                    ' Each section reads a fixed number of lines after its header, in a fixed
                    ' order. Every read has its own Try, so a missing or malformed line leaves
                    ' that field unchanged, yet the line is still consumed and the next read takes
                    ' the following line.
                    Select Case values(0)
                        Case "[NORDIF]"
                            Try
                                ' Value lines are split on commas, semicolons, spaces and tabs. A
                                ' line such as "Software version", tab, "3.1" gives the tokens
                                ' "Software", "version" and "3.1", so values(2) is the value.
                                values = reader_NORDIF.ReadLine().Split({",", ";", " ", vbTab}, StringSplitOptions.RemoveEmptyEntries)
                                param_scan.NORDIF_Software_version = values(2)
                            Catch ex As Exception

                            End Try
                        Case "[Microscope]"
                            Try
                                values = reader_NORDIF.ReadLine().Split({",", ";", " ", vbTab}, StringSplitOptions.RemoveEmptyEntries)
                                param_scan.Microscope_Manufacturer = values(1)
                            Catch ex As Exception

                            End Try

                            Try
                                values = reader_NORDIF.ReadLine().Split({",", ";", " ", vbTab}, StringSplitOptions.RemoveEmptyEntries)
                                ' The model is the second and third tokens joined by two spaces.
                                param_scan.Microscope_Model = values(1) + "  " + values(2)
                            Catch ex As Exception

                            End Try


                            Try
                                values = reader_NORDIF.ReadLine().Split({",", ";", " ", vbTab}, StringSplitOptions.RemoveEmptyEntries)
                                param_scan.Microscope_Magnification = CSng(values(1))
                            Catch ex As Exception

                            End Try
                            Try
                                values = reader_NORDIF.ReadLine().Split({",", ";", " ", vbTab}, StringSplitOptions.RemoveEmptyEntries)
                                param_scan.Microscope_Scan_direction = values(2)
                            Catch ex As Exception

                            End Try

                            Try
                                values = reader_NORDIF.ReadLine().Split({",", ";", " ", vbTab}, StringSplitOptions.RemoveEmptyEntries)
                                param_scan.Microscope_Accelerating_voltage = CSng(values(2))
                            Catch ex As Exception

                            End Try

                            Try
                                values = reader_NORDIF.ReadLine().Split({",", ";", " ", vbTab}, StringSplitOptions.RemoveEmptyEntries)
                                param_scan.Microscope_Working_distance = CSng(values(2))
                            Catch ex As Exception

                            End Try

                            Try
                                values = reader_NORDIF.ReadLine().Split({",", ";", " ", vbTab}, StringSplitOptions.RemoveEmptyEntries)
                                param_scan.Microscope_Tilt_angle = CSng(values(2))
                            Catch ex As Exception

                            End Try

                            ' Follows the relativistic electron wavelength form with the voltage
                            ' taken in kilovolts and the result scaled by 10. At 20 it gives
                            ' sqrt(1000*20*1.01958) ≈ 142.8, then 12.26/142.8 ≈ 0.0859, and then
                            ' about 0.859. A voltage of 0 gives positive infinity, as
                            ' floating-point division does.
                            param_scan.Acquisition_settings_Lambda = 12.26 / Math.Sqrt(1000 * param_scan.Microscope_Accelerating_voltage * (1 + (0.000979) * param_scan.Microscope_Accelerating_voltage)) * 10

                            ' Copies the microscope values into the same le_ fields that the
                            ' type-1 reader fills. The tilt axis is fixed at 1.
                            le_Tension = param_scan.Microscope_Accelerating_voltage
                            le_WorkingDistance = param_scan.Microscope_Working_distance
                            le_Magnification = param_scan.Microscope_Magnification
                            le_TiltAngle = param_scan.Microscope_Tilt_angle
                            le_TiltAxis = 1

                        Case "[Signal voltages]"
                            Try
                                values = reader_NORDIF.ReadLine().Split({",", ";", " ", vbTab}, StringSplitOptions.RemoveEmptyEntries)
                                param_scan.Signal_voltages_Minimum = CSng(values(1))
                            Catch ex As Exception

                            End Try

                            Try
                                values = reader_NORDIF.ReadLine().Split({",", ";", " ", vbTab}, StringSplitOptions.RemoveEmptyEntries)
                                param_scan.Signal_voltages_Maximum = CSng(values(1))
                            Catch ex As Exception

                            End Try
                        Case "[Deflection voltages]"
                            Try
                                values = reader_NORDIF.ReadLine().Split({",", ";", " ", vbTab}, StringSplitOptions.RemoveEmptyEntries)
                                param_scan.Deflection_voltages_Minimum = CSng(values(1))
                            Catch ex As Exception

                            End Try
                            Try
                                values = reader_NORDIF.ReadLine().Split({",", ";", " ", vbTab}, StringSplitOptions.RemoveEmptyEntries)
                                param_scan.Deflection_voltages_Maximum = CSng(values(1))
                            Catch ex As Exception

                            End Try
                        Case "[Electron image]"
                            Try
                                values = reader_NORDIF.ReadLine().Split({",", ";", " ", vbTab}, StringSplitOptions.RemoveEmptyEntries)
                                param_scan.Electron_image_Frame_rate = CSng(values(2))
                            Catch ex As Exception

                            End Try
                            Try
                                ' "x" is also a separator here, so "Resolution", tab, "60x60",
                                ' tab, "px" gives "Resolution", "60", "60" and "p", with X and Y
                                ' at indices 1 and 2.
                                values = reader_NORDIF.ReadLine().Split({"x", ",", ";", " ", vbTab}, StringSplitOptions.RemoveEmptyEntries)
                                param_scan.Electron_image_Resolution_X = CSng(values(1))
                                param_scan.Electron_image_Resolution_Y = CSng(values(2))
                            Catch ex As Exception

                            End Try

                            Try
                                values = reader_NORDIF.ReadLine().Split({",", ";", " ", vbTab}, StringSplitOptions.RemoveEmptyEntries)
                                param_scan.Electron_image_Rotation = CSng(values(1))
                            Catch ex As Exception

                            End Try

                            Try
                                values = reader_NORDIF.ReadLine().Split({",", ";", " ", vbTab}, StringSplitOptions.RemoveEmptyEntries)
                                param_scan.Electron_image_Flip_x_axis = CBool(values(2))
                            Catch ex As Exception

                            End Try


                            Try
                                values = reader_NORDIF.ReadLine().Split({",", ";", " ", vbTab}, StringSplitOptions.RemoveEmptyEntries)
                                param_scan.Electron_image_Flip_y_axis = CBool(values(2))
                            Catch ex As Exception

                            End Try
                            Try
                                values = reader_NORDIF.ReadLine().Split({",", ";", " ", vbTab}, StringSplitOptions.RemoveEmptyEntries)
                                param_scan.Electron_image_Calibration_factor = CSng(values(2))
                            Catch ex As Exception

                            End Try
                            Try
                                values = reader_NORDIF.ReadLine().Split({",", ";", " ", vbTab}, StringSplitOptions.RemoveEmptyEntries)
                                param_scan.Electron_image_Tilt_axis = values(2)
                            Catch ex As Exception

                            End Try
                        Case "[Aspect ratio]"
                            Try
                                values = reader_NORDIF.ReadLine().Split({",", ";", " ", vbTab}, StringSplitOptions.RemoveEmptyEntries)
                                param_scan.Aspect_ratio_X = CSng(values(1))
                            Catch ex As Exception

                            End Try

                            Try
                                values = reader_NORDIF.ReadLine().Split({",", ";", " ", vbTab}, StringSplitOptions.RemoveEmptyEntries)
                                param_scan.Aspect_ratio_Y = CSng(values(1))

                            Catch ex As Exception

                            End Try
                        Case "[EBSD detector]"

                            Try
                                values = reader_NORDIF.ReadLine().Split({",", ";", " ", vbTab}, StringSplitOptions.RemoveEmptyEntries)
                                param_scan.EBSD_detector_Model = values(1)
                            Catch ex As Exception
                                ' Only this field is set to empty on failure. Every other field
                                ' keeps its previous value.
                                param_scan.EBSD_detector_Model = ""
                            End Try

                            Try
                                values = reader_NORDIF.ReadLine().Split({",", ";", " ", vbTab}, StringSplitOptions.RemoveEmptyEntries)
                                param_scan.EBSD_detector_Port_position = CSng(values(2))
                            Catch ex As Exception

                            End Try

                            Try
                                values = reader_NORDIF.ReadLine().Split({",", ";", " ", vbTab}, StringSplitOptions.RemoveEmptyEntries)
                                param_scan.EBSD_detector_Jumbo_frames = CBool(values(2))
                            Catch ex As Exception

                            End Try
                            ' The detector width is a fixed value and is not read from the file.
                            param_scan.EBSD_detector_Width_mm = 25
                        Case "[Detector angles]"

                            Try
                                values = reader_NORDIF.ReadLine().Split({",", ";", " ", vbTab}, StringSplitOptions.RemoveEmptyEntries)
                                param_scan.Detector_angles_Euler_1 = CSng(values(2))
                            Catch ex As Exception

                            End Try
                            Try
                                values = reader_NORDIF.ReadLine().Split({",", ";", " ", vbTab}, StringSplitOptions.RemoveEmptyEntries)
                                param_scan.Detector_angles_Euler_2 = CSng(values(2))

                            Catch ex As Exception

                            End Try
                            Try
                                values = reader_NORDIF.ReadLine().Split({",", ";", " ", vbTab}, StringSplitOptions.RemoveEmptyEntries)
                                param_scan.Detector_angles_Euler_3 = CSng(values(2))

                            Catch ex As Exception

                            End Try
                            Try
                                values = reader_NORDIF.ReadLine().Split({",", ";", " ", vbTab}, StringSplitOptions.RemoveEmptyEntries)
                                param_scan.Detector_angles_Azimuthal = CSng(values(1))
                            Catch ex As Exception

                            End Try
                            Try
                                values = reader_NORDIF.ReadLine().Split({",", ";", " ", vbTab}, StringSplitOptions.RemoveEmptyEntries)
                                param_scan.Detector_angles_Elevation = CSng(values(1))
                            Catch ex As Exception

                            End Try

                        Case "[Acquisition settings]"
                            Try
                                values = reader_NORDIF.ReadLine().Split({",", ";", " ", vbTab}, StringSplitOptions.RemoveEmptyEntries)
                                param_scan.Acquisition_settings_Frame_rate = CSng(values(2))
                            Catch ex As Exception

                            End Try
                            Try
                                values = reader_NORDIF.ReadLine().Split({"x", ",", ";", " ", vbTab}, StringSplitOptions.RemoveEmptyEntries)
                                param_scan.Acquisition_settings_Resolution_X = CSng(values(1))
                                param_scan.Acquisition_settings_Resolution_Y = CSng(values(2))
                            Catch ex As Exception

                            End Try

                            Try
                                values = reader_NORDIF.ReadLine().Split({",", ";", " ", vbTab}, StringSplitOptions.RemoveEmptyEntries)
                                param_scan.Acquisition_settings_Exposure_time = CSng(values(2))
                            Catch ex As Exception

                            End Try


                            Try
                                values = reader_NORDIF.ReadLine().Split({",", ";", " ", vbTab}, StringSplitOptions.RemoveEmptyEntries)
                                param_scan.Acquisition_settings_Gain = CSng(values(1))
                            Catch ex As Exception

                            End Try
                            ' DD is a fixed value and is not read from the file.
                            param_scan.Acquisition_settings_DD = 16.5
                        Case "[Calibration settings]"
                            Try
                                values = reader_NORDIF.ReadLine().Split({",", ";", " ", vbTab}, StringSplitOptions.RemoveEmptyEntries)
                                param_scan.Calibration_settings_Frame_rate = CSng(values(2))
                            Catch ex As Exception

                            End Try
                            Try
                                values = reader_NORDIF.ReadLine().Split({"x", ",", ";", " ", vbTab}, StringSplitOptions.RemoveEmptyEntries)
                                param_scan.Calibration_settings_Resolution_X = CSng(values(1))
                                param_scan.Calibration_settings_Resolution_Y = CSng(values(2))
                            Catch ex As Exception

                            End Try

                            Try
                                values = reader_NORDIF.ReadLine().Split({",", ";", " ", vbTab}, StringSplitOptions.RemoveEmptyEntries)
                                param_scan.Calibration_settings_Exposure_time = CSng(values(2))
                            Catch ex As Exception

                            End Try

                            Try
                                values = reader_NORDIF.ReadLine().Split({",", ";", " ", vbTab}, StringSplitOptions.RemoveEmptyEntries)
                                param_scan.Calibration_settings_Gain = CSng(values(1))
                            Catch ex As Exception

                            End Try

                        Case "[Specimen]"

                            Try
                                ' Specimen lines are not split on spaces, so a name or mounting
                                ' containing spaces stays whole.
                                values = reader_NORDIF.ReadLine().Split({",", ";", vbTab}, StringSplitOptions.RemoveEmptyEntries)
                                param_scan.Specimen_Name = values(1)
                            Catch ex As Exception
                            End Try
                            Try
                                values = reader_NORDIF.ReadLine().Split({",", ";", vbTab}, StringSplitOptions.RemoveEmptyEntries)
                                param_scan.Specimen_Mounting = values(1)
                            Catch ex As Exception
                            End Try

                        ' The phase, region-of-interest and points-of-interest sections read
                        ' nothing themselves. Their lines go back through the outer loop, where
                        ' lines whose first field matches no case are passed over.
                        Case "[Phase"

                        Case "[Region of interest]"

                        Case "[Area]"
                            Try
                                ' Area lines are also split on parentheses. "Top (px)", tab, "12"
                                ' gives "Top", "px" and "12", so values(2) is the number.
                                values = reader_NORDIF.ReadLine().Split({"(", ")", ",", ";", " ", vbTab}, StringSplitOptions.RemoveEmptyEntries)
                                param_scan.area_top = values(2)
                            Catch ex As Exception
                            End Try

                            Try
                                values = reader_NORDIF.ReadLine().Split({"(", ")", ",", ";", " ", vbTab}, StringSplitOptions.RemoveEmptyEntries)
                                param_scan.area_left = values(2)
                            Catch ex As Exception
                            End Try

                            Try
                                values = reader_NORDIF.ReadLine().Split({"(", ")", ",", ";", " ", vbTab}, StringSplitOptions.RemoveEmptyEntries)
                                param_scan.area_width = values(2)
                            Catch ex As Exception
                            End Try
                            Try
                                values = reader_NORDIF.ReadLine().Split({"(", ")", ",", ";", " ", vbTab}, StringSplitOptions.RemoveEmptyEntries)
                                param_scan.area_height = values(2)
                            Catch ex As Exception
                            End Try
                            Try
                                values = reader_NORDIF.ReadLine().Split({",", ";", " ", vbTab}, StringSplitOptions.RemoveEmptyEntries)
                                param_scan.area_step_size = values(2)
                            Catch ex As Exception
                            End Try
                            Try
                                values = reader_NORDIF.ReadLine().Split({"x", ",", ";", " ", vbTab}, StringSplitOptions.RemoveEmptyEntries)
                                ' The fourth token goes to the Y count and the fifth to the X
                                ' count. A line with tokens "Number", "of", "samples", "200" and
                                ' "150" gives NbpixY 200 and NbpixX 150.
                                param_scan.area_NbpixY = values(3)
                                param_scan.area_NbpixX = values(4)
                            Catch ex As Exception
                            End Try
                            Try
                                values = reader_NORDIF.ReadLine().Split({",", ";", " ", vbTab}, StringSplitOptions.RemoveEmptyEntries)
                                param_scan.area_scantime = values(2)
                            Catch ex As Exception
                            End Try

                        Case "[Points of interest]"

                        ' Reads pattern lines into arrays of 41 slots, indices 0 to 40, until a
                        ' line fails to give two numbers after its first token. Each line is split
                        ' on parentheses as well, so a position written as "(12.5, 40.0)" yields
                        ' 12.5 and 40.0.
                        Case "[Acquisition patterns]"
                            'pattern_id, pattern_file, center_x, center_y

                            ReDim Declaration_indexation.param_scan.Acquisition_patterns_position_X(40)
                            ReDim Declaration_indexation.param_scan.Acquisition_patterns_position_Y(40)
                            Dim compt_pattern As Integer = 0
                            Do
                                Try
                                    sline = reader_NORDIF.ReadLine()
                                    values = sline.Split({"(", ")", ",", ";", " ", vbTab}, StringSplitOptions.RemoveEmptyEntries)
                                    param_scan.Acquisition_patterns_position_X(compt_pattern) = CSng(values(1))
                                    param_scan.Acquisition_patterns_position_Y(compt_pattern) = CSng(values(2))
                                Catch ex As Exception
                                    ' On the first failing line the arrays shrink to the count
                                    ' read so far. A failure on the very first line gives a bound
                                    ' of -1, which leaves empty arrays.
                                    ReDim Preserve Declaration_indexation.param_scan.Acquisition_patterns_position_X(compt_pattern - 1)
                                    ReDim Preserve Declaration_indexation.param_scan.Acquisition_patterns_position_Y(compt_pattern - 1)
                                    Exit Do
                                End Try
                                compt_pattern += 1
                            Loop Until compt_pattern > 40
                        Case "[Calibration patterns]"

                            ReDim Declaration_indexation.param_scan.Calibration_patterns_position_X(40)
                            ReDim Declaration_indexation.param_scan.Calibration_patterns_position_Y(40)
                            ReDim Declaration_indexation.param_scan.Calibration_patterns_File_Name(40)
                            Dim compt_pattern As Integer = 0
                            Do
                                Try
                                    sline = reader_NORDIF.ReadLine()
                                    values = sline.Split({"(", ")", ",", ";", " ", vbTab}, StringSplitOptions.RemoveEmptyEntries)
                                    param_scan.Calibration_patterns_position_X(compt_pattern) = CSng(values(1))
                                    param_scan.Calibration_patterns_position_Y(compt_pattern) = CSng(values(2))

                                    ' The pattern file name is the first tab field plus
                                    ' ".bmp", placed in DirName_TORVATRO.
                                    values = sline.Split({vbTab}, StringSplitOptions.RemoveEmptyEntries)
                                    param_scan.Calibration_patterns_File_Name(compt_pattern) = DirName_TORVATRO & "\" & Trim(values(0).Replace(vbTab, "")) & ".bmp"

                                Catch ex As Exception
                                    ReDim Preserve Declaration_indexation.param_scan.Calibration_patterns_position_X(compt_pattern - 1)
                                    ReDim Preserve Declaration_indexation.param_scan.Calibration_patterns_position_Y(compt_pattern - 1)
                                    ReDim Preserve Declaration_indexation.param_scan.Calibration_patterns_File_Name(compt_pattern - 1)
                                    Exit Do
                                End Try
                                compt_pattern += 1
                            Loop Until compt_pattern > 40
                    End Select
                End If
            End While
            ' The pattern-centre values are fixed and not read from the file.
            param_scan.Acquisition_settings_PC_X = 12
            param_scan.Acquisition_settings_PC_Y = 42

            ' Both totals are products of the counts read: a 200 by 150 area gives 30000 points,
            ' and a 60 by 60 pattern gives 3600 pixels.
            param_scan.area_Nbpix = param_scan.area_NbpixX * param_scan.area_NbpixY
            param_scan.Acquisition_settings_Nbpix = param_scan.Acquisition_settings_Resolution_X * param_scan.Acquisition_settings_Resolution_Y

            reader_NORDIF.Close()

            ' This type has no header lines to skip and always starts with one phase. The
            ' separator selector shows a space.
            TextBoxNbLineHeader.Text = "0"
            TBoxNbPhase.Text = "1"

            CB_separator.SelectedItem = CB_separator.Items(2)

            ' X and Y take the same step size, the single value read from the area section.
            TBoxNbX.Text = param_scan.area_NbpixX
            TBoxNbY.Text = param_scan.area_NbpixY
            TBoxStepX.Text = param_scan.area_step_size
            TBoxStepY.Text = param_scan.area_step_size

            ' Builds one default phase column: a unit cell of 1, 1, 1 with 90-degree angles, space
            ' group 222 and the name "Default phasis". les_phases therefore gets one entry until
            ' the grid is edited.
            DGW_Phases.ColumnCount = 1

            Dim TextBtnCell_1 As New DataGridViewButtonCell
            TextBtnCell_1.FlatStyle = FlatStyle.Flat
            TextBtnCell_1.Style.ForeColor = Color.GhostWhite
            TextBtnCell_1.Style.BackColor = Color.DodgerBlue

            DGW_Phases.Columns(0).HeaderText = "#" + Str(1)
            DGW_Phases.Columns(0).Width = 70
            DGW_Phases.Rows(0).Cells(0).Value = 1
            DGW_Phases.Rows(1).Cells(0).Value = 1
            DGW_Phases.Rows(2).Cells(0).Value = 1
            DGW_Phases.Rows(3).Cells(0).Value = 90
            DGW_Phases.Rows(4).Cells(0).Value = 90
            DGW_Phases.Rows(5).Cells(0).Value = 90
            DGW_Phases.Rows(6).Cells(0).Value = 222
            DGW_Phases.Rows(7).Cells(0).Value = "Default phasis"
            DGW_Phases.Item(0, 8) = TextBtnCell_1.Clone
            DGW_Phases.Rows(8).Cells(0).Value = "modify..."

            Try

                CtrlPhase()
                CtrlTable()

            Catch ex As Exception

            End Try

        End If

        lbl_columns_selection.Text = "Columns Selection"
        lbl_columns_selection.ForeColor = Color.GhostWhite

        ' Unknown file type: the column maxima drop to 1 and every input box and column selector
        ' turns orange-red, so each value has to be entered by hand.
        If FichierType = 0 Then
            lbl_columns_selection.Text = "Columns Selection: You need at least 4 columns (phase, Euler1, Euler2, Euler3) in your data file "
            lbl_columns_selection.ForeColor = Color.GreenYellow
            nbcol = 1
            NUDPhase.Maximum = nbcol
            NUDEuler1.Maximum = nbcol
            NUDEuler2.Maximum = nbcol
            NUDEuler3.Maximum = nbcol
            NUDMAD.Maximum = nbcol
            NUDBC.Maximum = nbcol
            NUDBS.Maximum = nbcol
            RdBtonDegre.Checked = True
            TBoxNbX.Text = ""
            ' The box has just been cleared, so each of these tests is true and all six TablVal
            ' flags end at 1.
            If Not (IsNumeric(TBoxNbX.Text)) Or TBoxNbX.Text = "" Then
                TablVal(0) = 1
            End If
            TBoxNbY.Text = ""
            If Not (IsNumeric(TBoxNbY.Text)) Or TBoxNbY.Text = "" Then
                TablVal(1) = 1
            End If
            TBoxStepX.Text = ""
            If Not (IsNumeric(TBoxStepX.Text)) Or TBoxStepX.Text = "" Then
                TablVal(2) = 1
            End If
            TBoxStepY.Text = ""
            If Not (IsNumeric(TBoxStepY.Text)) Or TBoxStepY.Text = "" Then
                TablVal(3) = 1
            End If
            TBoxNbPhase.Text = ""
            If Not (IsNumeric(TBoxNbPhase.Text)) Or TBoxNbPhase.Text = "" Then
                TablVal(4) = 1
            End If
            TextBoxNbLineHeader.Text = ""
            If Not (IsNumeric(TextBoxNbLineHeader.Text)) Or TextBoxNbLineHeader.Text = "" Then
                TablVal(5) = 1
            End If
            TBoxNbX.BackColor = Color.OrangeRed
            TBoxNbY.BackColor = Color.OrangeRed
            TBoxStepX.BackColor = Color.OrangeRed
            TBoxStepY.BackColor = Color.OrangeRed
            TBoxNbPhase.BackColor = Color.OrangeRed

            NUDPhase.BackColor = Color.OrangeRed
            NUDEuler1.BackColor = Color.OrangeRed
            NUDEuler2.BackColor = Color.OrangeRed
            NUDEuler3.BackColor = Color.OrangeRed

            NUDMAD.BackColor = Color.OrangeRed
            NUDBC.BackColor = Color.OrangeRed
            NUDBS.BackColor = Color.OrangeRed

            TextBoxNbLineHeader.BackColor = Color.OrangeRed

            ' With ErrCol and ErrVal set, the check below leaves Btn_noisered disabled.
            ErrCol = 1
            ErrVal = 1
        End If

        Panel6.Visible = True
        Panel17.Visible = True
        TextBox1.Visible = True
        Labelphaseinfo.Visible = True
        DGW_Phases.Visible = True
        ' An empty phase count hides the grid but does not change NbPhase.
        If TBoxNbPhase.Text = "" Then
            DGW_Phases.Visible = False
        End If
        ' The button is enabled only when all three error flags are 0.
        If ErrCol = 0 And ErrVal = 0 And ErrPhase = 0 Then
            Btn_noisered.Enabled = True
        Else
            Btn_noisered.Enabled = False
        End If
        ' Copies grid column i into phase i. With NbPhase 0 the bound is -1, les_phases becomes
        ' empty and the loop body does not run.
        With LEBSD
            .Nbphase = NbPhase
            ReDim .les_phases(NbPhase - 1)
            For i = 0 To NbPhase - 1
                .les_phases(i) = New Structure_Phase

                ' An empty cell holds Nothing, which CSng turns into 0.
                .les_phases(i).latt_a = CSng(DGW_Phases.Rows(0).Cells(i).Value)
                .les_phases(i).Latt_b = CSng(DGW_Phases.Rows(1).Cells(i).Value)
                .les_phases(i).latt_c = CSng(DGW_Phases.Rows(2).Cells(i).Value)
                .les_phases(i).latt_al = CSng(DGW_Phases.Rows(3).Cells(i).Value)
                .les_phases(i).latt_be = CSng(DGW_Phases.Rows(4).Cells(i).Value)
                .les_phases(i).latt_ga = CSng(DGW_Phases.Rows(5).Cells(i).Value)
                .les_phases(i).Spatial_Grp = CInt(DGW_Phases.Rows(6).Cells(i).Value)
                ' The Laue group is only read from a channel file's phase lines, one value per
                ' phase. For the other file types it stays 0.
                .les_phases(i).Laue_Grp = If(i < Laue_grp_phase.Length, Laue_grp_phase(i), Laue_grp)
                ' Each of the first seven phases gets its own colour, in the order red, blue,
                ' yellow, green, orange, cyan, magenta. Phase 8 and beyond are DodgerBlue.
                Select Case i
                    Case "0"
                        .les_phases(i).couleur = Color.Red
                    Case "1"
                        .les_phases(i).couleur = Color.Blue
                    Case "2"
                        .les_phases(i).couleur = Color.Yellow
                    Case "3"
                        .les_phases(i).couleur = Color.Green
                    Case "4"
                        .les_phases(i).couleur = Color.Orange
                    Case "5"
                        .les_phases(i).couleur = Color.Cyan
                    Case "6"
                        .les_phases(i).couleur = Color.Magenta
                    Case Else
                        .les_phases(i).couleur = Color.DodgerBlue
                End Select
                ' Names up to 30 characters are padded to exactly 30: "Iron" gets 26 spaces.
                ' Longer names are cut to their first 30 characters.
                Dim texte As String = Convert.ToString(DGW_Phases.Rows(7).Cells(i).Value)
                If texte.Length > 30 Then
                    texte = texte.Substring(0, 30)

                Else
                    For itext = texte.Length To 29
                        texte = texte + " "
                    Next
                End If
                .les_phases(i).Nom = texte
                ' flagposatom belongs to LEBSD rather than to a phase. It ends at 0 whenever at
                ' least one phase was copied.
                .flagposatom = 0
            Next
        End With

    End Sub


#End Region


End Class
