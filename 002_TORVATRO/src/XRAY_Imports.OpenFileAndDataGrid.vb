' Handles the accepted X-ray file dialog and the grid that shows the loaded pole figures. The
' FileOk handler splits the chosen path, or paths, into directory, full name, three-letter
' extension and bare name, and stores them in form-level fields. It then picks a reader by
' extension and, for some formats, by the shared letype and panaflag values. The two
' rempligridview routines lay out DataGridView1 and the lattice boxes from an XIPF or EXPF object,
' one row per pole figure. lecture_gridview copies the edited rows back into Lo_XIPF_imported by
' row index, so it relies on the grid having been filled in the same pole-figure order.
Imports System.IO
Imports System.ComponentModel

Imports Accord.Statistics

Imports HDF.PInvoke
Imports HDF5DotNet


Imports NationalInstruments.DAQmx
Imports System.Math

Partial Public Class XRAY_Imports
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The extension is the last three characters of the full path from Mid(s, Len(s) - 2, 3). For
    ''' example "...\scan.xrdml" gives "dml" and "...\a.gpol" gives "pol", which is why later cases
    ''' test "dml" and re-check for "gpol". Only FileName's extension drives the Select below, even
    ''' when several files are selected.
    ''' </summary>
    Private Sub OpenFileDialogXRAY_FileOk(sender As Object, e As CancelEventArgs) Handles OpenFileDialogXRAY.FileOk

        '----recuperation du path
        DirNameXray = Path.GetDirectoryName(OpenFileDialogXRAY.FileName)
        '----recuperation du namefile
        DataFileFullXray = Path.GetFullPath(OpenFileDialogXRAY.FileName)
        '----recuperation de l extension
        FileExtensionXray = Mid(DataFileFullXray, Len(DataFileFullXray) - 2, 3)
        '----recuperation du nom sans extension ni path
        FileSansExtXray = Path.GetFileNameWithoutExtension(OpenFileDialogXRAY.FileName)
        ' Cleared on every accepted selection, before any reader runs.
        XRY_Canal_BkG = False

        Dim I As Integer
        If OpenFileDialogXRAY.Multiselect = True Then
            filenb = OpenFileDialogXRAY.FileNames.Length

            ' The four arrays are resized to the selection count. filenb is at least 1 here
            ' because FileOk fires only with a file chosen.
            ReDim Preserve DirNameXrayS(filenb - 1)
            ReDim Preserve DataFileFullXrayS(filenb - 1)
            ReDim Preserve FileExtensionXrayS(filenb - 1)
            ReDim Preserve FileSansExtXrayS(filenb - 1)

            ' The required-count check applies only to PANA and RIGAKU types with panaflag above
            ' 1. Every other combination falls to the unchecked loop below.
            If (letype = "PANA" And panaflag > 1) Or (letype = "RIGAKU" And panaflag > 1) Then


                ' NBpolefigure = 0 means any count is accepted. Otherwise the counts must match:
                ' with 3 required and 2 selected, the message is shown and the sub exits before
                ' any reader is called. The arrays stay resized to 2.
                If filenb = NBpolefigure Or NBpolefigure = 0 Then
                    For I = 0 To filenb - 1
                        '----recuperation du path
                        DirNameXrayS(I) = Path.GetDirectoryName(OpenFileDialogXRAY.FileNames(I))
                        '----recuperation du namefile
                        DataFileFullXrayS(I) = Path.GetFullPath(OpenFileDialogXRAY.FileNames(I))
                        '----recuperation de l extension
                        FileExtensionXrayS(I) = Mid(DataFileFullXrayS(I), Len(DataFileFullXrayS(I)) - 2, 3)
                        '----recuperation du nom sans extension ni path
                        FileSansExtXrayS(I) = Path.GetFileNameWithoutExtension(OpenFileDialogXRAY.FileNames(I))
                    Next I
                Else
                    Call MsgBox("The number of selected files is not correct, you need " + NBpolefigure.ToString + " Files", MsgBoxStyle.Information, "TORVATRO")
                    Exit Sub
                End If
            Else
                ' Same per-file split as above, applied without a count check.
                For I = 0 To filenb - 1
                    '----recuperation du path
                    DirNameXrayS(I) = Path.GetDirectoryName(OpenFileDialogXRAY.FileNames(I))
                    '----recuperation du namefile
                    DataFileFullXrayS(I) = Path.GetFullPath(OpenFileDialogXRAY.FileNames(I))
                    '----recuperation de l extension
                    FileExtensionXrayS(I) = Mid(DataFileFullXrayS(I), Len(DataFileFullXrayS(I)) - 2, 3)
                    '----recuperation du nom sans extension ni path
                    FileSansExtXrayS(I) = Path.GetFileNameWithoutExtension(OpenFileDialogXRAY.FileNames(I))
                Next I
            End If

        End If

        ' After lowercasing, only the lowercase Case labels can match the value.
        FileExtensionXray = StrConv(FileExtensionXray, VbStrConv.Lowercase)

        Select Case FileExtensionXray

            ' ============ pole figures =====================

            ' Resmat Freiberg Germany -------------------------------------------------------------------
            Case "fp2", "FP2" 'text file Resmat Freiberg Germany -------------------------------------------------------------------
                readFP2()
            Case "fas", "FAS" 'binary file Resmat Freiberg Germany
                readFAS()

            ' LLB ----------------------------------------------------------------------------------------
            Case "pol", "POL" 'binary file llb (saclay France)
                ' A ".gpol" file also yields "pol", so the full name is tested to keep it away
                ' from the neutron POL reader.
                If DataFileFullXray.EndsWith("gpol", StringComparison.OrdinalIgnoreCase) Then
                    readSiemens_GPOL()
                Else
                    read_Neutron_POL()
                End If
            Case "llb" 'binary file llb (saclay France) ---------------------------------------------------
                read_Neutron_LLB()

            ' Siemens Bruker Nicolet -----------------------------------------------------------------------
            Case "dat", "DAT" 'binary file
                readSiemens()
            Case "ptx", "PTX" 'binary file Ancien siemens
                readSiemens_PTX()
            Case "rrw", "RRW" 'text file  : Renvoi des angles dans une figure de Pole !!!!!!!!
                readSiemens_RRW()

            Case "hpf"
                read_Resmat_HPF()
            Case "epf"
                read_Resmat_EPF()
            Case "tcf"
                read_Resmat_TCF()

            ' Rigaku ---------------------------------------------------------------------------
            Case "ras"
                read_rigaku_RAS()
            Case "xpa", "xpe"
                read_rigaku_XPA()

            'Panalytical ------------------------------------------------------------------------------
            Case "asc" 'ascii file from Panalytical via mcb ; pc_html ;Philips
                ' The panaflag value picks the text variant of the .asc format. Any value other
                ' than 1 or 3 reads nothing.
                If panaflag = 1 Then ' asc : text version
                    read_rigaku_ASC()
                ElseIf panaflag = 3 Then 'def : text version
                    read_rigaku_ASC_Defuck()
                End If
            Case "pow"
                read_Labotex_pow()
            Case "ppf" 'Labotex
                read_Labotex_ppf()
            Case "plf" 'Velvitec KU
                read_KU_Velvitec_plf()
            Case "pvh" 'Velvitec KU
                Read_KU_Velvitec_pvh()
            Case "nja"
                read_seifert_NJA()
            Case "csv"
                read_Panalytical_csv()

            ' "dml" is the three-letter tail of the ".xrdml" extension.
            Case "dml"
                read_Panalytical_xrdml()
            Case "crm"
                readPF_crm()


            'fin cas pole figures

            'debut cas profil 

            Case "txt" 'rigaku ---Philips txt Philips Pw 1710 fichier asc
                ' For .txt files the instrument type in letype chooses the reader. "PHIKHI" and
                ' any unlisted type both go to Try_readPF_txt.
                Select Case letype
                    Case "PHIKHI"
                        Try_readPF_txt()
                    Case "RIGAKU"
                        read_rigaku_TXT()
                    Case "BRUKER"
                        readBruker_TXT()
                    Case Else
                        Try_readPF_txt()
                End Select
            Case "lst" 'lst format
                readPF_lst()


            Case "gpol"
                readSiemens_GPOL()

                'Siemens Bruker Nicolet
            Case "uxd"
                readprofil_UDX()

            Case "dt2"
                ' The wait cursor is shown only for the duration of the DT2 read.
                Me.Cursor = Cursors.WaitCursor
                readprofil_DT2()
                Me.Cursor = Cursors.Default

            Case "raw"

                ' CodeScan starts at 0 and is passed to readHeader_Raw. Its value afterwards
                ' chooses the reader: -1 selects the V4 reader, 1 or 129 the profile reader and 5
                ' the Siemens data reader. Any other value, including an unchanged 0, only shows
                ' the message.
                Dim CodeScan As Integer
                readHeader_Raw(CodeScan)

                Select Case CodeScan

                    Case -1
                        read_Bruker_Raw_V4()
                    Case 1, 129 'siemens binary .raw files for profile
                        readprofil_RAW()
                    Case 5 'raw siemens data files
                        readSiemens_Raw()

                    Case Else
                        MsgBox("Not supported scan type in the RAW file : code scan = " + CodeScan.ToString)

                End Select

                'fin cas profil

            Case "tif", "mes"
                ' For .tif and .mes nothing is read. The cursor is set and reset at once, and the
                ' form is closed and disposed.
                Me.Cursor = Cursors.WaitCursor
                Me.Cursor = Cursors.Default
                Me.Close()
                Me.Dispose()

            Case "ge5"
                ' A .ge5 selection likewise closes and disposes the form without reading.
                Call Me.Close()
                Call Me.Dispose()

        End Select


    End Sub

#Region "ssrtnxrdematdata"


    ''' <summary>
    ''' Builds a 13-column grid with one row per pole figure. Columns are h, k, l, the Khi and Phi
    ''' steps, 2θ, θ, collimator and detector sizes, and the two background 2θ bounds. It also
    ''' copies the phase's lattice parameters and crystal system into the structure panel.
    ''' </summary>
    Private Sub rempligridview_XIPF(ByVal Lo_XIPF As XIPF)
        ' Cette procedure remplie les GridView avec les donnees de  LISTE_XIPF

        DataGridView1.Visible = True
        Panel_structure.Visible = True
        CB_Repere_Gauche.Visible = True
        Panel_xray_loaded.Visible = True

        ' RowCount is set before the loop so that every Rows(I) used below already exists.
        DataGridView1.RowCount = Lo_XIPF.Les_figure_pole.Count
        DataGridView1.ColumnCount = 13

        DataGridView1.Columns(0).HeaderText = "h"
        DataGridView1.Columns(1).HeaderText = "k"
        DataGridView1.Columns(2).HeaderText = "l"

        DataGridView1.Columns(3).HeaderText = "Step Khi (°)"
        DataGridView1.Columns(4).HeaderText = "Step Phi (°)"

        DataGridView1.Columns(5).HeaderText = "2q (°)"
        ' The header texts "2q" and "q" are shown in the Symbol font, which renders q as the Greek
        ' θ.
        DataGridView1.Columns(5).HeaderCell.Style.Font = New Font("Symbol", 10, FontStyle.Regular)


        DataGridView1.Columns(6).HeaderText = "q (°)"
        DataGridView1.Columns(6).HeaderCell.Style.Font = New Font("Symbol", 10, FontStyle.Regular)

        DataGridView1.Columns(7).HeaderText = "Collimator Height (mm)"
        DataGridView1.Columns(8).HeaderText = "Collimator Width (mm)"
        DataGridView1.Columns(9).HeaderText = "Detector Height (mm)"
        DataGridView1.Columns(10).HeaderText = "Detector Width (mm)"
        DataGridView1.Columns(11).HeaderText = "Bgd 2T inf (°)"
        DataGridView1.Columns(12).HeaderText = "Bgd 2T sup (°)"

        ' remplissage des zones de structure ouvrante
        With Lo_XIPF.Lo_Sample.la_Phase
            ' Lattice values come from the sample's phase, not from the ODF's.
            TB_a.Text = .latt_a
            TB_b.Text = .Latt_b
            TB_c.Text = .latt_c
            TB_al.Text = .latt_al
            TB_be.Text = .latt_be
            TB_ga.Text = .latt_ga
            Label_structure.Text = .SystemCrist
        End With


        Dim I As Integer = -1
        With Lo_XIPF
            For Each Lt_fig As Pole_Figure In .Les_figure_pole

                Dim hkl1$, hkl2$, hkl3$
                I += 1
                DataGridView1.Rows(I).HeaderCell.Value = (I + 1).ToString
                With Lt_fig
                    DataGridView1.Rows(I).Cells(5).Value = .tet2
                    DataGridView1.Rows(I).Cells(6).Value = .tet
                    DataGridView1.Rows(I).Cells(7).Value = .Collimateur_Hauteur
                    DataGridView1.Rows(I).Cells(8).Value = .Collimateur_Largeur
                    DataGridView1.Rows(I).Cells(9).Value = .Fentes_Hauteur
                    DataGridView1.Rows(I).Cells(10).Value = .Fentes_Largeur
                    DataGridView1.Rows(I).Cells(11).Value = .tet2bdf_inf
                    DataGridView1.Rows(I).Cells(12).Value = .tet2bdf_sup
                    'remplissage des hkl dans le cas de peakfit
                    If .PF_Type = "MXP" Then ' MadamX pih
                        ' Cree y compris pour les MXP
                        hkl1 = "" : hkl2 = "" : hkl3 = ""

                        ' For MXP figures the several reflections are joined per index with " / ".
                        ' For example (1,1,1) and (2,0,0) give h "1 / 2", k "1 / 0" and l "1 / 0".
                        ' The l column reads index 3 of hkl_multi and of hkl, matching
                        ' lecture_gridview.
                        For I2 As Integer = 0 To (.hkl_multi_Nb - 1)
                            hkl1 = hkl1 + .hkl_multi(I2, 0).ToString
                            hkl2 = hkl2 + .hkl_multi(I2, 1).ToString
                            hkl3 = hkl3 + .hkl_multi(I2, 3).ToString
                            If I2 <> (.hkl_multi_Nb - 1) Then
                                hkl1 = hkl1 + " / "
                                hkl2 = hkl2 + " / "
                                hkl3 = hkl3 + " / "
                            End If
                        Next I2

                        DataGridView1.Rows(I).Cells(0).Value = hkl1
                        DataGridView1.Rows(I).Cells(1).Value = hkl2
                        DataGridView1.Rows(I).Cells(2).Value = hkl3

                        ' Fin cree y compris pour les MXP
                    Else
                        DataGridView1.Rows(I).Cells(0).Value = .hkl(0)
                        DataGridView1.Rows(I).Cells(1).Value = .hkl(1)
                        DataGridView1.Rows(I).Cells(2).Value = .hkl(3)

                    End If

                    ' The step values are stored as strings, while the other columns hold the raw
                    ' field values.
                    DataGridView1.Rows(I).Cells(3).Value = .PasKhi.ToString
                    DataGridView1.Rows(I).Cells(4).Value = .PasPhi.ToString
                End With
            Next
        End With

        ' I > 0 means at least two pole figures. With a single figure, CB_I_Williams keeps its
        ' previous state. The checkbox follows only the first figure's ICode_Scan.
        If I > 0 Then
            If Lo_XIPF.Les_figure_pole(0).ICode_Scan = 1 Then
                CB_I_Williams.Checked = True
            Else
                CB_I_Williams.Checked = False
            End If

        End If


        ' Called after all cells are written, so it sees the fully populated grid.
        CtrlDataGridXRAYimport()

    End Sub

    ''' <summary>
    ''' Same grid layout as rempligridview_XIPF, but the figures come from List_PF. The lattice
    ''' values come from the EXPF's own la_phase instead of a sample object.
    ''' </summary>
    Private Sub rempligridview_EXPF(ByVal Lo_EXPF As EXPF)
        ' Cette procedure remplie les GridView avec les donnees de  LISTE_XIPF

        DataGridView1.Visible = True
        Panel_structure.Visible = True
        CB_Repere_Gauche.Visible = True
        Panel_xray_loaded.Visible = True

        DataGridView1.RowCount = Lo_EXPF.List_PF.Count
        DataGridView1.ColumnCount = 13

        DataGridView1.Columns(0).HeaderText = "h"
        DataGridView1.Columns(1).HeaderText = "k"
        DataGridView1.Columns(2).HeaderText = "l"

        DataGridView1.Columns(3).HeaderText = "Step Khi (°)"
        DataGridView1.Columns(4).HeaderText = "Step Phi (°)"

        DataGridView1.Columns(5).HeaderText = "2q (°)"
        DataGridView1.Columns(5).HeaderCell.Style.Font = New Font("Symbol", 10, FontStyle.Regular)


        DataGridView1.Columns(6).HeaderText = "q (°)"
        DataGridView1.Columns(6).HeaderCell.Style.Font = New Font("Symbol", 10, FontStyle.Regular)

        DataGridView1.Columns(7).HeaderText = "Collimator Height (mm)"
        DataGridView1.Columns(8).HeaderText = "Collimator Width (mm)"
        DataGridView1.Columns(9).HeaderText = "Detector Height (mm)"
        DataGridView1.Columns(10).HeaderText = "Detector Width (mm)"
        DataGridView1.Columns(11).HeaderText = "Bgd 2T inf (°)"
        DataGridView1.Columns(12).HeaderText = "Bgd 2T sup (°)"

        ' remplissage des zones de structure ouvrante
        With Lo_EXPF.la_phase
            TB_a.Text = .latt_a
            TB_b.Text = .Latt_b
            TB_c.Text = .latt_c
            TB_al.Text = .latt_al
            TB_be.Text = .latt_be
            TB_ga.Text = .latt_ga
            Label_structure.Text = .SystemCrist
        End With


        Dim I As Integer = -1
        With Lo_EXPF
            For Each Lt_fig As Pole_Figure In .List_PF

                Dim hkl1$, hkl2$, hkl3$
                I += 1
                DataGridView1.Rows(I).HeaderCell.Value = (I + 1).ToString
                With Lt_fig
                    DataGridView1.Rows(I).Cells(5).Value = .tet2
                    DataGridView1.Rows(I).Cells(6).Value = .tet
                    DataGridView1.Rows(I).Cells(7).Value = .Collimateur_Hauteur
                    DataGridView1.Rows(I).Cells(8).Value = .Collimateur_Largeur
                    DataGridView1.Rows(I).Cells(9).Value = .Fentes_Hauteur
                    DataGridView1.Rows(I).Cells(10).Value = .Fentes_Largeur
                    DataGridView1.Rows(I).Cells(11).Value = .tet2bdf_inf
                    DataGridView1.Rows(I).Cells(12).Value = .tet2bdf_sup
                    'remplissage des hkl dans le cas de peakfit
                    If .PF_Type = "MXP" Then ' MadamX pih
                        ' Cree y compris pour les MXP
                        hkl1 = "" : hkl2 = "" : hkl3 = ""

                        ' MXP reflections are joined with " / " in the same way as in
                        ' rempligridview_XIPF, with the l value again taken from index 3.
                        For I2 As Integer = 0 To (.hkl_multi_Nb - 1)
                            hkl1 = hkl1 + .hkl_multi(I2, 0).ToString
                            hkl2 = hkl2 + .hkl_multi(I2, 1).ToString
                            hkl3 = hkl3 + .hkl_multi(I2, 3).ToString
                            If I2 <> (.hkl_multi_Nb - 1) Then
                                hkl1 = hkl1 + " / "
                                hkl2 = hkl2 + " / "
                                hkl3 = hkl3 + " / "
                            End If
                        Next I2

                        DataGridView1.Rows(I).Cells(0).Value = hkl1
                        DataGridView1.Rows(I).Cells(1).Value = hkl2
                        DataGridView1.Rows(I).Cells(2).Value = hkl3

                        ' Fin cree y compris pour les MXP
                    Else
                        DataGridView1.Rows(I).Cells(0).Value = .hkl(0)
                        DataGridView1.Rows(I).Cells(1).Value = .hkl(1)
                        DataGridView1.Rows(I).Cells(2).Value = .hkl(3)

                    End If

                    DataGridView1.Rows(I).Cells(3).Value = .PasKhi.ToString
                    DataGridView1.Rows(I).Cells(4).Value = .PasPhi.ToString
                End With
            Next
        End With

        ' The checkbox is set only when there are two or more figures, and only from the first
        ' figure's scan code.
        If I > 0 Then
            If Lo_EXPF.List_PF(0).ICode_Scan = 1 Then
                CB_I_Williams.Checked = True
            Else
                CB_I_Williams.Checked = False
            End If

        End If


        CtrlDataGridXRAYimport()

    End Sub

    ''' <summary>
    ''' Retour is set to -1 when the grid check or the ODF set-up throws, and to 0 after all rows
    ''' are copied. The message asks the user to check the lattice parameters because that Try block
    ''' covers them.
    ''' </summary>
    Private Sub lecture_gridview(ByRef Retour As Integer)
        ' cette procedure lit le gridview1 pour remplir LISTE_XIPF


        Try
            CtrlDataGridXRAYimport()
            '--> addon
            Lo_XIPF_imported.l_ODF.la_phase = Lo_XIPF_imported.Lo_Sample.la_Phase
            With Lo_XIPF_imported.l_ODF
                .lmaxi = 0
                .Lmaxp = 0
                .lmaxpp = 2
                .Nb_Iteration = 1
                ReDim .Sum_Neg_Values(0)
                .Sum_Neg_Values(0) = 0
                .Texture_Index = 0
            End With
        Catch
            Dim msgINCO As String
            msgINCO = ("Please check the lattice parameters")
            Dim Reponse As Windows.Forms.DialogResult
            Dim Afficher_Message As New MessageBox(msgINCO, False, False, "info")
            Reponse = Afficher_Message.ShowDialog()
            Retour = -1
            Exit Sub

        End Try

        For I As Integer = 0 To Lo_XIPF_imported.Les_figure_pole.Count - 1
            ' repertoire de pour chaque LISTE_XIPF
            With Lo_XIPF_imported.Les_figure_pole(I)

                ' Each cell's Object value is converted to the field's type on assignment. The
                ' step cells, written as strings, are read back the same way.
                .PasKhi = DataGridView1.Rows(I).Cells(3).Value
                .PasPhi = DataGridView1.Rows(I).Cells(4).Value
                .tet2 = DataGridView1.Rows(I).Cells(5).Value
                .tet = DataGridView1.Rows(I).Cells(6).Value
                .Collimateur_Hauteur = DataGridView1.Rows(I).Cells(7).Value
                .Collimateur_Largeur = DataGridView1.Rows(I).Cells(8).Value
                .Fentes_Hauteur = DataGridView1.Rows(I).Cells(9).Value
                .Fentes_Largeur = DataGridView1.Rows(I).Cells(10).Value
                .tet2bdf_inf = DataGridView1.Rows(I).Cells(11).Value
                .tet2bdf_sup = DataGridView1.Rows(I).Cells(12).Value

                ' MXP figures keep the hkl_multi values they were loaded with, because the joined
                ' " / " text is not parsed back. Only single-reflection figures take h, k and l
                ' from the grid, with l going into hkl(3).
                If .PF_Type <> "MXP" Then
                    .hkl(0) = DataGridView1.Rows(I).Cells(0).Value
                    .hkl(1) = DataGridView1.Rows(I).Cells(1).Value
                    .hkl(3) = DataGridView1.Rows(I).Cells(2).Value
                End If

            End With

        Next

        ' Reached only after every pole figure has been updated from its row.
        Retour = 0

    End Sub
#End Region

End Class
