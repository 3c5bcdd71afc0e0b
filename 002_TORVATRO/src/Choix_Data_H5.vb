' Lists the root groups of an HDF5 data file, whose names carry a numeric prefix and a four-letter
' type suffix, shows summary metadata for the selected group, and lets the user open, pick,
' delete, renumber or import groups. init_val builds a panel of paired icon and caption buttons
' and a ListView from ListRootGroups. Clicking a button, a list item or a tree node writes a group
' name into the shared H5_data_set_to_be_open and calls actualise_datasetselectionne, which
' reopens the file and fills up to nine labels according to the suffix. Import copies groups link
' by link through an H5L.iterate callback that calls H5O.copy, then renumbered sorts groups by
' prefix and renames them to consecutive indices the same way.
Imports System.IO
Imports System.Drawing.Drawing2D
Imports System.Drawing.Text
Imports System.Drawing
Imports HDF.PInvoke
Imports Accord.Math
Imports System.Runtime.InteropServices
Public Class Choix_Data_H5

    Public Delegate Function iterate_t(ByVal group_id As Long,
                                       ByVal name As IntPtr,
                                       ByRef info As H5L.info_t,
                                       ByVal op_data As IntPtr) As Integer
    ''' <summary>
    ''' Set to the current group name by the Open and Select buttons just before the form closes, so
    ''' it stays readable after Close; Cancel leaves it unchanged.
    ''' </summary>
    Public Property SelectedValue As String
    ''' <summary>
    ''' Walks the whole tree depth-first, resetting every node at every level to the default colour.
    ''' </summary>
    Private Sub ResetNodeColors(nodes As TreeNodeCollection)
        For Each node As TreeNode In nodes
            node.ForeColor = Color.GhostWhite ' Couleur par défaut (modifiez selon vos besoins)
            If node.Nodes.Count > 0 Then
                ResetNodeColors(node.Nodes) ' Récursivité pour appliquer aux sous-nœuds
            End If
        Next
    End Sub
    ''' <summary>
    ''' Slash-separated path inside the file of the last dataset shown from the tree;
    ''' NUD_imagelist_ValueChanged rereads this same path, and it stays empty until a highlighted
    ''' tree node has been clicked.
    ''' </summary>
    Public datasetpath_courant As String = ""
    ''' <summary>
    ''' Fills the summary area for one root group such as "3_EBSD". The last four characters choose
    ''' the branch, so a name shorter than four characters throws from Substring. Each branch sets
    ''' the shared TORVATRO_TYPE, shows only the labels it fills, and appends one descriptive string
    ''' from the group to titleadd for the button captions.
    ''' </summary>
    Private Sub actualise_datasetselectionne(nomdataset As String)

        Dim file_id As Long = HDF5Compat.H5FOpenUTF8(datafilefull_TORVATRO, H5F.ACC_RDWR, H5P.DEFAULT)
        ' For example, "12_RAMA" gives "RAMA", and "5_X_2D" gives "X_2D".
        Dim choix_datasetset As String = nomdataset.Substring(nomdataset.Length - 4)
        ' All nine labels are hidden first so that lines left by a previous type with more fields
        ' do not stay on screen.
        lbl_1.Visible = False
        lbl_2.Visible = False
        lbl_3.Visible = False
        lbl_4.Visible = False
        lbl_5.Visible = False
        lbl_6.Visible = False
        lbl_7.Visible = False
        lbl_8.Visible = False
        lbl_9.Visible = False
        ' Starts as ": " so that a read string can be appended directly, as in "Open data set
        ' 3_EBSD: name". It is compared with ": not specified" below.
        Dim titleadd As String = ": "
        Select Case choix_datasetset

            Case "EBSD"

                TORVATRO_TYPE = "EBSD"
                lbl_1.Visible = True
                lbl_1.Text = "Crystallographic Orientation Maps (EBSD)"
                lbl_2.Visible = True
                ' Every path below is built as "/" plus the group name plus a type-specific
                ' subpath, so each branch depends on the layout written for that type.
                lbl_2.Text = "Name: " & TORVATRO_HDF5.hdf5_read_string_H5T_STRING(file_id, "/" & nomdataset & "/ACQUISITION/Project Name")
                lbl_3.Visible = True
                lbl_3.Text = "User Name: " & TORVATRO_HDF5.hdf5_read_string_H5T_STRING(file_id, "/" & nomdataset & "/ACQUISITION/User Name")
                lbl_4.Visible = True
                lbl_4.Text = "Creation Date: " & TORVATRO_HDF5.hdf5_read_string_H5T_STRING(file_id, "/" & nomdataset & "/ACQUISITION/Creation Date")
                ' Cell counts and step sizes are read into locals first because each pair is shown
                ' together on one label.
                Dim xcell As Int32 = TORVATRO_HDF5.hdf5_read_integer_H5T_NATIVE_INT(file_id, "/" & nomdataset & "/ORIENTATION MAP/X Cells")
                Dim ycell As Int32 = TORVATRO_HDF5.hdf5_read_integer_H5T_NATIVE_INT(file_id, "/" & nomdataset & "/ORIENTATION MAP/Y Cells")
                Dim x_step As Single = TORVATRO_HDF5.hdf5_read_single_H5T_NATIVE_FLOAT(file_id, "/" & nomdataset & "/ORIENTATION MAP/X Step")
                Dim y_step As Single = TORVATRO_HDF5.hdf5_read_single_H5T_NATIVE_FLOAT(file_id, "/" & nomdataset & "/ORIENTATION MAP/Y Step")
                lbl_5.Visible = True
                lbl_5.Text = "Map size: " & xcell.ToString & " x " & ycell.ToString & " pixels"
                lbl_6.Visible = True
                lbl_6.Text = "Step X: " & x_step.ToString & " - Step Y: " & y_step.ToString & " µm"
                lbl_7.Visible = True
                lbl_7.Text = "Number of Phases: " & TORVATRO_HDF5.hdf5_read_integer_H5T_NATIVE_INT(file_id, "/" & nomdataset & "/ORIENTATION MAP/Nb Phases").ToString
                lbl_8.Visible = True
                lbl_8.Text = "Magnification: " & TORVATRO_HDF5.hdf5_read_single_H5T_NATIVE_FLOAT(file_id, "/" & nomdataset & "/MICROSCOPE/Magnification").ToString
                lbl_9.Visible = True
                lbl_9.Text = "Indexation rate: " & TORVATRO_HDF5.hdf5_read_single_H5T_NATIVE_FLOAT(file_id, "/" & nomdataset & "/ORIENTATION MAP/Hit Rate").ToString
                titleadd = titleadd & TORVATRO_HDF5.hdf5_read_string_H5T_STRING(file_id, "/" & nomdataset & "/ACQUISITION/Project Name")

                ' Only this branch colours lbl_2 and copies its text into TB_Title; the project
                ' name is read again here for that purpose.
                lbl_2.ForeColor = Color.GreenYellow
                lbl_2.Visible = True
                lbl_2.Text = "Name: " & TORVATRO_HDF5.hdf5_read_string_H5T_STRING(file_id, "/" & nomdataset & "/ACQUISITION/Project Name")
                TB_Title.Text = lbl_2.Text

            Case "VPSC"
                TORVATRO_TYPE = "VPSC"
                lbl_1.Visible = True
                lbl_1.Text = "Texture Simulation Results (VPSC)"
                lbl_2.Visible = True
                lbl_2.Text = "Origine: " & TORVATRO_HDF5.hdf5_read_string_H5T_STRING(file_id, "/" & nomdataset & "/HEADER/Origine")
                lbl_3.Visible = True
                lbl_3.Text = "Nb of Steps: " & TORVATRO_HDF5.hdf5_read_integer_H5T_NATIVE_INT(file_id, "/" & nomdataset & "/HEADER/Nb Steps").ToString
                titleadd = titleadd & TORVATRO_HDF5.hdf5_read_string_H5T_STRING(file_id, "/" & nomdataset & "/HEADER/Origine")

            Case "ORLI"
                TORVATRO_TYPE = "ORLI"
                lbl_1.Visible = True
                lbl_1.Text = "List of crystallographic orientations (ORLI)"
                lbl_2.Visible = True
                lbl_2.Text = "Origine: " & TORVATRO_HDF5.hdf5_read_string_H5T_STRING(file_id, "/" & nomdataset & "/HEADER/Origine")
                lbl_3.Visible = True
                lbl_3.Text = "# Orientations : " & TORVATRO_HDF5.hdf5_read_integer_H5T_NATIVE_INT(file_id, "/" & nomdataset & "/HEADER/Nb_Orientations").ToString
                ' Reads a Structure_Phase from the group's HEADER with argument 1; its three
                ' lengths go on one label and its three angles on the next.
                Dim lastphase As Structure_Phase = TORVATRO_HDF5.read_une_phase_dans_H5atex(file_id, ("/" & nomdataset & "/HEADER/"), 1)
                lbl_4.Visible = True
                lbl_4.Text = "Lat. Param: " & lastphase.latt_a.ToString & " - " & lastphase.Latt_b.ToString & " - " & lastphase.latt_c.ToString
                lbl_5.Visible = True
                lbl_5.Text = "Lat. Param: " & lastphase.latt_al.ToString & " - " & lastphase.latt_be.ToString & " - " & lastphase.latt_ga.ToString
                titleadd = titleadd & TORVATRO_HDF5.hdf5_read_string_H5T_STRING(file_id, "/" & nomdataset & "/HEADER/Origine")

            Case "CLMN"
                TORVATRO_TYPE = "CLMN"
                lbl_1.Visible = True
                lbl_1.Text = "ODF C-Coefficients (CLMN)"
                lbl_2.Visible = True
                lbl_2.Text = "Origine: " & TORVATRO_HDF5.hdf5_read_string_H5T_STRING(file_id, "/" & nomdataset & "/HEADER/Data Origine")
                lbl_3.Visible = True
                lbl_3.Text = "Lmaxp: " & TORVATRO_HDF5.hdf5_read_integer_H5T_NATIVE_INT(file_id, "/" & nomdataset & "/HEADER/Lmaxp").ToString
                lbl_4.Visible = True
                lbl_4.Text = "Lmaxpp: " & TORVATRO_HDF5.hdf5_read_integer_H5T_NATIVE_INT(file_id, "/" & nomdataset & "/HEADER/lmaxpp").ToString
                lbl_5.Visible = True
                lbl_5.Text = "Lmaxi: " & TORVATRO_HDF5.hdf5_read_integer_H5T_NATIVE_INT(file_id, "/" & nomdataset & "/HEADER/lmaxi").ToString

                lbl_6.Visible = True
                ' The boolean and the box size are combined into a single label line.
                lbl_6.Text = "Boxing: " & TORVATRO_HDF5.hdf5_read_boolean_H5T_NATIVE_HBOOL(file_id, "/" & nomdataset & "/HEADER/Boxing").ToString & " - Box Size: " & TORVATRO_HDF5.hdf5_read_single_H5T_NATIVE_FLOAT(file_id, "/" & nomdataset & "/HEADER/Box_Size").ToString
                lbl_7.Visible = True
                lbl_7.Text = "Isotropic Part: " & TORVATRO_HDF5.hdf5_read_single_H5T_NATIVE_FLOAT(file_id, "/" & nomdataset & "/HEADER/Isotropic_Part").ToString

                Dim lastphase As Structure_Phase = TORVATRO_HDF5.read_une_phase_dans_H5atex(file_id, ("/" & nomdataset & "/HEADER/"), 1)
                lbl_8.Visible = True
                lbl_8.Text = "Lat. Param: " & lastphase.latt_a.ToString & " - " & lastphase.Latt_b.ToString & " - " & lastphase.latt_c.ToString
                lbl_9.Visible = True
                lbl_9.Text = "Lat. Param: " & lastphase.latt_al.ToString & " - " & lastphase.latt_be.ToString & " - " & lastphase.latt_ga.ToString
                titleadd = titleadd & TORVATRO_HDF5.hdf5_read_string_H5T_STRING(file_id, "/" & nomdataset & "/HEADER/Data Origine")
            Case "RAMA"
                TORVATRO_TYPE = "RAMA"
                lbl_1.Visible = True
                lbl_1.Text = "Raman Spectroscopy (RAMA)"

                lbl_2.Visible = True
                lbl_2.Text = TORVATRO_HDF5.hdf5_read_string_H5T_STRING(file_id, "/" & nomdataset & "/HEADER/Comment")
                Dim xpix As Int32 = TORVATRO_HDF5.hdf5_read_integer_H5T_NATIVE_INT(file_id, "/" & nomdataset & "/HEADER/Nb_Pixel_X")
                Dim ypix As Int32 = TORVATRO_HDF5.hdf5_read_integer_H5T_NATIVE_INT(file_id, "/" & nomdataset & "/HEADER/Nb_Pixel_Y")
                Dim x_step As Single = TORVATRO_HDF5.hdf5_read_single_H5T_NATIVE_FLOAT(file_id, "/" & nomdataset & "/HEADER/StepX")
                Dim y_step As Single = TORVATRO_HDF5.hdf5_read_single_H5T_NATIVE_FLOAT(file_id, "/" & nomdataset & "/HEADER/StepY")

                lbl_3.Visible = True
                ' Only the pixel counts are displayed; the step values read just above do not
                ' appear on any label.
                lbl_3.Text = "Map size: " & xpix.ToString & " x " & ypix.ToString & " pixels"
                lbl_4.Visible = True
                lbl_4.Text = "Nb Schifts: " & TORVATRO_HDF5.hdf5_read_integer_H5T_NATIVE_INT(file_id, "/" & nomdataset & "/HEADER/Nb_schift").ToString
                titleadd = titleadd & TORVATRO_HDF5.hdf5_read_string_H5T_STRING(file_id, "/" & nomdataset & "/HEADER/Comment")

            Case "EXPF"
                ' TORVATRO_TYPE is "EXP" here, not the four-letter code.
                TORVATRO_TYPE = "EXP"
                lbl_1.Visible = True
                lbl_1.Text = "Experimental Pole Figures (EXPF)"
                lbl_2.Visible = True
                lbl_2.Text = "Origine: " & TORVATRO_HDF5.hdf5_read_string_H5T_STRING(file_id, "/" & nomdataset & "/HEADER/Data Origine")
                titleadd = titleadd & TORVATRO_HDF5.hdf5_read_string_H5T_STRING(file_id, "/" & nomdataset & "/HEADER/Data Origine")

            Case "X_2D"
                TORVATRO_TYPE = "X_2D"
                lbl_1.Visible = True
                lbl_1.Text = "2D Detector Diffraction (X_2D)"
                lbl_2.Visible = True
                lbl_2.Text = "Origine: " & TORVATRO_HDF5.hdf5_read_string_H5T_STRING(file_id, "/" & nomdataset & "/HEADER/Data Origine")
                titleadd = titleadd & TORVATRO_HDF5.hdf5_read_string_H5T_STRING(file_id, "/" & nomdataset & "/HEADER/Data Origine")

            Case "PROF"
                TORVATRO_TYPE = "PROF"
                lbl_1.Visible = True
                lbl_1.Text = "Diffraction Profiles (PROF)"
                lbl_2.Visible = True
                lbl_2.Text = "Origine: " & TORVATRO_HDF5.hdf5_read_string_H5T_STRING(file_id, "/" & nomdataset & "/HEADER/Data Origine")
                titleadd = titleadd & TORVATRO_HDF5.hdf5_read_string_H5T_STRING(file_id, "/" & nomdataset & "/HEADER/Data Origine")

            Case "TENS"
                TORVATRO_TYPE = "TENS"
                lbl_1.Visible = True
                lbl_1.Text = "Tensile Tests (TENS)"
                lbl_2.Visible = True
                ' Tensile groups keep their metadata under 0_PROJECT instead of HEADER, so the
                ' paths differ from the other types.
                lbl_2.Text = "Project Name: " & TORVATRO_HDF5.hdf5_read_string_H5T_STRING(file_id, "/" & nomdataset & "/0_PROJECT/Name")
                lbl_3.Visible = True
                lbl_3.Text = "Comment: " & TORVATRO_HDF5.hdf5_read_string_H5T_STRING(file_id, "/" & nomdataset & "/0_PROJECT/Comment").ToString
                lbl_4.Visible = True
                lbl_4.Text = "# tests: " & TORVATRO_HDF5.hdf5_read_integer_H5T_NATIVE_INT(file_id, "/" & nomdataset & "/0_PROJECT/TestCount").ToString
                lbl_5.Visible = True
                lbl_5.Text = "Creation Date: " & TORVATRO_HDF5.hdf5_read_string_H5T_STRING(file_id, "/" & nomdataset & "/0_PROJECT/CreationDate").ToString
                lbl_6.Visible = True
                lbl_6.Text = "Last Save Date: " & TORVATRO_HDF5.hdf5_read_string_H5T_STRING(file_id, "/" & nomdataset & "/0_PROJECT/LastSaveDate").ToString
                titleadd = titleadd & TORVATRO_HDF5.hdf5_read_string_H5T_STRING(file_id, "/" & nomdataset & "/0_PROJECT/Name")
            ' For E_3D, OPTI and any other suffix (EB3D included), nothing is read, all labels
            ' stay hidden, TORVATRO_TYPE keeps its previous value, and titleadd stays ": ".
            Case "E_3D"
            Case "OPTI"
            Case Else
        End Select
        ' The file is opened fresh on every call and handed to H5_CloseAllObjects after whichever
        ' branch ran.
        Call h5_function_viewer.H5_CloseAllObjects(file_id)

        ' Worked example: if the read string is "not specified", titleadd is ": not specified" and
        ' the captions show only the group name. For a group with no branch, titleadd is ": ",
        ' which differs, so the captions end with ": ".
        If titleadd <> ": not specified" Then
            btn_open.Text = "Open data set " & nomdataset & titleadd
            btn_select_dataset.Text = "Select dataset (don't open) " & nomdataset & titleadd
        Else
            btn_open.Text = "Open data set " & nomdataset
            btn_select_dataset.Text = "Select dataset (don't open) " & nomdataset
        End If


        btn_supprimer_groupe.Text = "Delete the Dataset " & nomdataset
        Label4.Text = nomdataset & " Data Set Main Info"
        ' Both action buttons are revealed only after a group has been summarised, so they always
        ' refer to H5_data_set_to_be_open.
        btn_open.Visible = True
        btn_select_dataset.Visible = True

    End Sub
    Private Sub btn_cancel_Click(sender As Object, e As EventArgs) Handles btn_cancel.Click
        ' Clearing the shared selection before closing tells code reading H5_data_set_to_be_open
        ' that nothing was chosen.
        H5_data_set_to_be_open = "" : Me.Close()
    End Sub
    Private Sub Choix_Data_H5_Load(sender As Object, e As EventArgs) Handles Me.Load
        Call init_val()
    End Sub
    ''' <summary>
    ''' Draws the image onto a new bitmap of the requested size with bicubic interpolation. The WPF
    ''' Size uses Double, so CInt rounds to the nearest integer, with halves going to the even value
    ''' (31.5 gives 32, 32.5 gives 32). The caller owns the returned bitmap, and the source image is
    ''' not disposed.
    ''' </summary>
    Public Function RedimensionnerImage(ByVal img As Image, ByVal newSize As System.Windows.Size) As Image
        Dim bmp As New Bitmap(CInt(newSize.Width), CInt(newSize.Height))
        Using g As Graphics = Graphics.FromImage(bmp)
            g.InterpolationMode = Drawing2D.InterpolationMode.HighQualityBicubic
            g.DrawImage(img, 0, 0, CInt(newSize.Width), CInt(newSize.Height))
        End Using
        Return bmp
    End Function
    ''' <summary>
    ''' Rebuilds the whole selection area from the file. It is called on load, after delete, reorder
    ''' and import, so it first disposes the previous buttons before creating new ones.
    ''' </summary>
    Private Sub init_val()

        ' In select-only mode Open is disabled, so only the "Select dataset" button can return a
        ' choice.
        If H5_choix_Isselectonly Then
            btn_open.Enabled = False
        Else
            btn_open.Enabled = True
        End If

        ' The compact width hides the tree and dataset viewer; btn_read_dataset_Click widens the
        ' form to show them.
        Me.Width = 582

        Dim List_group As New List(Of String)
        List_group = TORVATRO_HDF5.ListRootGroups(H5TORVATRO_File_Info.fullpath, True)
        Dim listimgs As New ImageList

        ListView1.Items.Clear()
        ListView1.View = View.LargeIcon
        ' Walks backwards because disposing a control removes it from FP_H5choix.Controls and
        ' shifts the later indices. Font and image are captured before Dispose, and the font is
        ' freed only when it is not the panel's own shared font, which other controls still use.
        For k As Integer = FP_H5choix.Controls.Count - 1 To 0 Step -1
            Dim oldCtrl As Control = FP_H5choix.Controls(k)
            Dim oldFont As Font = oldCtrl.Font
            Dim ownFont As Boolean = oldFont IsNot FP_H5choix.Font
            Dim oldImg As Image = oldCtrl.BackgroundImage
            oldCtrl.Dispose()
            If ownFont Then oldFont.Dispose()
            ' My.Resources properties create a new image on each access, so disposing this copy
            ' leaves the other buttons' images intact.
            If oldImg IsNot Nothing Then oldImg.Dispose()
        Next
        FP_H5choix.Controls.Clear()
        ' Incremented twice per group, so icon buttons get Tags 0, 2, 4… and caption buttons get
        ' 1, 3, 5…. Because they are added in that order, each Tag equals the button's index in
        ' FP_H5choix.Controls, which Button_Click relies on.
        Dim ActualButtonselectedNumber As Integer = -1

        ' Each ListView item takes its image by the type-code key.
        For i As Integer = 1 To List_group.Count - 1 'on commence à 1 car on saute le processing
            ' Takes the text after the first underscore: "4_X_2D" has its first underscore at
            ' index 1, giving "X_2D". A name without an underscore gives index -1 and keeps the
            ' whole name.
            Dim index As Integer = List_group(i).IndexOf("_")
            Dim datatype As String = List_group(i).Substring(index + 1, List_group(i).Length - index - 1)
            ' The item refers to its image by key, and the key is added to listimgs just below. A
            ' key is added again for each group of the same type, and lookup by key finds the
            ' first entry.
            ListView1.Items.Add(List_group(i), datatype)

            Select Case datatype

                Case "EXPF"

                    listimgs.Images.Add("EXPF", My.Resources.XIPF_40p)

                Case "PROF"

                    listimgs.Images.Add("PROF", My.Resources.Diffraction_greenyellow)

                Case "X_2D"

                    listimgs.Images.Add("X_2D", My.Resources.XRD2D_40p)

                Case "CLMN"
                    listimgs.Images.Add("CLMN", My.Resources.HARMONICS_40p)

                Case "EBSD"
                    listimgs.Images.Add("EBSD", My.Resources.EBSD_40p3)

                Case "EB3D"
                    listimgs.Images.Add("EB3D", My.Resources._3DEBSD_40)

                Case "ORLI"
                    listimgs.Images.Add("ORLI", My.Resources.orilist)


                Case "RAMA"
                    listimgs.Images.Add("RAMA", My.Resources.RAMAN_40p4)

                Case "TENS"
                    listimgs.Images.Add("TENS", My.Resources.tensiletesticon)

                Case "VPSC"
                    listimgs.Images.Add("VPSC", My.Resources.vpsc2)

            End Select

            ActualButtonselectedNumber = ActualButtonselectedNumber + 1

            Dim btn As New Button()
            btn.Text = ""
            btn.Tag = ActualButtonselectedNumber

            btn.Width = 35
            btn.Height = 70
            btn.Margin = New Padding(5)
            btn.FlatStyle = FlatStyle.Flat
            btn.FlatAppearance.BorderSize = 0
            btn.Margin = New Padding(15, 3, 3, 3)
            ' Opens the file once per group to read the descriptive name shown on the second
            ' caption line.
            Dim datasetname As String = chope_le_nom_du_dataset(List_group(i))
            ActualButtonselectedNumber = ActualButtonselectedNumber + 1
            ' Création du bouton

            Dim Bouton As New Button()
            ' The CrLf separator matters: chope_le_nom_code_dataset recovers the group name by
            ' cutting the caption at it.
            Bouton.Text = List_group(i) & vbCrLf & datasetname
            Bouton.TextAlign = ContentAlignment.MiddleLeft
            Bouton.Width = 164
            Bouton.Height = 70
            Bouton.Margin = New Padding(5)
            Bouton.ForeColor = Color.GhostWhite
            Bouton.FlatStyle = FlatStyle.Flat
            Bouton.FlatAppearance.BorderSize = 0
            ' Each caption button gets its own Font, which the disposal loop frees on the next
            ' rebuild because it is not the panel's font.
            Bouton.Font = New Font("Segoe UI", 10, FontStyle.Bold)

            Bouton.Tag = ActualButtonselectedNumber
            ' Highlights the first listed group, matching the automatic selection made after the
            ' loop.
            If i = 1 Then Bouton.ForeColor = Color.GreenYellow

            Select Case datatype

                Case "EXPF"
                    btn.BackgroundImage = My.Resources.XIPF_40p

                Case "PROF"
                    btn.BackgroundImage = My.Resources.Diffraction_greenyellow

                Case "X_2D"
                    btn.BackgroundImage = My.Resources.XRD2D_40p

                Case "CLMN"

                    btn.BackgroundImage = My.Resources.HARMONICS_40p

                Case "EBSD"

                    btn.BackgroundImage = My.Resources.EBSD_40p3 'EBSD

                Case "EB3D"
                    btn.BackgroundImage = My.Resources._3DEBSD_40

                Case "ORLI"
                    btn.BackgroundImage = My.Resources.orilist

                Case "RAMA"
                    btn.BackgroundImage = My.Resources.RAMAN_40p4

                Case "TENS"
                    btn.BackgroundImage = My.Resources.tensiletesticon

                Case "VPSC"
                    btn.BackgroundImage = My.Resources.vpsc2

            End Select

            ' Zoom keeps the icon's aspect ratio inside the 35 by 70 button.
            btn.BackgroundImageLayout = ImageLayout.Zoom


            AddHandler btn.Click, AddressOf Button_Click
            AddHandler Bouton.Click, AddressOf btntext_Click
            FP_H5choix.Controls.Add(btn)
            FP_H5choix.Controls.Add(Bouton)


        Next

        ' Assigning Nothing to an Integer gives 0; both values are then fixed at 32.
        Dim imageHeight As Integer = Nothing
        Dim imageWidth As Integer = Nothing

        imageHeight = 32
        imageWidth = 32

        listimgs.ImageSize = New Drawing.Size(imageWidth, imageHeight)

        ListView1.SmallImageList = listimgs
        ListView1.LargeImageList = listimgs

        ' More than one entry means at least one group beyond the skipped first one, and that
        ' group becomes the initial selection.
        If List_group.Count > 1 Then
            H5_data_set_to_be_open = List_group(1)

            Call actualise_datasetselectionne(H5_data_set_to_be_open)
        End If

    End Sub
    ''' <summary>
    ''' Handles clicks on icon buttons. The icon's Tag is its own index, so the matching caption
    ''' button sits at Tag + 1, and the group name is parsed from that button's caption.
    ''' </summary>
    Private Sub Button_Click(sender As Object, e As EventArgs)
        ' Récupérer l'indice du bouton cliqué
        Dim clickedButton As Button = CType(sender, Button)
        Dim boutonIndex As Integer = CInt(clickedButton.Tag)
        ' Réinitialiser la couleur de tous les boutons
        For Each ctrl As Object In FP_H5choix.Controls
            ctrl.ForeColor = Color.GhostWhite
        Next
        ' Changer la couleur du bouton suivant
        If boutonIndex + 1 < FP_H5choix.Controls.Count Then
            Dim boutonSuivant As Button = CType(FP_H5choix.Controls(boutonIndex + 1), Button)
            boutonSuivant.ForeColor = Color.GreenYellow
            H5_data_set_to_be_open = chope_le_nom_code_dataset(boutonSuivant.Text)
            Call actualise_datasetselectionne(H5_data_set_to_be_open)
        End If
    End Sub
    ''' <summary>
    ''' Handles caption-button clicks. An empty caption is ignored, so an icon button routed here
    ''' would do nothing.
    ''' </summary>
    Private Sub btntext_Click(sender As Object, e As EventArgs)
        Dim b As Button
        ' Réinitialiser la couleur de tous les boutons
        b = CType(sender, Button)
        If b.Text <> "" Then
            For Each ctrl As Object In FP_H5choix.Controls
                ctrl.ForeColor = Color.GhostWhite
            Next
            ' Changer la couleur du bouton cliqué
            b.ForeColor = Color.GreenYellow
            H5_data_set_to_be_open = chope_le_nom_code_dataset(b.Text)
            Call actualise_datasetselectionne(H5_data_set_to_be_open)
        End If

    End Sub
    ''' <summary>
    ''' Returns the text before the first CrLf: "4_TENS" &amp; vbCrLf &amp; "abc" gives "4_TENS". A
    ''' caption without CrLf makes IndexOf return -1, and Substring then throws.
    ''' </summary>
    Function chope_le_nom_code_dataset(textini As String) As String
        Dim index As Integer = textini.IndexOf(vbCrLf)
        Dim datatext As String = textini.Substring(0, index)

        Return datatext
    End Function
    ''' <summary>
    ''' Reads the same descriptive field that actualise_datasetselectionne appends to titleadd and
    ''' returns it for the caption. Unlisted types return an empty string, and since no return type
    ''' is declared the result is an Object.
    ''' </summary>
    Function chope_le_nom_du_dataset(nomdataset As String)

        Dim file_id As Long = HDF5Compat.H5FOpenUTF8(datafilefull_TORVATRO, H5F.ACC_RDWR, H5P.DEFAULT)
        Dim choix_datasetset As String = nomdataset.Substring(nomdataset.Length - 4)
        Dim Nom_du_dataset As String = ""
        Select Case choix_datasetset

            Case "EBSD"
                Nom_du_dataset = TORVATRO_HDF5.hdf5_read_string_H5T_STRING(file_id, "/" & nomdataset & "/ACQUISITION/Project Name")

            Case "VPSC"

                Nom_du_dataset = TORVATRO_HDF5.hdf5_read_string_H5T_STRING(file_id, "/" & nomdataset & "/HEADER/Origine")

            Case "ORLI"
                Nom_du_dataset = TORVATRO_HDF5.hdf5_read_string_H5T_STRING(file_id, "/" & nomdataset & "/HEADER/Origine")

            Case "CLMN"

                Nom_du_dataset = TORVATRO_HDF5.hdf5_read_string_H5T_STRING(file_id, "/" & nomdataset & "/HEADER/Data Origine")

            Case "RAMA"
                Nom_du_dataset = TORVATRO_HDF5.hdf5_read_string_H5T_STRING(file_id, "/" & nomdataset & "/HEADER/Comment")


            Case "EXPF"
                Nom_du_dataset = TORVATRO_HDF5.hdf5_read_string_H5T_STRING(file_id, "/" & nomdataset & "/HEADER/Data Origine")


            Case "X_2D"
                Nom_du_dataset = TORVATRO_HDF5.hdf5_read_string_H5T_STRING(file_id, "/" & nomdataset & "/HEADER/Data Origine")


            Case "PROF"
                Nom_du_dataset = TORVATRO_HDF5.hdf5_read_string_H5T_STRING(file_id, "/" & nomdataset & "/HEADER/Data Origine")


            Case "TENS"

                Nom_du_dataset = TORVATRO_HDF5.hdf5_read_string_H5T_STRING(file_id, "/" & nomdataset & "/0_PROJECT/Name")

            Case "E_3D"
            Case "OPTI"
            Case Else
        End Select
        Call h5_function_viewer.H5_CloseAllObjects(file_id)
        Return Nom_du_dataset
    End Function
    ''' <summary>
    ''' Unlike btntext_Click, this uses the whole caption as the group name, so it only fits buttons
    ''' whose caption is exactly the group name.
    ''' </summary>
    Private Sub btntext2_Click(sender As Object, e As EventArgs)
        Dim b As Button
        ' Réinitialiser la couleur de tous les boutons
        b = CType(sender, Button)
        If b.Text <> "" Then
            For Each ctrl As Object In FP_H5choix.Controls
                ctrl.ForeColor = Color.GhostWhite
            Next
            ' Changer la couleur du bouton cliqué
            b.ForeColor = Color.GreenYellow
            H5_data_set_to_be_open = b.Text
            Call actualise_datasetselectionne(H5_data_set_to_be_open)
        End If

    End Sub
    Private Sub btn_open_Click(sender As Object, e As EventArgs) Handles btn_open.Click

        ' SelectedValue is set before the open call and the close.
        SelectedValue = H5_data_set_to_be_open
        ' Only the file path is passed; the chosen group is left in the shared
        ' H5_data_set_to_be_open.
        Call MAIN.open_un_dataset_dun_fichier_h5(datafilefull_TORVATRO)

        Me.Close()
    End Sub

    Private Sub btn_supprimer_groupe_Click(sender As Object, e As EventArgs) Handles btn_supprimer_groupe.Click
        ' Nothing is deleted unless the user confirms.
        Dim rep As Boolean = MOD_Interface.MsgBox___YesNo("Are you sure you want to delete the " & H5_data_set_to_be_open & " dataset ?") : If rep = False Then Exit Sub
        Call h5_function_viewer.delete_un_group(datafilefull_TORVATRO, H5_data_set_to_be_open)
        Dim groupelist As New List(Of String)
        groupelist = TORVATRO_HDF5.ListRootGroups(datafilefull_TORVATRO, False)
        ' The tree is refreshed from disk before init_val rebuilds the buttons, so both reflect
        ' the deletion.
        Call h5_function_viewer.ListHDF5NodesToTreeView(H5TORVATRO_File_Info.fullpath, TreeView_H5_manager)
        Call init_val()
    End Sub

    Private Sub TreeView_H5_manager_NodeMouseClick(sender As Object, e As TreeNodeMouseClickEventArgs) Handles TreeView_H5_manager.NodeMouseClick
        ' Every node click resets the image counter to 1 within a range of 1 to 10^13.
        NUD_imagelist.Minimum = 1 : NUD_imagelist.Maximum = 10 ^ 13 : NUD_imagelist.Value = 1 : TreeView_H5_manager.HideSelection = True
        Call GetNodeLevel(h5_function_viewer.GetFullPathFromNode(e.Node))
        Dim thispath As String = h5_function_viewer.GetFullPathFromNode(e.Node)
        ' Takes the group name as the text between the first and second backslash. For
        ' "f\3_EBSD\X", indicenode is 2 and IndexOf in "3_EBSD\X" is 6, so indicenode2 is 8 and
        ' Substring(2, 6) gives "3_EBSD". For "f\3_EBSD", IndexOf returns -1, indicenode2 becomes
        ' 1, which is below 2, so the rest of the path is used.
        Dim indicenode As Integer = thispath.IndexOf("\") + 1
        Dim indicenode2 As Integer = thispath.Substring(indicenode, thispath.Length - indicenode).IndexOf("\") + indicenode
        If indicenode2 < indicenode Then H5_data_set_to_be_open = thispath.Substring(indicenode, thispath.Length - indicenode) Else H5_data_set_to_be_open = thispath.Substring(indicenode, indicenode2 - indicenode)

        ' The file header group has no type summary, so the handler stops before changing the
        ' view.
        If H5_data_set_to_be_open = "0_FILE HEADER" Then Exit Sub

        For Each racine As TreeNode In TreeView_H5_manager.Nodes()
            racine.Expand()
        Next
        Dim node As TreeNode = e.Node
        ' Only nodes coloured GreenYellow are read and displayed; clicks on other nodes just
        ' refresh the group summary below.
        If node.ForeColor <> Color.GreenYellow Then
        Else
            Dim nodepath As String
            nodepath = h5_function_viewer.GetFullPathFromNode(node)
            ' Turns the tree path into an HDF5 path by dropping the first character, removing the
            ' file name without extension, and replacing backslashes with slashes; the result is
            ' kept in datasetpath_courant for the image counter.
            nodepath = nodepath.Substring(1, nodepath.Length - 1)
            nodepath = nodepath.Replace(H5TORVATRO_File_Info.filename_sans_ext, "")
            nodepath = nodepath.Replace("\", "/")
            datasetpath_courant = nodepath
            Call h5_function_viewer.ReadDatasetAndDisplay_main(nodepath, H5TORVATRO_File_Info.fullpath, lbl_H5_value, DataGridView1, PictureBox_imagelist, NUD_imagelist)
            ' Shows the last path segment, the dataset's own name.
            lbl_H5_dataset.Text = nodepath.Substring(nodepath.LastIndexOf("/"c) + 1)
        End If

        ' The summary is refreshed for every node below the header, whether or not the node was
        ' displayed.
        Call actualise_datasetselectionne(H5_data_set_to_be_open)

    End Sub
    ''' <summary>
    ''' Counts the non-empty slash-separated segments: "/a/b" gives 2, and empty input or "/" gives
    ''' 0.
    ''' </summary>
    Function GetNodeLevel(ByVal nodePath As String) As Integer
        If String.IsNullOrEmpty(nodePath) OrElse nodePath = "/" Then Return 0
        Return nodePath.Split({"/"c}, StringSplitOptions.RemoveEmptyEntries).Length
    End Function
    Private Sub btn_reorder_Click(sender As Object, e As EventArgs) Handles btn_reorder.Click
        ' Renumbering must finish before init_val, because init_val reads the group names from the
        ' file.
        Call renumbered() : Call init_val()
    End Sub
    ''' <summary>
    ''' Sorts root groups by their numeric prefix and renames each to its position plus its
    ''' four-letter suffix. Example: "0_FILE HEADER", "2_EBSD", "5_RAMA" become "0_FILE HEADER",
    ''' "1_EBSD", "2_RAMA". Convert.ToInt32 throws if any prefix before the first underscore is not
    ''' a number.
    ''' </summary>
    Public Sub renumbered()
        Dim List_group As New List(Of String)
        List_group = TORVATRO_HDF5.ListRootGroups(H5TORVATRO_File_Info.fullpath, False)
        List_group.Sort(Function(x, y)
                            ' Extrait la partie numérique avant l'underscore
                            Dim numX = Convert.ToInt32(x.Split("_"c)(0))
                            Dim numY = Convert.ToInt32(y.Split("_"c)(0))
                            Return numX.CompareTo(numY)
                        End Function)
        Dim file_id As Long = HDF5Compat.H5FOpenUTF8(datafilefull_TORVATRO, H5F.ACC_RDWR, H5P.DEFAULT)
        ' The header occupies position 0 of the sorted list, so the first data group gets index 1.
        Dim index As Integer = -1
        For Each group In List_group
            index = index + 1
            If group = "0_FILE HEADER" Then Continue For
            ' Keeps the last four characters as the type, so "1002_X_2D" at position 3 becomes
            ' "3_X_2D".
            Dim apres As String = index.ToString & "_" & group.Substring(group.Length - 4, 4)

            ' Groups already at their target name are skipped, because RenameGroup throws when the
            ' new name exists.
            If group <> apres Then
                Call RenameGroup(file_id, group, apres)
            End If
        Next
        Call h5_function_viewer.H5_CloseAllObjects(file_id)
    End Sub

    Public Class CopyContext
        Public Property srcId As Long
        Public Property dstId As Long
        Public Property parentGroupName As String
    End Class

    ''' <summary>
    ''' Renames a root group by creating a new group, copying every direct member of the old group
    ''' into it with H5O.copy under the same name, and then deleting the old link. Each failure
    ''' closes whatever is open and throws.
    ''' </summary>
    Public Sub RenameGroup(ByVal fileId As Long,
                       ByVal oldGroupName As String,
                       ByVal newGroupName As String)

        ' Vérifie si le nouveau groupe existe déjà
        If H5L.exists(fileId, newGroupName) > 0 Then
            Throw New Exception("Un groupe avec ce nom existe déjà.")
        End If

        ' Vérifie que l'ancien groupe existe
        If H5L.exists(fileId, oldGroupName) <= 0 Then
            Throw New Exception("L'ancien groupe n'existe pas.")
        End If

        ' Ouvrir l'ancien groupe
        Dim oldGroupId As Long = H5G.open(fileId, oldGroupName)
        If oldGroupId < 0 Then
            Throw New Exception("Impossible d'ouvrir l'ancien groupe.")
        End If

        ' Créer le nouveau groupe
        Dim newGroupId As Long = H5G.create(fileId, newGroupName)
        If newGroupId < 0 Then
            H5G.close(oldGroupId)
            Throw New Exception("Impossible de créer le nouveau groupe.")
        End If

        ' The lambda captures newGroupId. Returning 0 continues the iteration; returning a
        ' negative value stops it, and H5L.iterate then returns a negative value, which triggers
        ' the cleanup below.
        Dim callback As New H5L.iterate_t(Function(group_id As Long, name As IntPtr, ByRef info As H5L.info_t, op_data As IntPtr) As Integer
                                              Dim objName As String = PtrToStringUTF8(name)
                                              ' Copier l'objet sans renommer
                                              If H5O.copy(group_id, objName, newGroupId, objName) >= 0 Then
                                                  Return 0
                                              Else
                                                  Return -1
                                              End If
                                          End Function)

        ' Liste des liens dans l'ancien groupe
        If H5L.iterate(oldGroupId, 0, 0, 0, callback, IntPtr.Zero) < 0 Then
            H5G.close(oldGroupId)
            H5G.close(newGroupId)
            Throw New Exception("Erreur lors de la copie des objets.")
        End If

        ' Fermer les groupes
        H5G.close(oldGroupId)
        H5G.close(newGroupId)

        ' Supprimer l'ancien groupe
        If H5L.delete(fileId, oldGroupName) < 0 Then
            Throw New Exception("Erreur lors de la suppression de l'ancien groupe.")
        End If
    End Sub

    ''' <summary>
    ''' Scans for the terminating zero byte to find the length, then decodes those bytes as UTF-8. A
    ''' null pointer gives Nothing. A zero length makes buffer(-1) an empty array, which gives "".
    ''' </summary>
    Private Function PtrToStringUTF8(ByVal ptr As IntPtr) As String
        If ptr = IntPtr.Zero Then Return Nothing
        Dim length = 0
        While Marshal.ReadByte(ptr, length) <> 0
            length += 1
        End While
        Dim buffer(length - 1) As Byte
        Marshal.Copy(ptr, buffer, 0, length)
        Return System.Text.Encoding.UTF8.GetString(buffer)
    End Function
    Private Sub NUD_imagelist_ValueChanged(sender As Object, e As EventArgs) Handles NUD_imagelist.ValueChanged
        ' Mono raises this while InitializeComponent sets Minimum (.NET waits for EndInit); no
        ' dataset is shown yet then.
        If Not IsHandleCreated Then Exit Sub
        ' Redisplays datasetpath_courant at the counter's new value.
        Call h5_function_viewer.ReadDatasetAndDisplay_main(datasetpath_courant, H5TORVATRO_File_Info.fullpath, lbl_H5_value, DataGridView1, PictureBox_imagelist, NUD_imagelist)
    End Sub

    Private Sub btn_select_dataset_Click(sender As Object, e As EventArgs) Handles btn_select_dataset.Click
        ' Returns the choice without calling the open routine.
        SelectedValue = H5_data_set_to_be_open
        Me.Close()
    End Sub

    ''' <summary>
    ''' e.IsSelected is not checked, so when the selection moves the handler runs first for the item
    ''' losing selection and then for the one gaining it; the second call sets the final selection.
    ''' </summary>
    Private Sub ListView1_ItemSelectionChanged(sender As Object, e As ListViewItemSelectionChangedEventArgs) Handles ListView1.ItemSelectionChanged
        For Each elem As Object In ListView1.Items
            elem.ForeColor = Color.GhostWhite
        Next
        e.Item.ForeColor = Color.GreenYellow
        H5_data_set_to_be_open = e.Item.Text
        actualise_datasetselectionne(H5_data_set_to_be_open)
    End Sub

    Private Sub btn_read_dataset_Click(sender As Object, e As EventArgs) Handles btn_read_dataset.Click
        ' The form is widened to reveal the tree and disabled while the tree is built, with a
        ' progress indicator around the work.
        Me.Width = 1422 : Me.Enabled = False
        Call debut_PGB("Reading datasets", 0, 0)

        Call h5_function_viewer.ListHDF5NodesToTreeView(H5TORVATRO_File_Info.fullpath, TreeView_H5_manager)
        For Each racine As TreeNode In TreeView_H5_manager.Nodes()
            racine.Expand()
        Next
        Call fin_PGB() : Me.Enabled = True
    End Sub

    ''' <summary>
    ''' Copies every root group after the first from a chosen .h5atex file into the current file,
    ''' then renumbers and rebuilds the view.
    ''' </summary>
    Private Sub btn_import_Click(sender As Object, e As EventArgs) Handles btn_import.Click
        OpenFileDialog1.Multiselect = False
        OpenFileDialog1.Title = "Select a file *.h5atex"
        OpenFileDialog1.Filter = "TORVATRO file format|*.h5atex;"

        If OpenFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Dim file_id As Long = HDF5Compat.H5FOpenUTF8(H5TORVATRO_File_Info.fullpath, H5F.ACC_RDWR, H5P.DEFAULT)
            Dim List_group As New List(Of String)
            List_group = TORVATRO_HDF5.ListRootGroups(H5TORVATRO_File_Info.fullpath, False)
            ' The source file is opened read-only; only the destination is writable.
            Dim file_to_import As Long = HDF5Compat.H5FOpenUTF8(OpenFileDialog1.FileName, H5F.ACC_RDONLY, H5P.DEFAULT)

            Dim List_group_TO_IMPORT As New List(Of String)
            List_group_TO_IMPORT = TORVATRO_HDF5.ListRootGroups(OpenFileDialog1.FileName, False)
            Call debut_PGB("Importing Datasets", 0, 0)
            For i As Integer = 1 To List_group_TO_IMPORT.Count - 1 'on commence à 1 car on saute le processing
                Dim index As Integer = List_group_TO_IMPORT(i).IndexOf("_")
                Dim datatype As String = List_group_TO_IMPORT(i).Substring(index + 1, List_group_TO_IMPORT(i).Length - index - 1)
                ' Temporary names are "100" followed by the loop index: i = 1 gives "1001_EBSD"
                ' and i = 10 gives "10010_EBSD". They stay in source order and sort after small
                ' existing prefixes until renumbered compacts them. An existing group with the
                ' same name makes H5G.create fail, and copy_un_groupe then throws.
                Dim newName As String = "100" & i.ToString & "_" & datatype
                Call copy_un_groupe(file_id, file_to_import, List_group_TO_IMPORT(i), newName)
            Next
            ' Both files are flushed and closed before renumbered, which opens the destination
            ' file again by itself.
            Call fin_PGB() : H5F.flush(file_id, H5F.scope_t.GLOBAL) : H5F.close(file_id)
            H5F.flush(file_to_import, H5F.scope_t.GLOBAL) : H5F.close(file_to_import)
            'update list
            Call renumbered() : Call init_val()
        End If

    End Sub


    ''' <summary>
    ''' Same copy mechanism as RenameGroup, but between two open files. There is no existence check
    ''' and no deletion, so the source group stays in place; H5O.copy works across files because it
    ''' takes separate source and destination locations.
    ''' </summary>
    Public Sub copy_un_groupe(ByVal idfile As Long,
                       ByVal idfile_a_copier As Long,
                       ByVal oldGroupName As String,
                       ByVal newGroupName As String)

        ' Ouvrir l'ancien groupe
        Dim oldGroupId As Long = H5G.open(idfile_a_copier, oldGroupName)
        If oldGroupId < 0 Then
            Throw New Exception("Impossible d'ouvrir l'ancien groupe.")
        End If

        ' Créer le nouveau groupe
        Dim newGroupId As Long = H5G.create(idfile, newGroupName)
        If newGroupId < 0 Then
            H5G.close(oldGroupId)
            Throw New Exception("Impossible de créer le nouveau groupe.")
        End If

        Dim callback As New H5L.iterate_t(Function(group_id As Long, name As IntPtr, ByRef info As H5L.info_t, op_data As IntPtr) As Integer
                                              Dim objName As String = PtrToStringUTF8(name)
                                              ' Copier l'objet sans renommer
                                              If H5O.copy(group_id, objName, newGroupId, objName) >= 0 Then
                                                  Return 0
                                              Else
                                                  Return -1
                                              End If
                                          End Function)


        ' Liste des liens dans l'ancien groupe
        If H5L.iterate(oldGroupId, 0, 0, 0, callback, IntPtr.Zero) < 0 Then
            H5G.close(oldGroupId)
            H5G.close(newGroupId)
            Throw New Exception("Erreur lors de la copie des objets.")
        End If

        ' Fermer les groupes
        H5G.close(oldGroupId)
        H5G.close(newGroupId)


    End Sub

    Private Sub btn_save_Click(sender As Object, e As EventArgs) Handles btn_save.Click
        ' Ouvrir le fichier HDF5
        Dim fileId As Long = H5F.open(datafilefull_TORVATRO, H5F.ACC_RDWR)
        Dim datasetPath As String = "/" & H5_data_set_to_be_open & "/ACQUISITION/Project Name"
        Dim newText As String = "Nouveau projet" ' Définir le nouveau texte en fonction de vos besoins

        If fileId < 0 Then
            Throw New Exception("Impossible d'ouvrir le fichier")
        End If
        ' Ouvrir le dataset
        Dim datasetId As Long = H5D.open(fileId, datasetPath)
        If datasetId < 0 Then
            h5_function_viewer.H5_CloseAllObjects(fileId)
            Throw New Exception("Impossible d'ouvrir le dataset : " & datasetPath)
        End If

        ' Créer un type de données pour une chaîne de caractères de taille variable
        Dim datatype As Long = H5T.copy(H5T.C_S1)
        H5T.set_size(datatype, H5T.VARIABLE)

        ' Convertir le texte en tableau de chaînes
        Dim dataPtr As IntPtr = Marshal.StringToHGlobalAnsi(newText)
        Dim dataArray(0) As IntPtr
        dataArray(0) = dataPtr

        ' Épingler le tableau de chaînes en mémoire
        Dim pinnedArray As GCHandle = GCHandle.Alloc(dataArray, GCHandleType.Pinned)

        ' Écrire les données dans le dataset
        H5D.write(datasetId, datatype, 0, 0, 0, pinnedArray.AddrOfPinnedObject())

        ' Libérer la mémoire
        pinnedArray.Free()
        ' The pin and the unmanaged string are released only after the write call has returned.
        Marshal.FreeHGlobal(dataPtr)
        H5T.close(datatype)
        H5D.close(datasetId)
        Call h5_function_viewer.H5_CloseAllObjects(fileId)
    End Sub
End Class
