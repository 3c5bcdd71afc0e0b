' Presets the misorientation search controls from the CSL boundary chosen in CB_CSL. update_csl
' reads the combo box text and maps it to a rotation angle and a three-integer axis. It then
' writes a ±5° angle window into the minimum and maximum angle spinners and copies the axis into
' the u, v, w spinners. Choosing one of the plain "Cubic" or "Hexagonal" entries leaves every
' control as it was. The method keeps no state of its own; each call depends only on the current
' combo text and the spinners' limits.
Imports System.Math
Imports LiveCharts.Wpf.Charts.Base
Imports System.Drawing.Drawing2D
Imports System.Drawing.Imaging
Imports System.Collections.Concurrent
Imports NationalInstruments.DAQmx
Imports System.Windows.Forms.DataVisualization.Charting
Imports LiveCharts.Definitions.Charts
Imports System.Net.NetworkInformation
Imports System.Net.Sockets

Partial Public Class EBSD_Interface
    Inherits System.Windows.Forms.Form

    ' CSL angle
    ' from http://www.texample.net/tikz/examples/fcc-csl/
    Private Sub update_csl()
        ' These locals start at zero. Text that matches no Case and is not one of the plain
        ' crystal entries therefore falls through with angle 0 and axis 0,0,0. That gives a window
        ' of Max(-5, Minimum) to Min(5, Maximum) and a zero axis.
        Dim minAngle As Single, axisX As Integer, axisY As Integer, axisZ As Integer

        ' Matching uses the exact label text, so spacing, degree signs and minus signs here must
        ' match the combo box items character for character. For example, the later labels such as
        ' "43a  15.2°" have two spaces and no dash. If a label differs at all, the call ends up in
        ' the zero-value case.
        Select Case CB_CSL.Text
            ' Labels from here down to the "35b - 43.2°" entry use three-index cubic axes, and
            ' their digits are stored directly as u, v, w. For example, [221] becomes 2, 2, 1.
            Case "3 - 60° / [111]"
                minAngle = 60 : axisX = 1 : axisY = 1 : axisZ = 1
            Case "5 - 36.86° / [100]"
                minAngle = 36.86! : axisX = 1 : axisY = 0 : axisZ = 0
            Case "7 - 38.21° / [111]"
                minAngle = 38.21! : axisX = 1 : axisY = 1 : axisZ = 1
            Case "9 - 38.94° / [110]"
                minAngle = 38.94! : axisX = 1 : axisY = 1 : axisZ = 0
            Case "11 - 50.47° / [110]"
                minAngle = 50.47! : axisX = 1 : axisY = 1 : axisZ = 0
            Case "13a - 22.62° / [100]"
                minAngle = 22.62! : axisX = 1 : axisY = 0 : axisZ = 0
            Case "13b - 27.79° / [111]"
                minAngle = 27.79! : axisX = 1 : axisY = 1 : axisZ = 1
            Case "15 - 48.19° / [210]"
                minAngle = 48.19! : axisX = 2 : axisY = 1 : axisZ = 0
            Case "17a - 28.07° / [100]"
                minAngle = 28.07! : axisX = 1 : axisY = 0 : axisZ = 0
            Case "17b - 61.9° / [221]"
                minAngle = 61.9! : axisX = 2 : axisY = 2 : axisZ = 1
            Case "19a - 26.53° / [110]"
                minAngle = 26.53! : axisX = 1 : axisY = 1 : axisZ = 0
            Case "19b - 46.8° / [111]"
                minAngle = 46.8! : axisX = 1 : axisY = 1 : axisZ = 1
            Case "21a - 21.78° / [111]"
                minAngle = 21.78! : axisX = 1 : axisY = 1 : axisZ = 1
            Case "21b - 44.41° / [211]"
                minAngle = 44.41! : axisX = 2 : axisY = 1 : axisZ = 1
            Case "23 - 40.45° / [311]"
                minAngle = 40.45! : axisX = 3 : axisY = 1 : axisZ = 1
            Case "25a - 16.26° / [100]"
                minAngle = 16.26! : axisX = 1 : axisY = 0 : axisZ = 0
            Case "25b - 51.68° / [331]"
                minAngle = 51.68! : axisX = 3 : axisY = 3 : axisZ = 1
            Case "27a - 31.59° / [110]"
                minAngle = 31.59! : axisX = 1 : axisY = 1 : axisZ = 0
            Case "27b - 35.43° / [210]"
                minAngle = 35.43! : axisX = 2 : axisY = 1 : axisZ = 0
            Case "29a - 43.6° / [100]"
                minAngle = 43.6! : axisX = 1 : axisY = 0 : axisZ = 0
            Case "29b - 46.4° / [221]"
                minAngle = 46.4! : axisX = 2 : axisY = 2 : axisZ = 1
            Case "31a - 17.9° / [111]"
                minAngle = 17.9! : axisX = 1 : axisY = 1 : axisZ = 1
            Case "31b - 52.2° / [211]"
                minAngle = 52.2! : axisX = 2 : axisY = 1 : axisZ = 1
            Case "33a - 20.1° / [110]"
                minAngle = 20.1! : axisX = 1 : axisY = 1 : axisZ = 0
            Case "33b - 33.6° / [311]"
                minAngle = 33.6! : axisX = 3 : axisY = 1 : axisZ = 1
            Case "33c - 59° / [110]"
                minAngle = 59 : axisX = 1 : axisY = 1 : axisZ = 0
            Case "35a - 34° / [211]"
                minAngle = 34 : axisX = 2 : axisY = 1 : axisZ = 1
            Case "35b - 43.2° / [331]"
                minAngle = 43.2! : axisX = 3 : axisY = 3 : axisZ = 1
            ' Labels from here to the "49c  49.2°" entry name four-index hexagonal directions. The
            ' stored values are the first, second and fourth indices, and the third is dropped.
            ' For example, [2-1-10] is 2, -1, -1, 0, which becomes 2, -1, 0, and [70-72] becomes
            ' 7, 0, 2.
            Case "7 - 21.8° / [0001]"
                minAngle = 21.8! : axisX = 0 : axisY = 0 : axisZ = 1
            Case "9 - 56.3° / [2-1-10]"
                minAngle = 56.3! : axisX = 2 : axisY = -1 : axisZ = 0
            Case "13a - 27.8° / [0001]"
                minAngle = 27.8! : axisX = 0 : axisY = 0 : axisZ = 1
            Case "13b - 85.6° / [10-10]"
                minAngle = 85.6! : axisX = 1 : axisY = 0 : axisZ = 0
            Case "15a - 29.9° / [2-1-10]"
                minAngle = 29.9! : axisX = 2 : axisY = -1 : axisZ = 0
            Case "15b - 86.2° / [2-1-10]" ' accepted value is [1-100] 86.2°
                minAngle = 86.2! : axisX = 2 : axisY = -1 : axisZ = 0
            Case "17 - 49.7° / [10-10]"
                minAngle = 49.7! : axisX = 1 : axisY = 0 : axisZ = 0
            Case "19 - 13.2° / [0001]"
                minAngle = 13.2! : axisX = 0 : axisY = 0 : axisZ = 1
            Case "21a - 70.5° / [5-1-40]" ' accepted value is [3-210] / 70.5
                minAngle = 70.5! : axisX = 5 : axisY = -1 : axisZ = 0
            Case "21b - 73.4° / [70-72]" ' accepted value is 12-61]
                minAngle = 73.4! : axisX = 7 : axisY = 0 : axisZ = 2
            Case "23a - 34.3° / [10-10]"
                minAngle = 34.3! : axisX = 1 : axisY = 0 : axisZ = 0
            Case "23b - 77.4° / [2-1-10]" ' accepted value is [1-100] 77.4°
                minAngle = 77.4! : axisX = 2 : axisY = -1 : axisZ = 0
            Case "25 - 63.9° / [2-1-10]" ' accepted value is [1-100] 63.9
                minAngle = 63.9! : axisX = 2 : axisY = -1 : axisZ = 0
            Case "27 - 87.9° / [7-2-50]" ' accepted value is [4-3-10] 87.9
                minAngle = 87.9! : axisX = 7 : axisY = -2 : axisZ = 0
            Case "29 - 63.4° / [10-10]"
                minAngle = 63.4! : axisX = 1 : axisY = 0 : axisZ = 0
            Case "31a - 17.9° / [0001]"
                minAngle = 17.9! : axisX = 0 : axisY = 0 : axisZ = 1
            Case "31b - 56.7° / [10-10]" ' accepted value is [2-1-10]
                minAngle = 56.7! : axisX = 1 : axisY = 0 : axisZ = 0
            Case "33a - 61° / [14-7-76]" ' accepted value is [6-601]
                minAngle = 61.0! : axisX = 14 : axisY = -7 : axisZ = 6
            Case "33b - 82.1° / [70-71]" ' accepted value is [24-12-121]
                minAngle = 82.1! : axisX = 7 : axisY = 0 : axisZ = 1
            Case "35a - 78.5° / [3-1-20]" ' accepted value is [5-4-10]
                minAngle = 78.5! : axisX = 3 : axisY = -1 : axisZ = 0
            Case "35b - 80.9° / [14-7-73]" ' accepted value is [12-1201]
                minAngle = 80.9! : axisX = 14 : axisY = -7 : axisZ = 3
            Case "37 - 9.4° / [0001]"
                minAngle = 9.4! : axisX = 0 : axisY = 0 : axisZ = 1
            Case "39a - 50.1° / [2-1-10]" ' accepted value is [1-100]
                minAngle = 50.1! : axisX = 2 : axisY = -1 : axisZ = 0
            Case "39b - 73.6° / [2-1-10]" ' accepted value is [1-100]
                minAngle = 73.6! : axisX = 2 : axisY = -1 : axisZ = 0
            Case "41 - 71.5° / [10-10]" ' accepted value is [2-1-10]
                minAngle = 71.5! : axisX = 1 : axisY = 0 : axisZ = 0
            Case "43a  15.2° / [0001]"
                minAngle = 15.2! : axisX = 0 : axisY = 0 : axisZ = 1
            Case "43b  17.5° / [10-10]" ' accepted value is [2-1-10]
                minAngle = 17.5! : axisX = 1 : axisY = 0 : axisZ = 0
            Case "45a  48.2° / [70-72]" ' accepted value is [12-61]
                minAngle = 48.2! : axisX = 7 : axisY = 0 : axisZ = 2
            Case "45b  69.8° / [14-7-73]" ' accepted value is [12-1201]
                minAngle = 69.8! : axisX = 14 : axisY = -7 : axisZ = 3
            Case "47  87.5° / [70-72]" ' accepted value is [12-61]
                minAngle = 87.5! : axisX = 7 : axisY = 0 : axisZ = 2
            Case "49a  16.4° / [0001]"
                minAngle = 16.4! : axisX = 0 : axisY = 0 : axisZ = 1
            Case "49b  44.4° / [3-1-20]" ' accepted value is [1-010]
                minAngle = 44.4! : axisX = 3 : axisY = -1 : axisZ = 0
            Case "49c  49.2° / [14-7-76]" ' accepted value is [6-601]
                minAngle = 49.2! : axisX = 14 : axisY = -7 : axisZ = 6
            ' This second set of hexagonal labels uses the same rule of taking the first, second
            ' and fourth indices. For example, [12-6-61] is 12, -6, -6, 1, which becomes 12, -6,
            ' 1, and [6-601] becomes 6, -6, 1. The cases above already handled some of the same Σ
            ' values with other axis labels, so the combo text decides which axis is used.
            Case "9 - 56.3° / [1-100]"
                minAngle = 56.3! : axisX = 1 : axisY = -1 : axisZ = 0
            Case "13b - 85.6° / [2-1-10]"
                minAngle = 85.6! : axisX = 2 : axisY = -1 : axisZ = 0
            Case "15a - 29.9° / [1-100]"
                minAngle = 29.9! : axisX = 1 : axisY = -1 : axisZ = 0
            Case "15b - 86.2° / [1-100]"
                minAngle = 86.2! : axisX = 1 : axisY = -1 : axisZ = 0
            Case "17 - 49.7° / [2-1-10]"
                minAngle = 49.7! : axisX = 2 : axisY = -1 : axisZ = 0
            Case "21a - 70.5° / [3-210]"
                minAngle = 70.5! : axisX = 3 : axisY = -2 : axisZ = 0
            Case "21b - 73.4° / [12-6-61]"
                minAngle = 73.4! : axisX = 12 : axisY = -6 : axisZ = 1
            Case "23a - 34.3° / [2-1-10]"
                minAngle = 34.3! : axisX = 2 : axisY = -1 : axisZ = 0
            Case "23b - 77.4° / [1-100]"
                minAngle = 77.4! : axisX = 1 : axisY = -1 : axisZ = 0
            Case "25 - 63.9° / [1-100]"
                minAngle = 63.9! : axisX = 1 : axisY = -1 : axisZ = 0
            Case "27 - 87.9° / [4-3-10]"
                minAngle = 87.9! : axisX = 4 : axisY = -3 : axisZ = 0
            Case "29 - 63.4° / [2-1-10]"
                minAngle = 63.4! : axisX = 2 : axisY = -1 : axisZ = 0
            Case "31b - 56.7° / [2-1-10]"
                minAngle = 56.7! : axisX = 2 : axisY = -1 : axisZ = 0
            Case "33a - 61° / [6-601]"
                minAngle = 61.0! : axisX = 6 : axisY = -6 : axisZ = 1
            Case "33b - 82.1° / [24-12-121]"
                minAngle = 82.1! : axisX = 24 : axisY = -12 : axisZ = 1
            Case "35a - 78.5° / [5-4-10]"
                minAngle = 78.5! : axisX = 5 : axisY = -4 : axisZ = 0
            Case "35b - 80.9° / [12-1201]"
                minAngle = 80.9! : axisX = 12 : axisY = -12 : axisZ = 1
            Case "39a - 50.1° / [1-100]"
                minAngle = 50.1! : axisX = 1 : axisY = -1 : axisZ = 0
            Case "39b - 73.6° / [1-100]"
                minAngle = 73.6! : axisX = 1 : axisY = -1 : axisZ = 0
            Case "41 - 71.5° / [2-1-10]"
                minAngle = 71.5! : axisX = 2 : axisY = -1 : axisZ = 0
            Case "43a 15.2° /  [0001]"
                minAngle = 15.2! : axisX = 0 : axisY = 0 : axisZ = 1
            Case "43b 17.5° /  [2-1-10]"
                minAngle = 17.5! : axisX = 2 : axisY = -1 : axisZ = 0
            Case "45a 48.2° /  [12-6-61]"
                minAngle = 48.2! : axisX = 12 : axisY = -6 : axisZ = 1
            Case "45b 69.8° /  [12-1201]"
                minAngle = 69.8! : axisX = 12 : axisY = -12 : axisZ = 1
            Case "47 87.5° /  [12-6-61]"
                minAngle = 87.5! : axisX = 12 : axisY = -6 : axisZ = 1
            Case "49a 16.4° /  [0001]"
                minAngle = 16.4! : axisX = 0 : axisY = 0 : axisZ = 1
            Case "49b 44.4° /  [1-0.8-0.20]"
                minAngle = 44.4! : axisX = 1 : axisY = -1 : axisZ = 0
            Case "49c 49.2° /  [6-601]"
                minAngle = 49.2! : axisX = 6 : axisY = -6 : axisZ = 1

            ' These entries select a crystal pairing rather than a specific boundary. Leaving here
            ' before the writes below keeps whatever angle window and axis the user had already
            ' set.
            Case "Cubic", "Hexagonal a//x", "Hexagonal a//y" ' for cubic - cubic or hexagonal - hexagonal
                Exit Sub
        End Select

        ' The window's lower edge is the CSL angle minus 5°. It is raised to the spinner's Minimum
        ' because assigning a Value below the limit would throw. For example, 36.86 gives 31.86,
        ' and 9.4 gives 4.4 unless the Minimum is higher. Max runs in Single, because the Decimal
        ' limit widens to Single, and CDec converts the result back for the Decimal Value
        ' property.
        NUD_MinAngle_par2.Value = CDec(Max(minAngle - 5, NUD_MinAngle_par2.Minimum))
        ' The upper edge is the angle plus 5°, lowered to the spinner's Maximum. For example,
        ' 36.86 gives 41.86. A near-90° choice such as 87.9 gives 92.9, which is cut down if the
        ' Maximum is smaller.
        NUD_MaxAngle_par.Value = CDec(Min(minAngle + 5, NUD_MaxAngle_par.Maximum))

        ' The axis spinners receive values between -12 and 24 from the table above without
        ' clamping. Their Minimum and Maximum must cover that range, or the Value assignment
        ' raises an error.
        NUD_axDes_u.Value = axisX
        NUD_axDes_v.Value = axisY
        NUD_axDes_w.Value = axisZ
    End Sub

End Class
