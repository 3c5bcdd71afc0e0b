' Opens X-ray 2D detector data in the Detect2D form, lists its frames (Les_Cliches) and shows
' detector values under the mouse. On load, all five phase slots are reset to cubic defaults, the
' file extension picks a format-specific initializer, and then phase labels, planes, dtheta and 2θ
' data are filled in. Choosing a list item reads that frame and then calls affiche_data_MES,
' lecture_param, Corrige_tout, Trace_tout and drawPF, in that order. Lo_X_2D is the shared data
' object: nearly every handler reads it, and some handlers return early when it is Nothing.
Imports TORVATRO.Public_Functions
Imports System.Runtime.InteropServices
Imports System.Drawing.Drawing2D
Imports System.ComponentModel
Imports System.IO
Imports System.Math
Imports LiveCharts
Imports System.Windows.Forms.DataVisualization.Charting
Imports System.Runtime.CompilerServices

Partial Public Class Detect2D
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Toggles between filling the primary screen's working area and a smaller window, with
    ''' leresize holding the state. When restoring, the window shrinks only if its height is within
    ''' 80 px of the full screen bounds. For example, with a 1080 px screen and a 1040 px window,
    ''' |1040-1080| = 40 &lt; 80, so the window becomes 940 px high and 100 px narrower and moves 40
    ''' px right and down. Otherwise only the flag flips.
    ''' </summary>
    Private Sub Btn_Small_maxi_Click(sender As Object, e As EventArgs)
        Dim ht As Int32
        Dim lg As Int32
        If Not leresize Then
            lg = Screen.PrimaryScreen.WorkingArea.Width
            ht = Screen.PrimaryScreen.WorkingArea.Height
            Me.Location = New Point(0, 0)
            Me.Height = ht
            Me.Width = lg
            leresize = True
        Else
            ht = Screen.FromControl(Me).Bounds.Size.Height
            lg = Screen.FromControl(Me).Bounds.Size.Width
            If (Abs(Me.Height - ht) < 80) Then
                Me.Height = Me.Height - 100
                Me.Width = Me.Width - 100
                Me.Location = New Point(Me.Location.X + 40, Me.Location.Y + 40)
            End If
            leresize = False
        End If
    End Sub
    ''' <summary>
    ''' Runs only while the left button is held. It sizes the form so its bottom-right corner
    ''' follows the cursor, because both MousePosition and Location are in screen coordinates.
    ''' </summary>
    Private Sub btn_resize_MouseMove(sender As Object, e As MouseEventArgs)
        If e.Button <> Windows.Forms.MouseButtons.Left Then Exit Sub
        newpoint = MousePosition
        Me.Size = New Size(newpoint.X - Me.Location.X, newpoint.Y - Me.Location.Y)
    End Sub
    Private Sub Detect2D_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' A fixed 1-pixel item height with flat buttons hides the tab headers, so pages are
        ' switched from code through the menu buttons rather than by tabs.
        TabControl_X2D.Appearance = TabAppearance.FlatButtons
        TabControl_X2D.ItemSize = New Size(0, 1)
        TabControl_X2D.SizeMode = TabSizeMode.Fixed

        Btn_menu_Gonio.ForeColor = Color.GreenYellow
        color_bouton_menu(FlowLayoutPanel10, 0)

        Me.Cursor = Cursors.WaitCursor
        debut_PGB("Loading 2D data.", 0, 0)
        ' flag_sort is set while loading and cleared when the load ends with the form still open.
        flag_sort = True
        ' Lo_X_2D must be assigned before the form loads. When it is Nothing, the wait cursor and
        ' progress bar are cleared but the form stays open.
        If Lo_X_2D Is Nothing Then
            MsgBox("No data to work with.")
            Me.Cursor = Cursors.Default
            fin_PGB()
            flag_sort = False
            Exit Sub
        End If

        ' Every slot is refilled before any initializer runs, so the loops and tooltips below
        ' always find a phase object in each of the five slots.
        For nume_phase = 0 To 4
            Five_Phases(nume_phase) = New Structure_Phase
            Five_Phases(nume_phase).Set_Phase_to_default_Cubic()
        Next

        ' Pins the max button to the top edge of the slider and the min button to its bottom edge.
        Btn_Slider_max.Top = Btn_Slider.Top
        Btn_Slider_min.Top = Btn_Slider.Top + Btn_Slider.Height - Btn_Slider_min.Height

        Check_All_NUD()
        ' The match is on exact spellings, so an extension such as "MeS" matches no case and no
        ' initializer runs. If one of the four format initializers returns False, the cursor and
        ' progress bar are reset and the form is closed and disposed.
        Select Case Lo_X_2D.FileName_Ext
            Case "MES", "mes", "Mes"
                If Not Init_Detec2D_MES() Then
                    Me.Cursor = Cursors.Default
                    fin_PGB()
                    Me.Close()
                    Me.Dispose()
                    Exit Sub
                End If
            Case "torvatro", "TORVATRO", "Torvatro"
                If Not Init_Detec2D_TORVATRO() Then
                    Me.Cursor = Cursors.Default
                    fin_PGB()
                    Me.Close()
                    Me.Dispose()
                    Exit Sub
                End If
            Case "h5atex", "H5TORVATRO", "h5Torvatro"
                If Not Init_Detec2D_H5TORVATRO() Then
                    Me.Cursor = Cursors.Default
                    fin_PGB()
                    Me.Close()
                    Me.Dispose()
                    Exit Sub
                End If
                'Si tif et autre
            Case "tif", "TIF", "Tif", "tiff", "TIFF", "Tiff"
                If Not Init_Detec2D_TIF() Then
                    Me.Cursor = Cursors.Default
                    fin_PGB()
                    Me.Close()
                    Me.Dispose()
                    Exit Sub
                End If
            ' The remaining formats only set Type_fichier (ge5 also calls read_ge5) and have no
            ' failure exit.
            Case "ge5"
                Type_fichier = "ge5"
                Dim Phases As String = ""
                read_ge5(Phases)
            Case "dat"
                Type_fichier = "dat"
                Current_Pattern = 1
            Case "gfrm", "frm"
                Type_fichier = "gfrm"
            Case "xrdml", "dml"
                MsgBox("Pana is in the place")
                Type_fichier = "xrdml"
        End Select

        ' All five phase panels start hidden before Rempli_Label_Phase runs.
        Flow_2D_phase_1.Visible = False
        Flow_2D_phase_2.Visible = False
        Flow_2D_phase_3.Visible = False
        Flow_2D_phase_4.Visible = False
        Flow_2D_phase_5.Visible = False
        Rempli_Label_Phase()

        ' For each phase, the plane list is filled before Calcul_dtheta runs with the dataset
        ' wavelength.
        For numphase = 0 To 4
            Five_Phases(numphase).Rempli_Plan_Phase()
            Calcul_dtheta(Five_Phases(numphase), Lo_X_2D.Lambda)
        Next

        Trouve_2theta()

        ' Delays are in milliseconds: a tooltip appears after 0.1 s and stays for 10 s.
        ToolTip1.AutoPopDelay = 10000 '  5000
        ToolTip1.InitialDelay = 100 ' 1000
        ToolTip1.ReshowDelay = 100 ' 500

        ToolTip1.SetToolTip(Lbl_Sym_1, Five_Phases(0).Phase_infos_ToolTip)
        ToolTip1.SetToolTip(Lbl_Sym_2, Five_Phases(1).Phase_infos_ToolTip)
        ToolTip1.SetToolTip(Lbl_Sym_3, Five_Phases(2).Phase_infos_ToolTip)
        ToolTip1.SetToolTip(Lbl_Sym_4, Five_Phases(3).Phase_infos_ToolTip)
        ToolTip1.SetToolTip(Lbl_Sym_5, Five_Phases(4).Phase_infos_ToolTip)

        ' Only these three spellings of the plain torvatro extension get their file limits
        ' restored, and the h5 variants are not included.
        If Lo_X_2D.FileName_Ext = "TORVATRO" Or Lo_X_2D.FileName_Ext = "torvatro" Or Lo_X_2D.FileName_Ext = "Torvatro" Then
            Remets_limite_fichier_TORVATRO()
        End If
        Me.Cursor = Cursors.Default
        fin_PGB()
        flag_sort = False
    End Sub
    ''' <summary>
    ''' Lo_X_2D must already exist here. Its directory, bare extension and base name are set from
    ''' the chosen file before Init_Detec2D is called.
    ''' </summary>
    Private Sub OpenFileDialog1_FileOk(sender As Object, e As CancelEventArgs) Handles OpenFileDialog1.FileOk
        Me.Cursor = Cursors.WaitCursor

        Dim fullPath As String
        fullPath = System.IO.Path.GetFullPath(OpenFileDialog1.FileName)
        Lo_X_2D.Dirname = System.IO.Path.GetDirectoryName(OpenFileDialog1.FileName)
        ' Keeps the extension without its dot, e.g. "C:\d\frame.mes" gives "mes".
        Lo_X_2D.FileName_Ext = System.IO.Path.GetExtension(fullPath).TrimStart("."c)
        Lo_X_2D.FileName_Sans_Ext = IO.Path.GetFileNameWithoutExtension(OpenFileDialog1.FileName)
        Init_Detec2D()
        Me.Cursor = Cursors.Default
    End Sub
    ''' <summary>
    ''' For Type_fichier "tif", lists every *.TIF file in Lo_X_2D.Dirname, giving each item an image
    ''' index equal to its position. The item array gets one slot more than the file count. nbimage
    ''' ends as the last index, so 3 files give 2 and no files give -1.
    ''' </summary>
    Sub CreateMyListView()
        Dim myImageList As ImageList = New ImageList()
        Me.Cursor = Cursors.Default
        ListView1.Clear()
        ListView1.View = View.List
        ListView1.Columns.Add("Item Column", -2, HorizontalAlignment.Left)
        Dim lgfile As Integer = Min(8, Len(FileSansExt))
        Dim ext As String
        Dim fic As FileInfo
        Dim dirinfo As DirectoryInfo
        Dim i0 As Integer
        Dim ligne As String
        Dim temp As String
        Dim deb As Integer

        ext = "*"

        dirinfo = New DirectoryInfo(Lo_X_2D.Dirname)

        i0 = -1
        Select Case Type_fichier


            Case "tif"

                Dim fics() As IO.FileInfo
                fics = dirinfo.GetFiles(ext & ".TIF")
                ReDim item(fics.Length)

                i0 = -1
                For Each fic In fics
                    i0 = i0 + 1
                    item(i0) = ListView1.Items.Add(fic.Name, i0)
                Next

                nbimage = i0

                i0 = -1
                For Each fic In fics
                    i0 = i0 + 1
                Next


            Case "mes"
                ' For "mes", only the item array is resized to nbimage.
                ReDim item(nbimage)

                For i0 = 0 To nbimage - 1

                Next

        End Select
    End Sub
    ''' <summary>
    ''' Gives every frame the goniometer angles of the current frame and zero X/Y/Z drives. It then
    ''' forces binning 1 and no left-right or up-down flip on the detector. With NB_Cliches = 0 the
    ''' loop does nothing, but the detector settings are still applied.
    ''' </summary>
    Private Sub Init_cliches_TIFF()

        For i = 0 To Lo_X_2D.NB_Cliches - 1

            Lo_X_2D.Les_Cliches(i).Gonio_Deux_Theta = Lo_X_2D.Le_Cliche_Courant.Gonio_Deux_Theta
            Lo_X_2D.Les_Cliches(i).Gonio_Theta = Lo_X_2D.Le_Cliche_Courant.Gonio_Theta
            Lo_X_2D.Les_Cliches(i).Gonio_Khi = Lo_X_2D.Le_Cliche_Courant.Gonio_Khi
            Lo_X_2D.Les_Cliches(i).Gonio_Phi = Lo_X_2D.Le_Cliche_Courant.Gonio_Phi

            Lo_X_2D.Les_Cliches(i).Gonio_X_drive = 0
            Lo_X_2D.Les_Cliches(i).Gonio_Y_drive = 0
            Lo_X_2D.Les_Cliches(i).Gonio_Z_drive = 0

        Next

        Lo_X_2D.le_Detecteur.binning_X_CCD = 1
        Lo_X_2D.le_Detecteur.binning_Y_CCD = 1

        Lo_X_2D.le_Detecteur.Flip_LR_CCD = 0
        Lo_X_2D.le_Detecteur.Flip_UD_CCD = 0
    End Sub
    ''' <summary>
    ''' Adds one list entry per frame file name, with the image index equal to its position, and
    ''' only for Type_fichier "tif". The item array has NB_Cliches + 1 slots.
    ''' </summary>
    Sub CreateMyListView_TIF()
        Me.Cursor = Cursors.Default
        ListView1.Clear()
        ListView1.View = View.List
        ListView1.Columns.Add("Item Column", -2, HorizontalAlignment.Left)

        ReDim item(Lo_X_2D.NB_Cliches)
        Dim comp As Integer

        Dim i0 As Integer

        Dim ligne As String

        Dim temp As String

        Dim deb As Integer

        Select Case Type_fichier
            Case "tif"

                i0 = -1
                For Each un_cliche In Lo_X_2D.Les_Cliches
                    i0 = i0 + 1
                    item(i0) = ListView1.Items.Add(un_cliche.Nom_Fichier, i0)
                Next

        End Select

    End Sub
    ''' <summary>
    ''' Adds frames 0 to NB_Cliches-1. When Flag_Somme is set, it also adds the entry at index
    ''' NB_Cliches, so Les_Cliches must then hold NB_Cliches + 1 entries. For example, NB_Cliches =
    ''' 4 gives items 0–3 plus the one at 4, using the spare slot of the item array.
    ''' </summary>
    Sub CreateMyListView_MES()
        Me.Cursor = Cursors.Default
        ListView1.Clear()
        ListView1.View = View.List
        ListView1.Columns.Add("Item Column", -2, HorizontalAlignment.Left)

        ReDim item(Lo_X_2D.NB_Cliches)

        For i = 0 To Lo_X_2D.NB_Cliches - 1
            item(i) = ListView1.Items.Add(Lo_X_2D.Les_Cliches(i).Nom_Fichier, i)
        Next
        If Lo_X_2D.Flag_Somme = True Then
            item(Lo_X_2D.NB_Cliches) = ListView1.Items.Add(Lo_X_2D.Les_Cliches(Lo_X_2D.NB_Cliches).Nom_Fichier, Lo_X_2D.NB_Cliches)
        End If

    End Sub


    ''' <summary>
    ''' Current_Pattern is 1-based and numimage is 0-based, so selecting the item already shown
    ''' returns early. Moving from item 2 to item 5 first raises a deselect for index 2, which
    ''' matches Current_Pattern - 1 and is skipped, and then a select for 5, which loads frame 5.
    ''' </summary>
    Public Sub ListView1_ItemSelectionChanged(sender As Object, e As ListViewItemSelectionChangedEventArgs) Handles ListView1.ItemSelectionChanged
        ListView1.Visible = True

        numimage = e.Item.Index

        If Current_Pattern - 1 = numimage Then
            Exit Sub
        Else
            Current_Pattern = numimage + 1
        End If

        ' The item text is the frame file name, so the path is that name joined to the dataset
        ' directory.
        currentpathimage = Lo_X_2D.Dirname & "\" & e.Item.Text
        Dim NUMMES As String = currentpathimage

        Lo_X_2D.Current_Cliche = numimage

        Lo_X_2D.Read_Cliche(numimage, NUMMES, True)  'lecture de l'image

        affiche_data_MES()

        lecture_param()
        Corrige_tout()

        Trace_tout()

        ' The status bar and header box show the frame just read, through Current_Cliche and
        ' Le_Cliche_Courant.
        ToolStripStatusLabel1.Text = Lo_X_2D.Les_Cliches(Lo_X_2D.Current_Cliche).Nom_Fichier
        TBShowHeader.Text = Lo_X_2D.Le_Cliche_Courant.Image_description
        Lbl_Filename.Text = e.Item.Text
        drawPF()
    End Sub
    Private Sub ListView1_ItemChecked(sender As Object, e As ItemCheckedEventArgs) Handles ListView1.ItemChecked

    End Sub
    ''' <summary>
    ''' When Color_Channel is 6, the picture shows the nb_2th by nb_gam grid offset by the margins
    ''' xm and ym. For any other value it shows binned detector pixels. The label text is built in a
    ''' Try, so any exception is swallowed and the label keeps its previous text.
    ''' </summary>
    Private Sub PictureBox1_MouseMove_1(sender As Object, e As MouseEventArgs) Handles PictureBox1.MouseMove
        Dim Le_xi_2D As X_2D_Intens_detecteur
        Dim localval As Single
        Dim lx As Single
        If Lo_X_2D.Color_Channel = 6 Then
            Le_xi_2D = Lo_X_2D.Le_Cliche_Courant
            ' Maps the mouse position to a grid cell after removing the margin. For example,
            ' nb_2th 500, width 600 and xm 100 give a scale of 1, so X = 350 maps to cell 250.
            divideByW = Le_xi_2D.nb_2th / (PictureBox1.Width - Lo_X_2D.xm)
            divideByH = Le_xi_2D.nb_gam / (PictureBox1.Height - Lo_X_2D.ym)
            x2 = (e.Location.X - Lo_X_2D.xm) * divideByW
            y2 = (e.Location.Y - Lo_X_2D.ym) * divideByH

            ' Positions in the margin or past the grid leave the label unchanged.
            If x2 < 0 Or y2 < 0 Or (x2 >= Le_xi_2D.nb_2th) Or (y2 >= Le_xi_2D.nb_gam) Then
                Exit Sub
            End If
            ' Converts the cell indices to angles: Gamma_Inf + j·Gamma_Step and Dtheta_Inf +
            ' i·Dtheta_Step.
            localval = Lo_X_2D.Les_Parametres.Gamma_Inf + y2 * Lo_X_2D.Les_Parametres.Gamma_Step
            lx = Lo_X_2D.Les_Parametres.Dtheta_Inf + x2 * Lo_X_2D.Les_Parametres.Dtheta_Step
            Try
                ToolStrip_lbl_localval.ForeColor = Color.GhostWhite

                ' thet_gam is stored row by row, so cell (i, j) is at nb_2th·j + i. Indices are
                ' shown 0-based here.
                ToolStrip_lbl_localval.Text = "i:" + Fill_Space(-4, x2.ToString("G0")) + "  j:" + Fill_Space(-4, y2.ToString("G0")) + "  |  Val:" + Fill_Space(-10, Le_xi_2D.thet_gam((Le_xi_2D.nb_2th * y2) + x2).ToString("#######.00")) + "  |  Gamma:" + Fill_Space(-7, localval.ToString("####.00")) + "°   2Theta:" + Fill_Space(-7, lx.ToString("####.00")) + "°"

            Catch
            End Try
            Le_xi_2D = Nothing
            Exit Sub
        Else
            Dim Le_xi As X_2D_Intens_detecteur
            Le_xi = Lo_X_2D.Le_Cliche_Courant
            ' Scales picture coordinates to binned pixel counts without a bounds check. An
            ' out-of-range index raises an exception that the Catch swallows.
            divideByW = Le_xi.Nb_Pixel_X_bin / PictureBox1.Width
            divideByH = Le_xi.Nb_Pixel_Y_bin / PictureBox1.Height
            x2 = e.Location.X * divideByW
            y2 = e.Location.Y * divideByH
            Try
                ' The pixel arrays are row-major with Nb_Pixel_X_bin entries per row. Indices are
                ' shown 1-based in this branch.
                Dim absi As Integer = (y2 * Le_xi.Nb_Pixel_X_bin) + x2
                ToolStrip_lbl_localval.Text = "i:" + Fill_Space(-4, (x2 + 1).ToString("G0")) + "  j:" + Fill_Space(-4, (y2 + 1).ToString("G0")) + "   Val:" + Fill_Space(-10, Le_xi.Intensite(absi).ToString("#######.00")) + "  | Gamma:" + Fill_Space(-7, Le_xi.Controle_Gamma(absi).ToString("####.00")) + "°  2Theta:" + Fill_Space(-7, Le_xi.Tab_2T(absi).ToString("####.00")) + "°  |  Khi:" + Fill_Space(-7, Le_xi.Controle_Decli(absi).ToString("####.00")) + "°    Phi:" + Fill_Space(-7, Le_xi.Controle_Azi(absi).ToString("####.00")) + "°  | X:" + Fill_Space(-6, Le_xi.Vecteur_Diff_X(x2, y2).ToString(("#0.000"))) + "  Y:" + Fill_Space(-6, Le_xi.Vecteur_Diff_Y(x2, y2).ToString("#0.000")) + "  Z:" + Fill_Space(-6, Le_xi.Vecteur_Diff_Z(x2, y2).ToString("#0.000"))
            Catch
            End Try
            Le_xi = Nothing
        End If
    End Sub
    ''' <summary>
    ''' Clicks alternate: the first click of each pair stores x1 and y1, and the second only re-arms
    ''' the flag.
    ''' </summary>
    Private Sub PictureBox1_MouseClick(sender As Object, e As MouseEventArgs) Handles PictureBox1.MouseClick
        If premier_click Then
            x1 = e.Location.X
            y1 = e.Location.Y
            premier_click = False
        Else
            premier_click = True
        End If
    End Sub
    ''' <summary>
    ''' Any button except the right one sends the press position to instantgraph, but only when that
    ''' window exists and has a handle.
    ''' </summary>
    Private Sub PictureBox1_MouseDown(sender As Object, e As MouseEventArgs) Handles PictureBox1.MouseDown
        If e.Button <> Windows.Forms.MouseButtons.Right Then
            If instantgraph IsNot Nothing AndAlso instantgraph.IsHandleCreated Then
                Transfert_to_instantgraph(e.X, e.Y, 0)
            End If
        End If
    End Sub
    Private Sub PictureBox1_Resize(sender As Object, e As EventArgs) Handles PictureBox1.Resize
    End Sub
    ''' <summary>
    ''' Automatic calculation is turned off during the update and restored to its earlier value
    ''' afterwards. For example, a 2048-pixel width with binning 2 gives 1024 binned pixels, and a
    ''' 0.1 mm pixel becomes 0.2 mm.
    ''' </summary>
    Private Sub NUD_Binning_ValueChanged(sender As Object, e As EventArgs) Handles NUD_Binning.ValueChanged
        If Lo_X_2D Is Nothing Then Exit Sub
        Dim Flag_Calcul_tmp As Boolean = Flag_Calcul_Auto
        Flag_Calcul_Auto = False
        Lo_X_2D.Les_Parametres.Binning = NUD_Binning.Value

        Label62.Text = Int(Lo_X_2D.le_Detecteur.NbpixX_CCD / Lo_X_2D.Les_Parametres.Binning).ToString + " x " + Int(Lo_X_2D.le_Detecteur.NbpixY_CCD / Lo_X_2D.Les_Parametres.Binning).ToString + " = " + (Int(Lo_X_2D.le_Detecteur.NbpixX_CCD / Lo_X_2D.Les_Parametres.Binning) * Int(Lo_X_2D.le_Detecteur.NbpixY_CCD / Lo_X_2D.Les_Parametres.Binning)).ToString

        Lo_X_2D.le_Detecteur.NbpixX_bin = Lo_X_2D.le_Detecteur.NbpixX_CCD / Lo_X_2D.Les_Parametres.Binning
        Lo_X_2D.le_Detecteur.NbpixY_bin = Lo_X_2D.le_Detecteur.NbpixY_CCD / Lo_X_2D.Les_Parametres.Binning
        Lo_X_2D.le_Detecteur.Pixel_Size_X_mm_bin = Lo_X_2D.le_Detecteur.pixel_size_X_mm * Lo_X_2D.Les_Parametres.Binning
        Lo_X_2D.le_Detecteur.Pixel_Size_Y_mm_bin = Lo_X_2D.le_Detecteur.pixel_size_Y_mm * Lo_X_2D.Les_Parametres.Binning

        Flag_Calcul_Auto = Flag_Calcul_tmp

    End Sub

    ''' <summary>
    ''' The file chooser offers only *.x_2d.torvatro files. The header checks run in order: 8
    ''' characters must read "ATEXFILE", then 22 more whose last four must read "X_2D". After that,
    ''' 3 version characters are read and Read_X_2D continues from the current file position. The
    ''' Finally block closes the file on every exit path.
    ''' </summary>
    Private Sub btn_open_Click(sender As Object, e As EventArgs) Handles btn_open.Click
        Dim M As Integer = FreeFile()
        OpenFileDialog1.Filter = "(TORVATRO file) *.x_2d.torvatro|*.x_2d.torvatro"
        OpenFileDialog1.Multiselect = False

        If OpenFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            FileOpen(M, OpenFileDialog1.FileName, OpenMode.Binary)
            Try
            Dim titre As String = ""
            Dim lu As Char
            For i As Integer = 0 To 7
                FileGet(M, lu)
                titre = titre & lu
            Next
            If titre <> "ATEXFILE" Then
                MsgBox("The file Is Not an TORVATRO file", Title:="A T E X - Info")
                FileClose(M)
                Exit Sub
            End If
            '  6 : X-312/311/2D
            titre = ""
            ' Reads the next 22 characters, and only the last four (i = 18 to 21) must read
            ' "X_2D".
            For i As Integer = 0 To 21
                FileGet(M, lu)
                If i > 17 Then titre = titre & lu
            Next
            If titre <> "X_2D" Then
                MsgBox("The file Is an TORVATRO file, but Not Xray 2D data.", Title:="A T E X - Info")
                FileClose(M)
                Exit Sub
            End If
            '  voir lecture header en premier
            ' 18 : version
            titre = ""
            ' Reading these three characters moves the file position past the header, so Read_X_2D
            ' starts at the data.
            For i As Integer = 0 To 2
                FileGet(M, lu)
                titre = titre & lu
            Next
            Lo_X_2D.Read_X_2D(M)
            Finally
            FileClose(M)
            End Try
        End If

    End Sub
End Class
