' Sets up the main landing form and opens a TORVATRO HDF5 file. easteregg restyles the side menu
' on some fixed calendar days. initcontrol sizes the form to the primary screen, collapses the
' menu sections and fills the cluster color palette. OPEN_H5TORVATRO_FILE reads the file header
' into the Choix_Data_H5 labels, derives the file name fields, and then picks a dataset: directly
' when the file holds one, from the ledataset argument, or from the Choix_Data_H5 dialog. The
' results go into shared fields such as H5_data_set_to_be_open and TORVATRO_TYPE. The header is
' read before any dataset choice, so the chooser dialog already shows it.
Imports TORVATRO.TORVATRO_HDF5
Imports TORVATRO.Filters_functions
Imports TORVATRO.Module_BandMapping_ProcessXY
Imports TORVATRO.Module_IART
Imports TORVATRO.Module_TKD
Imports TORVATRO.Module_Trace_Detection
Imports TORVATRO.Module_unfolding_dynamicCalibration
Imports TORVATRO.Module_unfolding_Matrix
Imports TORVATRO.MOD_Materials
Imports NationalInstruments.DAQmx

Imports System.Drawing.Drawing2D
Imports System.IO.Compression
Imports System.Net.NetworkInformation
Imports System.Runtime.InteropServices
Imports System.Security.Policy
Imports System.Windows.Forms.Integration
Imports Accord.Math
Imports Accord.Math.Geometry
Imports Accord.Statistics.Kernels
Imports NationalInstruments.Analysis
Imports OpenTK
Imports Point = System.Drawing.Point
Imports WpfControlLibrary3D

Partial Public Class MAIN
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Compares today's day and month with a fixed list of keys. On a match it sets the label text
    ''' and the background image, and raises a flag. The flag then strips colors and borders from
    ''' the menu controls so the image shows through.
    ''' </summary>
    Private Sub easteregg()

        ' The "dd MM" format puts the day first and the month second, each as two digits with a
        ' leading zero. The Case keys below must use that same order, or they never match.
        Dim thedate As String = Date.Now.ToString("dd MM")
        Dim themonth As String = Date.Now.ToString("MM")
        Dim theday As String = Date.Now.ToString("dd")

        Select Case themonth
            Case "01"
                Dim messagestr As String = "January " & theday & " - "
            Case "02"
                Dim messagestr As String = "February " & theday & " - "
            Case "03"
                Dim messagestr As String = "March " & theday & " - "
            Case "04"
                Dim messagestr As String = "April " & theday & " - "
            Case "05"
                Dim messagestr As String = "May " & theday & " - "
            Case "06"
                Dim messagestr As String = "June " & theday & " - "
            Case "07"
                Dim messagestr As String = "July " & theday & " - "
            Case "08"
                Dim messagestr As String = "August " & theday & " - "
            Case "09"
                Dim messagestr As String = "September " & theday & " - "
            Case "10"
                Dim messagestr As String = "October " & theday & " - "
            Case "11"
                Dim messagestr As String = "November " & theday & " - "
            Case "12"
                Dim messagestr As String = "December " & theday & " - "
        End Select

        ' Stays False on any day that is not listed, so the form keeps its normal look.
        Dim boolean_randomise_day As Boolean = False
        Select Case thedate
            Case "04 02"
                lbl_Analysis_tools.Text = "International Day of Human Fraternity"
                Me.BackgroundImage = My.Resources.EEGS_DAY_FRATERNITY 'frateenite
                boolean_randomise_day = True
            Case "11 02"
                lbl_Analysis_tools.Text = "World Women and Girls in Science Day"
                Me.BackgroundImage = My.Resources.EEGS_DAY_WOMEN_SCIENCE 'WOMEN IN SCIENCE
                boolean_randomise_day = True

            Case "08 03"
                lbl_Analysis_tools.Text = "International Women's Day"
                Me.BackgroundImage = My.Resources.EEGS_DAY_WOMEN 'WOMEN
                boolean_randomise_day = True
            Case "22 03"
                lbl_Analysis_tools.Text = "World Water Day"
                Me.BackgroundImage = My.Resources.EEGS_DAY_WATER 'WATER
                boolean_randomise_day = True
            Case "22 04"
                lbl_Analysis_tools.Text = "Earth Day"
                Me.BackgroundImage = My.Resources.EEGS_DAY_EARTH 'EARTH
                boolean_randomise_day = True
            Case "05 06"
                lbl_Analysis_tools.Text = "World Environment Day"
                Me.BackgroundImage = My.Resources.EEGS_DAY_ENVIRONMENT 'environnement
                boolean_randomise_day = True

            Case "08 06"
                lbl_Analysis_tools.Text = "World Ocean Day"
                Me.BackgroundImage = My.Resources.EEGS_DAY_OCEAN 'ocean
                boolean_randomise_day = True

            Case "14 06"
                lbl_Analysis_tools.Text = "World Blood Donor Day"
                Me.BackgroundImage = My.Resources.EEGS_DAY_BLOOD 'blood
                boolean_randomise_day = True

            Case "17 08"
                lbl_Analysis_tools.Text = "Black Cat Appreciation Day"
                Me.BackgroundImage = My.Resources.EEGS_DAY_BLACKCAT 'black cat
                boolean_randomise_day = True

            Case "15 09"
                lbl_Analysis_tools.Text = "Software Freedom Day"
                Me.BackgroundImage = My.Resources.EEGS_DAY_SOFTWARE 'SOFTWARE
                boolean_randomise_day = True

            Case "21 09"
                lbl_Analysis_tools.Text = "International Day of Peace"
                Me.BackgroundImage = My.Resources.EEGS_DAY_PEACE 'peace
                boolean_randomise_day = True

            Case "04 10"
                lbl_Analysis_tools.Text = "World Animal Day"
                Me.BackgroundImage = My.Resources.EEGS_DAY_ANIMALS 'ANIMALS
                boolean_randomise_day = True

            Case "05 10"
                lbl_Analysis_tools.Text = "World Teacher's Day"
                Me.BackgroundImage = My.Resources.EEGS_DAY_TEACHERS 'TEACHERS
                boolean_randomise_day = True


            Case "24 10"
                lbl_Analysis_tools.Text = "United Nations Day"
                Me.BackgroundImage = My.Resources.EEGS_DAY_ONU 'ONU
                boolean_randomise_day = True

            Case "10 12"
                lbl_Analysis_tools.Text = "Human Rights Day"
                Me.BackgroundImage = My.Resources.EEGS_DAY_HUMANS 'humans
                boolean_randomise_day = True
            ' Consecutive days that share one image are listed as comma-separated keys in a single
            ' Case.
            Case "23 12", "24 12", "25 12", "26 12"
                lbl_Analysis_tools.Text = "Merry Christmas"
                Me.BackgroundImage = My.Resources.EEGS_DAY_CHRISMAS 'CHRISMAS
                boolean_randomise_day = True
            ' Only day and month are compared, so this range across the year boundary matches in
            ' every year.
            Case "31 12", "01 01", "02 01", "03 01", "04 01"
                lbl_Analysis_tools.Text = "Happy New Year"
                Me.BackgroundImage = My.Resources.EEGS_DAY_NEWYEAR 'NEW YEAR
                boolean_randomise_day = True
        End Select


        ' Nothing in this method restores the original colors or borders once they have been
        ' changed.
        If boolean_randomise_day = True Then
            btn_PUB.Visible = False
            btn_PUB.FlatAppearance.BorderSize = 0
            lbl_Analysis_tools.Font = New Font("Arial", 10, FontStyle.Bold)
            lbl_Analysis_tools.ForeColor = Color.LightGoldenrodYellow
            lbl_Analysis_tools.TextAlign = ContentAlignment.MiddleCenter

            ' Alpha 0 makes the color fully transparent, so the RGB part has no visible effect.
            ' Transparent controls paint their parent's background, which is the image set above.
            Dim color_transparent As Color = Color.FromArgb(0, 58, 66, 74)

            Btn_Open_TORVATRO2.BackColor = color_transparent
            btn_Importdata.BackColor = color_transparent
            btn_tools.BackColor = color_transparent
            btn_simulations.BackColor = color_transparent
            btn_help_support.BackColor = color_transparent
            btn_detector_control.BackColor = color_transparent
            btn_Custom_USER.BackColor = color_transparent
            btn_contributors.BackColor = color_transparent
            btn_Learning.BackColor = color_transparent

            Panel_welcome.BackColor = color_transparent
            Btn_Small_update.BackColor = color_transparent
            Btn_Small_about.BackColor = color_transparent
            Btn_Small_map.BackColor = color_transparent
            Btn_Small_licence.BackColor = color_transparent
            Panel_contributors.BackColor = color_transparent
            Panel_Unregistered.BackColor = color_transparent
            Panel_references.BackColor = color_transparent

            ' Flat buttons draw their border even when the back color is transparent. Setting it
            ' to 0 removes the outline over the image.
            Btn_Open_TORVATRO2.FlatAppearance.BorderSize = 0
            btn_Importdata.FlatAppearance.BorderSize = 0
            btn_tools.FlatAppearance.BorderSize = 0
            btn_simulations.FlatAppearance.BorderSize = 0
            btn_help_support.FlatAppearance.BorderSize = 0
            btn_detector_control.FlatAppearance.BorderSize = 0
            btn_Custom_USER.FlatAppearance.BorderSize = 0
            btn_contributors.FlatAppearance.BorderSize = 0
            btn_Learning.FlatAppearance.BorderSize = 0

            Btn_Small_update.FlatAppearance.BorderSize = 0
            Btn_Small_about.FlatAppearance.BorderSize = 0
            Btn_Small_map.FlatAppearance.BorderSize = 0
            Btn_Small_licence.FlatAppearance.BorderSize = 0

            Panel_welcome.BorderStyle = BorderStyle.None
            Panel_contributors.BorderStyle = BorderStyle.None
            Panel_Unregistered.BorderStyle = BorderStyle.None
            Panel_references.BorderStyle = BorderStyle.None


        End If


    End Sub

    ''' <summary>
    ''' Sizes and places the form and collapses every menu section to its header height. It also
    ''' builds the cluster color table used by other code through labels_clusters_couleurs.
    ''' </summary>
    Private Sub initcontrol()

        ' The working area excludes the taskbar. These fields are stored for other code that
        ' places windows.
        screenWidth = Screen.PrimaryScreen.WorkingArea.Width
        screenHeight = Screen.PrimaryScreen.WorkingArea.Height
        ' The working area can start at a nonzero X or Y when the taskbar sits at the top or left,
        ' so the form anchors to that corner rather than to 0,0.
        Me.Location = New Point(Screen.PrimaryScreen.WorkingArea.X, Screen.PrimaryScreen.WorkingArea.Y)

        ' Height is at least 800 even on short screens. For example, a 728-pixel working area
        ' still gives an 800-pixel form, which then extends past the working area. The width is
        ' fixed to the narrow side-menu size.
        Me.Height = Math.Max(screenHeight, 800)
        Me.Width = 324


        ToolTip1.AutoPopDelay = 10000
        ToolTip1.InitialDelay = 100
        ToolTip1.ReshowDelay = 100


        ToolTip1.SetToolTip(Btn_Open_EBSD, "Open CTF, ANG, files or import any ASCII format file (*.TXT)")

        Panel_Nospatial.Visible = True

        Dim NomUTILISATEUR_lowercase As String = StrConv(NomUTILISATEUR & NomUTILISATEUR2, VbStrConv.Lowercase)

        ' 35 is the collapsed height of one section. Panel_save_param is set to 0 below, so it
        ' takes no space at all.
        Panel_main_size = New Size(300, 35)

        Btn_Open_TORVATRO2.Width = 300
        btn_unfold_h5.Visible = False

        Panel_control.Visible = True

        Panel_Nospatial.Height = Panel_main_size.Height
        Panel_Sim.Height = Panel_main_size.Height
        Panel_tools.Height = Panel_main_size.Height
        Panel_help.Height = Panel_main_size.Height
        Panel_save_param.Height = 0
        Panel_control.Height = Panel_main_size.Height
        Panel_Learning.Height = Panel_main_size.Height
        Panel_contributors.Height = 25
        ' Reads the heights just assigned, so it must come after them. With six sections at 35 and
        ' Panel_save_param at 0, the sections add 210, plus the two button heights and 6 pixels of
        ' spacing per nb_boutons_main.
        FlowLayoutPanel1.Height = Btn_Open_TORVATRO2.Height + Panel_Learning.Height + Panel_Nospatial.Height + Panel_Sim.Height + Panel_tools.Height + Panel_help.Height + Panel_save_param.Height + Panel_control.Height + btn_Custom_USER.Height + nb_boutons_main * 6

        Dim NEW_main_size As New Size(1062, 781)
        Dim NEW_main_LOC As New Point(449, 56)

        ' ReDim with upper bound 23 gives 24 entries, indices 0 to 23. All of them are opaque
        ' (alpha 255), and entries 21 to 23 are black and two greys.
        ReDim labels_clusters_couleurs(23)
        labels_clusters_couleurs(0) = Color.OrangeRed
        labels_clusters_couleurs(1) = Color.GreenYellow
        labels_clusters_couleurs(2) = Color.DodgerBlue
        labels_clusters_couleurs(3) = Color.FromArgb(255, 170, 0, 255)
        labels_clusters_couleurs(4) = Color.FromArgb(255, 255, 127, 0)
        labels_clusters_couleurs(5) = Color.FromArgb(255, 255, 255, 0)
        labels_clusters_couleurs(6) = Color.FromArgb(255, 0, 234, 255)
        labels_clusters_couleurs(7) = Color.FromArgb(255, 255, 0, 170)
        labels_clusters_couleurs(8) = Color.FromArgb(255, 255, 212, 0)
        labels_clusters_couleurs(9) = Color.FromArgb(255, 106, 255, 0)
        labels_clusters_couleurs(10) = Color.FromArgb(255, 0, 64, 255)
        labels_clusters_couleurs(11) = Color.FromArgb(255, 237, 185, 185)
        labels_clusters_couleurs(12) = Color.FromArgb(255, 185, 215, 237)
        labels_clusters_couleurs(13) = Color.FromArgb(255, 231, 233, 185)
        labels_clusters_couleurs(14) = Color.FromArgb(255, 220, 185, 237)
        labels_clusters_couleurs(15) = Color.FromArgb(255, 185, 237, 224)
        labels_clusters_couleurs(16) = Color.FromArgb(255, 143, 35, 35)
        labels_clusters_couleurs(17) = Color.FromArgb(255, 35, 98, 143)
        labels_clusters_couleurs(18) = Color.FromArgb(255, 143, 106, 35)
        labels_clusters_couleurs(19) = Color.FromArgb(255, 107, 35, 143)
        labels_clusters_couleurs(20) = Color.FromArgb(255, 79, 143, 35)
        labels_clusters_couleurs(21) = Color.FromArgb(255, 0, 0, 0)
        labels_clusters_couleurs(22) = Color.FromArgb(255, 115, 115, 115)
        labels_clusters_couleurs(23) = Color.FromArgb(255, 204, 204, 204)

    End Sub
    ''' <summary>
    ''' Opens a TORVATRO file by path and selects which root-group dataset to load. Any exception
    ''' along the way ends in one incompatibility message.
    ''' </summary>
    Public Sub OPEN_H5TORVATRO_FILE(lefile As String, Optional ledataset As String = Nothing)

        ' Stored first, so it is set even when a later step throws.
        datafilefull_TORVATRO = lefile
        ' Outside batch-report mode, closes every other form so views of the previous file do not
        ' stay open. ToList takes a snapshot first, because closing forms changes OpenForms, and
        ' changing a collection while enumerating it throws.
        If flag_report_batch = False Then
            Dim listofopenforms As List(Of Form) = My.Application.OpenForms.Cast(Of Form)().Except({Me}).ToList
            listofopenforms.ForEach(Sub(form) form.Close())
        End If

        Dim h_file As Long

        Try

            Dim ListofGroups As New List(Of String)

            ' Entry 0 is not counted as a dataset. Count minus one is shown as the dataset number,
            ' and with two groups entry 1 is the one opened.
            ListofGroups = ListRootGroups(lefile, False)

            ' This handle is used only for the header reads and is closed before any dataset is
            ' opened. open_un_dataset_dun_fichier_h5 receives the path, not this handle.
            h_file = HDF5Compat.H5FOpenUTF8(lefile, 1UL, 0L)
            ' All header strings come from the "/0_FILE HEADER" group. If any of these reads
            ' throws, control goes straight to the catch.
            H5_file_header.Destination_Software = hdf5_read_string_H5T_STRING(h_file, "/0_FILE HEADER/Destination Software")
            H5_file_header.ladate = hdf5_read_string_H5T_STRING(h_file, "/0_FILE HEADER/Creation Date")
            H5_file_header.Software_Version = hdf5_read_string_H5T_STRING(h_file, "/0_FILE HEADER/Software Version")
            H5_file_header.File_Format_Version = hdf5_read_string_H5T_STRING(h_file, "/0_FILE HEADER/File Format Version")
            H5_file_header.Comments = hdf5_read_string_H5T_STRING(h_file, "/0_FILE HEADER/Comments")
            Choix_Data_H5.lbl_Destination_Software.Text = H5_file_header.Destination_Software
            Choix_Data_H5.lbl_File_Creation_Date.Text = H5_file_header.ladate
            Choix_Data_H5.lbl_Software_Version.Text = H5_file_header.Software_Version
            Choix_Data_H5.lbl_File_Format_Version.Text = H5_file_header.File_Format_Version
            Choix_Data_H5.lbl_Comments.Text = H5_file_header.Comments

            ' The Integer result becomes the label text through Visual Basic's implicit
            ' conversion.
            Choix_Data_H5.lbl_dataset_number.Text = ListofGroups.Count - 1
            H5_CloseAllObjects(h_file)


            H5TORVATRO_File_Info = Extract_OpenDialogInfo_from_fullpath(lefile, 7)
            FileSansExt = H5TORVATRO_File_Info.filename_sans_ext
            ' Pads short names with underscores to at least 8 characters. For example, "run1"
            ' becomes "run1____", while longer names are left as they are.
            Do While (FileSansExt.Length < 8)
                FileSansExt += "_"
            Loop
            ' Takes the last six characters of the file name with extension, dot included. A name
            ' shorter than six characters throws here and ends in the catch.
            FileExtension = H5TORVATRO_File_Info.filename_avec_ext.Substring(H5TORVATRO_File_Info.filename_avec_ext.Length - 6, 6)

            TORVATRO_File_Info = H5TORVATRO_File_Info
            KIKU_File_Info = H5TORVATRO_File_Info
            ' Drops the final character of the folder, its trailing separator.
            DirName_TORVATRO = H5TORVATRO_File_Info.folder.Substring(0, H5TORVATRO_File_Info.folder.Length - 1)

            ' With exactly one dataset, it opens that dataset at once and never shows the dialog.
            If ListofGroups.Count = 2 Then

                H5_data_set_to_be_open = ListofGroups(1)
                ' TORVATRO_TYPE is the last four characters of the dataset name. A name shorter than
                ' four characters throws, and the catch below handles it.
                TORVATRO_TYPE = H5_data_set_to_be_open.Substring(H5_data_set_to_be_open.Length - 4)

                open_un_dataset_dun_fichier_h5(lefile)
            Else
                ' In Visual Basic, Nothing compares equal to "". When the optional argument is
                ' left out, this test is False and the dialog branch runs.
                If ledataset <> "" Then
                    H5_data_set_to_be_open = ledataset
                    TORVATRO_TYPE = H5_data_set_to_be_open.Substring(H5_data_set_to_be_open.Length - 4)
                Else
                    ' The dialog is modal, so SelectedValue is read only after the user closes it.
                    Choix_Data_H5.ShowDialog()
                    H5_data_set_to_be_open = Choix_Data_H5.SelectedValue
                End If
            End If

        Catch ex As Exception
            ' A single message covers every failure in the Try block, whether it comes from the
            ' group listing, the header reads, the name parsing or the dataset open.
            Dim result As DialogResult
            Dim message As String = "The TORVATRO file is not compatible with the current version of TORVATRO" & vbCrLf
            message &= "You need to re-import your data with this version"
            Dim Messageboxh5vers As New MessageBox(message, False, False, "info")
            result = Messageboxh5vers.ShowDialog()
            If result = DialogResult.Yes Then

            ElseIf result = DialogResult.No Then

            End If

            ' Runs fin_PGB before the handle is closed, whichever step failed.
            fin_PGB()

            H5_CloseAllObjects(h_file)

        End Try


    End Sub


End Class
