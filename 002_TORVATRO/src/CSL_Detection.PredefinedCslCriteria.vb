' Turns the text chosen in CB_CSL into one or more entries of the form's CSL list. Each entry is
' stored at the same index across ten parallel csl_ arrays and shown as a checked row in
' ListView1. The three batch choices "Cubic", "Hexagonal a//x" and "Hexagonal a//y" append fixed
' tables of 28, 33 and 33 entries. Any other text is looked up as one full label and appended if
' it matches; if it does not match, it is ignored and flagrien is set to True. For each entry, the
' angle window and axis are first written into the form's numeric controls and the window is then
' read back into the arrays, so afterwards the controls show the last entry added. The counter
' nbcsl, the array lengths and the ListView1 row count must stay equal, because each new row is
' addressed as item nbcsl - 1.
Partial Public Class CSL_Detection
    Inherits System.Windows.Forms.Form


    '*****************************************************************************************************************
    '##################################### UPDATE CB_CSL  ############################################################
    '***************************************************************************************************************** 
    Public Sub update_cb_csl()
        ' ang holds the table angle in degrees and w1, w2, w3 hold the three axis values. They are
        ' Single because angles carry decimals and one axis value is fractional (the -0.8 of the
        ' hexagonal entry 49b).
        Dim ang As Single
        Dim w1 As Single, w2 As Single, w3 As Single
        Dim i As Integer
        Dim name As String
        ' newkey ends up as the full row text given to ListView1: the label, the angle window, the
        ' axis tolerance and the name box.
        Dim newkey As String
        ' flagrien is a field that outlives the call. It is cleared here on every run, so a True
        ' left by an earlier call cannot affect this one, and only the unmatched-label branch at
        ' the end sets it again.
        flagrien = False

        ' The text must match exactly. The three batch names are tested first, and every other
        ' string, including an empty box, falls through to the single-label lookup under Case
        ' Else.
        Select Case CB_CSL.Text

            Case "Cubic"
                ' Walks all 28 cubic entries. Each If line fires for exactly one value of i, so
                ' every pass sets name, ang and w1 to w3 before the shared append code runs.
                ' Nothing checks for labels already in the list, so choosing "Cubic" twice appends
                ' the whole table twice.
                For i = 0 To 27
                    ' name is cleared on each pass, so an index with no matching If would add an
                    ' empty label rather than repeat the previous one. With the current table
                    ' every index from 0 to 27 has a row.
                    name = ""
                    ' Each row gives the label, the angle in degrees and the axis triple that the
                    ' single-entry labels write in brackets. This row, for example, is the same as
                    ' the lookup case "3 - 60° / [111]" further down, which is 60 degrees about 1,
                    ' 1, 1.
                    If i = 0 Then name = "3" : ang = 60 : w1 = 1 : w2 = 1 : w3 = 1
                    If i = 1 Then name = "5" : ang = 36.86 : w1 = 1 : w2 = 0 : w3 = 0
                    If i = 2 Then name = "7" : ang = 38.21 : w1 = 1 : w2 = 1 : w3 = 1
                    If i = 3 Then name = "9" : ang = 38.94 : w1 = 1 : w2 = 1 : w3 = 0
                    If i = 4 Then name = "11" : ang = 50.47 : w1 = 1 : w2 = 1 : w3 = 0
                    If i = 5 Then name = "13a" : ang = 22.62 : w1 = 1 : w2 = 0 : w3 = 0
                    If i = 6 Then name = "13b" : ang = 27.79 : w1 = 1 : w2 = 1 : w3 = 1
                    If i = 7 Then name = "15" : ang = 48.19 : w1 = 2 : w2 = 1 : w3 = 0
                    If i = 8 Then name = "17a" : ang = 28.07 : w1 = 1 : w2 = 0 : w3 = 0
                    If i = 9 Then name = "17b" : ang = 61.9 : w1 = 2 : w2 = 2 : w3 = 1
                    If i = 10 Then name = "19a" : ang = 26.53 : w1 = 1 : w2 = 1 : w3 = 0
                    If i = 11 Then name = "19b" : ang = 46.8 : w1 = 1 : w2 = 1 : w3 = 1
                    If i = 12 Then name = "21a" : ang = 21.78 : w1 = 1 : w2 = 1 : w3 = 1
                    If i = 13 Then name = "21b" : ang = 44.41 : w1 = 2 : w2 = 1 : w3 = 1
                    If i = 14 Then name = "23" : ang = 40.45 : w1 = 3 : w2 = 1 : w3 = 1
                    If i = 15 Then name = "25a" : ang = 16.26 : w1 = 1 : w2 = 0 : w3 = 0
                    If i = 16 Then name = "25b" : ang = 51.68 : w1 = 3 : w2 = 3 : w3 = 1
                    If i = 17 Then name = "27a" : ang = 31.59 : w1 = 1 : w2 = 1 : w3 = 0
                    If i = 18 Then name = "27b" : ang = 35.43 : w1 = 2 : w2 = 1 : w3 = 0
                    If i = 19 Then name = "29a" : ang = 43.6 : w1 = 1 : w2 = 0 : w3 = 0
                    If i = 20 Then name = "29b" : ang = 46.4 : w1 = 2 : w2 = 2 : w3 = 1
                    If i = 21 Then name = "31a" : ang = 17.9 : w1 = 1 : w2 = 1 : w3 = 1
                    If i = 22 Then name = "31b" : ang = 52.2 : w1 = 2 : w2 = 1 : w3 = 1
                    If i = 23 Then name = "33a" : ang = 20.1 : w1 = 1 : w2 = 1 : w3 = 0
                    If i = 24 Then name = "33b" : ang = 33.6 : w1 = 3 : w2 = 1 : w3 = 1
                    If i = 25 Then name = "33c" : ang = 59 : w1 = 1 : w2 = 1 : w3 = 0
                    If i = 26 Then name = "35a" : ang = 34 : w1 = 2 : w2 = 1 : w3 = 1
                    ' Last cubic row. When the loop ends, the form's controls show this entry: a
                    ' window of 38.2 to 48.2 degrees (if the control limits allow it), axis 3, 3,
                    ' 1 and name "35b".
                    If i = 27 Then name = "35b" : ang = 43.2 : w1 = 3 : w2 = 3 : w3 = 1
                    ' The count is raised first, so nbcsl - 1 is the index of the new entry. With
                    ' five entries already present, nbcsl becomes 6 and the entry is stored at
                    ' index 5.
                    nbcsl = nbcsl + 1
                    newkey = name
                    ' ReDim Preserve resizes each array to exactly nbcsl elements and keeps the
                    ' earlier entries, so all ten arrays always have the same length. Every resize
                    ' copies the array, so a 28-row table reallocates each array 28 times.
                    ReDim Preserve csl_ang(nbcsl - 1)
                    ReDim Preserve csl_ami(nbcsl - 1)
                    ReDim Preserve csl_ama(nbcsl - 1)
                    ReDim Preserve csl_axt(nbcsl - 1)
                    ReDim Preserve csl_h(nbcsl - 1)
                    ReDim Preserve csl_k(nbcsl - 1)
                    ReDim Preserve csl_l(nbcsl - 1)
                    ReDim Preserve csl_pha(nbcsl - 1)
                    ReDim Preserve csl_col(nbcsl - 1)
                    ReDim Preserve csl_id(nbcsl - 1)
                    ' The window is the table angle plus or minus 5 degrees, clamped to the
                    ' controls' limits. For 38.21 this gives 33.21 to 43.21. Math.Max guards only
                    ' the lower limit of the minimum control, and Math.Min guards only the upper
                    ' limit of the maximum control.
                    NUD_MinAngle_par.Value = Math.Max(ang - 5, NUD_MinAngle_par.Minimum)
                    NUD_MaxAngle_par.Value = Math.Min(ang + 5, NUD_MaxAngle_par.Maximum)
                    ' The axis is copied into the three axis controls for display. The arrays
                    ' below take w1, w2 and w3 directly rather than reading these controls back.
                    NUD_axDes_u.Value = w1
                    NUD_axDes_v.Value = w2
                    NUD_axDes_w.Value = w3
                    ' TB_NAME shows the short label, and its text also becomes the last field of
                    ' the row string built below.
                    TB_NAME.Text = name
                    csl_ang(nbcsl - 1) = ang
                    ' Min and max are read back from the controls rather than recomputed, so any
                    ' clamping is what gets stored. If NUD_MaxAngle_par.Maximum were 60, the
                    ' 61.9-degree entry 17b would store 56.9 to 60.
                    csl_ami(nbcsl - 1) = CSng(NUD_MinAngle_par.Value)
                    csl_ama(nbcsl - 1) = CSng(NUD_MaxAngle_par.Value)
                    ' Tolerance, phase and colour are not in the table. Every entry of a batch
                    ' takes whatever NUD_AxeTolAng, NUDPhase and Btn_color hold when the method
                    ' runs, so all rows of one batch share them.
                    csl_axt(nbcsl - 1) = CSng(NUD_AxeTolAng.Value)
                    csl_pha(nbcsl - 1) = CSng(NUDPhase.Value)
                    csl_h(nbcsl - 1) = w1
                    csl_k(nbcsl - 1) = w2
                    csl_l(nbcsl - 1) = w3
                    csl_col(nbcsl - 1) = Btn_color.BackColor
                    csl_id(nbcsl - 1) = name
                    ' Row format: label, window and tolerance, then the name box. For the first
                    ' cubic entry with a tolerance of 2, the text is "3: 55° - 65° | 2° - 3".
                    newkey = name & ": " & NUD_MinAngle_par.Value.ToString & "° - " & NUD_MaxAngle_par.Value.ToString & "° | " & NUD_AxeTolAng.Value.ToString & "° - " & TB_NAME.Text
                    ' Items.Add appends at the end, so the new row is at index nbcsl - 1 only
                    ' while ListView1 has exactly as many rows as the arrays have entries. If rows
                    ' were added or removed without changing nbcsl, the next two lines would
                    ' colour and check a different row.
                    ListView1.Items.Add(newkey)
                    ListView1.Items(nbcsl - 1).ForeColor = Btn_color.BackColor
                    ' Each new row starts checked, and its text colour equals the csl_col value
                    ' stored at the same index.
                    ListView1.Items(nbcsl - 1).Checked = True

                Next i

            ' Same append pattern as the cubic loop, over 33 hexagonal entries. The three axis
            ' values come from the four-index labels of the lookup below by dropping the third
            ' index: "[2-1-10]" becomes 2, -1, 0 and "[70-72]" becomes 7, 0, 2.
            Case "Hexagonal a//x"
                For i = 0 To 32
                    name = ""

                    ' Some labels share an axis and differ only in angle; 15a and 15b, for
                    ' instance, both use 2, -1, 0. The entries are told apart only by name and
                    ' angle window.
                    If i = 0 Then name = "7" : ang = 21.8 : w1 = 0 : w2 = 0 : w3 = 1
                    If i = 1 Then name = "9" : ang = 56.3 : w1 = 2 : w2 = -1 : w3 = 0

                    If i = 2 Then name = "13a" : ang = 27.8 : w1 = 0 : w2 = 0 : w3 = 1
                    If i = 3 Then name = "13b" : ang = 85.6 : w1 = 1 : w2 = 0 : w3 = 0


                    If i = 4 Then name = "15a" : ang = 29.9 : w1 = 2 : w2 = -1 : w3 = 0
                    If i = 5 Then name = "15b" : ang = 86.2 : w1 = 2 : w2 = -1 : w3 = 0
                    If i = 6 Then name = "17" : ang = 49.7 : w1 = 1 : w2 = 0 : w3 = 0

                    If i = 7 Then name = "19" : ang = 13.2 : w1 = 0 : w2 = 0 : w3 = 1

                    ' 21a at 70.5 degrees gives a window of 65.5 to 75.5.
                    If i = 8 Then name = "21a" : ang = 70.5 : w1 = 5 : w2 = -1 : w3 = 0
                    If i = 9 Then name = "21b" : ang = 73.4 : w1 = 7 : w2 = 0 : w3 = 2

                    If i = 10 Then name = "23a" : ang = 34.3 : w1 = 1 : w2 = 0 : w3 = 0
                    If i = 11 Then name = "23b" : ang = 77.4 : w1 = 2 : w2 = -1 : w3 = 0

                    If i = 12 Then name = "25" : ang = 63.9 : w1 = 2 : w2 = -1 : w3 = 0
                    ' 27 at 87.9 degrees would give a maximum of 92.9. Math.Min cuts this to
                    ' NUD_MaxAngle_par.Maximum when that limit is lower, and the stored csl_ama
                    ' takes the cut value.
                    If i = 13 Then name = "27" : ang = 87.9 : w1 = 7 : w2 = -2 : w3 = 0
                    If i = 14 Then name = "29" : ang = 63.4 : w1 = 1 : w2 = 0 : w3 = 0

                    If i = 15 Then name = "31a" : ang = 17.9 : w1 = 0 : w2 = 0 : w3 = 1
                    If i = 16 Then name = "31b" : ang = 56.7 : w1 = 1 : w2 = 0 : w3 = 0

                    If i = 17 Then name = "33a" : ang = 61 : w1 = 14 : w2 = -7 : w3 = 6
                    If i = 18 Then name = "33b" : ang = 82.1 : w1 = 7 : w2 = 0 : w3 = 1

                    If i = 19 Then name = "35a" : ang = 78.5 : w1 = 3 : w2 = -1 : w3 = 0
                    If i = 20 Then name = "35b" : ang = 80.9 : w1 = 14 : w2 = -7 : w3 = 3

                    ' 37 at 9.4 degrees gives a minimum of 4.4, unless NUD_MinAngle_par.Minimum is
                    ' higher, in which case that limit is used.
                    If i = 21 Then name = "37" : ang = 9.4 : w1 = 0 : w2 = 0 : w3 = 1

                    If i = 22 Then name = "39a" : ang = 50.1 : w1 = 2 : w2 = -1 : w3 = 0
                    If i = 23 Then name = "39b" : ang = 73.6 : w1 = 2 : w2 = -1 : w3 = 0

                    If i = 24 Then name = "41" : ang = 71.5 : w1 = 1 : w2 = 0 : w3 = 0

                    If i = 25 Then name = "43a" : ang = 15.2 : w1 = 0 : w2 = 0 : w3 = 1
                    If i = 26 Then name = "43b" : ang = 17.5 : w1 = 1 : w2 = 0 : w3 = 0

                    If i = 27 Then name = "45a" : ang = 48.2 : w1 = 7 : w2 = 0 : w3 = 2
                    If i = 28 Then name = "45b" : ang = 69.8 : w1 = 14 : w2 = -7 : w3 = 3

                    If i = 29 Then name = "47" : ang = 87.5 : w1 = 7 : w2 = 0 : w3 = 2

                    If i = 30 Then name = "49a" : ang = 16.4 : w1 = 0 : w2 = 0 : w3 = 1
                    If i = 31 Then name = "49b" : ang = 44.4 : w1 = 3 : w2 = -1 : w3 = 0
                    If i = 32 Then name = "49c" : ang = 49.2 : w1 = 14 : w2 = -7 : w3 = 6

                    ' From here on the body is the same as the cubic loop, line for line. A change
                    ' to how an entry is stored has to be made in all four copies, including the
                    ' single-label branch at the end.
                    nbcsl = nbcsl + 1
                    newkey = name
                    ReDim Preserve csl_ang(nbcsl - 1)
                    ReDim Preserve csl_ami(nbcsl - 1)
                    ReDim Preserve csl_ama(nbcsl - 1)
                    ReDim Preserve csl_axt(nbcsl - 1)
                    ReDim Preserve csl_h(nbcsl - 1)
                    ReDim Preserve csl_k(nbcsl - 1)
                    ReDim Preserve csl_l(nbcsl - 1)
                    ReDim Preserve csl_pha(nbcsl - 1)
                    ReDim Preserve csl_col(nbcsl - 1)
                    ReDim Preserve csl_id(nbcsl - 1)
                    ' For the last entry here, 49c at 49.2 degrees, the window is 44.2 to 54.2,
                    ' and that is what the controls show after the loop.
                    NUD_MinAngle_par.Value = Math.Max(ang - 5, NUD_MinAngle_par.Minimum)
                    NUD_MaxAngle_par.Value = Math.Min(ang + 5, NUD_MaxAngle_par.Maximum)
                    NUD_axDes_u.Value = w1
                    NUD_axDes_v.Value = w2
                    NUD_axDes_w.Value = w3
                    TB_NAME.Text = name
                    csl_ang(nbcsl - 1) = ang
                    csl_ami(nbcsl - 1) = CSng(NUD_MinAngle_par.Value)
                    csl_ama(nbcsl - 1) = CSng(NUD_MaxAngle_par.Value)
                    csl_axt(nbcsl - 1) = CSng(NUD_AxeTolAng.Value)
                    csl_pha(nbcsl - 1) = CSng(NUDPhase.Value)
                    csl_h(nbcsl - 1) = w1
                    csl_k(nbcsl - 1) = w2
                    csl_l(nbcsl - 1) = w3
                    csl_col(nbcsl - 1) = Btn_color.BackColor
                    csl_id(nbcsl - 1) = name
                    newkey = name & ": " & NUD_MinAngle_par.Value.ToString & "° - " & NUD_MaxAngle_par.Value.ToString & "° | " & NUD_AxeTolAng.Value.ToString & "° - " & TB_NAME.Text
                    ListView1.Items.Add(newkey)
                    ListView1.Items(nbcsl - 1).ForeColor = Btn_color.BackColor
                    ListView1.Items(nbcsl - 1).Checked = True

                Next
            ' The same 33 labels and angles as the a//x table; only the axis triples differ. Entry
            ' 9 uses 1, -1, 0 here instead of 2, -1, 0. The entries with axis 0, 0, 1 are the same
            ' in both tables.
            Case "Hexagonal a//y"
                For i = 0 To 32
                    name = ""
                    If i = 0 Then name = "7" : ang = 21.8 : w1 = 0 : w2 = 0 : w3 = 1
                    If i = 1 Then name = "9" : ang = 56.3 : w1 = 1 : w2 = -1 : w3 = 0

                    If i = 2 Then name = "13a" : ang = 27.8 : w1 = 0 : w2 = 0 : w3 = 1
                    If i = 3 Then name = "13b" : ang = 85.6 : w1 = 2 : w2 = -1 : w3 = 0

                    If i = 4 Then name = "15a" : ang = 29.9 : w1 = 1 : w2 = -1 : w3 = 0
                    If i = 5 Then name = "15b" : ang = 86.2 : w1 = 1 : w2 = -1 : w3 = 0
                    If i = 6 Then name = "17" : ang = 49.7 : w1 = 2 : w2 = -1 : w3 = 0

                    If i = 7 Then name = "19" : ang = 13.2 : w1 = 0 : w2 = 0 : w3 = 1

                    If i = 8 Then name = "21a" : ang = 70.5 : w1 = 3 : w2 = -2 : w3 = 0
                    If i = 9 Then name = "21b" : ang = 73.4 : w1 = 12 : w2 = -6 : w3 = 1

                    If i = 10 Then name = "23a" : ang = 34.3 : w1 = 2 : w2 = -1 : w3 = 0
                    If i = 11 Then name = "23b" : ang = 77.4 : w1 = 1 : w2 = -1 : w3 = 0

                    If i = 12 Then name = "25" : ang = 63.9 : w1 = 1 : w2 = 0 : w3 = 0
                    If i = 13 Then name = "27" : ang = 87.9 : w1 = 4 : w2 = -3 : w3 = 0

                    If i = 14 Then name = "29" : ang = 63.4 : w1 = 2 : w2 = -1 : w3 = 0

                    If i = 15 Then name = "31a" : ang = 17.9 : w1 = 0 : w2 = 0 : w3 = 1
                    If i = 16 Then name = "31b" : ang = 56.7 : w1 = 2 : w2 = -1 : w3 = 0

                    If i = 17 Then name = "33a" : ang = 61 : w1 = 6 : w2 = -6 : w3 = 1
                    If i = 18 Then name = "33b" : ang = 82.1 : w1 = 24 : w2 = -12 : w3 = 1

                    If i = 19 Then name = "35a" : ang = 78.5 : w1 = 5 : w2 = -4 : w3 = 0

                    If i = 20 Then name = "35b" : ang = 80.9 : w1 = 12 : w2 = -12 : w3 = 1

                    If i = 21 Then name = "37" : ang = 9.4 : w1 = 0 : w2 = 0 : w3 = 1

                    If i = 22 Then name = "39a" : ang = 50.1 : w1 = 1 : w2 = -1 : w3 = 0
                    If i = 23 Then name = "39b" : ang = 73.6 : w1 = 1 : w2 = -1 : w3 = 0

                    If i = 24 Then name = "41" : ang = 71.5 : w1 = 2 : w2 = -1 : w3 = 0

                    If i = 25 Then name = "43a" : ang = 15.2 : w1 = 0 : w2 = 0 : w3 = 1
                    If i = 26 Then name = "43b" : ang = 17.5 : w1 = 2 : w2 = -1 : w3 = 0

                    If i = 27 Then name = "45a" : ang = 48.2 : w1 = 12 : w2 = -6 : w3 = 1
                    If i = 28 Then name = "45b" : ang = 69.8 : w1 = 12 : w2 = -12 : w3 = 1

                    If i = 29 Then name = "47" : ang = 87.5 : w1 = 12 : w2 = -6 : w3 = 1

                    If i = 30 Then name = "49a" : ang = 16.4 : w1 = 0 : w2 = 0 : w3 = 1
                    ' 49b is the only entry, in any table, with a fractional axis value (-0.8).
                    ' The Single type of w2 keeps it from being rounded before it reaches csl_k.
                    If i = 31 Then name = "49b" : ang = 44.4 : w1 = 1 : w2 = -0.8 : w3 = 0
                    If i = 32 Then name = "49c" : ang = 49.2 : w1 = 6 : w2 = -6 : w3 = 1

                    ' Same append code again. After this loop the controls show entry 49c: window
                    ' 44.2 to 54.2, axis 6, -6, 1, name "49c".
                    nbcsl = nbcsl + 1
                    newkey = name
                    ReDim Preserve csl_ang(nbcsl - 1)
                    ReDim Preserve csl_ami(nbcsl - 1)
                    ReDim Preserve csl_ama(nbcsl - 1)
                    ReDim Preserve csl_axt(nbcsl - 1)
                    ReDim Preserve csl_h(nbcsl - 1)
                    ReDim Preserve csl_k(nbcsl - 1)
                    ReDim Preserve csl_l(nbcsl - 1)
                    ReDim Preserve csl_pha(nbcsl - 1)
                    ReDim Preserve csl_col(nbcsl - 1)
                    ReDim Preserve csl_id(nbcsl - 1)
                    NUD_MinAngle_par.Value = Math.Max(ang - 5, NUD_MinAngle_par.Minimum)
                    NUD_MaxAngle_par.Value = Math.Min(ang + 5, NUD_MaxAngle_par.Maximum)
                    NUD_axDes_u.Value = w1
                    NUD_axDes_v.Value = w2
                    NUD_axDes_w.Value = w3
                    TB_NAME.Text = name
                    csl_ang(nbcsl - 1) = ang
                    csl_ami(nbcsl - 1) = CSng(NUD_MinAngle_par.Value)
                    csl_ama(nbcsl - 1) = CSng(NUD_MaxAngle_par.Value)
                    csl_axt(nbcsl - 1) = CSng(NUD_AxeTolAng.Value)
                    csl_pha(nbcsl - 1) = CSng(NUDPhase.Value)
                    csl_h(nbcsl - 1) = w1
                    csl_k(nbcsl - 1) = w2
                    csl_l(nbcsl - 1) = w3
                    csl_col(nbcsl - 1) = Btn_color.BackColor
                    csl_id(nbcsl - 1) = name
                    newkey = name & ": " & NUD_MinAngle_par.Value.ToString & "° - " & NUD_MaxAngle_par.Value.ToString & "° | " & NUD_AxeTolAng.Value.ToString & "° - " & TB_NAME.Text
                    ListView1.Items.Add(newkey)
                    ListView1.Items(nbcsl - 1).ForeColor = Btn_color.BackColor
                    ListView1.Items(nbcsl - 1).Checked = True

                Next
            ' Any other text is treated as one full label, such as "13a - 22.62° / [100]". Only an
            ' exact match with one of the cases below adds an entry.
            Case Else
                ' Cubic labels come first, then hexagonal labels with the a//x axes, then labels
                ' carrying the a//y axes. Labels that read the same in both hexagonal tables, such
                ' as "7 - 21.8° / [0001]", appear only once.
                Select Case CB_CSL.Text
                    ' Each case sets only the angle and the axis. The shared append block after
                    ' End Select stores them, together with the current tolerance, phase and
                    ' colour.
                    Case "3 - 60° / [111]"
                        ang = 60
                        w1 = 1
                        w2 = 1
                        w3 = 1


                    Case "5 - 36.86° / [100]"
                        ang = 36.86
                        w1 = 1
                        w2 = 0
                        w3 = 0


                    Case "7 - 38.21° / [111]"
                        ang = 38.21
                        w1 = 1
                        w2 = 1
                        w3 = 1


                    Case "9 - 38.94° / [110]"
                        ang = 38.94
                        w1 = 1
                        w2 = 1
                        w3 = 0


                    Case "11 - 50.47° / [110]"
                        ang = 50.47
                        w1 = 1
                        w2 = 1
                        w3 = 0

                    Case "13a - 22.62° / [100]"
                        ang = 22.62
                        w1 = 1
                        w2 = 0
                        w3 = 0
                    Case "13b - 27.79° / [111]"
                        ang = 27.79
                        w1 = 1
                        w2 = 1
                        w3 = 1


                    Case "15 - 48.19° / [210]"
                        ang = 48.19
                        w1 = 2
                        w2 = 1
                        w3 = 0


                    Case "17a - 28.07° / [100]"
                        ang = 28.07
                        w1 = 1
                        w2 = 0
                        w3 = 0
                    Case "17b - 61.9° / [221]"
                        ang = 61.9
                        w1 = 2
                        w2 = 2
                        w3 = 1


                    Case "19a - 26.53° / [110]"
                        ang = 26.53
                        w1 = 1
                        w2 = 1
                        w3 = 0
                    Case "19b - 46.8° / [111]"
                        ang = 46.8
                        w1 = 1
                        w2 = 1
                        w3 = 1


                    Case "21a - 21.78° / [111]"
                        ang = 21.78
                        w1 = 1
                        w2 = 1
                        w3 = 1
                    Case "21b - 44.41° / [211]"
                        ang = 44.41
                        w1 = 2
                        w2 = 1
                        w3 = 1

                    Case "23 - 40.45° / [311]"
                        ang = 40.45
                        w1 = 3
                        w2 = 1
                        w3 = 1

                    Case "25a - 16.26° / [100]"
                        ang = 16.26
                        w1 = 1
                        w2 = 0
                        w3 = 0
                    Case "25b - 51.68° / [331]"
                        ang = 51.68
                        w1 = 3
                        w2 = 3
                        w3 = 1


                    Case "27a - 31.59° / [110]"
                        ang = 31.59
                        w1 = 1
                        w2 = 1
                        w3 = 0
                    Case "27b - 35.43° / [210]"
                        ang = 35.43
                        w1 = 2
                        w2 = 1
                        w3 = 0


                    Case "29a - 43.6° / [100]"
                        ang = 43.6
                        w1 = 1
                        w2 = 0
                        w3 = 0
                    Case "29b - 46.4° / [221]"
                        ang = 46.4
                        w1 = 2
                        w2 = 2
                        w3 = 1


                    Case "31a - 17.9° / [111]"
                        ang = 17.9
                        w1 = 1
                        w2 = 1
                        w3 = 1
                    Case "31b - 52.2° / [211]"
                        ang = 52.2
                        w1 = 2
                        w2 = 1
                        w3 = 1


                    Case "33a - 20.1° / [110]"
                        ang = 20.1
                        w1 = 1
                        w2 = 1
                        w3 = 0
                    Case "33b - 33.6° / [311]"
                        ang = 33.6
                        w1 = 3
                        w2 = 1
                        w3 = 1
                    Case "33c - 59° / [110]"
                        ang = 59
                        w1 = 1
                        w2 = 1
                        w3 = 0


                    Case "35a - 34° / [211]"
                        ang = 34
                        w1 = 2
                        w2 = 1
                        w3 = 1
                    Case "35b - 43.2° / [331]"
                        ang = 43.2
                        w1 = 3
                        w2 = 3
                        w3 = 1

                    ' Hexagonal labels begin here. Their leading numbers overlap with cubic ones
                    ' (both have a "7 - ..." label), but the full strings differ, so each label
                    ' selects its own case.
                    Case "7 - 21.8° / [0001]"
                        ang = 21.8
                        w1 = 0
                        w2 = 0
                        w3 = 1
                    Case "9 - 56.3° / [2-1-10]"
                        ang = 56.3
                        w1 = 2
                        w2 = -1
                        w3 = 0
                    Case "13a - 27.8° / [0001]"
                        ang = 27.8
                        w1 = 0
                        w2 = 0
                        w3 = 1
                    Case "13b - 85.6° / [10-10]"
                        ang = 85.6
                        w1 = 1
                        w2 = 0
                        w3 = 0
                    Case "15a - 29.9° / [2-1-10]"
                        ang = 29.9
                        w1 = 2
                        w2 = -1
                        w3 = 0
                    Case "15b - 86.2° / [2-1-10]"
                        ang = 86.2
                        w1 = 2
                        w2 = -1
                        w3 = 0
                    Case "17 - 49.7° / [10-10]"
                        ang = 49.7
                        w1 = 1
                        w2 = 0
                        w3 = 0
                    Case "19 - 13.2° / [0001]"
                        ang = 13.2
                        w1 = 0
                        w2 = 0
                        w3 = 1
                    Case "21a - 70.5° / [5-1-40]"
                        ang = 70.5
                        w1 = 5
                        w2 = -1
                        w3 = 0
                    Case "21b - 73.4° / [70-72]"
                        ang = 73.4
                        w1 = 7
                        w2 = 0
                        w3 = 2
                    Case "23a - 34.3° / [10-10]"
                        ang = 34.3
                        w1 = 1
                        w2 = 0
                        w3 = 0
                    Case "23b - 77.4° / [2-1-10]"
                        ang = 77.4
                        w1 = 2
                        w2 = -1
                        w3 = 0
                    Case "25 - 63.9° / [2-1-10]"
                        ang = 63.9
                        w1 = 2
                        w2 = -1
                        w3 = 0
                    Case "27 - 87.9° / [7-2-50]"
                        ang = 87.9
                        w1 = 7
                        w2 = -2
                        w3 = 0
                    Case "29 - 63.4° / [10-10]"
                        ang = 63.4
                        w1 = 1
                        w2 = 0
                        w3 = 0
                    Case "31a - 17.9° / [0001]"
                        ang = 17.9
                        w1 = 0
                        w2 = 0
                        w3 = 1
                    Case "31b - 56.7° / [10-10]"
                        ang = 56.7
                        w1 = 1
                        w2 = 0
                        w3 = 0
                    Case "33a - 61° / [14-7-76]"
                        ang = 61
                        w1 = 14
                        w2 = -7
                        w3 = 6
                    Case "33b - 82.1° / [70-71]"
                        ang = 82.1
                        w1 = 7
                        w2 = 0
                        w3 = 1
                    Case "35a - 78.5° / [3-1-20]"
                        ang = 78.5
                        w1 = 3
                        w2 = -1
                        w3 = 0
                    Case "35b - 80.9° / [14-7-73]"
                        ang = 80.9
                        w1 = 14
                        w2 = -7
                        w3 = 3
                    Case "37 - 9.4° / [0001]"
                        ang = 9.4
                        w1 = 0
                        w2 = 0
                        w3 = 1
                    Case "39a - 50.1° / [2-1-10]"
                        ang = 50.1
                        w1 = 2
                        w2 = -1
                        w3 = 0
                    Case "39b - 73.6° / [2-1-10]"
                        ang = 73.6
                        w1 = 2
                        w2 = -1
                        w3 = 0
                    Case "41 - 71.5° / [10-10]"
                        ang = 71.5
                        w1 = 1
                        w2 = 0
                        w3 = 0
                    Case "43a - 15.2° / [0001]"
                        ang = 15.2
                        w1 = 0
                        w2 = 0
                        w3 = 1
                    Case "43b - 17.5° / [10-10]"
                        ang = 17.5
                        w1 = 1
                        w2 = 0
                        w3 = 0
                    Case "45a - 48.2° / [70-72]"
                        ang = 48.2
                        w1 = 7
                        w2 = 0
                        w3 = 2
                    Case "45b - 69.8° / [14-7-73]"
                        ang = 69.8
                        w1 = 14
                        w2 = -7
                        w3 = 3
                    Case "47 - 87.5° / [70-72]"
                        ang = 87.5
                        w1 = 7
                        w2 = 0
                        w3 = 2
                    Case "49a - 16.4° / [0001]"
                        ang = 16.4
                        w1 = 0
                        w2 = 0
                        w3 = 1
                    Case "49b - 44.4° / [3-1-20]"
                        ang = 44.4
                        w1 = 3
                        w2 = -1
                        w3 = 0
                    Case "49c - 49.2° / [14-7-76]"
                        ang = 49.2
                        w1 = 14
                        w2 = -7
                        w3 = 6

                    ' From here on, each label repeats an angle listed above but with its a//y
                    ' axis. The angle is unchanged; only the bracketed axis text and w1 to w3
                    ' differ.
                    Case "9 - 56.3° / [1-100]"
                        ang = 56.3
                        w1 = 1
                        w2 = -1
                        w3 = 0
                    Case "13b - 85.6° / [2-1-10]"
                        ang = 85.6
                        w1 = 2
                        w2 = -1
                        w3 = 0
                    Case "15a - 29.9° / [1-100]"
                        ang = 29.9
                        w1 = 1
                        w2 = -1
                        w3 = 0
                    Case "15b - 86.2° / [1-100]"
                        ang = 86.2
                        w1 = 1
                        w2 = -1
                        w3 = 0
                    Case "17 - 49.7° / [2-1-10]"
                        ang = 49.7
                        w1 = 2
                        w2 = -1
                        w3 = 0
                    Case "21a - 70.5° / [3-210]"
                        ang = 70.5
                        w1 = 3
                        w2 = -2
                        w3 = 0
                    Case "21b - 73.4° / [12-6-61]"
                        ang = 73.4
                        w1 = 12
                        w2 = -6
                        w3 = 1
                    Case "23a - 34.3° / [2-1-10]"
                        ang = 34.3
                        w1 = 2
                        w2 = -1
                        w3 = 0
                    Case "23b - 77.4° / [1-100]"
                        ang = 77.4
                        w1 = 1
                        w2 = -1
                        w3 = 0
                    Case "25 - 63.9° / [1-100]"
                        ang = 63.9
                        w1 = 1
                        w2 = 0
                        w3 = 0
                    Case "27 - 87.9° / [4-3-10]"
                        ang = 87.9
                        w1 = 4
                        w2 = -3
                        w3 = 0
                    Case "29 - 63.4° / [2-1-10]"
                        ang = 63.4
                        w1 = 2
                        w2 = -1
                        w3 = 0
                    Case "31b - 56.7° / [2-1-10]"
                        ang = 56.7
                        w1 = 2
                        w2 = -1
                        w3 = 0
                    Case "33a - 61° / [6-601]"
                        ang = 61
                        w1 = 6
                        w2 = -6
                        w3 = 1
                    Case "33b - 82.1° / [24-12-121]"
                        ang = 82.1
                        w1 = 24
                        w2 = -12
                        w3 = 1
                    Case "35a - 78.5° / [5-4-10]"
                        ang = 78.5
                        w1 = 5
                        w2 = -4
                        w3 = 0
                    Case "35b - 80.9° / [12-1201]"
                        ang = 80.9
                        w1 = 12
                        w2 = -12
                        w3 = 1
                    Case "39a - 50.1° / [1-100]"
                        ang = 50.1
                        w1 = 1
                        w2 = -1
                        w3 = 0
                    Case "39b - 73.6° / [1-100]"
                        ang = 73.6
                        w1 = 1
                        w2 = -1
                        w3 = 0
                    Case "41 - 71.5° / [2-1-10]"
                        ang = 71.5
                        w1 = 2
                        w2 = -1
                        w3 = 0
                    Case "43b - 17.5° / [2-1-10]"
                        ang = 17.5
                        w1 = 2
                        w2 = -1
                        w3 = 0
                    Case "45a - 48.2° / [12-6-61]"
                        ang = 48.2
                        w1 = 12
                        w2 = -6
                        w3 = 1
                    Case "45b - 69.8° / [12-1201]"
                        ang = 69.8
                        w1 = 12
                        w2 = -12
                        w3 = 1
                    Case "47 - 87.5° / [12-6-61]"
                        ang = 87.5
                        w1 = 12
                        w2 = -6
                        w3 = 1
                    ' Same values as the a//y table's 49b, including the fractional -0.8 for w2.
                    Case "49b - 44.4° / [1-0.8-0.20]"
                        ang = 44.4
                        w1 = 1
                        w2 = -0.8
                        w3 = 0
                    Case "49c - 49.2° / [6-601]"
                        ang = 49.2
                        w1 = 6
                        w2 = -6
                        w3 = 1

                    Case Else

                        ' Unknown text, including an empty box, adds no entry and leaves every
                        ' control, array and ListView1 row as it was. flagrien = True is the only
                        ' result of the call.
                        flagrien = True
                End Select

                ' Same append block as in the batch loops, except that the label comes from the
                ' combo box text rather than from a short name.
                If flagrien = False Then
                    nbcsl = nbcsl + 1
                    ' newkey starts from the full combo box text, so this row shows the whole
                    ' label (for example "5 - 36.86° / [100]") where the batch rows show only "5".
                    newkey = CB_CSL.Text
                    ReDim Preserve csl_ang(nbcsl - 1)
                    ReDim Preserve csl_ami(nbcsl - 1)
                    ReDim Preserve csl_ama(nbcsl - 1)
                    ReDim Preserve csl_axt(nbcsl - 1)
                    ReDim Preserve csl_h(nbcsl - 1)
                    ReDim Preserve csl_k(nbcsl - 1)
                    ReDim Preserve csl_l(nbcsl - 1)
                    ReDim Preserve csl_pha(nbcsl - 1)
                    ReDim Preserve csl_col(nbcsl - 1)
                    ReDim Preserve csl_id(nbcsl - 1)
                    NUD_MinAngle_par.Value = Math.Max(ang - 5, NUD_MinAngle_par.Minimum)
                    NUD_MaxAngle_par.Value = Math.Min(ang + 5, NUD_MaxAngle_par.Maximum)
                    NUD_axDes_u.Value = w1
                    NUD_axDes_v.Value = w2
                    NUD_axDes_w.Value = w3
                    ' TB_NAME takes the first three characters of the label: "13a - 22.62° /
                    ' [100]" gives "13a", but "3 - 60° / [111]" gives "3 -". Every label that
                    ' reaches this line is longer than three characters, so Substring never runs
                    ' past the end.
                    TB_NAME.Text = CB_CSL.Text.Substring(0, 3)
                    csl_ang(nbcsl - 1) = ang
                    csl_ami(nbcsl - 1) = CSng(NUD_MinAngle_par.Value)
                    csl_ama(nbcsl - 1) = CSng(NUD_MaxAngle_par.Value)
                    csl_axt(nbcsl - 1) = CSng(NUD_AxeTolAng.Value)
                    csl_pha(nbcsl - 1) = CSng(NUDPhase.Value)
                    csl_h(nbcsl - 1) = w1
                    csl_k(nbcsl - 1) = w2
                    csl_l(nbcsl - 1) = w3
                    csl_col(nbcsl - 1) = Btn_color.BackColor
                    ' csl_id keeps only two characters: "13a - ..." stores "13", and "3 - ..."
                    ' stores "3 " with a trailing space. So 13a and 13b get the same id here,
                    ' while the batch branches store the full short name.
                    csl_id(nbcsl - 1) = CB_CSL.Text.Substring(0, 2)
                    ' For "5 - 36.86° / [100]", with the window 31.86 to 41.86, the row reads "5 -
                    ' 36.86° / [100]: 31.86° - 41.86° | " followed by the tolerance, "° - " and "5
                    ' -".
                    newkey = CB_CSL.Text & ": " & NUD_MinAngle_par.Value.ToString & "° - " & NUD_MaxAngle_par.Value.ToString & "° | " & NUD_AxeTolAng.Value.ToString & "° - " & TB_NAME.Text
                    ListView1.Items.Add(newkey)
                    ' As in the loops, the row just added is addressed as nbcsl - 1, which is
                    ' correct only while the row count and the arrays' length stay equal.
                    ListView1.Items(nbcsl - 1).ForeColor = Btn_color.BackColor
                    ListView1.Items(nbcsl - 1).Checked = True

                End If
        End Select
    End Sub


End Class
