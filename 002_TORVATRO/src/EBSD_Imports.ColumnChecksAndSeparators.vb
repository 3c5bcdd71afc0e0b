' Validates the import settings on this form and cleans up text lines before they are split into
' columns. CtrlTable, CtrlVal and CtrlPhase each reset and set their own flag (ErrCol, ErrVal,
' ErrPhase). Each then enables Btn_noisered only if the other two flags are also zero, so the
' button is enabled only when all three checks last passed. Rempl and RemplTab normalise
' separators: RemplTab turns tabs, semicolons and commas into spaces, and Rempl collapses runs of
' spaces from Engt into Resu.
Partial Public Class EBSD_Imports
    Inherits System.Windows.Forms.Form

    Private Sub CtrlTable()
        Dim nbF(40) As Integer
        ErrCol = 0
        Btn_noisered.Enabled = False
        For j = 1 To nbcol
            nbF(j) = 0
        Next
        ' nbF marks which column numbers are already taken, so every field must point at a
        ' different column. For example, with Euler1 = 3 and Euler2 = 3, Euler1 stores 3 in
        ' nbF(3), Euler2 then finds it non-zero and turns OrangeRed. Only the phase column must
        ' also be greater than zero.
        If nbF(NUDPhase.Value) = 0 And NUDPhase.Value > 0 Then
            nbF(NUDPhase.Value) = NUDPhase.Value
        Else
            ErrCol = 1
            NUDPhase.BackColor = Color.OrangeRed
        End If
        If nbF(NUDEuler1.Value) = 0 Then
            nbF(NUDEuler1.Value) = NUDEuler1.Value
        Else
            ErrCol = 1
            NUDEuler1.BackColor = Color.OrangeRed
        End If
        If nbF(NUDEuler2.Value) = 0 Then
            nbF(NUDEuler2.Value) = NUDEuler2.Value
        Else
            ErrCol = 1
            NUDEuler2.BackColor = Color.OrangeRed
        End If
        If nbF(NUDEuler3.Value) = 0 Then
            nbF(NUDEuler3.Value) = NUDEuler3.Value
        Else
            ErrCol = 1
            NUDEuler3.BackColor = Color.OrangeRed
        End If
        If nbF(NUDMAD.Value) = 0 Then
            nbF(NUDMAD.Value) = NUDMAD.Value
        Else
            ErrCol = 1
            NUDMAD.BackColor = Color.OrangeRed
        End If
        If nbF(NUDBC.Value) = 0 Then
            nbF(NUDBC.Value) = NUDBC.Value
        Else
            ErrCol = 1
            NUDBC.BackColor = Color.OrangeRed
        End If
        If nbF(NUDBS.Value) = 0 Then
            nbF(NUDBS.Value) = NUDBS.Value
        Else
            ErrCol = 1
            NUDBS.BackColor = Color.OrangeRed
        End If
        ' The separator passes only if something other than the first list item is selected.
        If CB_separator.SelectedItem <> CB_separator.Items(0) Then
            CB_separator.BackColor = Color.DodgerBlue
        Else
            ErrCol = 1
            CB_separator.BackColor = Color.OrangeRed
        End If
        ' Fields turn DodgerBlue only when every check passed, so red marks stay until all errors
        ' are cleared.
        If ErrCol = 0 Then
            NUDPhase.BackColor = Color.DodgerBlue
            NUDBS.BackColor = Color.DodgerBlue
            NUDBC.BackColor = Color.DodgerBlue
            NUDMAD.BackColor = Color.DodgerBlue
            NUDEuler3.BackColor = Color.DodgerBlue
            NUDEuler2.BackColor = Color.DodgerBlue
            NUDEuler1.BackColor = Color.DodgerBlue
            CB_separator.BackColor = Color.DodgerBlue
        End If
        If ErrCol = 1 Then
            Btn_noisered.Enabled = False
        ElseIf ErrPhase = 0 And ErrVal = 0 Then
            Btn_noisered.Enabled = True
        End If
    End Sub
    Private Sub CtrlVal()
        Dim i As Integer
        ErrVal = 0
        For i = 0 To 5
            ' Any entry of TablVal(0) to TablVal(5) equal to 1 counts as an error.
            If TablVal(i) = 1 Then
                ErrVal = 1
                Exit For
            End If
        Next
        If ErrVal = 1 Then
            Btn_noisered.Enabled = False
        ElseIf ErrPhase = 0 And ErrCol = 0 Then
            Btn_noisered.Enabled = True
        End If
    End Sub
    Private Sub CtrlPhase()
        Dim i, j As Integer
        ErrPhase = 0
        Try
            For i = 0 To NbPhase - 1
                j = 0
                Do
                    ' Each phase column i is checked in rows 0 to 6. Non-numeric cells turn
                    ' OrangeRed, and numeric ones get a fixed opaque colour.
                    DataPhase = DGW_Phases.Rows(j).Cells(i).Value
                    If Not IsNumeric(DataPhase) Then
                        ErrPhase = 1
                        DGW_Phases.Rows(j).Cells(i).Style.BackColor = Color.OrangeRed
                    Else
                        DGW_Phases.Rows(j).Cells(i).Style.BackColor = Color.FromArgb(CInt(CByte(255)), CInt(CByte(38)), CInt(CByte(46)), CInt(CByte(54)))
                    End If
                    j = j + 1
                Loop Until j = 7
            Next
        Catch ex As Exception
            ' Any exception while reading cells, such as a grid with fewer than seven rows, also
            ' blocks the button.
            MsgBox("Error" & ex.ToString, , "Error")
            ErrPhase = 1
        End Try
        If ErrPhase = 1 Then
            Btn_noisered.Enabled = False
        ElseIf ErrCol = 0 And ErrVal = 0 Then
            Btn_noisered.Enabled = True
        End If
    End Sub
    Private Sub Rempl()
        Dim n As Integer
        Dim tmp As String

        Resu = ""
        For pts = 1 To Len(Engt)
            n = 1
            ' A space followed by another space is dropped, so each run keeps only its last space.
            ' For example, "a   b" becomes "a b".
            If Mid(Engt, pts, n) = " " And (Mid(Engt, pts, n) = Mid(Engt, pts + 1, n)) Then
                Aig_Trv = 0
            Else
                tmp = Mid(Engt, pts, n)
                Resu = Resu + tmp
            End If
        Next
    End Sub
    Private Sub RemplTab(ByRef sline As String)
        Dim n As Integer

        For pts = 1 To Len(sline)
            n = 1
            ' The Mid statement rewrites sline in place, and because sline is ByRef the caller's
            ' string changes.
            If Mid(sline, pts, n) = vbTab Then Mid(sline, pts, n) = " "
            If Mid(sline, pts, n) = ";" Then Mid(sline, pts, n) = " "
            If Mid(sline, pts, n) = "," Then Mid(sline, pts, n) = " "

        Next
    End Sub

End Class
