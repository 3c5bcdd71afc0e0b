' Drives the pattern-import form: it picks which option panels to show for the selected detector
' vendor, fills the file-type list, sets default values for the shared settings, resizes the form
' to fit, and writes those settings back from the controls when the user changes them. The
' form-level fields (ConstructorCode, FileType, the filename formats, the Kiku, Cali and Export
' flags, the SELBEVEL geometry and SEM_Config) are the single source of truth. Every GUI_Update___
' routine copies these fields into the controls and clears EventsOn while it does so. Each handler
' checks EventsOn before acting, so when code sets a control, its change event does not write back
' into the fields or start a redraw. The usual path is that a vendor button or file-type change
' resets or updates the fields and then calls GUI_Update___Constructor, which rebuilds the layout
' and calls the narrower update routines.
Imports System.IO
Imports System.Windows.Forms.VisualStyles.VisualStyleElement

Imports HDF.PInvoke
Imports NationalInstruments.DAQmx
Imports System.Linq
Imports System.Windows.Forms.VisualStyles.VisualStyleElement.TrackBar
Imports Accord.Math


Partial Public Class import_patterns
    Inherits Form

#Region "GUI Functions"

    ''' <summary>
    ''' Puts the form in its startup state: no vendor chosen, only the vendor buttons shown, and
    ''' every option panel, the filename hint and the import button hidden.
    ''' </summary>
    Private Sub GUI_Initialize()

        ' All five vendor buttons get the same grey-blue 1-pixel border, so they match however
        ' their back colour changes later.
        Btn_SELBEVEL.FlatAppearance.BorderColor = Color.FromArgb(255, 93, 112, 130)
        Btn_OXFORD.FlatAppearance.BorderColor = Color.FromArgb(255, 93, 112, 130)
        Btn_EDAX.FlatAppearance.BorderColor = Color.FromArgb(255, 93, 112, 130)
        Btn_BRUKER.FlatAppearance.BorderColor = Color.FromArgb(255, 93, 112, 130)
        Btn_NTNU.FlatAppearance.BorderColor = Color.FromArgb(255, 93, 112, 130)
        ' The string "1" is converted implicitly to the integer border size.
        Btn_SELBEVEL.FlatAppearance.BorderSize = "1"
        Btn_OXFORD.FlatAppearance.BorderSize = "1"
        Btn_EDAX.FlatAppearance.BorderSize = "1"
        Btn_BRUKER.FlatAppearance.BorderSize = "1"
        Btn_NTNU.FlatAppearance.BorderSize = "1"

        ' Starts every vendor button on the neutral background; GUI_Update___Constructor later
        ' turns the active one green.
        GUI_Initialize___Color_Btn_Constructor()

        Panel_Common.Visible = False
        Panel_Selbevel_Opt.Visible = False
        Panel_Oxford_Opt.Visible = False
        Panel_Options.Visible = False
        Lbl_Filename_Info.Visible = False
        Btn_import_Pattern.Visible = False

        ' The height is fixed here because only the vendor row is visible;
        ' GUI_Update___Constructor works the height out from the panels once a vendor is picked.
        Me.Height = 155

        ' Leaves 10 px of margin and 35 px for the window chrome, so with a form height of 155 the
        ' flow panel is 155 - 10 - 35 = 110 px.
        FlowPanel_ImportPatterns.Height = Me.Height - 10 - 35

    End Sub

    ''' <summary>
    ''' Resets the background of all five vendor buttons, so only the button that the caller colours
    ''' afterwards stands out.
    ''' </summary>
    Private Sub GUI_Initialize___Color_Btn_Constructor()

        Btn_SELBEVEL.BackColor = Color.WhiteSmoke
        Btn_OXFORD.BackColor = Color.WhiteSmoke
        Btn_EDAX.BackColor = Color.WhiteSmoke
        Btn_BRUKER.BackColor = Color.WhiteSmoke
        Btn_NTNU.BackColor = Color.WhiteSmoke

    End Sub

    ''' <summary>
    ''' Rebuilds the whole option layout from ConstructorCode and FileType. It fills in defaults
    ''' wherever FileType or a filename format is empty, chooses which checkboxes are enabled and
    ''' what their starting values are, totals the heights of the visible panels to size the form,
    ''' and then refreshes the hint label, the import button text and the SEM radio buttons.
    ''' </summary>
    Private Sub GUI_Update___Constructor()

        'On suspend les events
        EventsOn = False

        ' Everything starts hidden except the import button; the vendor branch below turns back on
        ' only the panels it needs, so panels from the previous vendor do not stay on screen.
        Btn_import_Pattern.Visible = True
        Panel_Selbevel_Opt.Visible = False
        Panel_Oxford_Opt.Visible = False
        Panel_Options.Visible = False

        GUI_Initialize___Color_Btn_Constructor()

        ' Clears the list before the branch adds the types for this vendor, so types from the
        ' previous vendor do not remain.
        CBox_FileType.Items.Clear()
        ' Puts the SELBEVEL panel back to its full height, because the OXFORD EBSP and UEBSP
        ' branches shrink it to 30 and that height would otherwise carry over.
        Panel_Selbevel_Opt.Height = 60

        Select Case ConstructorCode

            Case "SELBEVEL__"

                Btn_SELBEVEL.BackColor = Color.GreenYellow

                Panel_Common.Visible = True

                ' Each placeholder item is added first and then replaced by the type string, so
                ' the list ends up holding BMP, RAW, TIF and TIFF in that order.
                CBox_FileType.Items.Add(0)
                CBox_FileType.Items.Add(1)
                CBox_FileType.Items.Add(2)
                CBox_FileType.Items.Add(3)

                CBox_FileType.Items(0) = "BMP"
                CBox_FileType.Items(1) = "RAW"
                CBox_FileType.Items(2) = "TIF"
                CBox_FileType.Items(3) = "TIFF"

                ' An empty FileType means the vendor button has just been clicked, so the first
                ' type in the list becomes the default.
                If FileType = "" Then
                    FileType = "BMP"
                End If

                ' The extension is built from the type name, for example "BMP" gives ".BMP".
                Allowed_Extension = "." & FileType

                'update de l'affichage des pannels

                Panel_Selbevel_Opt.Visible = True

                ' Only raw and TIFF data have a byte order the user must choose, so the endianness
                ' radio buttons are hidden for BMP.
                Select Case FileType

                    Case "BMP"

                        RB_SELBEVEL_Kiku_LittleEndian.Visible = False
                        RB_SELBEVEL_Kiku_BigEndian.Visible = False

                    Case "RAW"

                        RB_SELBEVEL_Kiku_LittleEndian.Visible = True
                        RB_SELBEVEL_Kiku_BigEndian.Visible = True

                    Case "TIF", "TIFF"

                        RB_SELBEVEL_Kiku_LittleEndian.Visible = True
                        RB_SELBEVEL_Kiku_BigEndian.Visible = True

                End Select

                ' A newly selected vendor starts with the row-then-column naming, which
                ' GUI_Update___SELBEVEL shows as "mydataname_Y_X".
                If SELBEVEL_Filename_Format = "" Then

                    SELBEVEL_Filename_Format = "Y_X"

                End If

                Panel_Options.Visible = True

                ' Each file type fixes which output checkboxes the user may toggle and what their
                ' starting values are. For SELBEVEL only RAW also enables the calibration file,
                ' and exports are never offered.
                Select Case FileType

                    Case "BMP"

                        CB_Kiku_File.Enabled = True
                        Kiku_File = True
                        CB_Calibration_File.Enabled = False
                        Cali_File = False
                        CB_Export_Tiff.Enabled = False
                        Export_Tiff = False
                        CB_Export_Raw.Enabled = False
                        Export_Raw = False

                    Case "RAW"

                        CB_Kiku_File.Enabled = True
                        Kiku_File = True
                        CB_Calibration_File.Enabled = True
                        Cali_File = True
                        CB_Export_Tiff.Enabled = False
                        Export_Tiff = False
                        CB_Export_Raw.Enabled = False
                        Export_Raw = False

                    Case "TIF", "TIFF"

                        CB_Kiku_File.Enabled = True
                        Kiku_File = True
                        CB_Calibration_File.Enabled = False
                        Cali_File = False
                        CB_Export_Tiff.Enabled = False
                        Export_Tiff = False
                        CB_Export_Raw.Enabled = False
                        Export_Raw = False

                End Select

            Case "OXFORD"

                Btn_OXFORD.BackColor = Color.GreenYellow

                Panel_Common.Visible = True

                CBox_FileType.Items.Add(0)
                CBox_FileType.Items.Add(1)

                ' The OXFORD list holds TIFF and H5oina, and TIFF becomes the default when
                ' FileType is empty.
                CBox_FileType.Items(0) = "TIFF"
                CBox_FileType.Items(1) = "H5oina"

                If FileType = "" Then

                    FileType = "TIFF"

                End If

                Allowed_Extension = "." & FileType

                ' Only TIFF opens the Oxford filename-format panel. H5oina matches no case here,
                ' so it adds no extra option panel.
                Select Case FileType

                    Case "TIFF"

                        Panel_Oxford_Opt.Visible = True

                        If Oxford_Filename_Format = "" Then

                            Oxford_Filename_Format = "Y_X"

                        End If

                    Case "H5"

                    Case "EBSP"

                        Panel_Selbevel_Opt.Visible = True
                        ' For the EBSP types the SELBEVEL panel is shown at a height of 30, which
                        ' keeps only its top part in view.
                        Panel_Selbevel_Opt.Height = 30

                    Case "UEBSP"

                        Panel_Selbevel_Opt.Visible = True
                        Panel_Selbevel_Opt.Height = 30

                End Select

                Panel_Options.Visible = True

                ' Unlike the earlier block, this one sets the flags again each time the layout is
                ' rebuilt, so any checkbox choice the user made is replaced by these defaults.
                Select Case FileType

                    Case "TIFF"

                        CB_Kiku_File.Enabled = True
                        Kiku_File = True
                        CB_Calibration_File.Enabled = True
                        Cali_File = True
                        CB_Export_Tiff.Enabled = False
                        Export_Tiff = False
                        CB_Export_Raw.Enabled = False
                        Export_Raw = False

                    Case "H5"

                        CB_Kiku_File.Enabled = True
                        Kiku_File = True
                        CB_Calibration_File.Enabled = False
                        Cali_File = False
                        CB_Export_Tiff.Enabled = True
                        Export_Tiff = False
                        CB_Export_Raw.Enabled = True
                        Export_Raw = False

                    Case "H5oina"

                        CB_Kiku_File.Enabled = True
                        Kiku_File = True
                        CB_Calibration_File.Enabled = True
                        Cali_File = True
                        CB_Export_Tiff.Enabled = True
                        Export_Tiff = False
                        CB_Export_Raw.Enabled = True
                        Export_Raw = False

                    Case "EBSP"

                        ' The EBSP types fix the pattern at 1 byte per pixel, 1244 x 1024, and
                        ' disable the bit-depth choice. UEBSP does the same with 2 bytes per
                        ' pixel.
                        SELBEVEL_Kiku_PixOct = 1

                        CBox_SELBEVEL_Kiku_NbBits.Enabled = False
                        RB_SELBEVEL_Kiku_LittleEndian.Visible = False

                        SELBEVEL_Kiku_W = 1244
                        SELBEVEL_Kiku_H = 1024

                        CB_Kiku_File.Enabled = True
                        Kiku_File = True
                        CB_Calibration_File.Enabled = False
                        Cali_File = False
                        CB_Export_Tiff.Enabled = True
                        Export_Tiff = False
                        CB_Export_Raw.Enabled = True
                        Export_Raw = False

                    Case "UEBSP"

                        SELBEVEL_Kiku_PixOct = 2

                        CBox_SELBEVEL_Kiku_NbBits.Enabled = False
                        RB_SELBEVEL_Kiku_LittleEndian.Visible = False

                        SELBEVEL_Kiku_W = 1244
                        SELBEVEL_Kiku_H = 1024

                        CB_Kiku_File.Enabled = True
                        Kiku_File = True
                        CB_Calibration_File.Enabled = False
                        Cali_File = False
                        CB_Export_Tiff.Enabled = True
                        Export_Tiff = False
                        CB_Export_Raw.Enabled = True
                        Export_Raw = False

                End Select

            ' For BRUKER both list types share one set of option defaults, so changing between
            ' HDF5 and BCF changes only the extension.
            Case "BRUKER"

                Btn_BRUKER.BackColor = Color.GreenYellow

                Panel_Common.Visible = True

                CBox_FileType.Items.Add(0)
                CBox_FileType.Items.Add(1)

                CBox_FileType.Items(0) = "HDF5"
                CBox_FileType.Items(1) = "BCF"

                If FileType = "" Then
                    FileType = "HDF5"
                End If

                Allowed_Extension = "." & FileType

                ' For BRUKER and EDAX the options panel is shown with both export checkboxes
                ' enabled; the calibration file is enabled only for BRUKER.
                Panel_Options.Visible = True

                CB_Kiku_File.Enabled = True
                Kiku_File = True
                CB_Calibration_File.Enabled = True
                Cali_File = True
                CB_Export_Tiff.Enabled = True
                Export_Tiff = False
                CB_Export_Raw.Enabled = True
                Export_Raw = False

            Case "EDAX__"

                Btn_EDAX.BackColor = Color.GreenYellow

                Panel_Common.Visible = True

                CBox_FileType.Items.Add(0)
                CBox_FileType.Items.Add(1)

                CBox_FileType.Items(0) = "UP1"
                CBox_FileType.Items(1) = "UP2"

                If FileType = "" Then

                    FileType = "UP1"

                End If

                Allowed_Extension = "." & FileType

                Panel_Options.Visible = True

                CB_Kiku_File.Enabled = True
                Kiku_File = True
                CB_Calibration_File.Enabled = False
                Cali_File = False
                CB_Export_Tiff.Enabled = True
                Export_Tiff = False
                CB_Export_Raw.Enabled = True
                Export_Raw = False

            ' For NTNU, DAT is the only type. The options panel stays hidden, so the flags set
            ' below keep their defaults and GUI_Update___Options is not called for them.
            Case "NTNU__"

                Btn_NTNU.BackColor = Color.GreenYellow

                Panel_Common.Visible = True

                CBox_FileType.Items.Add(0)

                CBox_FileType.Items(0) = "DAT"

                If FileType = "" Then

                    FileType = "DAT"

                End If

                Allowed_Extension = "." & FileType

                CB_Kiku_File.Enabled = True
                Kiku_File = True
                CB_Calibration_File.Enabled = False
                Cali_File = False
                CB_Export_Tiff.Enabled = True
                Export_Tiff = False
                CB_Export_Raw.Enabled = True
                Export_Raw = False


        End Select

        ' Update panel heights
        Dim h As Integer = Panel_Constructor.Height + Panel_Info.Height + 32
        If Panel_Common.Visible = True Then
            GUI_Update___Common()
            h = h + Panel_Common.Height + 3
        End If
        If Panel_Selbevel_Opt.Visible = True Then
            GUI_Update___SELBEVEL()
            h = h + Panel_Selbevel_Opt.Height + 3
        End If
        If Panel_Oxford_Opt.Visible = True Then
            GUI_Update___Oxford()
            h = h + Panel_Oxford_Opt.Height + 3
        End If
        If Panel_Options.Visible = True Then
            GUI_Update___Options()
            h = h + Panel_Options.Height + 3
        End If

        ' The flow panel is set to exactly the total height, so the import button placed below it
        ' stays just under the last visible panel.
        FlowPanel_ImportPatterns.Height = h

        ' The form height is the flow panel's top plus its height, a 5 px gap, the import button's
        ' height and 35 px for the window chrome.
        Me.Height = FlowPanel_ImportPatterns.Location.Y + h + 5 + Btn_import_Pattern.Height + 35

        ' These run after the height is set and work only from the fields just updated, so the
        ' hint, the button text and the radio buttons match the new vendor and type.
        GUI_Update___Lbl_Filename_Info()
        GUI_Update___Btn_Import()
        GUI_Update___RB_Config()

        'On réactive les events
        EventsOn = True

    End Sub

    ''' <summary>
    ''' Copies the file type, map size and step into the shared panel. Setting a NumericUpDown Value
    ''' outside its Minimum and Maximum raises an exception, so the Map_ fields must fit the control
    ''' ranges.
    ''' </summary>
    Private Sub GUI_Update___Common()

        'On suspend les events
        EventsOn = False

        ' With events off, selecting the item does not run CBox_FileType_SelectedIndexChanged,
        ' which would otherwise call GUI_Update___Constructor again.
        CBox_FileType.SelectedItem = FileType

        NUD_Map_NbPixX.Value = Map_NbPixX
        NUD_Map_NbPixY.Value = Map_NbPixY
        NUD_Map_Step.Value = Map_Step

        'On réactive les events
        EventsOn = True

    End Sub

    ''' <summary>
    ''' Copies the SELBEVEL pattern geometry, bit depth, byte order and filename format into the
    ''' SELBEVEL panel controls.
    ''' </summary>
    Private Sub GUI_Update___SELBEVEL()

        'On suspend les events
        EventsOn = False

        NUD_SELBEVEL_Kiku_W.Value = SELBEVEL_Kiku_W
        NUD_SELBEVEL_Kiku_H.Value = SELBEVEL_Kiku_H

        ' Bytes per pixel map to the bit-depth list item: 1 selects "8" and 2 selects "16". Any
        ' other value leaves the current selection unchanged.
        Select Case SELBEVEL_Kiku_PixOct
            Case 1
                CBox_SELBEVEL_Kiku_NbBits.SelectedItem = "8"
            Case 2
                CBox_SELBEVEL_Kiku_NbBits.SelectedItem = "16"
        End Select

        ' Both radio buttons are set explicitly, so exactly one of them reflects
        ' SELBEVEL_IsLittleEndian even when they are updated with events off.
        If SELBEVEL_IsLittleEndian = True Then
            RB_SELBEVEL_Kiku_LittleEndian.Checked = True
            RB_SELBEVEL_Kiku_BigEndian.Checked = False
        Else
            RB_SELBEVEL_Kiku_LittleEndian.Checked = False
            RB_SELBEVEL_Kiku_BigEndian.Checked = True
        End If

        ' The short code maps to its display string in the list. For example "N_X" selects
        ' "mydataname_N (X varying first)". CBox_SELBEVEL_Filename_Format_SelectedIndexChanged
        ' converts it back the same way.
        Select Case SELBEVEL_Filename_Format

            Case "Y_X"

                CBox_SELBEVEL_Filename_Format.SelectedItem = "mydataname_Y_X"

            Case "X_Y"

                CBox_SELBEVEL_Filename_Format.SelectedItem = "mydataname_X_Y"

            Case "N_X"

                CBox_SELBEVEL_Filename_Format.SelectedItem = "mydataname_N (X varying first)"

            Case "N_Y"

                CBox_SELBEVEL_Filename_Format.SelectedItem = "mydataname_N (Y varying first)"

        End Select

        'On réactive les events
        EventsOn = True

    End Sub

    ''' <summary>
    ''' Shows Oxford_Filename_Format as the matching display string, using the same four codes and
    ''' strings as the SELBEVEL panel. An empty or unknown code leaves the selection unchanged.
    ''' </summary>
    Private Sub GUI_Update___Oxford()

        'On suspend les events
        EventsOn = False

        Select Case Oxford_Filename_Format

            Case "Y_X"

                CBox_Oxford_Filename_Format.SelectedItem = "mydataname_Y_X"

            Case "X_Y"

                CBox_Oxford_Filename_Format.SelectedItem = "mydataname_X_Y"

            Case "N_X"

                CBox_Oxford_Filename_Format.SelectedItem = "mydataname_N (X varying first)"

            Case "N_Y"

                CBox_Oxford_Filename_Format.SelectedItem = "mydataname_N (Y varying first)"

        End Select

        'On réactive les events
        EventsOn = True

    End Sub

    ''' <summary>
    ''' Copies the four output flags onto their checkboxes. Whether each box is enabled was already
    ''' decided in GUI_Update___Constructor.
    ''' </summary>
    Private Sub GUI_Update___Options()

        'On suspend les events
        EventsOn = False

        If Kiku_File = True Then
            CB_Kiku_File.Checked = True
        Else
            CB_Kiku_File.Checked = False
        End If

        If Cali_File = True Then
            CB_Calibration_File.Checked = True
        Else
            CB_Calibration_File.Checked = False
        End If

        If Export_Raw = True Then
            CB_Export_Raw.Checked = True
        Else
            CB_Export_Raw.Checked = False
        End If

        If Export_Tiff = True Then
            CB_Export_Tiff.Checked = True
        Else
            CB_Export_Tiff.Checked = False
        End If

        'On réactive les events
        EventsOn = True


    End Sub

    ''' <summary>
    ''' Builds the naming hint for the current vendor, file type and filename format. Combinations
    ''' that no case matches leave the previous text in place.
    ''' </summary>
    Private Sub GUI_Update___Lbl_Filename_Info()

        ' Lowercases the type for the hint text, so "TIFF" appears as "*.tiff".
        Dim str_FileType = StrConv(FileType, vbLowerCase) 'converts string to lowercase : 
        '"Lowercase" : The string is converted to lowercase.

        Select Case ConstructorCode

            Case "SELBEVEL__"

                Select Case FileType

                    Case "BMP", "RAW", "TIF", "TIFF"

                        Select Case SELBEVEL_Filename_Format

                            Case "Y_X"

                                ' The grid formats describe coordinates starting at 0. Both N
                                ' formats share one message because they differ only in scan
                                ' order, and N starts at 1.
                                Lbl_Filename_Info.Text = "Your *." & str_FileType & " files have to be named mydataname_Y_X (where X and Y start from 0). Select only one the collection."

                            Case "X_Y"

                                Lbl_Filename_Info.Text = "Your *." & str_FileType & " files have to be named mydataname_X_Y (where X and Y start from 0). Select only one the collection."

                            Case "N_X", "N_Y"

                                Lbl_Filename_Info.Text = "Your *." & str_FileType & " files have to be named mydataname_N (where N starts from 1). Select only one the collection."

                        End Select

                End Select

            Case "OXFORD"

                Select Case FileType

                    Case "TIFF", "TIF"

                        Select Case Oxford_Filename_Format

                            Case "Y_X"

                                Lbl_Filename_Info.Text = "Your *." & str_FileType & " files have to be named mydataname_Y_X (where X and Y start from 0). Select only one the collection."

                            Case "X_Y"

                                Lbl_Filename_Info.Text = "Your *." & str_FileType & " files have to be named mydataname_X_Y (where X and Y start from 0). Select only one the collection."

                            Case "N_X", "N_Y"

                                Lbl_Filename_Info.Text = "Your *." & str_FileType & " files have to be named mydataname_N (where N starts from 1). Select only one the collection."

                        End Select

                        ' This is the only place in this file that makes the hint visible;
                        ' GUI_Initialize hides it at startup.
                        Lbl_Filename_Info.Visible = True

                    ' Container formats are picked as a single file, so the hint names just the
                    ' extension.
                    Case "H5", "h5"

                        Lbl_Filename_Info.Text = "Select your *." & str_FileType & " file."

                    Case "EBSP", "UEBSP"

                        Lbl_Filename_Info.Text = "Select your *." & str_FileType & " file."

                End Select

            ' Only BCF has a hint. For HDF5 the label keeps whatever text it already had.
            Case "BRUKER"

                Select Case FileType

                    Case "BCF"

                        Lbl_Filename_Info.Text = "Select your *." & str_FileType & " file."

                End Select

            Case "EDAX__"

                Select Case FileType

                    Case "UP1", "UP2"

                        Lbl_Filename_Info.Text = "Select your *." & str_FileType & " file."

                End Select

            Case "NTNU__"

                Select Case FileType

                    Case "DAT"

                        Lbl_Filename_Info.Text = "Select your *." & str_FileType & " file."

                End Select

        End Select

    End Sub

    ''' <summary>
    ''' Sets the import button text from the four output flags. The cases are checked in order: for
    ''' example Kiku true, Cali false and both exports false gives the "*.kiku.torvatro" text. Any
    ''' combination that has an export together with a torvatro file falls through to the generic
    ''' text.
    ''' </summary>
    Private Sub GUI_Update___Btn_Import()

        'On suspend les events
        EventsOn = False

        ' The non-short-circuiting And and Or evaluate every operand, which has no side effects
        ' here because they are plain Boolean fields.
        If Kiku_File = True And Cali_File = True And (Export_Tiff = False And Export_Raw = False) Then

            Btn_import_Pattern.Text = "Start importation. A *.kiku.torvatro and a *.cali.torvatro files will be generated."

        ElseIf Kiku_File = True And Cali_File = False And (Export_Tiff = False And Export_Raw = False) Then

            Btn_import_Pattern.Text = "Start importation. A *.kiku.torvatro will be generated."

        ElseIf Kiku_File = False And Cali_File = True And (Export_Tiff = False And Export_Raw = False) Then

            Btn_import_Pattern.Text = "Start importation. Only a *.cali.torvatro file will be generated."

        ElseIf Kiku_File = False And Cali_File = False And (Export_Tiff = True Or Export_Raw = True) Then


            Btn_import_Pattern.Text = "Start patterns exportation."

        Else

            Btn_import_Pattern.Text = "Start importation."

        End If

        'On réactive les events
        EventsOn = True

    End Sub

    ''' <summary>
    ''' Shows SEM_Config on the three geometry radio buttons as a single selection.
    ''' </summary>
    Private Sub GUI_Update___RB_Config()

        'On suspent les events
        EventsOn = False

        ' All three buttons are cleared first, so exactly one is checked for a known code and none
        ' for any other value.
        RB_Config_EBSD.Checked = False
        RB_Config_TKDonaxis.Checked = False
        RB_Config_TKDoffaxis.Checked = False

        Select Case SEM_Config

            Case "EBSD__"

                RB_Config_EBSD.Checked = True

            Case "TKDOA_"

                RB_Config_TKDonaxis.Checked = True

            Case "TKD___"

                RB_Config_TKDoffaxis.Checked = True

        End Select

        'On active les events
        EventsOn = True

    End Sub

    ''' <summary>
    ''' Picking a vendor clears FileType and the filename format, so GUI_Update___Constructor
    ''' applies that vendor's defaults and not values left from the previous vendor.
    ''' </summary>
    Private Sub Btn_SELBEVEL_Click(sender As Object, e As EventArgs) Handles Btn_SELBEVEL.Click

        If EventsOn = True Then

            ConstructorCode = "SELBEVEL__"
            FileType = ""
            SELBEVEL_Filename_Format = ""
            GUI_Update___Constructor()

        End If

    End Sub

    ''' <summary>
    ''' Same reset as SELBEVEL, but it clears the Oxford filename format.
    ''' </summary>
    Private Sub Btn_OXFORD_Click(sender As Object, e As EventArgs) Handles Btn_OXFORD.Click

        If EventsOn = True Then

            ConstructorCode = "OXFORD"
            FileType = ""
            Oxford_Filename_Format = ""
            GUI_Update___Constructor()

        End If

    End Sub

    ''' <summary>
    ''' BRUKER, EDAX and NTNU have no filename-format field, so only the file type is cleared.
    ''' </summary>
    Private Sub Btn_BRUKER_Click(sender As Object, e As EventArgs) Handles Btn_BRUKER.Click

        If EventsOn = True Then

            ConstructorCode = "BRUKER"
            FileType = ""
            GUI_Update___Constructor()

        End If

    End Sub

    Private Sub Btn_EDAX_Click(sender As Object, e As EventArgs) Handles Btn_EDAX.Click

        If EventsOn = True Then

            ConstructorCode = "EDAX__"
            FileType = ""
            GUI_Update___Constructor()

        End If

    End Sub

    Private Sub Btn_NTNU_Click(sender As Object, e As EventArgs) Handles Btn_NTNU.Click

        If EventsOn = True Then

            ConstructorCode = "NTNU__"
            FileType = ""
            GUI_Update___Constructor()

        End If

    End Sub

    ''' <summary>
    ''' Click runs on the button the user clicked, so checking Checked ignores a click that leaves
    ''' the button unselected. The redraw then unchecks the other two buttons.
    ''' </summary>
    Private Sub RB_Config_EBSD_Click(sender As Object, e As EventArgs) Handles RB_Config_EBSD.Click

        If EventsOn = True Then

            If RB_Config_EBSD.Checked = True Then

                SEM_Config = "EBSD__"
                GUI_Update___RB_Config()

            End If

        End If

    End Sub
    Private Sub RB_Config_TKDonaxis_Click(sender As Object, e As EventArgs) Handles RB_Config_TKDonaxis.Click

        If EventsOn = True Then

            If RB_Config_TKDonaxis.Checked = True Then

                SEM_Config = "TKDOA_"
                GUI_Update___RB_Config()

            End If

        End If

    End Sub

    Private Sub RB_Config_TKDoffaxis_Click(sender As Object, e As EventArgs) Handles RB_Config_TKDoffaxis.Click

        If EventsOn = True Then

            If RB_Config_TKDoffaxis.Checked = True Then

                SEM_Config = "TKD___"
                GUI_Update___RB_Config()

            End If

        End If

    End Sub

    ''' <summary>
    ''' Changing the type rebuilds the whole layout, because the visible panels, the checkbox rules
    ''' and the defaults all depend on FileType.
    ''' </summary>
    Private Sub CBox_FileType_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CBox_FileType.SelectedIndexChanged

        If EventsOn = True Then

            ' The selected item is a string from the list that GUI_Update___Constructor filled, so
            ' FileType always holds one of this vendor's types.
            FileType = CBox_FileType.SelectedItem
            ' The rebuild sets the same extension again, so this line and the one in
            ' GUI_Update___Constructor produce the same value.
            Allowed_Extension = "." & FileType
            GUI_Update___Constructor()

        End If

    End Sub

    ''' <summary>
    ''' Writes the width straight into the field and triggers no redraw; no other control depends on
    ''' it.
    ''' </summary>
    Private Sub NUD_SELBEVEL_Kiku_W_ValueChanged(sender As Object, e As EventArgs) Handles NUD_SELBEVEL_Kiku_W.ValueChanged

        If EventsOn = True Then

            SELBEVEL_Kiku_W = NUD_SELBEVEL_Kiku_W.Value

        End If

    End Sub

    Private Sub NUD_SELBEVEL_Kiku_H_ValueChanged(sender As Object, e As EventArgs) Handles NUD_SELBEVEL_Kiku_H.ValueChanged

        If EventsOn = True Then

            SELBEVEL_Kiku_H = NUD_SELBEVEL_Kiku_H.Value

        End If

    End Sub

    ''' <summary>
    ''' Converts the bit depth shown to bytes per pixel: "8" gives 1 and "16" gives 2. This reverses
    ''' the mapping in GUI_Update___SELBEVEL.
    ''' </summary>
    Private Sub CBox_SELBEVEL_Kiku_NbBits_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CBox_SELBEVEL_Kiku_NbBits.SelectedIndexChanged

        If EventsOn = True Then

            Select Case CBox_SELBEVEL_Kiku_NbBits.SelectedItem

                Case "8"

                    SELBEVEL_Kiku_PixOct = 1

                Case "16"

                    SELBEVEL_Kiku_PixOct = 2

            End Select

        End If

    End Sub


    ''' <summary>
    ''' After the byte order is stored, the SELBEVEL panel is redrawn so the opposite radio button
    ''' is explicitly unchecked.
    ''' </summary>
    Private Sub RB_SELBEVEL_Kiku_LittleEndian_Click(sender As Object, e As EventArgs) Handles RB_SELBEVEL_Kiku_LittleEndian.Click

        If EventsOn = True Then

            If RB_SELBEVEL_Kiku_LittleEndian.Checked = True Then

                SELBEVEL_IsLittleEndian = True

                GUI_Update___SELBEVEL()

            End If

        End If

    End Sub


    ''' <summary>
    ''' Mirror of the little-endian handler that stores False in SELBEVEL_IsLittleEndian.
    ''' </summary>
    Private Sub RB_SELBEVEL_Kiku_BigEndian_Click(sender As Object, e As EventArgs) Handles RB_SELBEVEL_Kiku_BigEndian.Click

        If EventsOn = True Then

            If RB_SELBEVEL_Kiku_BigEndian.Checked = True Then

                SELBEVEL_IsLittleEndian = False

                GUI_Update___SELBEVEL()

            End If

        End If

    End Sub


    ''' <summary>
    ''' Converts the display string back to its short code, reversing the mapping in
    ''' GUI_Update___SELBEVEL. An item that matches no case leaves the format unchanged.
    ''' </summary>
    Private Sub CBox_SELBEVEL_Filename_Format_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CBox_SELBEVEL_Filename_Format.SelectedIndexChanged

        If EventsOn = True Then

            Select Case CBox_SELBEVEL_Filename_Format.SelectedItem

                Case "mydataname_Y_X"

                    SELBEVEL_Filename_Format = "Y_X"

                Case "mydataname_X_Y"

                    SELBEVEL_Filename_Format = "X_Y"

                Case "mydataname_N (X varying first)"

                    SELBEVEL_Filename_Format = "N_X"

                Case "mydataname_N (Y varying first)"

                    SELBEVEL_Filename_Format = "N_Y"

            End Select

            ' Only the hint text depends on the naming format, so just the hint is refreshed and
            ' the layout is not rebuilt.
            GUI_Update___Lbl_Filename_Info()

        End If

    End Sub

#End Region

End Class
