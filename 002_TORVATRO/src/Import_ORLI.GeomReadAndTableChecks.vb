' Imports orientation data for one phase, checks the import form's settings and writes the result
' to a binary file. readGEOM filters the shared per-pixel arrays down to the selected phase,
' cleans their values and copies them and the lattice settings into LORLI. saveatexfile then
' writes the same shared fields in a fixed order, so it needs readGEOM to have run first.
' CtrlTable, CtrlVal and CtrlPhase each recompute one of the ErrCol, ErrVal and ErrPhase flags
' from the controls, and btn_run is enabled only when all three are 0. The control event handlers
' re-run the matching check after every edit.
Option Explicit On
Imports System.IO.FileStream
Imports System.IO
Imports System.Runtime.CompilerServices

Partial Class import_ORLI
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Reads the lattice values with CSng, so every lattice text box must hold a number. The
    ''' per-pixel arrays (phi1, phi0, phi2, volfrac, C1 to C5, phaseloc) and nbpix must already be
    ''' filled. The form stays disabled, with a wait cursor, until all the copying into LORLI is
    ''' done.
    ''' </summary>
    Public Sub readGEOM(ByVal nomfich As String)

        Me.Enabled = False
        Me.Cursor = Cursors.WaitCursor
        Dim nomdufichier As String
        Dim lapahse As String
        Dim line As String
        Dim Numphase As Integer = Convert.ToInt32(Me.NUD_SelPhase.Value)

        Dim MsgSystemBox As MessageBox
        Dim Resultat As DialogResult

        Dim fs As FileStream
        Dim l As Integer
        Dim nbnan As Integer
        Dim i, j, ind As Integer
        Dim fich As StreamReader

        Dim recl As Integer

        Dim Latt() As Single
        Dim ph2_sym_a, ph2_sym_b, ph2_sym_c, ph2_sym_alpha, ph2_sym_beta, ph2_sym_gamma As String

        ph_sym_a = CSng(Me.TB_a.Text)
        ph_sym_b = CSng(Me.TB_b.Text)
        ph_sym_c = CSng(Me.TB_c.Text)
        ph_sym_alpha = CSng(Me.TB_al.Text)
        ph_sym_beta = CSng(Me.TB_be.Text)
        ph_sym_gamma = CSng(Me.TB_ga.Text)

        lasym = detectsym(ph_sym_a, ph_sym_b, ph_sym_c, ph_sym_alpha, ph_sym_beta, ph_sym_gamma)
        NbPhase = 1

        ind = 0
        nbnan = 0
        ind = 0
        Dim final_laue As String

        ' Each pass cleans pixel i and then, if it belongs to the selected phase, copies it down
        ' to slot ind-1. Because ind never exceeds i+1, the write never overtakes the read.
        ' Example: with phaseloc = {1,2,1} and Numphase = 1, pixels 0 and 2 end up in slots 0 and
        ' 1, and ind = 2.
        For i = 0 To nbpix - 1

            ' A negative angle is shifted up by about 2π before the Mod below, so the wrapped
            ' result is not negative.
            If phi1(i) < 0.0F Then phi1(i) = phi1(i) + 6.2832
            If phi0(i) < 0.0F Then phi0(i) = phi0(i) + 6.2832
            If phi2(i) < 0.0F Then phi2(i) = phi2(i) + 6.2832

            phi1(i) = phi1(i) Mod (2.0F * Math.PI)
            ' The second angle is wrapped to [0, π), not to [0, 2π) like the other two.
            phi0(i) = phi0(i) Mod (Math.PI)
            phi2(i) = phi2(i) Mod (2.0F * Math.PI)

            ' The NaN checks come after the Mod, and a NaN stays NaN through it. nbnan counts NaN
            ' values, not pixels, so one pixel can add up to 9.
            If Single.IsNaN(phi1(i)) = True Then nbnan = nbnan + 1 : phi1(i) = 0.0F
            If Single.IsNaN(phi0(i)) = True Then nbnan = nbnan + 1 : phi0(i) = 0.0F
            If Single.IsNaN(phi2(i)) = True Then nbnan = nbnan + 1 : phi2(i) = 0.0F
            If Single.IsNaN(volfrac(i)) = True Then nbnan = nbnan + 1 : volfrac(i) = 0.0F

            If Single.IsNaN(C1(i)) = True Then nbnan = nbnan + 1 : C1(i) = 0.0F
            If Single.IsNaN(C2(i)) = True Then nbnan = nbnan + 1 : C2(i) = 0.0F
            If Single.IsNaN(C3(i)) = True Then nbnan = nbnan + 1 : C3(i) = 0.0F
            If Single.IsNaN(C4(i)) = True Then nbnan = nbnan + 1 : C4(i) = 0.0F
            If Single.IsNaN(C5(i)) = True Then nbnan = nbnan + 1 : C5(i) = 0.0F

            If phaseloc(i) = Numphase Then

                ind = ind + 1

                phi1(ind - 1) = phi1(i)
                phi0(ind - 1) = phi0(i)
                phi2(ind - 1) = phi2(i)
                volfrac(ind - 1) = volfrac(i)
                C1(ind - 1) = C1(i)
                C2(ind - 1) = C2(i)
                C3(ind - 1) = C3(i)
                C4(ind - 1) = C4(i)
                C5(ind - 1) = C5(i)

            End If

        Next
        ' Trims every array to the kept count. If no pixel matches the phase, ind is 0 and ReDim
        ' to upper bound -1 leaves the arrays empty.
        ReDim Preserve phi1(ind - 1)
        ReDim Preserve phi0(ind - 1)
        ReDim Preserve phi2(ind - 1)
        ReDim Preserve volfrac(ind - 1)
        ReDim Preserve C1(ind - 1)
        ReDim Preserve C2(ind - 1)
        ReDim Preserve C3(ind - 1)
        ReDim Preserve C4(ind - 1)
        ReDim Preserve C5(ind - 1)
        nbpix = ind
        nbpoint = nbpix

        ' Only warns. Every answer to the dialog continues the import with the zeroed values.
        If nbnan > 0 Then
            MsgSystemBox = New MessageBox("# WARNING #: " & nbnan.ToString & " NaN values have been detected in your file and replaced by 0", False, False, "info")
            Resultat = MsgSystemBox.ShowDialog()

            If Resultat = Windows.Forms.DialogResult.Yes Then
            ElseIf Resultat = Windows.Forms.DialogResult.No Then
            Else
            End If
        End If

        LORLI.laphase.Nom = "phase_orli"
        LORLI.laphase.Comment = "imported from geom file"
        LORLI.nbpoint_orli = nbpoint
        LORLI.laphase.latt_a = ph_sym_a
        LORLI.laphase.Latt_b = ph_sym_b
        LORLI.laphase.latt_c = ph_sym_c
        LORLI.laphase.latt_al = ph_sym_alpha
        LORLI.laphase.latt_be = ph_sym_beta
        LORLI.laphase.latt_ga = ph_sym_gamma
        ' The space group comes from the Laue class chosen in ComboBox_laue, so an item must be
        ' selected there.
        final_laue = ComboBox_laue.SelectedItem.ToString
        LORLI.laphase.space_group_from_Laue(final_laue)

        ' Arrays are reference types, so LORLI shares these arrays with the form's fields rather
        ' than getting separate copies.
        LORLI.phi1 = phi1
        LORLI.phi0 = phi0
        LORLI.phi2 = phi2
        LORLI.volfrac = volfrac
        LORLI.C1 = C1
        LORLI.C2 = C2
        LORLI.C3 = C3
        LORLI.C4 = C4
        LORLI.C5 = C5

        Cursor = Cursors.Default
        Me.Enabled = True

    End Sub

    ''' <summary>
    ''' NoInlining and NoOptimization keep the JIT from inlining or optimizing this method. Writes
    ''' use the fixed file number 66, so the file layout is exactly the sequence of FilePut calls
    ''' below.
    ''' </summary>
    <MethodImpl(MethodImplOptions.NoInlining Or MethodImplOptions.NoOptimization)>
    Public Sub saveatexfile(ByVal nomdufichier As String)

        Dim line As String

        Try
            ' If the file cannot be opened, for example because number 66 is already in use, the
            ' method returns silently and writes nothing.
            FileOpen(66, nomdufichier, OpenMode.Binary)
        Catch ex As Exception
            Exit Sub
        End Try
        line = "ATEXFILE"
        FilePut(66, line)

        line = "CODE_TORVATRO_DEB ORLI"
        FilePut(66, line)

        ' nbpoint is written before the arrays as their element count. It matches their lengths
        ' only after readGEOM has trimmed them. A reader must read the same types in the same
        ' order.
        FilePut(66, nbpoint)
        FilePut(66, ph_sym_a)
        FilePut(66, ph_sym_b)
        FilePut(66, ph_sym_c)
        FilePut(66, ph_sym_alpha)
        FilePut(66, ph_sym_beta)
        FilePut(66, ph_sym_gamma)

        FilePut(66, phi1)
        FilePut(66, phi0)
        FilePut(66, phi2)
        FilePut(66, volfrac)
        FilePut(66, C1)
        FilePut(66, C2)
        FilePut(66, C3)
        FilePut(66, C4)
        FilePut(66, C5)

        ' The closing markers mirror the opening ones and bracket the ORLI data block.
        line = "CODE_TORVATRO_FIN ORLI"
        FilePut(66, line)

        line = "ENDOFFILE_ATEXFILE"
        FilePut(66, line)

        FileClose(66)

    End Sub
    ''' <summary>
    ''' Uses each numeric control's value as an index into TablNumberCol. A slot that is already
    ''' nonzero means two controls name the same column. Example: Euler1 = 3 and Euler2 = 3 flags
    ''' only Euler2, because it is checked second. Column numbers must fall within 0 to 20, the
    ''' array's bounds. A value of 0 leaves its slot at 0, so repeated zeros are never flagged.
    ''' </summary>
    Private Sub CtrlTable()

        Dim TablNumberCol(20) As Integer
        Dim ii As Integer
        Dim jj As Integer

        ' ErrCol is reset on every call, so the check always reflects the current control values.
        ErrCol = 0

        Dim st_fone As String
        Dim st_eran As String
        Dim msg As String

        ' The run button is disabled first and re-enabled only at the end, once every check
        ' passes.
        btn_run.Enabled = False

        For ii = 1 To nbcol
            TablNumberCol(ii) = 0
        Next

        If TablNumberCol(Convert.ToInt32(NUDPhase.Value)) = 0 Then
            TablNumberCol(Convert.ToInt32(NUDPhase.Value)) = Convert.ToInt32(NUDPhase.Value)
        Else
            ErrCol = 1
            NUDPhase.BackColor = Color.OrangeRed
        End If

        If TablNumberCol(Convert.ToInt32(NUDEuler1.Value)) = 0 Then
            TablNumberCol(Convert.ToInt32(NUDEuler1.Value)) = Convert.ToInt32(NUDEuler1.Value)
        Else
            ErrCol = 1
            NUDEuler1.BackColor = Color.OrangeRed
        End If

        If TablNumberCol(Convert.ToInt32(NUDEuler2.Value)) = 0 Then
            TablNumberCol(Convert.ToInt32(NUDEuler2.Value)) = Convert.ToInt32(NUDEuler2.Value)
        Else
            ErrCol = 1
            NUDEuler2.BackColor = Color.OrangeRed
        End If

        If TablNumberCol(Convert.ToInt32(NUDEuler3.Value)) = 0 Then
            TablNumberCol(Convert.ToInt32(NUDEuler3.Value)) = Convert.ToInt32(NUDEuler3.Value)
        Else
            ErrCol = 1
            NUDEuler3.BackColor = Color.OrangeRed
        End If

        If TablNumberCol(Convert.ToInt32(NUDMAD.Value)) = 0 Then
            TablNumberCol(Convert.ToInt32(NUDMAD.Value)) = Convert.ToInt32(NUDMAD.Value)
        Else
            ErrCol = 1
            NUDMAD.BackColor = Color.OrangeRed
        End If

        If TablNumberCol(Convert.ToInt32(NUDC1.Value)) = 0 Then
            TablNumberCol(Convert.ToInt32(NUDC1.Value)) = Convert.ToInt32(NUDC1.Value)
        Else
            ErrCol = 1
            NUDC1.BackColor = Color.OrangeRed
        End If

        If TablNumberCol(Convert.ToInt32(NUDC2.Value)) = 0 Then
            TablNumberCol(Convert.ToInt32(NUDC2.Value)) = Convert.ToInt32(NUDC2.Value)
        Else
            ErrCol = 1
            NUDC2.BackColor = Color.OrangeRed
        End If

        If TablNumberCol(Convert.ToInt32(NUDC3.Value)) = 0 Then
            TablNumberCol(Convert.ToInt32(NUDC3.Value)) = Convert.ToInt32(NUDC3.Value)
        Else
            ErrCol = 1
            NUDC3.BackColor = Color.OrangeRed
        End If

        If TablNumberCol(Convert.ToInt32(NUDC4.Value)) = 0 Then
            TablNumberCol(Convert.ToInt32(NUDC4.Value)) = Convert.ToInt32(NUDC4.Value)
        Else
            ErrCol = 1
            NUDC4.BackColor = Color.OrangeRed
        End If

        If TablNumberCol(Convert.ToInt32(NUDC5.Value)) = 0 Then
            TablNumberCol(Convert.ToInt32(NUDC5.Value)) = Convert.ToInt32(NUDC5.Value)
        Else
            ErrCol = 1
            NUDC5.BackColor = Color.OrangeRed
        End If

        ' Item 0 of the separator list stands for "no choice" and counts as an error.
        If ComboBox1.SelectedItem Is ComboBox1.Items(0) Then
            ErrCol = 1
            ComboBox1.BackColor = Color.OrangeRed
        Else
            ComboBox1.BackColor = Color.DodgerBlue
        End If

        ' Colours go back to blue only when the whole table is valid. While any error remains, a
        ' control flagged on an earlier call keeps its orange colour.
        If ErrCol = 0 Then
            NUDPhase.BackColor = Color.DodgerBlue
            NUDMAD.BackColor = Color.DodgerBlue
            NUDEuler3.BackColor = Color.DodgerBlue
            NUDEuler2.BackColor = Color.DodgerBlue
            NUDEuler1.BackColor = Color.DodgerBlue
            NUDC1.BackColor = Color.DodgerBlue
            NUDC2.BackColor = Color.DodgerBlue
            NUDC3.BackColor = Color.DodgerBlue
            NUDC4.BackColor = Color.DodgerBlue
            NUDC5.BackColor = Color.DodgerBlue
            ComboBox1.BackColor = Color.DodgerBlue
        End If

        If ErrCol = 1 Then
            btn_run.Enabled = False
            Exit Sub
        End If

        ' ErrPhase and ErrVal come from the other two checks, whose last results are kept in these
        ' shared flags.
        If ErrPhase = 0 And ErrVal = 0 Then btn_run.Enabled = True

    End Sub
    ''' <summary>
    ''' TablVal holds one flag per validated text field, and 1 marks an invalid entry. Only indexes
    ''' 0 to 7 are checked, and the first flagged one is enough to block the run.
    ''' </summary>
    Private Sub CtrlVal()

        Dim ii As Integer

        ErrVal = 0


        For ii = 0 To 7
            If TablVal(ii) = 1 Then
                ErrVal = 1
                Exit For
            End If
        Next


        If ErrVal = 1 Then
            btn_run.Enabled = False
            Exit Sub
        End If

        If ErrPhase = 0 And ErrCol = 0 Then btn_run.Enabled = True

    End Sub
    ''' <summary>
    ''' Tries CSng on each of the six lattice text boxes in turn and colours each box by the result.
    ''' A failure sets ErrPhase but does not stop the checks of the boxes after it.
    ''' </summary>
    Private Sub CtrlPhase()

        Dim msg As String
        Dim Latt As Single
        Dim chaine_erreur As String
        Dim Arg_Message As EventArgs

        ErrPhase = 0
        Dim str_sing1 As String
        Dim str_sing2 As String
        Dim str_sing3 As String


        Try

            Dim TextChanged As EventHandler

            Try
                ' DataPhase ends up holding the text of the last value that parsed. The GoTo on
                ' success only skips the Catch and lands on the next Try.
                DataPhase = CStr(CSng(TB_a.Text))
                TB_a.BackColor = Color.DodgerBlue
                GoTo 10
            Catch ex As Exception
                ErrPhase = 1
                TB_a.BackColor = Color.OrangeRed
            End Try


10:         Try
                DataPhase = CStr(CSng(TB_b.Text))
                TB_b.BackColor = Color.DodgerBlue
                GoTo 20
            Catch ex As Exception
                ErrPhase = 1
                TB_b.BackColor = Color.OrangeRed
            End Try

20:         Try
                DataPhase = CStr(CSng(TB_c.Text))
                TB_c.BackColor = Color.DodgerBlue
                GoTo 30
            Catch ex As Exception
                ErrPhase = 1
                TB_c.BackColor = Color.OrangeRed
            End Try

30:         Try
                DataPhase = CStr(CSng(TB_al.Text))
                TB_al.BackColor = Color.DodgerBlue
                GoTo 40
            Catch ex As Exception
                ErrPhase = 1
                TB_al.BackColor = Color.OrangeRed
            End Try

40:         Try
                DataPhase = CStr(CSng(TB_be.Text))
                TB_be.BackColor = Color.DodgerBlue
                GoTo 50
            Catch ex As Exception
                ErrPhase = 1
                TB_be.BackColor = Color.OrangeRed
            End Try

50:         Try
                DataPhase = CStr(CSng(TB_ga.Text))
                TB_ga.BackColor = Color.DodgerBlue
                GoTo 60
            Catch ex As Exception
                ErrPhase = 1
                TB_ga.BackColor = Color.OrangeRed
            End Try

60:
        Catch ex As Exception
            MsgBox("Error" & ex.ToString, , "Error")
            ErrPhase = 1
        End Try

        If ErrPhase = 1 Then
            btn_run.Enabled = False
            Exit Sub
        End If
        If ErrCol = 0 And ErrVal = 0 Then btn_run.Enabled = True

        Return
    End Sub
    ''' <summary>
    ''' Builds Resu from Engt by dropping any space that is followed by another space, so runs of
    ''' spaces collapse to one. Example: "a   b" becomes "a b". At the last character Mid returns an
    ''' empty string, so a single trailing space is kept.
    ''' </summary>
    Private Sub Rempl()

        Dim i As Integer
        Dim msg As String

        Resu = ""

        For i = 1 To Len(Engt)
            If Mid(Engt, i, 1) = " " And Mid(Engt, i, 1) = Mid(Engt, i + 1, 1) Then
                Aig_Trv = 0
            Else
                Resu = Resu & Mid(Engt, i, 1)
            End If
        Next

    End Sub
    ''' <summary>
    ''' Changes sline in place through ByRef and the Mid statement. Tabs, semicolons and commas all
    ''' become spaces, so "1,2;3&lt;tab&gt;4" becomes "1 2 3 4".
    ''' </summary>
    Private Sub RemplTab(ByRef sline As String)

        Dim i As Integer
        Dim msg As String

        For i = 1 To Len(sline)
            If Mid(sline, i, 1) = Chr(9) Then Mid(sline, i, 1) = " "
            If Mid(sline, i, 1) = ";" Then Mid(sline, i, 1) = " "
            If Mid(sline, i, 1) = "," Then Mid(sline, i, 1) = " "
        Next

    End Sub
    ''' <summary>
    ''' Finds the first occurrence of code in chaine and reads the number right after it. The number
    ''' is the run of digits, '-' and '.' characters, converted with CSng. Returns -9999 when code
    ''' is absent. Example: chaine "a=5.43 b=2" with code "a=" gives debut 1 and reads "5.43",
    ''' stopping at the space. At least one numeric character must follow code, or the conversion
    ''' fails.
    ''' </summary>
    Private Function Extract_Single_Texte(ByRef chaine As String, ByRef code As String) As Single

        Dim Resu As Single
        Dim debut As Integer
        Dim fin As Long
        Dim Le_code As Long
        Dim Le_chaine As Long
        Dim i As Long
        Dim car As Integer

        Le_code = Len(code)
        Le_chaine = Len(chaine)
        ' IndexOf is 0-based and returns -1 when code is absent. Adding 1 gives the 1-based
        ' position Mid needs, and 0 when nothing is found.
        debut = chaine.IndexOf(code) + 1
        If debut >= 1 Then
            fin = 0
            For i = debut + Le_code To Le_chaine
                car = Asc(Mid(chaine, i, 1))
                If (car > 47 And car < 58) Or car = 45 Or car = 46 Then
                    fin = fin + 1
                Else
                    Exit For
                End If
            Next
            Resu = CSng(Mid(chaine, debut + Le_code, fin))
        Else
            Resu = -9999.0F
        End If
        Extract_Single_Texte = Resu

    End Function
    ''' <summary>
    ''' Works like Extract_Single_Texte, but '.' is not accepted, so the scan stops at a decimal
    ''' point. Example: "n=-12x" with code "n=" gives -12. The text is converted with CSng and then
    ''' implicitly narrowed to Integer. Returns -9999 when code is absent.
    ''' </summary>
    Private Function Extract_Integer_Texte(ByRef chaine As String, ByRef code As String) As Integer

        Dim Resu As Integer
        Dim debut As Integer
        Dim fin As Long
        Dim Le_code As Long
        Dim Le_chaine As Long
        Dim i As Long
        Dim car As Integer

        Le_code = Len(code)
        Le_chaine = Len(chaine)
        debut = chaine.IndexOf(code) + 1
        If debut >= 1 Then
            fin = 0
            For i = debut + Le_code To Le_chaine
                car = Asc(Mid(chaine, i, 1))
                If (car > 47 And car < 58) Or car = 45 Then
                    fin = fin + 1
                Else
                    Exit For
                End If
            Next
            Resu = CSng(Mid(chaine, debut + Le_code, fin))
        Else
            Resu = -9999
        End If

        Extract_Integer_Texte = Resu

    End Function
    ''' <summary>
    ''' One handler serves all six lattice boxes, so any edit re-validates the whole lattice.
    ''' </summary>
    Private Sub TB_a_TextChanged(sender As Object, e As EventArgs) Handles TB_a.TextChanged, TB_c.TextChanged, TB_al.TextChanged, TB_b.TextChanged, TB_ga.TextChanged, TB_be.TextChanged

        CtrlPhase()

    End Sub
    ''' <summary>
    ''' Copies the lattice boxes into LORLI.laphase, using 0 for any box that does not parse. It
    ''' then opens the phases_test dialog modally with la_phase_courante set from it. Whatever
    ''' la_phase_courante holds once the dialog closes is copied back into LORLI.laphase and into
    ''' the controls.
    ''' </summary>
    Private Sub Btn_phase_adv_Click(sender As Object, e As EventArgs) Handles Btn_phase_adv.Click
        numero_phase_courante = 1
        Dim phas As String

        Try
            LORLI.laphase.latt_a = CSng(TB_a.Text)
        Catch ex As Exception
            LORLI.laphase.latt_a = 0
        End Try

        Try
            LORLI.laphase.Latt_b = CSng(TB_b.Text)
        Catch ex As Exception
            LORLI.laphase.Latt_b = 0
        End Try

        Try
            LORLI.laphase.latt_c = CSng(TB_c.Text)
        Catch ex As Exception
            LORLI.laphase.latt_c = 0
        End Try

        Try
            LORLI.laphase.latt_al = CSng(TB_al.Text)
        Catch ex As Exception
            LORLI.laphase.latt_al = 0
        End Try

        Try
            LORLI.laphase.latt_be = CSng(TB_be.Text)
        Catch ex As Exception
            LORLI.laphase.latt_be = 0
        End Try

        Try
            LORLI.laphase.latt_ga = CSng(TB_ga.Text)
        Catch ex As Exception
            LORLI.laphase.latt_ga = 0
        End Try

        la_phase_courante=LORLI.laphase
        phas=ComboBox_laue.SelectedItem.ToString
        ' A space group below 1 is treated as unset and is derived from the selected Laue class.
        ' An existing one is kept.
        If LORLI.laphase.Spatial_Grp<1 Then
            LORLI.laphase.space_group_from_Laue(phas)
        End If
        phases_test.ShowDialog()
        LORLI.laphase=la_phase_courante
        ComboBox_laue.SelectedItem = LORLI.laphase.Laue_from_SpcGrp(LORLI.laphase.Spatial_Grp)
        ' Writing these boxes raises TextChanged, which re-runs CtrlPhase on the returned values.
        TB_a.Text=cstr(LORLI.laphase.latt_a)
        TB_b.Text=cstr(LORLI.laphase.Latt_b)
        TB_c.Text=cstr(LORLI.laphase.latt_c)
        TB_al.Text=cstr(LORLI.laphase.latt_al)
        TB_be.Text=cstr(LORLI.laphase.latt_be)
        TB_ga.Text=cstr(LORLI.laphase.latt_ga)

    End Sub
    ''' <summary>
    ''' Each column selector re-runs the duplicate-column check whenever its value changes.
    ''' </summary>
    Private Sub NUDPhase_ValueChanged(sender As Object, e As EventArgs) Handles NUDPhase.ValueChanged
        CtrlTable()
    End Sub
    Private Sub NUDEuler1_ValueChanged(sender As Object, e As EventArgs) Handles NUDEuler1.ValueChanged
        CtrlTable()
    End Sub
    Private Sub NUDEuler2_ValueChanged(sender As Object, e As EventArgs) Handles NUDEuler2.ValueChanged
        CtrlTable()
    End Sub
    Private Sub NUDEuler3_ValueChanged(sender As Object, e As EventArgs) Handles NUDEuler3.ValueChanged
        CtrlTable()
    End Sub

    Private Sub NUDMAD_ValueChanged(sender As Object, e As EventArgs) Handles NUDMAD.ValueChanged
        CtrlTable()
    End Sub
    Private Sub NUDC1_ValueChanged(sender As Object, e As EventArgs) Handles NUDC1.ValueChanged
        CtrlTable()
    End Sub
    Private Sub NUDC2_ValueChanged(sender As Object, e As EventArgs) Handles NUDC2.ValueChanged
        CtrlTable()
    End Sub
    Private Sub NUDC3_ValueChanged(sender As Object, e As EventArgs) Handles NUDC3.ValueChanged
        CtrlTable()
    End Sub
    Private Sub NUDC4_ValueChanged(sender As Object, e As EventArgs) Handles NUDC4.ValueChanged
        CtrlTable()
    End Sub
    Private Sub NUDC5_ValueChanged(sender As Object, e As EventArgs) Handles NUDC5.ValueChanged
        CtrlTable()
    End Sub
    Private Sub ComboBox1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox1.SelectedIndexChanged

        ' Item 1 maps to a tab and item 2 to a space. For other items the selected item itself is
        ' the separator.
        separator = ComboBox1.SelectedItem
        If ComboBox1.SelectedItem Is ComboBox1.Items(1) Then
            separator = Chr(9)
        End If
        If ComboBox1.SelectedItem Is ComboBox1.Items(2) Then
            separator = Chr(32)
        End If
        If ComboBox1.SelectedItem Is ComboBox1.Items(0) Then
            ComboBox1.BackColor = Color.OrangeRed
        Else
            ComboBox1.BackColor = Color.DodgerBlue
        End If
        CtrlTable()

    End Sub
    Private Sub TextBoxNbLineHeader_TextChanged(sender As Object, e As EventArgs) Handles TextBoxNbLineHeader.TextChanged

        ' Assigning trimmed text raises TextChanged again only if the text actually changed, and
        ' the second pass then finds nothing to trim.
        TextBoxNbLineHeader.Text = Trim(TextBoxNbLineHeader.Text)
        If IsNumeric(TextBoxNbLineHeader.Text) = False Then
            TextBoxNbLineHeader.BackColor = Color.OrangeRed
            ' Slot 5 of TablVal belongs to the header-line count. A non-numeric or negative value
            ' marks it invalid, and CtrlVal reads the flag.
            TablVal(5) = 1
        Else
            If CDbl(TextBoxNbLineHeader.Text) < 0 Then
                TextBoxNbLineHeader.BackColor = Color.OrangeRed
                TablVal(5) = 1
            Else
                TextBoxNbLineHeader.BackColor = Color.DodgerBlue
                TablVal(5) = 0
            End If
        End If
        CtrlVal()

    End Sub
End Class
