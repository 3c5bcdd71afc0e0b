' Loads one or more two-column scan files (2theta, intensity) into shared form arrays, using two
' near-identical routines that differ only in which per-file arrays they size themselves and in
' their message titles. Each routine makes two passes over DataFileFullXrayS. The first pass
' counts lines up to the first blank one and sizes Deux_theta and X_intensTOUT to the longest
' file. The second pass reloads each file into memory, counts header lines, guesses the separator,
' checks the column count, parses the rows and trims the arrays. Errors add to err_Import_crm and
' set Import_crm_OK False; neither routine ever sets it True, and per-file arrays are indexed from
' 1 while paths and tab pages are indexed from 0.
Imports System.IO
Imports System.Math

Partial Public Class PROF_Imports
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Nb_ligne, Nb_Header and Separateur are not ReDimmed here, so they must already hold at least
    ''' filenb+1 elements when this runs.
    ''' </summary>
    Private Sub Try_read_texte_simple()
        Dim i As Long
        Dim ii As Long
        Dim j As Integer = 0
        ' Holds the column counts of the first 20 lines after the header, indices 0 to DIM_NUMB.
        Dim Nb_colonnesTo20(19) As Integer
        Const DIM_NUMB As Integer = 19

        ' Resets the per-file point counts; slot 0 is never touched by the loops below.
        ReDim nbpo_crm(filenb)

        For i = 1 To filenb
            nbpo_crm(i) = 0
        Next i

        ' Controls are painted OrangeRed until a value is detected for them, then switched to
        ' DodgerBlue.
        btn_load_data_file.Enabled = False
        NUD_Khi.BackColor = Color.OrangeRed
        NUD_Intens.BackColor = Color.OrangeRed
        TextBoxNbLineHeader.BackColor = Color.OrangeRed
        ComboBox1.BackColor = Color.OrangeRed
        Import_crm_OK = False
        err_Import_crm = 0
        Me.Width = 1200
        Me.Height = 600
        TabControl1.TabPages.Clear()
        Panel3.Visible = True
        For i = 1 To filenb
            TabControl1.TabPages.Add("File #" & i.ToString)
        Next


        For i = 1 To filenb
            Dim sReader As StreamReader
            Try
                sReader = New IO.StreamReader(DataFileFullXrayS(i - 1))
                ii = 0
                Do
                    sline = sReader.ReadLine
                    ' ReadLine returns Nothing at end of file and VB's = treats Nothing as equal
                    ' to "", so both end of file and the first blank line stop the count; nothing
                    ' after a blank line is ever read.
                    If (sline = "") Then
                        Exit Do
                    Else
                        ii += 1
                    End If
                Loop While ii <= 10000000
                Nb_ligne(i) = ii
                sReader.Close()
            Catch ex As Exception
                MsgBox("The file could not be properly read, please check the format or contact the TORVATRO team", vbInformation, "TORVATRO")
                ' A failing file counts as 0 lines, which also triggers the low-line warning
                ' below.
                Nb_ligne(i) = 0
                err_Import_crm += 1
            End Try
        Next i

        ' Starting at -100 lets any count, including 0, replace it.
        Nb_Ligne_Max = -100
        For i = 1 To filenb 'scans loop
            If Nb_Ligne_Max < Nb_ligne(i) Then
                Nb_Ligne_Max = Nb_ligne(i)
            End If
            If Nb_ligne(i) < 20 Then
                MsgBox("The number of detected lines is very low, please check your data file : " & DataFileFullXrayS(i - 1).ToString, vbInformation, "TORVATRO")
            End If
        Next i

        ' Upper bounds are inclusive, so each array gets Nb_Ligne_Max+1 slots.
        ReDim Deux_theta(Nb_Ligne_Max)
        ReDim X_intensTOUT(filenb, Nb_Ligne_Max) ' (filenb,Nb_ligne)

        For i = 1 To filenb   'scans loop
            Dim sReader As StreamReader
            Try
                sReader = New IO.StreamReader(DataFileFullXrayS(i - 1))
                j = i - 1   'indice
                TabControl1.TabPages(j).BackColor = Color.FromArgb(255, 93, 112, 130)
                ' Nb_ligne+1 entries: the last one is the blank or Nothing line that ended the
                ' first-pass count.
                Dim tempocolonnes(0 To Nb_ligne(i)) As String
                For ii = 0 To Nb_ligne(i)
                    tempocolonnes(ii) = sReader.ReadLine()
                Next ii
                sReader.Close()     ' The file is cosed again to keep the content in memory all time util the end of the reading
                ' Not reset in this method; it selects the row of nbpo_crm and X_intensTOUT, so
                ' with a starting value of 0 file i writes row i. It is only incremented once the
                ' file has opened.
                NBpolefigure += 1
                Nb_Header(i) = 0
                Dim sheader As String = ""
                ' Counts every line among the first 500 (or all lines, if fewer) that starts with
                ' #, % or * or whose first token is not numeric, not only the leading run. For
                ' example, "# scan", "2theta int", "10.0 55" gives 2; whitespace-only lines trim
                ' to "" and count too.
                For ii = 0 To Min(499, Nb_ligne(i) - 1)
                    sline = Trim(tempocolonnes(ii))
                    words = sline.Split(New Char() {";"c, vbTab, " "c, ":"c, "/"c, ","c})
                    If (Mid(sline, 1, 1) = "#" Or Mid(sline, 1, 1) = "%" Or Mid(sline, 1, 1) = "*" Or Not IsNumeric(words(0))) Then
                        Nb_Header(i) = Nb_Header(i) + 1
                    End If
                    ' Builds the tab's listing, with lines such as "001 :     # scan".
                    sheader = sheader & (ii + 1).ToString("000") & " :     " & sline & vbCrLf
                Next ii
                TextBoxNbLineHeader.Text = Nb_Header(i)
                TextBoxNbLineHeader.BackColor = Color.DodgerBlue
                TabControl1.TabPages(j).Controls.Add(New TextBox With {.Multiline = True, .ScrollBars = ScrollBars.Vertical, .ForeColor = Color.DodgerBlue, .BackColor = Color.FromArgb(255, 93, 112, 130), .Text = sheader, .Dock = DockStyle.Fill})

                ' The separator is guessed from the third line after the header, which assumes the
                ' header lines are contiguous at the top; if the file is shorter, the index throws
                ' and the Catch below handles the file.
                sline = tempocolonnes(Nb_Header(i) + 2)

                ' The first match wins in the order / ; : tab , space, so a line containing both
                ' ";" and spaces gets ";". Each branch selects the ComboBox1 entry matching that
                ' separator.
                If (InStr(sline, "/") > 0) Then
                    Separateur(i) = "/"
                    ComboBox1.SelectedItem = ComboBox1.Items(5)
                    ComboBox1.BackColor = Color.DodgerBlue
                ElseIf (InStr(sline, ";") > 0) Then
                    Separateur(i) = ";"
                    ComboBox1.SelectedItem = ComboBox1.Items(3)
                    ComboBox1.BackColor = Color.DodgerBlue
                ElseIf (InStr(sline, ":") > 0) Then
                    Separateur(i) = ":"
                    ComboBox1.SelectedItem = ComboBox1.Items(4)
                    ComboBox1.BackColor = Color.DodgerBlue
                ElseIf (InStr(sline, vbTab) > 0) Then
                    Separateur(i) = vbTab
                    ComboBox1.SelectedItem = ComboBox1.Items(1)
                    ComboBox1.BackColor = Color.DodgerBlue
                ElseIf (InStr(sline, ",") > 0) Then
                    Separateur(i) = ","
                    ComboBox1.SelectedItem = ComboBox1.Items(6)
                    ComboBox1.BackColor = Color.DodgerBlue
                ElseIf (InStr(sline, " ") > 0) Then
                    Separateur(i) = " "
                    ComboBox1.SelectedItem = ComboBox1.Items(2)
                    ComboBox1.BackColor = Color.DodgerBlue
                Else
                    MsgBox("Could not find the separator")
                    Separateur(i) = vbTab
                    ComboBox1.SelectedItem = ComboBox1.Items(1)
                    err_Import_crm = err_Import_crm + 1
                    Import_crm_OK = False
                    ' Leaves the remaining files unread and skips the final UI updates below.
                    Exit Sub
                End If

                ' For each of 20 lines, keeps the smaller of the field counts taken with and
                ' without the line's last character; "10.5;200;" gives 2 both ways. A blank line
                ' in this range makes Mid get length -1 and throw, so a file needs Nb_Header+20
                ' non-blank lines.
                For ii = 0 To DIM_NUMB
                    sline = Trim(tempocolonnes(Nb_Header(i) + ii))
                    words = sline.Split(New Char() {Separateur(i)}, StringSplitOptions.RemoveEmptyEntries)
                    Nb_colonnesTo20(ii) = words.Length
                    sline = Mid(sline, 1, Len(sline) - 1)
                    words = sline.Split(New Char() {Separateur(i)}, StringSplitOptions.RemoveEmptyEntries)
                    If Nb_colonnesTo20(ii) - words.Length > 0 Then
                        Nb_colonnesTo20(ii) = words.Length
                    End If
                Next ii
                For ii = 0 To (DIM_NUMB - 1)
                    ' Reports each differing neighbour pair but keeps reading the file.
                    If Not Nb_colonnesTo20(ii) - Nb_colonnesTo20(ii + 1) = 0 Then
                        MsgBox("The number of columns is not constant all along the data blocks.")
                        err_Import_crm = err_Import_crm + 1
                        Import_crm_OK = False
                    End If
                Next ii
                ' The first data line's count stands for the whole file.
                Nb_colonne_crm = Nb_colonnesTo20(0)
                If (Nb_colonne_crm < 2) Then
                    MsgBox("The number of detected columns is lower than 2, that means the data file does not contain the mandatory information (2theta, Intens).")
                    err_Import_crm = err_Import_crm + 1
                    Import_crm_OK = False
                End If

                Dim k As Integer = -1
                ' Regrows both arrays to the longest file, because the previous file trimmed them
                ' to its own point count.
                ReDim Preserve Deux_theta(Nb_Ligne_Max)
                ReDim Preserve X_intensTOUT(filenb, Nb_Ligne_Max)

                ' Lines with a single field are skipped, so k counts only parsed rows. Deux_theta
                ' is shared, so each file overwrites it. CSng on a non-numeric field throws and
                ' sends the file to the Catch.
                For ii = Nb_Header(i) To Nb_ligne(i) - 1
                    sline = Trim(tempocolonnes(ii))
                    If sline <> "" Then
                        words = sline.Split(New Char() {Separateur(i)}, StringSplitOptions.RemoveEmptyEntries)
                        If words.Length > 1 Then       ' Case of the header in the body of the data set
                            k += 1
                            ' After the loop this equals k+1, the number of points stored for this
                            ' file.
                            nbpo_crm(NBpolefigure) = nbpo_crm(NBpolefigure) + 1
                            Deux_theta(k) = CSng(words(0))
                            X_intensTOUT(NBpolefigure, k) = CSng(words(1))
                        End If
                    End If
                Next ii
                ' Trims to k+1 points; with no data row k stays -1 and the array becomes empty.
                ' Under Preserve only the last dimension of X_intensTOUT can change, so the file
                ' dimension stays filenb. Each later file first regrows both arrays to
                ' Nb_Ligne_Max points.
                ReDim Preserve Deux_theta(k)
                ReDim Preserve X_intensTOUT(filenb, k)
                NUD_Khi.Value = 1.0
                NUD_Intens.Value = 2.0

                Dim max2theta As Single
                ' Scans only this file's points.
                For ii = 0 To nbpo_crm(NBpolefigure) - 1
                    If Deux_theta(ii) > max2theta Then
                        max2theta = Deux_theta(ii)
                    End If
                Next ii

                ' Values below 7 are taken as radians, since a full turn is about 6.28: a maximum
                ' of 2.6 selects radians, while 120 selects degrees.
                If (max2theta < 7) Then
                    RdBtonRadian.Checked = True
                Else
                    RdBtonDegre.Checked = True
                End If

            Catch ex As Exception
                ' A failure anywhere in the second pass skips only the remaining steps for this
                ' file; the other files are still read.
                MsgBox("The file could not be properly read, please check the format or contact the TORVATRO team", vbInformation, "TORVATRO")
                err_Import_crm += 1
                Import_crm_OK = False
            End Try
        Next i

        ' Compares neighbouring files only when the earlier header is longer; it shows a message
        ' and changes no data.
        For i = 1 To filenb - 1
            If Nb_Header(i) - Nb_Header(i + 1) > 0 Then
                MsgBox(" The header is different from file to file, the import routine takes care of this.")
            End If
        Next i

        ' The display ends on file 1's values, while Label14 shows DataFileFullXray rather than an
        ' entry of DataFileFullXrayS.
        TabControl1.SelectedIndex = 0
        TextBoxNbLineHeader.Text = Nb_Header(1)
        Lbl_Nb_Lignes.Text = "Lines # : " & Nb_ligne(1).ToString
        Label14.Text = "File : " & DataFileFullXray.ToString
        Panel7.Visible = True
        ' Ctrl_NUD runs only after every file has been processed.
        Ctrl_NUD()

    End Sub

    ''' <summary>
    ''' Follows the same steps as Try_read_texte_simple, but sizes Nb_ligne, Nb_Header and
    ''' Separateur itself first, which clears any values left from an earlier import.
    ''' </summary>
    Private Sub Try_read_data_DESY()
        Dim i As Long
        Dim ii As Long
        Dim j As Integer = 0
        Dim Nb_colonnesTo20(19) As Integer
        Const DIM_NUMB As Integer = 19

        ReDim nbpo_crm(filenb)

        For i = 1 To filenb
            nbpo_crm(i) = 0
        Next i

        btn_load_data_file.Enabled = False
        NUD_Khi.BackColor = Color.OrangeRed
        NUD_Intens.BackColor = Color.OrangeRed
        TextBoxNbLineHeader.BackColor = Color.OrangeRed
        ComboBox1.BackColor = Color.OrangeRed
        Import_crm_OK = False
        err_Import_crm = 0
        Me.Width = 1200
        Me.Height = 600
        TabControl1.TabPages.Clear()
        Panel3.Visible = True
        For i = 1 To filenb
            TabControl1.TabPages.Add("File #" & i.ToString)
        Next

        ' Each ReDim yields filenb+1 zeroed or empty elements, so a file that fails the first pass
        ' keeps a line count of 0 without the Catch setting it.
        ReDim Nb_ligne(filenb)
        ReDim Nb_Header(filenb)
        ReDim Separateur(filenb)

        For i = 1 To filenb
            Dim sReader As StreamReader
            Try
                sReader = New IO.StreamReader(DataFileFullXrayS(i - 1))
                ii = 0
                Do
                    sline = sReader.ReadLine
                    ' As in the other routine, end of file (Nothing) and the first blank line both
                    ' end the count.
                    If (sline = "") Then
                        Exit Do
                    Else
                        ii += 1
                    End If
                Loop While ii <= 10000000
                Nb_ligne(i) = ii
                sReader.Close()
            Catch ex As Exception
                ' Unlike the other routine, a first-pass failure is not added to err_Import_crm;
                ' it is counted only if the second pass also fails.
                MsgBox("The file could not be properly read, please check the format or contact the JTEX team", vbInformation, "JTEX")
            End Try
        Next i

        Nb_Ligne_Max = -100
        For i = 1 To filenb 'scans loop
            If Nb_Ligne_Max < Nb_ligne(i) Then
                Nb_Ligne_Max = Nb_ligne(i)
            End If
            If Nb_ligne(i) < 20 Then
                MsgBox("The number of detected lines is very low, please check your data file : " & DataFileFullXrayS(i - 1).ToString, vbInformation, "JTEX")
            End If
        Next i

        ' Sized to the longest file, with the inclusive upper bound giving Nb_Ligne_Max+1 slots.
        ReDim Deux_theta(Nb_Ligne_Max)
        ReDim X_intensTOUT(filenb, Nb_Ligne_Max) ' (filenb,Nb_ligne)

        For i = 1 To filenb   'scans loop
            Dim sReader As StreamReader
            Try
                sReader = New IO.StreamReader(DataFileFullXrayS(i - 1))
                j = i - 1   'indice
                TabControl1.TabPages(j).BackColor = Color.FromArgb(255, 93, 112, 130)
                ' Includes the terminating blank or Nothing line at index Nb_ligne(i).
                Dim tempocolonnes(0 To Nb_ligne(i)) As String
                For ii = 0 To Nb_ligne(i)
                    tempocolonnes(ii) = sReader.ReadLine()
                Next ii
                sReader.Close()     ' The file is cosed again to keep the content in memory all time util the end of the reading
                ' Not reset here either, so the starting value decides which row each file fills.
                NBpolefigure += 1
                Nb_Header(i) = 0
                Dim sheader As String = ""
                ' Counts header-like lines anywhere in the first 500 lines, not only the leading
                ' ones.
                For ii = 0 To Min(499, Nb_ligne(i) - 1)
                    sline = Trim(tempocolonnes(ii))
                    words = sline.Split(New Char() {";"c, vbTab, " "c, ":"c, "/"c, ","c})
                    If (Mid(sline, 1, 1) = "#" Or Mid(sline, 1, 1) = "%" Or Mid(sline, 1, 1) = "*" Or Not IsNumeric(words(0))) Then
                        Nb_Header(i) = Nb_Header(i) + 1
                    End If
                    sheader = sheader & (ii + 1).ToString("000") & " :     " & sline & vbCrLf
                Next ii
                TextBoxNbLineHeader.Text = Nb_Header(i)
                TextBoxNbLineHeader.BackColor = Color.DodgerBlue
                TabControl1.TabPages(j).Controls.Add(New TextBox With {.Multiline = True, .ScrollBars = ScrollBars.Vertical, .ForeColor = Color.DodgerBlue, .BackColor = Color.FromArgb(255, 93, 112, 130), .Text = sheader, .Dock = DockStyle.Fill})

                ' This is the third line after the header count; a shorter file throws here and is
                ' handled by the Catch.
                sline = tempocolonnes(Nb_Header(i) + 2)

                ' The same priority order applies: / ; : tab , space.
                If (InStr(sline, "/") > 0) Then
                    Separateur(i) = "/"
                    ComboBox1.SelectedItem = ComboBox1.Items(5)
                    ComboBox1.BackColor = Color.DodgerBlue
                ElseIf (InStr(sline, ";") > 0) Then
                    Separateur(i) = ";"
                    ComboBox1.SelectedItem = ComboBox1.Items(3)
                    ComboBox1.BackColor = Color.DodgerBlue
                ElseIf (InStr(sline, ":") > 0) Then
                    Separateur(i) = ":"
                    ComboBox1.SelectedItem = ComboBox1.Items(4)
                    ComboBox1.BackColor = Color.DodgerBlue
                ElseIf (InStr(sline, vbTab) > 0) Then
                    Separateur(i) = vbTab
                    ComboBox1.SelectedItem = ComboBox1.Items(1)
                    ComboBox1.BackColor = Color.DodgerBlue
                ElseIf (InStr(sline, ",") > 0) Then
                    Separateur(i) = ","
                    ComboBox1.SelectedItem = ComboBox1.Items(6)
                    ComboBox1.BackColor = Color.DodgerBlue
                ElseIf (InStr(sline, " ") > 0) Then
                    Separateur(i) = " "
                    ComboBox1.SelectedItem = ComboBox1.Items(2)
                    ComboBox1.BackColor = Color.DodgerBlue
                Else
                    MsgBox("Could not find the separator")
                    Separateur(i) = vbTab
                    ComboBox1.SelectedItem = ComboBox1.Items(1)
                    err_Import_crm = err_Import_crm + 1
                    Import_crm_OK = False
                    ' Abandons every remaining file and the final UI updates.
                    Exit Sub
                End If

                ' Needs Nb_Header+20 non-blank lines, since an empty line makes Mid receive length
                ' -1 and throw.
                For ii = 0 To DIM_NUMB
                    sline = Trim(tempocolonnes(Nb_Header(i) + ii))
                    words = sline.Split(New Char() {Separateur(i)}, StringSplitOptions.RemoveEmptyEntries)
                    Nb_colonnesTo20(ii) = words.Length
                    sline = Mid(sline, 1, Len(sline) - 1)
                    words = sline.Split(New Char() {Separateur(i)}, StringSplitOptions.RemoveEmptyEntries)
                    If Nb_colonnesTo20(ii) - words.Length > 0 Then
                        Nb_colonnesTo20(ii) = words.Length
                    End If
                Next ii
                For ii = 0 To (DIM_NUMB - 1)
                    If Not Nb_colonnesTo20(ii) - Nb_colonnesTo20(ii + 1) = 0 Then
                        MsgBox("The number of columns is not constant all along the data blocks.")
                        err_Import_crm = err_Import_crm + 1
                        Import_crm_OK = False
                    End If
                Next ii
                Nb_colonne_crm = Nb_colonnesTo20(0)
                If (Nb_colonne_crm < 2) Then
                    MsgBox("The number of detected columns is lower than 2, that means the data file does not contain the mandatory information (2theta, Intens).")
                    err_Import_crm = err_Import_crm + 1
                    Import_crm_OK = False
                End If

                Dim k As Integer = -1
                ' Regrows the arrays after the previous file trimmed them.
                ReDim Preserve Deux_theta(Nb_Ligne_Max)
                ReDim Preserve X_intensTOUT(filenb, Nb_Ligne_Max)

                For ii = Nb_Header(i) To Nb_ligne(i) - 1
                    sline = Trim(tempocolonnes(ii))
                    If sline <> "" Then
                        words = sline.Split(New Char() {Separateur(i)}, StringSplitOptions.RemoveEmptyEntries)
                        ' Single-field lines are skipped, so k advances only for rows with an
                        ' angle and an intensity.
                        If words.Length > 1 Then       ' Case of the header in the body of the data set
                            k += 1
                            nbpo_crm(NBpolefigure) = nbpo_crm(NBpolefigure) + 1
                            Deux_theta(k) = CSng(words(0))
                            X_intensTOUT(NBpolefigure, k) = CSng(words(1))
                        End If
                    End If
                Next ii
                ' Trims to k+1 points; with no data row, k stays -1 and the array becomes empty.
                ReDim Preserve Deux_theta(k)
                ReDim Preserve X_intensTOUT(filenb, k)
                NUD_Khi.Value = 1.0
                NUD_Intens.Value = 2.0

                Dim max2theta As Single
                For ii = 0 To nbpo_crm(NBpolefigure) - 1
                    If Deux_theta(ii) > max2theta Then
                        max2theta = Deux_theta(ii)
                    End If
                Next ii

                ' A maximum angle below 7 selects radians; anything higher selects degrees.
                If (max2theta < 7) Then
                    RdBtonRadian.Checked = True
                Else
                    RdBtonDegre.Checked = True
                End If

            Catch ex As Exception
                MsgBox("The file could not be properly read, please check the format or contact the TORVATRO team", vbInformation, "TORVATRO")
                err_Import_crm += 1
                Import_crm_OK = False
            End Try
        Next i

        For i = 1 To filenb - 1
            ' Only reports the difference; each file keeps its own header count.
            If Nb_Header(i) - Nb_Header(i + 1) > 0 Then
                MsgBox(" The header is different from file to file, the import routine takes care of this.")
            End If
        Next i

        TabControl1.SelectedIndex = 0
        TextBoxNbLineHeader.Text = Nb_Header(1)
        Lbl_Nb_Lignes.Text = "Lines # : " & Nb_ligne(1).ToString
        Label14.Text = "File : " & DataFileFullXray.ToString
        Panel7.Visible = True
        ' Runs after all files, with the display showing file 1's values.
        Ctrl_NUD()

    End Sub
End Class
