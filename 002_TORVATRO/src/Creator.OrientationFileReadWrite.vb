' Loads per-grain crystal orientations (three Euler angles) from orientation files into the
' per-pixel maps phi1, phi0 and phi2 of a generated microstructure, and packs those maps with the
' phase table into an EBSD dataset for saving through TORVATRO_HDF5. Data flows from the file to a
' grain index, then to every pixel whose entry in tabpixgrainID equals that grain's ID. The grain
' lists (tab_grain_ph1..3, tab_grain_lay1..3), the map size nbpixX by nbpixY and the grain counts
' must already be set by a microstructure generator before a texture can be loaded. The texture
' buttons refuse to load while the phase has no grains. The remaining handlers redraw the map when
' the form is resized and pick the crystal generator from the radio buttons.
Option Strict Off
Option Explicit On
Imports System.Data.SqlClient
Imports System.IO
Imports System.Windows.Forms.DataVisualization.Charting
Imports System.Math

Partial Public Class Creator
    Inherits System.Windows.Forms.Form

#Region "Read texture"

    ''' <summary>
    ''' Reads the ORLI dataset through TORVATRO_HDF5 and copies its i-th orientation to every pixel
    ''' of the i-th grain of the chosen phase. It first compares the phase's grain count with the
    ''' file's orientation count. If the file holds fewer orientations, it stops before touching the
    ''' map. If it holds more, it warns and uses only the leading ones. Callers pass 2 or 3 into the
    ''' String parameter. With Option Strict Off, the comparisons with 1, 2 and 3 below convert it
    ''' back to a number.
    ''' </summary>
    Private Sub readorli(filename As String, laphase As String)

        Dim o As ORLI
        o = New ORLI
        ' The returned arrays phi1, phi0 and phi2 are indexed in step with the phase's grain list,
        ' so entry i in each array describes the same grain.
        o = TORVATRO_HDF5.Read_un_dataset_h5(filename, "ORLI")

        ' Despite its name, this holds the number of orientations stored in the file
        ' (nbpoint_orli), not a space group count.
        Dim nbspacegroup As Integer = o.nbpoint_orli
        Dim taille As Integer

        ' Grain counts are refreshed from the up-down controls. Phases 2 and 3 are refreshed only
        ' when their microstructure box is ticked, and otherwise keep their earlier value.
        nbnodes_ph1 = Convert.ToInt32(NUD_nbgr_ph1.Value)

        If cb_mic_ph2.Checked = True Then
            nbnodes_ph2 = Convert.ToInt32(NUD_nbgr_ph2.Value)
        End If
        If cb_mic_ph3.Checked = True Then
            nbnodes_ph3 = Convert.ToInt32(NUD_nbgr_ph3.Value)
        End If

        ' Example for phase 1: 50 grains and 40 orientations shows the shortage message and jumps
        ' to fin with no pixel changed. 50 grains and 60 orientations warns and carries on,
        ' leaving orientations 50 to 59 unused. Equal counts pass silently.
        If laphase = 1 Then
            If nbnodes_ph1 > nbspacegroup Then

                Dim result As DialogResult
                result = New MessageBox("There is not enough orientation in your .orli.torvatro file", False, False, "info").ShowDialog()
                If result = DialogResult.Yes Then

                ElseIf result = DialogResult.No Then

                ElseIf result = DialogResult.Cancel Then

                End If
                ' Jumping to fin skips the pixel assignment, the success message and the button
                ' colouring, so the phase keeps whatever texture it had.
                GoTo fin

            ElseIf nbnodes_ph1 < nbspacegroup Then

                Dim result As DialogResult
                result = New MessageBox("There is too much orientations in your .orli.torvatro file, only the first " + nbnodes_ph1.ToString + " will be used", False, False, "info").ShowDialog()
                If result = DialogResult.Yes Then

                ElseIf result = DialogResult.No Then

                End If
            End If
        End If

        ' Same checks for phase 2, using the failure style for the shortage message.
        If laphase = 2 Then
            If nbnodes_ph2 > nbspacegroup Then

                Dim result As DialogResult
                result = New MessageBox("There is not enough orientation in your .orli.torvatro file", False, False, "echec").ShowDialog()
                If result = DialogResult.Yes Then

                ElseIf result = DialogResult.No Then

                ElseIf result = DialogResult.Cancel Then

                End If
                GoTo fin

            ElseIf nbnodes_ph2 < nbspacegroup Then

                Dim result As DialogResult
                result = New MessageBox("There is too much orientations in your .orli.torvatro file, only the first " + nbnodes_ph2.ToString + " will be used", False, False, "info").ShowDialog()
                If result = DialogResult.Yes Then

                ElseIf result = DialogResult.No Then

                End If
            End If
        End If

        ' Same checks for phase 3.
        If laphase = 3 Then
            If nbnodes_ph3 > nbspacegroup Then

                Dim result As DialogResult
                result = New MessageBox("There is not enough orientation in your .orli.torvatro file", False, False, "echec").ShowDialog()
                If result = DialogResult.Yes Then

                ElseIf result = DialogResult.No Then

                ElseIf result = DialogResult.Cancel Then

                End If
                GoTo fin

            ElseIf nbnodes_ph3 < nbspacegroup Then

                Dim result As DialogResult
                result = New MessageBox("There is too much orientations in your .orli.torvatro file, only the first " + nbnodes_ph3.ToString + " will be used", False, False, "info").ShowDialog()
                If result = DialogResult.Yes Then

                ElseIf result = DialogResult.No Then

                End If

            End If
        End If

        ' taille is the number of grains to fill. A shortage has already jumped to fin, so taille
        ' never exceeds the orientation count and o.phi1(i) stays in range. For a phase number
        ' other than 1 to 3, taille stays 0 and no pixel is written.
        If laphase = 1 Then
            taille = nbnodes_ph1
        End If
        If laphase = 2 Then
            taille = nbnodes_ph2
        End If

        If laphase = 3 Then
            taille = nbnodes_ph3
        End If

        Dim grainID As Integer

        ' For each grain the whole map is scanned, so the cost is grains times nbpixX times
        ' nbpixY. Pixels whose ID matches none of the listed grains keep their previous angles.
        For i = 0 To taille - 1
            If laphase = 1 Then
                grainID = tab_grain_ph1(i)
            End If
            If laphase = 2 Then
                grainID = tab_grain_ph2(i)
            End If
            If laphase = 3 Then
                grainID = tab_grain_ph3(i)
            End If
            For x = 0 To nbpixX - 1
                For y = 0 To nbpixY - 1
                    If tabpixgrainID(x, y) = grainID Then
                        ' All three angles are copied as one triple, so every pixel of a grain
                        ' ends up with the same orientation.
                        phi1(x, y) = o.phi1(i)
                        phi0(x, y) = o.phi0(i)
                        phi2(x, y) = o.phi2(i)

                    End If

                Next
            Next
        Next

        Dim result2 As DialogResult
        result2 = New MessageBox("The texture have been loaded successfully on phase " + laphase.ToString, False, False, "succes").ShowDialog()

        If result2 = DialogResult.Yes Then

        ElseIf result2 = DialogResult.No Then

        End If


        ' The green button marks the phase as carrying a loaded texture. Unticking the
        ' random-texture box records that the loaded angles replace random ones.
        If laphase = 1 Then
            btn_tex_ph1.BackColor = Color.GreenYellow
            CB_Ran_Tex_ph1.Checked = False
        End If
        If laphase = 2 Then
            btn_tex_ph2.BackColor = Color.GreenYellow
            CB_Ran_Tex_ph2.Checked = False
        End If
        If laphase = 3 Then
            btn_tex_ph3.BackColor = Color.GreenYellow
            CB_Ran_Tex_ph3.Checked = False
        End If

fin:
        FileClose(66)

    End Sub


    ''' <summary>
    ''' Same job as readorli but for layers, reading the older binary .orli.torvatro format through file
    ''' number 66.
    ''' </summary>
    Private Sub readorli_lam(filename As String, laphase As String)
        ' The older binary format is read sequentially through file number 66. The Try whose
        ' Finally closes it wraps the rest of the method, and fin sits just before that Finally,
        ' so every GoTo fin still closes the file.
        FileOpen(66, filename, OpenMode.Binary)
        Try

        Dim res As String = ""
        Dim b As Char
        ' The first eight characters, read one at a time, must spell the format's header text.
        For i As Integer = 0 To 7
            FileGet(66, b)
            res = res & b
        Next

        ' A wrong header shows a message and leaves through fin without reading further or
        ' touching the map.
        If res <> "ATEXFILE" Then
            Dim result As DialogResult
            result = New MessageBox("The file is not an TORVATRO file", False, False, "info").ShowDialog()
            If result = DialogResult.Yes Then

            ElseIf result = DialogResult.No Then

            ElseIf result = DialogResult.Cancel Then

            End If
            GoTo fin
        End If

        res = ""
        ' Of the next 22 characters only the last four (indices 18 to 21) are kept, and they must
        ' spell the file type.
        For i As Integer = 0 To 21

            FileGet(66, b)
            If i > 17 Then
                res = res & b
            End If
        Next
        If res <> "ORLI" Then
            Dim result As DialogResult
            result = New MessageBox("The file has to be an .orli.torvatro file", False, False, "info").ShowDialog()
            If result = DialogResult.Yes Then

            ElseIf result = DialogResult.No Then

            ElseIf result = DialogResult.Cancel Then

            End If
            GoTo fin
        End If

        Dim nombre As Integer

        ' The orientation count follows directly after the type field and is read as an Integer.
        FileGet(66, nombre)

        ' Unlike readorli, all three grain counts are refreshed here unconditionally. The checks
        ' below compare against nbno / 3 instead.
        nbnodes_ph1 = Convert.ToInt32(NUD_nbgr_ph1.Value)
        nbnodes_ph2 = Convert.ToInt32(NUD_nbgr_ph2.Value)
        nbnodes_ph3 = Convert.ToInt32(NUD_nbgr_ph3.Value)

        If laphase = 1 Then
            ' The "/" operator is floating-point division. With nbno = 10 and nombre = 3, 3.33 > 3
            ' and the load is refused. With nbno = 9 and nombre = 3, the values are equal and no
            ' message appears.
            If nbno / 3 > nombre Then

                Dim result As DialogResult
                result = New MessageBox("There is not enough orientation in your .orli.torvatro file", False, False, "echec").ShowDialog()
                If result = DialogResult.Yes Then

                ElseIf result = DialogResult.No Then

                ElseIf result = DialogResult.Cancel Then

                End If
                GoTo fin

            ElseIf nbno / 3 < nombre Then

                Dim result As DialogResult
                result = New MessageBox("There is too much orientations in your .orli.torvatro file, only the first " + nbnodes_ph1.ToString + " will be used", False, False, "info").ShowDialog()
                If result = DialogResult.Yes Then

                ElseIf result = DialogResult.No Then

                End If
            End If
        End If

        ' Same count checks for layer 2.
        If laphase = 2 Then
            If nbno / 3 > nombre Then

                Dim result As DialogResult
                result = New MessageBox("There is not enough orientation in your .orli.torvatro file", False, False, "echec").ShowDialog()
                If result = DialogResult.Yes Then

                ElseIf result = DialogResult.No Then

                ElseIf result = DialogResult.Cancel Then

                End If
                GoTo fin

            ElseIf nbno / 3 < nombre Then

                Dim result As DialogResult
                result = New MessageBox("There is too much orientations in your .orli.torvatro file, only the first " + nbnodes_ph2.ToString + " will be used", False, False, "info").ShowDialog()
                If result = DialogResult.Yes Then

                ElseIf result = DialogResult.No Then

                End If
            End If
        End If

        ' Same count checks for layer 3.
        If laphase = 3 Then
            If nbno / 3 > nombre Then

                Dim result As DialogResult
                result = New MessageBox("There is not enough orientation in your .orli.torvatro file", False, False, "echec").ShowDialog()
                If result = DialogResult.Yes Then

                ElseIf result = DialogResult.No Then

                ElseIf result = DialogResult.Cancel Then

                End If
                GoTo fin

            ElseIf nbno / 3 < nombre Then

                Dim result As DialogResult
                result = New MessageBox("There is too much orientations in your .orli.torvatro file, only the first " + nbnodes_ph3.ToString + " will be used", False, False, "info").ShowDialog()
                If result = DialogResult.Yes Then

                ElseIf result = DialogResult.No Then

                End If

            End If
        End If

        ' The arrays are sized by the stored count. FileGet on an array reads as many Singles as
        ' it holds, so these sizes decide how far each read advances in the file.
        Dim tphi1(nombre - 1) As Single
        Dim tphi2(nombre - 1) As Single
        Dim tphi3(nombre - 1) As Single
        Dim tphi4(nombre - 1) As Single
        Dim tphi5(nombre - 1) As Single
        Dim tphi6(nombre - 1) As Single
        Dim tx(nombre - 1) As Single
        Dim ty(nombre - 1) As Single
        Dim tz(nombre - 1) As Single
        Dim id As Single
        ' Six Single values are read and discarded to move past the block that precedes the
        ' per-orientation arrays.
        FileGet(66, id)
        FileGet(66, id)
        FileGet(66, id)
        FileGet(66, id)
        FileGet(66, id)
        FileGet(66, id)


        ' The arrays are stored one after another, each nombre long, in the order read here.
        FileGet(66, tphi1)
        FileGet(66, tphi2)
        FileGet(66, tphi3)
        FileGet(66, tphi4)
        FileGet(66, tphi5)
        FileGet(66, tphi6)
        FileGet(66, tx)
        FileGet(66, ty)
        FileGet(66, tz)

        Dim nbgrainlayer As Integer
        If laphase = 1 Then
            nbgrainlayer = nbno / 3
        End If
        If laphase = 2 Then
            nbgrainlayer = nbno / 3
        End If
        If laphase = 3 Then
            nbgrainlayer = nbno / 3
        End If

        Dim grainID As Integer

        ' Any out-of-range index in the loop is caught here and reported as a shortage. This
        ' covers more positive grain IDs than stored orientations, or a grain table shorter than
        ' nbno.
        Try
            Dim c As Integer = -1

            ' Entries with ID 0 or below are skipped and do not consume an orientation, so c
            ' counts only real grains. Example: IDs {5, 0, 7} give orientation 0 to grain 5 and
            ' orientation 1 to grain 7.
            For i = 0 To nbno - 1
                If laphase = 1 Then
                    grainID = tab_grain_lay1(i)
                End If
                If laphase = 2 Then
                    grainID = tab_grain_lay2(i)
                End If
                If laphase = 3 Then
                    grainID = tab_grain_lay3(i)
                End If
                If grainID > 0 Then
                    c = c + 1
                    For x = 0 To nbpixX - 1
                        For y = 0 To nbpixY - 1
                            If tabpixgrainID(x, y) = grainID Then
                                ' The first three stored arrays become the map's phi1, phi0 and
                                ' phi2, in that order.
                                phi1(x, y) = tphi1(c)
                                phi0(x, y) = tphi2(c)
                                phi2(x, y) = tphi3(c)

                            End If

                        Next
                    Next
                End If
            Next
        Catch
            Dim result As DialogResult
            result = New MessageBox("There is not enough orientation in your .orli.torvatro file", False, False, "echec").ShowDialog()
            ' Grains filled before the failure keep their newly loaded angles, since nothing rolls
            ' them back.
            GoTo fin
        End Try


        Dim result2 As DialogResult
        result2 = New MessageBox("The texture have been loaded successfully on phase " + laphase.ToString, False, False, "succes").ShowDialog()

        If result2 = DialogResult.Yes Then

        ElseIf result2 = DialogResult.No Then

        End If

        ' Marks the layer as textured and unticks its random-texture box, mirroring the phase
        ' version.
        If laphase = 1 Then
            btn_tex_lay1.BackColor = Color.GreenYellow
            CB_ran_lay1.Checked = False
        End If
        If laphase = 2 Then
            btn_tex_lay2.BackColor = Color.GreenYellow
            CB_ran_lay2.Checked = False
        End If
        If laphase = 3 Then
            btn_tex_lay3.BackColor = Color.GreenYellow
            CB_ran_lay3.Checked = False
        End If

' Common exit for header, count and indexing failures as well as success. The Finally that follows
' closes file 66.
fin:
        Finally
            FileClose(66)
        End Try

    End Sub

#End Region


#Region "Save files"


    ''' <summary>
    ''' Builds the dataset from the current map and hands it, with True as the second argument, to
    ''' the HDF5 save routine. If the symmetry check inside fails, the function returns early
    ''' without a filled dataset, and that result still reaches the save call.
    ''' </summary>
    Private Sub Btn_Save_micgen_Click(sender As Object, e As EventArgs) Handles Btn_Save_micgen.Click

        TORVATRO_HDF5.Save_un_dataset_h5(writeTORVATRO_to_EBSD(), True)
        SaveFileDialog_micgen.Filter = "TORVATRO files (*.ebsd.torvatro)|*.ebsd.torvatro"

    End Sub

    ''' <summary>
    ''' Every phase's lattice parameters must be recognised by detectsym, where an empty string
    ''' means unrecognised, before anything is built. The map size, a single step size used for both
    ''' X and Y, and the phase records are then copied. Each phase record is overwritten from the
    ''' matching row of DataGridView_prof.
    ''' </summary>
    Private Function writeTORVATRO_to_EBSD() As EBSD
        ' A new Single array starts at zero, so MAD, BC and BS are all filled with zeros for a
        ' generated map.
        Dim mad(nbpixX - 1, nbpixY - 1) As Single

        For i As Integer = 0 To nbphase - 1
            If detectsym(asy(i), bsy(i), csy(i), alsy(i), besy(i), gasy(i)) = "" Then
                Dim result As DialogResult
                result = New MessageBox("The crystal symmetry is not recognize", False, False, "info").ShowDialog()
                If result = DialogResult.Yes Then

                ElseIf result = DialogResult.No Then

                ElseIf result = DialogResult.Cancel Then

                End If

                ' Leaving here returns the function's default value instead of a dataset.
                Exit Function
            End If
        Next

        Dim mycrystor As EBSD = New EBSD()

        mycrystor.NbpixX = nbpixX
        mycrystor.NbpixY = nbpixY
        mycrystor.stepX = stepsize
        mycrystor.stepY = stepsize
        mycrystor.Nbphase = nbphase

        ReDim mycrystor.les_phases(nbphase - 1)

        For i As Integer = 0 To nbphase - 1
            mycrystor.les_phases(i) = les_phases_creator(i)
            ' Row i of the grid belongs to phase i. Columns 0 to 7 hold a, b, c, alpha, beta,
            ' gamma, space group and name, and each cell is converted implicitly under Option
            ' Strict Off.
            mycrystor.les_phases(i).latt_a = DataGridView_prof.Rows(i).Cells(0).Value
            mycrystor.les_phases(i).Latt_b = DataGridView_prof.Rows(i).Cells(1).Value
            mycrystor.les_phases(i).latt_c = DataGridView_prof.Rows(i).Cells(2).Value
            mycrystor.les_phases(i).latt_al = DataGridView_prof.Rows(i).Cells(3).Value
            mycrystor.les_phases(i).latt_be = DataGridView_prof.Rows(i).Cells(4).Value
            mycrystor.les_phases(i).latt_ga = DataGridView_prof.Rows(i).Cells(5).Value
            mycrystor.les_phases(i).Spatial_Grp = DataGridView_prof.Rows(i).Cells(6).Value
            mycrystor.les_phases(i).Nom = DataGridView_prof.Rows(i).Cells(7).Value


        Next

        ' The phase and Euler maps are handed over as they stand in the form, so the dataset
        ' reflects the last texture loaded or generated.
        mycrystor.Phase = phase
        mycrystor.Phi1 = phi1
        mycrystor.Phi0 = phi0
        mycrystor.Phi2 = phi2
        mycrystor.MAD = mad
        mycrystor.BC = mad
        mycrystor.BS = mad

        Dim isindexed(mycrystor.NbpixX - 1, mycrystor.NbpixY - 1) As Integer


        For i As Integer = 0 To mycrystor.NbpixX - 1
            For j As Integer = 0 To mycrystor.NbpixY - 1
                isindexed(i, j) = 1

            Next
        Next

        writeTORVATRO_to_EBSD = mycrystor

    End Function


    Private Sub writeTORVATRO(filename As String)
        Dim mad(nbpixX - 1, nbpixY - 1) As Single

        ' Runs the same symmetry check and builds the same dataset as writeTORVATRO_to_EBSD.
        For i As Integer = 0 To nbphase - 1
            ' Whatever the dialog returns, the sub exits, so no dataset is built for an
            ' unrecognised symmetry.
            If detectsym(asy(i), bsy(i), csy(i), alsy(i), besy(i), gasy(i)) = "" Then
                Dim result As DialogResult
                result = New MessageBox("The crystal symmetry is not recognize", False, False, "info").ShowDialog()
                If result = DialogResult.Yes Then

                ElseIf result = DialogResult.No Then

                    Exit Sub
                End If

                Exit Sub
            End If
        Next


        Dim mycrystor As EBSD = New EBSD()


        mycrystor.NbpixX = nbpixX
        mycrystor.NbpixY = nbpixY
        mycrystor.stepX = stepsize
        mycrystor.stepY = stepsize
        mycrystor.Nbphase = nbphase
        ReDim mycrystor.les_phases(nbphase - 1)
        For i As Integer = 0 To nbphase - 1
            mycrystor.les_phases(i) = les_phases_creator(i)
            mycrystor.les_phases(i).latt_a = DataGridView_prof.Rows(i).Cells(0).Value
            mycrystor.les_phases(i).Latt_b = DataGridView_prof.Rows(i).Cells(1).Value
            mycrystor.les_phases(i).latt_c = DataGridView_prof.Rows(i).Cells(2).Value
            mycrystor.les_phases(i).latt_al = DataGridView_prof.Rows(i).Cells(3).Value
            mycrystor.les_phases(i).latt_be = DataGridView_prof.Rows(i).Cells(4).Value
            mycrystor.les_phases(i).latt_ga = DataGridView_prof.Rows(i).Cells(5).Value
            mycrystor.les_phases(i).Spatial_Grp = DataGridView_prof.Rows(i).Cells(6).Value
            mycrystor.les_phases(i).Nom = DataGridView_prof.Rows(i).Cells(7).Value


        Next
        mycrystor.Phase = phase
        mycrystor.Phi1 = phi1
        mycrystor.Phi0 = phi0
        mycrystor.Phi2 = phi2
        mycrystor.MAD = mad
        mycrystor.BC = mad
        mycrystor.BS = mad

        Dim isindexed(mycrystor.NbpixX - 1, mycrystor.NbpixY - 1) As Integer


        For i As Integer = 0 To mycrystor.NbpixX - 1
            For j As Integer = 0 To mycrystor.NbpixY - 1
                isindexed(i, j) = 1

            Next
        Next

    End Sub

#End Region

    ''' <summary>
    ''' Reflows the two button panels and redraws the map from tabpixcolor at scale 1 into PB_map.
    ''' Any exception ends the handler silently, leaving the later steps of the redraw undone.
    ''' </summary>
    Private Sub Creator_SizeChanged(sender As Object, e As EventArgs) Handles Me.SizeChanged
        Try
            resize_bouton_menu_horizontal(FlowLayoutPanel10, 0, 3000)

            resize_bouton_menu_horizontal(FlowLayoutPanel1, 0, 3000)


            lacarte = plotmap2(tabpixcolor, 1)

            Indexation.AutosizeImageCCfromImage(lacarte, PB_map, PictureBoxSizeMode.AutoSize)
        Catch ex As Exception

        End Try

    End Sub


    ''' <summary>
    ''' Loading a texture needs grains for phase 2, so nbnodes_ph2 must be above zero. The dialog's
    ''' folder, full path, extension and bare name are stored in form fields before readorli fills
    ''' the phase.
    ''' </summary>
    Private Sub btn_tex_ph2_Click(sender As Object, e As EventArgs) Handles btn_tex_ph2.Click
        If nbnodes_ph2 <= 0 Then

            Dim result As DialogResult
            result = New MessageBox("Please first generate a microstructure", False, False, "info").ShowDialog()
            If result = DialogResult.Yes Then

            ElseIf result = DialogResult.No Then

            End If
            Exit Sub
        End If

        OpenFileDialog_creator_texture.Title = "Open Texture File (h5atex)"
        OpenFileDialog_creator_texture.InitialDirectory = DirName_TORVATRO
        OpenFileDialog_creator_texture.Filter = "Bin files (*.h5atex)|*.h5atex"

        If OpenFileDialog_creator_texture.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            DirName_Tex_creator = System.IO.Path.GetDirectoryName(OpenFileDialog_creator_texture.FileName)
            datafilefull_Tex_creator = System.IO.Path.GetFullPath(OpenFileDialog_creator_texture.FileName)
            ' Mid starts at the third-to-last character and takes up to nine. For "C:\d\a.h5atex"
            ' (13 characters) it starts at 11 and returns "tex".
            FileExtension_Tex_creator = Microsoft.VisualBasic.Mid(datafilefull_Tex_creator, Len(datafilefull_Tex_creator) - 2, 9)
            FileSansExt_Tex_creator = System.IO.Path.GetFileNameWithoutExtension(OpenFileDialog_creator_texture.FileName)

            ' Exceptions from readorli, such as an unreadable HDF5 file or a grain list shorter
            ' than the count, are reported as a file that does not match the data.
            Try
                readorli(datafilefull_Tex_creator, 2)

            Catch ex As Exception
                Dim result As DialogResult
                result = New MessageBox("It seems that the result file does not correcpond to the opened data", False, False, "echec").ShowDialog()
                If result = DialogResult.Yes Then

                ElseIf result = DialogResult.No Then

                End If


            End Try
        End If

    End Sub

    ''' <summary>
    ''' Same loading path as phase 2, but guarded by nbnodes_ph3 and filling phase 3.
    ''' </summary>
    Private Sub btn_tex_ph3_Click(sender As Object, e As EventArgs) Handles btn_tex_ph3.Click
        If nbnodes_ph3 <= 0 Then

            Dim result As DialogResult
            result = New MessageBox("Please first generate a microstructure", False, False, "info").ShowDialog()
            If result = DialogResult.Yes Then

            ElseIf result = DialogResult.No Then

            End If
            Exit Sub
        End If

        OpenFileDialog_creator_texture.Title = "Open Texture File (h5atex)"
        OpenFileDialog_creator_texture.InitialDirectory = DirName_TORVATRO
        OpenFileDialog_creator_texture.Filter = "Bin files (*.h5atex)|*.h5atex"

        If OpenFileDialog_creator_texture.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            DirName_Tex_creator = System.IO.Path.GetDirectoryName(OpenFileDialog_creator_texture.FileName)
            datafilefull_Tex_creator = System.IO.Path.GetFullPath(OpenFileDialog_creator_texture.FileName)
            FileExtension_Tex_creator = Microsoft.VisualBasic.Mid(datafilefull_Tex_creator, Len(datafilefull_Tex_creator) - 2, 9)
            FileSansExt_Tex_creator = System.IO.Path.GetFileNameWithoutExtension(OpenFileDialog_creator_texture.FileName)

            Try
                readorli(datafilefull_Tex_creator, 3)

            Catch ex As Exception
                Dim result As DialogResult
                result = New MessageBox("It seems that the result file does not correcpond to the opened data", False, False, "echec").ShowDialog()
                If result = DialogResult.Yes Then

                ElseIf result = DialogResult.No Then

                End If


            End Try
        End If

    End Sub


    ''' <summary>
    ''' The radio buttons are tested as separate Ifs in the order mono, bi, tri, and each checked
    ''' one runs its generator. If none is checked, nothing runs.
    ''' </summary>
    Private Sub btn_tricrystal_Click(sender As Object, e As EventArgs) Handles btn_tricrystal.Click

        If RB_Monocrystal.Checked = True Then

            monocrystal()
        End If

        If RB_bicristal.Checked = True Then

            bicrystal()
        End If

        If RB_tricristal.Checked = True Then

            tricrystal()
        End If


    End Sub

End Class
