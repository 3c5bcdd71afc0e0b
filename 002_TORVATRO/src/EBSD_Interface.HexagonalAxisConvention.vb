' Keeps the hexagonal axis convention in step across the program whenever the RB_x_in_a radio
' button changes. The handler first writes a convention string onto every phase held by lo_EBSD.
' It then mirrors the choice onto the radio buttons of EBSD_Orientation_Relationship. Finally it
' rebuilds two combo boxes, this form's CB_CSL and CSL_Detection.CB_CSL, from one of two fixed
' lists. The cubic block is the same in both lists; the hexagonal header and its bracketed
' direction indices depend on the convention. The first two steps sit in their own Try blocks, so
' a failure in either one does not stop the lists from being rebuilt.
Imports TORVATRO.EBSD.Material
Imports System.Drawing.Imaging
Imports Microsoft.VisualBasic.Devices
Partial Public Class EBSD_Interface
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' CheckedChanged fires on both transitions: when this button becomes checked, and when it
    ''' becomes unchecked because another button in its group was chosen. The body therefore
    ''' branches on the current Checked value instead of assuming which way it changed.
    ''' </summary>
    Private Sub RB_x_in_a_CheckedChanged(sender As Object, e As EventArgs) Handles RB_x_in_a.CheckedChanged

        ' The empty Catch swallows whatever is raised here, such as a NullReferenceException when
        ' lo_EBSD is Nothing. Phases updated before the exception keep the new value, while later
        ' phases keep their old one.
        Try
            ' Nbphase bounds the loop. With zero phases the body never runs and only the controls
            ' below change. Every phase receives the same string, so all phases share one
            ' convention.
            For i As Integer = 0 To lo_EBSD.Nbphase - 1
                If RB_x_in_a.Checked Then

                    ' X_in_A and Y_in_A are the exact values stored on each phase, so code reading
                    ' hexa_conv has to compare against these spellings.
                    lo_EBSD.les_phases(i).hexa_conv = "X_in_A"

                Else

                    ' Any state other than checked maps to Y_in_A; no third value is ever written.
                    lo_EBSD.les_phases(i).hexa_conv = "Y_in_A"

                End If
            Next
        Catch ex As Exception

        End Try

        ' This is a separate Try, so mirroring onto the other form runs even if the phase loop
        ' above failed part way.
        Try

            If RB_x_in_a.Checked Then

                ' Only one button on the other form is written per call. Setting Checked to True
                ' relies on its radio group to clear the partner button there.
                EBSD_Orientation_Relationship.RB_x_in_a.Checked = True

            Else

                EBSD_Orientation_Relationship.RB_y_in_a.Checked = True

            End If

        Catch ex As Exception

        End Try


        ' Clearing first rebuilds the list from scratch instead of appending to it. Clearing also
        ' drops the current selection, so SelectedIndex goes back to -1 until the user picks
        ' again.
        CB_CSL.Items.Clear()


        ' Both branches add 63 items in the same order: the "Cubic" header at index 0, 28 cubic
        ' entries at 1 to 28, a hexagonal header at 29, then 33 hexagonal entries at 30 to 62. A
        ' given index therefore names the same label in either convention.
        If RB_x_in_a.Checked = False Then

            ' "Cubic" and the hexagonal header are added like any other item, so a selection can
            ' land on index 0 or 29. Code that reads the selection has to treat those two
            ' positions as headers, not entries.
            CB_CSL.Items.Add("Cubic")
            ' Each entry reads as a label, an angle in degrees and a bracketed direction. This
            ' cubic block is identical to the one in the other branch.
            CB_CSL.Items.Add("3 - 60° / [111]")
            CB_CSL.Items.Add("5 - 36.86° / [100]")
            CB_CSL.Items.Add("7 - 38.21° / [111]")
            CB_CSL.Items.Add("9 - 38.94° / [110]")
            CB_CSL.Items.Add("11 - 50.47° / [110]")
            CB_CSL.Items.Add("13a - 22.62° / [100]")
            CB_CSL.Items.Add("13b - 27.79° / [111]")
            CB_CSL.Items.Add("15 - 48.19° / [210]")
            CB_CSL.Items.Add("17a - 28.07° / [100]")
            CB_CSL.Items.Add("17b - 61.9° / [221]")
            CB_CSL.Items.Add("19a - 26.53° / [110]")
            CB_CSL.Items.Add("19b - 46.8° / [111]")
            CB_CSL.Items.Add("21a - 21.78° / [111]")
            CB_CSL.Items.Add("21b - 44.41° / [211]")
            CB_CSL.Items.Add("23 - 40.45° / [311]")
            CB_CSL.Items.Add("25a - 16.26° / [100]")
            CB_CSL.Items.Add("25b - 51.68° / [331]")
            CB_CSL.Items.Add("27a - 31.59° / [110]")
            CB_CSL.Items.Add("27b - 35.43° / [210]")
            CB_CSL.Items.Add("29a - 43.6° / [100]")
            CB_CSL.Items.Add("29b - 46.4° / [221]")
            CB_CSL.Items.Add("31a - 17.9° / [111]")
            CB_CSL.Items.Add("31b - 52.2° / [211]")
            CB_CSL.Items.Add("33a - 20.1° / [110]")
            CB_CSL.Items.Add("33b - 33.6° / [311]")
            CB_CSL.Items.Add("33c - 59° / [110]")
            CB_CSL.Items.Add("35a - 34° / [211]")
            CB_CSL.Items.Add("35b - 43.2° / [331]")
            ' The branch taken while RB_x_in_a is unchecked loads the "Hexagonal a//x" header and
            ' the direction indices that follow it. The checked branch loads "Hexagonal a//y"
            ' instead.
            CB_CSL.Items.Add("Hexagonal a//x")
            ' Labels and angles in the hexagonal block match the other branch position by
            ' position; only the directions differ. For example, entry 9 at 56.3° uses [2-1-10]
            ' here and [1-100] in the other branch.
            CB_CSL.Items.Add("7 - 21.8° / [0001]")
            CB_CSL.Items.Add("9 - 56.3° / [2-1-10]")
            CB_CSL.Items.Add("13a - 27.8° / [0001]")
            CB_CSL.Items.Add("13b - 85.6° / [10-10]")
            CB_CSL.Items.Add("15a - 29.9° / [2-1-10]")
            CB_CSL.Items.Add("15b - 86.2° / [2-1-10]")
            CB_CSL.Items.Add("17 - 49.7° / [10-10]")
            CB_CSL.Items.Add("19 - 13.2° / [0001]")
            CB_CSL.Items.Add("21a - 70.5° / [5-1-40]")
            CB_CSL.Items.Add("21b - 73.4° / [70-72]")
            CB_CSL.Items.Add("23a - 34.3° / [10-10]")
            CB_CSL.Items.Add("23b - 77.4° / [2-1-10]")
            CB_CSL.Items.Add("25 - 63.9° / [2-1-10]")
            CB_CSL.Items.Add("27 - 87.9° / [7-2-50]")
            CB_CSL.Items.Add("29 - 63.4° / [10-10]")
            CB_CSL.Items.Add("31a - 17.9° / [0001]")
            CB_CSL.Items.Add("31b - 56.7° / [10-10]")
            CB_CSL.Items.Add("33a - 61° / [14-7-76]")
            CB_CSL.Items.Add("33b - 82.1° / [70-71]")
            CB_CSL.Items.Add("35a - 78.5° / [3-1-20]")
            CB_CSL.Items.Add("35b - 80.9° / [14-7-73]")
            CB_CSL.Items.Add("37 - 9.4° / [0001]")
            CB_CSL.Items.Add("39a - 50.1° / [2-1-10]")
            CB_CSL.Items.Add("39b - 73.6° / [2-1-10]")
            CB_CSL.Items.Add("41 - 71.5° / [10-10]")
            ' From 43a to 49c the text has two spaces and no dash after the label, while the other
            ' branch has one space and two spaces before the bracket. The same entry is therefore
            ' not the same string in the two conventions, even though its position matches.
            CB_CSL.Items.Add("43a  15.2° / [0001]")
            CB_CSL.Items.Add("43b  17.5° / [10-10]")
            CB_CSL.Items.Add("45a  48.2° / [70-72]")
            CB_CSL.Items.Add("45b  69.8° / [14-7-73]")
            CB_CSL.Items.Add("47  87.5° / [70-72]")
            CB_CSL.Items.Add("49a  16.4° / [0001]")
            CB_CSL.Items.Add("49b  44.4° / [3-1-20]")
            CB_CSL.Items.Add("49c  49.2° / [14-7-76]")

        Else

            ' This cubic block repeats the one above unchanged. An edit to a cubic entry has to be
            ' made in both branches and in both combo boxes, four places in all.
            CB_CSL.Items.Add("Cubic")
            CB_CSL.Items.Add("3 - 60° / [111]")
            CB_CSL.Items.Add("5 - 36.86° / [100]")
            CB_CSL.Items.Add("7 - 38.21° / [111]")
            CB_CSL.Items.Add("9 - 38.94° / [110]")
            CB_CSL.Items.Add("11 - 50.47° / [110]")
            CB_CSL.Items.Add("13a - 22.62° / [100]")
            CB_CSL.Items.Add("13b - 27.79° / [111]")
            CB_CSL.Items.Add("15 - 48.19° / [210]")
            CB_CSL.Items.Add("17a - 28.07° / [100]")
            CB_CSL.Items.Add("17b - 61.9° / [221]")
            CB_CSL.Items.Add("19a - 26.53° / [110]")
            CB_CSL.Items.Add("19b - 46.8° / [111]")
            CB_CSL.Items.Add("21a - 21.78° / [111]")
            CB_CSL.Items.Add("21b - 44.41° / [211]")
            CB_CSL.Items.Add("23 - 40.45° / [311]")
            CB_CSL.Items.Add("25a - 16.26° / [100]")
            CB_CSL.Items.Add("25b - 51.68° / [331]")
            CB_CSL.Items.Add("27a - 31.59° / [110]")
            CB_CSL.Items.Add("27b - 35.43° / [210]")
            CB_CSL.Items.Add("29a - 43.6° / [100]")
            CB_CSL.Items.Add("29b - 46.4° / [221]")
            CB_CSL.Items.Add("31a - 17.9° / [111]")
            CB_CSL.Items.Add("31b - 52.2° / [211]")
            CB_CSL.Items.Add("33a - 20.1° / [110]")
            CB_CSL.Items.Add("33b - 33.6° / [311]")
            CB_CSL.Items.Add("33c - 59° / [110]")
            CB_CSL.Items.Add("35a - 34° / [211]")
            CB_CSL.Items.Add("35b - 43.2° / [331]")
            ' This header marks the checked state. The entries below keep the labels and angles of
            ' the a//x block and change only the bracketed directions.
            CB_CSL.Items.Add("Hexagonal a//y")
            CB_CSL.Items.Add("7 - 21.8° / [0001]")
            CB_CSL.Items.Add("9 - 56.3° / [1-100]")
            CB_CSL.Items.Add("13a - 27.8° / [0001]")
            CB_CSL.Items.Add("13b - 85.6° / [2-1-10]")
            CB_CSL.Items.Add("15a - 29.9° / [1-100]")
            CB_CSL.Items.Add("15b - 86.2° / [1-100]")
            CB_CSL.Items.Add("17 - 49.7° / [2-1-10]")
            CB_CSL.Items.Add("19 - 13.2° / [0001]")
            CB_CSL.Items.Add("21a - 70.5° / [3-210]")
            CB_CSL.Items.Add("21b - 73.4° / [12-6-61]")
            CB_CSL.Items.Add("23a - 34.3° / [2-1-10]")
            CB_CSL.Items.Add("23b - 77.4° / [1-100]")
            CB_CSL.Items.Add("25 - 63.9° / [1-100]")
            CB_CSL.Items.Add("27 - 87.9° / [4-3-10]")
            CB_CSL.Items.Add("29 - 63.4° / [2-1-10]")
            CB_CSL.Items.Add("31a - 17.9° / [0001]")
            CB_CSL.Items.Add("31b - 56.7° / [2-1-10]")
            CB_CSL.Items.Add("33a - 61° / [6-601]")
            CB_CSL.Items.Add("33b - 82.1° / [24-12-121]")
            CB_CSL.Items.Add("35a - 78.5° / [5-4-10]")
            CB_CSL.Items.Add("35b - 80.9° / [12-1201]")
            CB_CSL.Items.Add("37 - 9.4° / [0001]")
            CB_CSL.Items.Add("39a - 50.1° / [1-100]")
            CB_CSL.Items.Add("39b - 73.6° / [1-100]")
            CB_CSL.Items.Add("41 - 71.5° / [2-1-10]")
            ' The spacing pattern here differs from the a//x branch for the last eleven entries.
            ' Matching by exact text across conventions would miss these, while matching by index
            ' still lines up.
            CB_CSL.Items.Add("43a 15.2° /  [0001]")
            CB_CSL.Items.Add("43b 17.5° /  [2-1-10]")
            CB_CSL.Items.Add("45a 48.2° /  [12-6-61]")
            CB_CSL.Items.Add("45b 69.8° /  [12-1201]")
            CB_CSL.Items.Add("47 87.5° /  [12-6-61]")
            CB_CSL.Items.Add("49a 16.4° /  [0001]")
            CB_CSL.Items.Add("49b 44.4° /  [1-0.8-0.20]")
            CB_CSL.Items.Add("49c 49.2° /  [6-601]")
        End If

        ' The same rebuild is repeated for the combo box on CSL_Detection so that both forms offer
        ' identical lists. Clearing it first again resets that control's selection to -1.
        CSL_Detection.CB_CSL.Items.Clear()

        ' This uses the same condition as for this form's list, so for a given state the two combo
        ' boxes always take the same branch and hold the same 63 strings.
        If RB_x_in_a.Checked = False Then

            ' This is a copy of this form's unchecked-state list, item for item and including the
            ' spacing. Keep the two in step when adding or renaming entries.
            CSL_Detection.CB_CSL.Items.Add("Cubic")
            CSL_Detection.CB_CSL.Items.Add("3 - 60° / [111]")
            CSL_Detection.CB_CSL.Items.Add("5 - 36.86° / [100]")
            CSL_Detection.CB_CSL.Items.Add("7 - 38.21° / [111]")
            CSL_Detection.CB_CSL.Items.Add("9 - 38.94° / [110]")
            CSL_Detection.CB_CSL.Items.Add("11 - 50.47° / [110]")
            CSL_Detection.CB_CSL.Items.Add("13a - 22.62° / [100]")
            CSL_Detection.CB_CSL.Items.Add("13b - 27.79° / [111]")
            CSL_Detection.CB_CSL.Items.Add("15 - 48.19° / [210]")
            CSL_Detection.CB_CSL.Items.Add("17a - 28.07° / [100]")
            CSL_Detection.CB_CSL.Items.Add("17b - 61.9° / [221]")
            CSL_Detection.CB_CSL.Items.Add("19a - 26.53° / [110]")
            CSL_Detection.CB_CSL.Items.Add("19b - 46.8° / [111]")
            CSL_Detection.CB_CSL.Items.Add("21a - 21.78° / [111]")
            CSL_Detection.CB_CSL.Items.Add("21b - 44.41° / [211]")
            CSL_Detection.CB_CSL.Items.Add("23 - 40.45° / [311]")
            CSL_Detection.CB_CSL.Items.Add("25a - 16.26° / [100]")
            CSL_Detection.CB_CSL.Items.Add("25b - 51.68° / [331]")
            CSL_Detection.CB_CSL.Items.Add("27a - 31.59° / [110]")
            CSL_Detection.CB_CSL.Items.Add("27b - 35.43° / [210]")
            CSL_Detection.CB_CSL.Items.Add("29a - 43.6° / [100]")
            CSL_Detection.CB_CSL.Items.Add("29b - 46.4° / [221]")
            CSL_Detection.CB_CSL.Items.Add("31a - 17.9° / [111]")
            CSL_Detection.CB_CSL.Items.Add("31b - 52.2° / [211]")
            CSL_Detection.CB_CSL.Items.Add("33a - 20.1° / [110]")
            CSL_Detection.CB_CSL.Items.Add("33b - 33.6° / [311]")
            CSL_Detection.CB_CSL.Items.Add("33c - 59° / [110]")
            CSL_Detection.CB_CSL.Items.Add("35a - 34° / [211]")
            CSL_Detection.CB_CSL.Items.Add("35b - 43.2° / [331]")
            ' This is the same a//x hexagonal block given to this form's CB_CSL, with the header
            ' again at index 29.
            CSL_Detection.CB_CSL.Items.Add("Hexagonal a//x")
            CSL_Detection.CB_CSL.Items.Add("7 - 21.8° / [0001]")
            CSL_Detection.CB_CSL.Items.Add("9 - 56.3° / [2-1-10]")
            CSL_Detection.CB_CSL.Items.Add("13a - 27.8° / [0001]")
            CSL_Detection.CB_CSL.Items.Add("13b - 85.6° / [10-10]")
            CSL_Detection.CB_CSL.Items.Add("15a - 29.9° / [2-1-10]")
            CSL_Detection.CB_CSL.Items.Add("15b - 86.2° / [2-1-10]")
            CSL_Detection.CB_CSL.Items.Add("17 - 49.7° / [10-10]")
            CSL_Detection.CB_CSL.Items.Add("19 - 13.2° / [0001]")
            CSL_Detection.CB_CSL.Items.Add("21a - 70.5° / [5-1-40]")
            CSL_Detection.CB_CSL.Items.Add("21b - 73.4° / [70-72]")
            CSL_Detection.CB_CSL.Items.Add("23a - 34.3° / [10-10]")
            CSL_Detection.CB_CSL.Items.Add("23b - 77.4° / [2-1-10]")
            CSL_Detection.CB_CSL.Items.Add("25 - 63.9° / [2-1-10]")
            CSL_Detection.CB_CSL.Items.Add("27 - 87.9° / [7-2-50]")
            CSL_Detection.CB_CSL.Items.Add("29 - 63.4° / [10-10]")
            CSL_Detection.CB_CSL.Items.Add("31a - 17.9° / [0001]")
            CSL_Detection.CB_CSL.Items.Add("31b - 56.7° / [10-10]")
            CSL_Detection.CB_CSL.Items.Add("33a - 61° / [14-7-76]")
            CSL_Detection.CB_CSL.Items.Add("33b - 82.1° / [70-71]")
            CSL_Detection.CB_CSL.Items.Add("35a - 78.5° / [3-1-20]")
            CSL_Detection.CB_CSL.Items.Add("35b - 80.9° / [14-7-73]")
            CSL_Detection.CB_CSL.Items.Add("37 - 9.4° / [0001]")
            CSL_Detection.CB_CSL.Items.Add("39a - 50.1° / [2-1-10]")
            CSL_Detection.CB_CSL.Items.Add("39b - 73.6° / [2-1-10]")
            CSL_Detection.CB_CSL.Items.Add("41 - 71.5° / [10-10]")
            ' These entries keep the double-space, no-dash form used in this form's a//x list, so
            ' the text matches between the two combo boxes for the same state.
            CSL_Detection.CB_CSL.Items.Add("43a  15.2° / [0001]")
            CSL_Detection.CB_CSL.Items.Add("43b  17.5° / [10-10]")
            CSL_Detection.CB_CSL.Items.Add("45a  48.2° / [70-72]")
            CSL_Detection.CB_CSL.Items.Add("45b  69.8° / [14-7-73]")
            CSL_Detection.CB_CSL.Items.Add("47  87.5° / [70-72]")
            CSL_Detection.CB_CSL.Items.Add("49a  16.4° / [0001]")
            CSL_Detection.CB_CSL.Items.Add("49b  44.4° / [3-1-20]")
            CSL_Detection.CB_CSL.Items.Add("49c  49.2° / [14-7-76]")

        Else

            ' This is the checked-state list for CSL_Detection and matches the one given to this
            ' form's CB_CSL. It also holds 63 items with the hexagonal header at index 29.
            CSL_Detection.CB_CSL.Items.Add("Cubic")
            CSL_Detection.CB_CSL.Items.Add("3 - 60° / [111]")
            CSL_Detection.CB_CSL.Items.Add("5 - 36.86° / [100]")
            CSL_Detection.CB_CSL.Items.Add("7 - 38.21° / [111]")
            CSL_Detection.CB_CSL.Items.Add("9 - 38.94° / [110]")
            CSL_Detection.CB_CSL.Items.Add("11 - 50.47° / [110]")
            CSL_Detection.CB_CSL.Items.Add("13a - 22.62° / [100]")
            CSL_Detection.CB_CSL.Items.Add("13b - 27.79° / [111]")
            CSL_Detection.CB_CSL.Items.Add("15 - 48.19° / [210]")
            CSL_Detection.CB_CSL.Items.Add("17a - 28.07° / [100]")
            CSL_Detection.CB_CSL.Items.Add("17b - 61.9° / [221]")
            CSL_Detection.CB_CSL.Items.Add("19a - 26.53° / [110]")
            CSL_Detection.CB_CSL.Items.Add("19b - 46.8° / [111]")
            CSL_Detection.CB_CSL.Items.Add("21a - 21.78° / [111]")
            CSL_Detection.CB_CSL.Items.Add("21b - 44.41° / [211]")
            CSL_Detection.CB_CSL.Items.Add("23 - 40.45° / [311]")
            CSL_Detection.CB_CSL.Items.Add("25a - 16.26° / [100]")
            CSL_Detection.CB_CSL.Items.Add("25b - 51.68° / [331]")
            CSL_Detection.CB_CSL.Items.Add("27a - 31.59° / [110]")
            CSL_Detection.CB_CSL.Items.Add("27b - 35.43° / [210]")
            CSL_Detection.CB_CSL.Items.Add("29a - 43.6° / [100]")
            CSL_Detection.CB_CSL.Items.Add("29b - 46.4° / [221]")
            CSL_Detection.CB_CSL.Items.Add("31a - 17.9° / [111]")
            CSL_Detection.CB_CSL.Items.Add("31b - 52.2° / [211]")
            CSL_Detection.CB_CSL.Items.Add("33a - 20.1° / [110]")
            CSL_Detection.CB_CSL.Items.Add("33b - 33.6° / [311]")
            CSL_Detection.CB_CSL.Items.Add("33c - 59° / [110]")
            CSL_Detection.CB_CSL.Items.Add("35a - 34° / [211]")
            CSL_Detection.CB_CSL.Items.Add("35b - 43.2° / [331]")
            ' This is the a//y header for CSL_Detection. The following directions must match the
            ' a//y block above for selections on the two forms to mean the same entry.
            CSL_Detection.CB_CSL.Items.Add("Hexagonal a//y")
            CSL_Detection.CB_CSL.Items.Add("7 - 21.8° / [0001]")
            CSL_Detection.CB_CSL.Items.Add("9 - 56.3° / [1-100]")
            CSL_Detection.CB_CSL.Items.Add("13a - 27.8° / [0001]")
            CSL_Detection.CB_CSL.Items.Add("13b - 85.6° / [2-1-10]")
            CSL_Detection.CB_CSL.Items.Add("15a - 29.9° / [1-100]")
            CSL_Detection.CB_CSL.Items.Add("15b - 86.2° / [1-100]")
            CSL_Detection.CB_CSL.Items.Add("17 - 49.7° / [2-1-10]")
            CSL_Detection.CB_CSL.Items.Add("19 - 13.2° / [0001]")
            CSL_Detection.CB_CSL.Items.Add("21a - 70.5° / [3-210]")
            CSL_Detection.CB_CSL.Items.Add("21b - 73.4° / [12-6-61]")
            CSL_Detection.CB_CSL.Items.Add("23a - 34.3° / [2-1-10]")
            CSL_Detection.CB_CSL.Items.Add("23b - 77.4° / [1-100]")
            CSL_Detection.CB_CSL.Items.Add("25 - 63.9° / [1-100]")
            CSL_Detection.CB_CSL.Items.Add("27 - 87.9° / [4-3-10]")
            CSL_Detection.CB_CSL.Items.Add("29 - 63.4° / [2-1-10]")
            CSL_Detection.CB_CSL.Items.Add("31a - 17.9° / [0001]")
            CSL_Detection.CB_CSL.Items.Add("31b - 56.7° / [2-1-10]")
            CSL_Detection.CB_CSL.Items.Add("33a - 61° / [6-601]")
            CSL_Detection.CB_CSL.Items.Add("33b - 82.1° / [24-12-121]")
            CSL_Detection.CB_CSL.Items.Add("35a - 78.5° / [5-4-10]")
            CSL_Detection.CB_CSL.Items.Add("35b - 80.9° / [12-1201]")
            CSL_Detection.CB_CSL.Items.Add("37 - 9.4° / [0001]")
            CSL_Detection.CB_CSL.Items.Add("39a - 50.1° / [1-100]")
            CSL_Detection.CB_CSL.Items.Add("39b - 73.6° / [1-100]")
            CSL_Detection.CB_CSL.Items.Add("41 - 71.5° / [2-1-10]")
            ' This uses the same single-space, double-space-before-bracket form as this form's
            ' checked-state list, so the text of each entry is identical between the two combo
            ' boxes.
            CSL_Detection.CB_CSL.Items.Add("43a 15.2° /  [0001]")
            CSL_Detection.CB_CSL.Items.Add("43b 17.5° /  [2-1-10]")
            CSL_Detection.CB_CSL.Items.Add("45a 48.2° /  [12-6-61]")
            CSL_Detection.CB_CSL.Items.Add("45b 69.8° /  [12-1201]")
            CSL_Detection.CB_CSL.Items.Add("47 87.5° /  [12-6-61]")
            CSL_Detection.CB_CSL.Items.Add("49a 16.4° /  [0001]")
            CSL_Detection.CB_CSL.Items.Add("49b 44.4° /  [1-0.8-0.20]")
            CSL_Detection.CB_CSL.Items.Add("49c 49.2° /  [6-601]")
        End If

    End Sub


End Class
