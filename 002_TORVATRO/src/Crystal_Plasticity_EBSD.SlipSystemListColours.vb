' Maintains the crystal plasticity form's list of slip and twin system families, along with one
' colour per generated system. Adding a family reads Miller indices, strength and optional
' twinning shear into parallel arrays indexed by family, lists the family, and hands the chosen
' preset to genere_equivalent_dans_datagridview. TrouveEquivalent_SS expands one plane and
' direction into every perpendicular pair produced by the first symmetry table. Removal only ever
' drops the last family, using the running totals and that family's row count to find which grid
' rows to delete. Per-row colours live in tabcouleur next to grid column 1; they can be edited by
' clicking, loaded from an ini file, and drawn into a PNG legend.
Imports System.IO
Imports System.Runtime.InteropServices
Imports System.Drawing.Drawing2D
Imports System.Math

Partial Public Class Crystal_Plasticity_EBSD
    Inherits Form

    ''' <summary>
    ''' Appends one family. nbcomp is incremented first, so nbcomp - 1 is the new slot in every
    ''' parallel array. The arrays are two-dimensional with the family in the last dimension,
    ''' because ReDim Preserve can only resize the last dimension. CSng throws on non-numeric text,
    ''' and that happens after nbcomp and the arrays have already grown.
    ''' </summary>
    Private Sub btn_Add_Click(sender As Object, e As EventArgs) Handles btn_Add.Click
        nbcomp += 1
        ' Only grown here; no value is written to this slot in this method.
        ReDim Preserve tab_nb_slip_fam(nbcomp - 1)
        ReDim Preserve tab_fam_twin(nbcomp - 1)
        ReDim Preserve PRM_comp_uvw(2, nbcomp - 1)
        ReDim Preserve PRM_comp_hkl(2, nbcomp - 1)
        ReDim Preserve PRM_comp_strength(nbcomp - 1)
        ReDim Preserve PRM_comp_twin(nbcomp - 1)

        PRM_comp_uvw(0, nbcomp - 1) = CSng(TB_Mu.Text)
        PRM_comp_uvw(1, nbcomp - 1) = CSng(TB_Mv.Text)
        PRM_comp_uvw(2, nbcomp - 1) = CSng(TB_Mw.Text)
        PRM_comp_hkl(0, nbcomp - 1) = CSng(TB_Mh.Text)
        PRM_comp_hkl(1, nbcomp - 1) = CSng(TB_Mk.Text)
        PRM_comp_hkl(2, nbcomp - 1) = CSng(TB_Ml.Text)
        PRM_comp_strength(nbcomp - 1) = NUD_strength.Value

        ' A non-twinning family stores zero shear, so PRM_comp_twin always has a value for every
        ' family.
        If CB_twinning.Checked Then
            PRM_comp_twin(nbcomp - 1) = NUD_amountshear.Value
            tab_fam_twin(nbcomp - 1) = True
        Else
            PRM_comp_twin(nbcomp - 1) = 0
            tab_fam_twin(nbcomp - 1) = False
        End If

        Dim name_slip_sys As String
        If CB_twinning.Checked Then
            name_slip_sys = "[" & PRM_comp_uvw(0, nbcomp - 1).ToString & " " & PRM_comp_uvw(1, nbcomp - 1).ToString & " " & PRM_comp_uvw(2, nbcomp - 1).ToString & "](" & PRM_comp_hkl(0, nbcomp - 1).ToString & " " & PRM_comp_hkl(1, nbcomp - 1).ToString & " " & PRM_comp_hkl(2, nbcomp - 1).ToString & ") Strength: " & PRM_comp_strength(nbcomp - 1).ToString & " Twin. Shear: " & PRM_comp_twin(nbcomp - 1).ToString
        Else
            name_slip_sys = "[" & PRM_comp_uvw(0, nbcomp - 1).ToString & " " & PRM_comp_uvw(1, nbcomp - 1).ToString & " " & PRM_comp_uvw(2, nbcomp - 1).ToString & "](" & PRM_comp_hkl(0, nbcomp - 1).ToString & " " & PRM_comp_hkl(1, nbcomp - 1).ToString & " " & PRM_comp_hkl(2, nbcomp - 1).ToString & ") Strength: " & PRM_comp_strength(nbcomp - 1).ToString

        End If

        ' The new item is expected at index nbcomp - 1, which holds only while ListView items and
        ' families are added and removed in step.
        ListView1.Items.Add(name_slip_sys)
        ListView1.Items(nbcomp - 1).ForeColor = Color.GhostWhite
        ' Runs after the arrays are filled, so it can read the new family at index nbcomp - 1.
        genere_equivalent_dans_datagridview(CB_Ideal.SelectedItem)

    End Sub
    ''' <summary>
    ''' Normalises the plane normal (hh,kk,ll) and direction (uu,vv,ww), then applies every operator
    ''' in LesMatSymsvpsc(0) to both. It removes parallel and antiparallel duplicates from each set
    ''' and returns a slipsystem for each remaining normal/direction pair whose dot product rounds
    ''' to 0. If no pair is perpendicular, indicetab stays -1 and the final ReDim returns an empty
    ''' array.
    ''' </summary>
    Private Function TrouveEquivalent_SS(ByVal lp As Integer, ByVal uu As Single, ByVal vv As Single, ByVal ww As Single, ByVal hh As Single, ByVal kk As Single, ByVal ll As Single) As Array
        Dim lenf As Single
        ' The number of rows in the first symmetry table sets how many images each vector gets.
        Dim nb_SS As Integer = LesMatSymsvpsc(0).Rows.Count
        Dim tabSS1(nb_SS - 1) As vecteur
        Dim tabSS2(nb_SS - 1) As vecteur
        Dim uvwsymequiv(nb_SS - 1) As slipsystem

        Dim tabuSS1(nbcomp - 1) As Integer
        Dim tabuSS2(nbcomp - 1) As Integer

        Dim indicetabSS1 As Integer = 0
        Dim indicetabSS2 As Integer = 0


        Dim uvnorme(2) As Single
        Dim uvnorme1(2) As Single
        Dim uvnorme2(2) As Single
        Dim uvnorme3(2) As Single
        Dim indicetab As Integer
        ' Both vectors are scaled to unit length so the dot-product tests below compare cosines,
        ' e.g. (1,1,1) becomes about (0.577,0.577,0.577).
        lenf = Sqrt(hh * hh + kk * kk + ll * ll)
        hh /= lenf
        kk /= lenf
        ll /= lenf
        uvnorme(0) = hh
        uvnorme(1) = kk
        uvnorme(2) = ll
        lenf = Sqrt(uu * uu + vv * vv + ww * ww)
        uu /= lenf
        vv /= lenf
        ww /= lenf
        uvnorme2(0) = uu
        uvnorme2(1) = vv
        uvnorme2(2) = ww
        Dim t1(nb_SS - 1) As vecteur
        Dim t2(nb_SS - 1) As vecteur

        For i = 0 To nb_SS - 1

            uvnorme1 = MULTVECtable(uvnorme, LesMatSymsvpsc(0), i)

            uvnorme3 = MULTVECtable(uvnorme2, LesMatSymsvpsc(0), i)

            t1(i).X = uvnorme1(0)
            t1(i).Y = uvnorme1(1)
            t1(i).Z = uvnorme1(2)

            t2(i).X = uvnorme3(0)
            t2(i).Y = uvnorme3(1)
            t2(i).Z = uvnorme3(2)

        Next
        ' The arrays are already this size; tabSS1 and tabSS2 are then filled from t1 and t2 and
        ' compacted in place.
        ReDim Preserve tabSS1(nb_SS - 1)
        ReDim Preserve tabSS2(nb_SS - 1)

        For i = 0 To nb_SS - 1
            tabSS1(i) = t1(i)
            tabSS2(i) = t2(i)
        Next
        ' In-place deduplication. Pass i keeps each later vector only if |cos| to vector i,
        ' rounded to 2 places, is below 1, and shifts kept vectors down behind i. The list is then
        ' truncated, and the next pass uses the shortened length. Example: [a, -a, b] with b not
        ' parallel to a: pass 0 drops -a and keeps b, giving [a, b]; pass 1 finds nothing after
        ' index 1 and exits.
        Dim ni As Integer
        For i = 0 To nb_SS - 1
            If i = 0 Then
                ni = nb_SS
            Else
                ni = indicetabSS1 + 1
            End If
            ' Stops once no vector remains after index i, which also keeps the ReDim from
            ' truncating below i.
            If i + 1 > ni - 1 Then Exit For

            indicetabSS1 = i

            For j = i + 1 To ni - 1
                Dim vps As Single = Abs(tabSS1(i).X * tabSS1(j).X + tabSS1(i).Y * tabSS1(j).Y + tabSS1(i).Z * tabSS1(j).Z)

                Dim temp As Double = 1 - Math.Round(vps, 2)
                If temp > 0 Then
                    indicetabSS1 += 1
                    tabSS1(indicetabSS1) = tabSS1(j)
                End If
            Next
            ReDim Preserve tabSS1(indicetabSS1)
        Next

        ' Same deduplication applied to the direction images.
        For i = 0 To nb_SS - 1
            If i = 0 Then
                ni = nb_SS
            Else
                ni = indicetabSS2 + 1
            End If
            If i + 1 > ni - 1 Then Exit For

            indicetabSS2 = i

            For j = i + 1 To ni - 1
                Dim vps As Single = Abs(tabSS2(i).X * tabSS2(j).X + tabSS2(i).Y * tabSS2(j).Y + tabSS2(i).Z * tabSS2(j).Z)
                Dim temp As Double = 1 - Math.Round(vps, 2)
                If temp > 0 Then
                    indicetabSS2 += 1
                    tabSS2(indicetabSS2) = tabSS2(j)
                End If
            Next
            ReDim Preserve tabSS2(indicetabSS2)
        Next

        Dim s1 As Integer = tabSS2.Length
        Dim s2 As Integer = tabSS1.Length

        ' Pairs every unique normal with every unique direction. Rounding to 2 places treats |cos|
        ' below 0.005 as perpendicular, so near-orthogonal images from floating-point matrices
        ' still match.
        indicetab = -1
        For i = 0 To s2 - 1
            For j = 0 To s1 - 1
                If (Math.Round(tabSS2(j).X * tabSS1(i).X + tabSS2(j).Y * tabSS1(i).Y + tabSS2(j).Z * tabSS1(i).Z, 2)) = 0 Then
                    indicetab += 1
                    ReDim Preserve uvwsymequiv(indicetab)

                    uvwsymequiv(indicetab).h = tabSS1(i).X
                    uvwsymequiv(indicetab).k = tabSS1(i).Y
                    uvwsymequiv(indicetab).l = tabSS1(i).Z
                    uvwsymequiv(indicetab).u = tabSS2(j).X
                    uvwsymequiv(indicetab).v = tabSS2(j).Y
                    uvwsymequiv(indicetab).w = tabSS2(j).Z
                End If
            Next

        Next

        ReDim Preserve uvwsymequiv(indicetab)
        Return uvwsymequiv
    End Function


    ''' <summary>
    ''' Resets the family list and counters only when at least one family exists. The grid is cut
    ''' back to a single row and each per-family array is shrunk back to one element.
    ''' </summary>
    Private Sub clear_SS()
        If nbcomp > 0 Then
            DataGridView1.RowCount = 1
            nb_tot_TW = 0
            nb_tot_Fam_TW = 0
            nb_tot_SS = 0
            nb_tot_Fam_SS = 0


            ReDim tabcouleur(0)
            nbcomp = 0
            ReDim PRM_comp_uvw(2, 0)
            ReDim PRM_comp_hkl(2, 0)
            ReDim PRM_comp_strength(0)
            ReDim PRM_comp_twin(0)
            ListView1.Items.Clear()
        End If
    End Sub

    ''' <summary>
    ''' Removes only the most recent family. Its rows are assumed to be the last
    ''' tab_nb_slip_fam(nbcomp - 1) rows before the grid's final row, because families are appended
    ''' in order.
    ''' </summary>
    Private Sub btn_remove_Click(sender As Object, e As EventArgs) Handles btn_remove.Click

        If nbcomp > 0 Then
            Dim totn As Integer = nb_tot_SS_and_TW
            ' Deletes bottom-up so earlier indices stay valid. Example: 24 rows in use, last
            ' family of 12: i runs from 24 down to 13, removing row indices 23 to 12.
            For i = totn To nb_tot_SS_and_TW - tab_nb_slip_fam(nbcomp - 1) + 1 Step -1
                DataGridView1.Rows.RemoveAt(i - 1)
            Next
            nb_tot_SS_and_TW -= tab_nb_slip_fam(nbcomp - 1)
            ' The family's twin flag decides whether twin or slip totals are reduced, mirroring
            ' how the family was counted when added.
            If tab_fam_twin(nbcomp - 1) Then
                nb_tot_TW -= tab_nb_slip_fam(nbcomp - 1)
                nb_tot_Fam_TW -= 1
            Else
                nb_tot_SS -= tab_nb_slip_fam(nbcomp - 1)
                nb_tot_Fam_SS -= 1
            End If

            ' The loop stops at RowCount - 2, so the grid's last row gets no number or colour.
            ' Every remaining row is renumbered and recoloured from jetcolorbarold across the new
            ' row range, which replaces any colours picked or loaded earlier.
            ReDim Preserve tabcouleur(DataGridView1.RowCount - 2)
            For i = 0 To DataGridView1.RowCount - 2
                DataGridView1.Rows(i).Cells(0).Value = (i + 1).ToString
                tabcouleur(i) = jetcolorbarold(0, DataGridView1.RowCount - 2, i)
                DataGridView1.Rows(i).Cells(1).Style.BackColor = tabcouleur(i)
                DataGridView1.Rows(i).Cells(1).Style.SelectionBackColor = tabcouleur(i)
            Next
            nbcomp -= 1
            ' When the last family is removed, nbcomp becomes 0 and these ReDims give empty arrays
            ' with upper bound -1.
            ReDim Preserve PRM_comp_uvw(2, nbcomp - 1)
            ReDim Preserve PRM_comp_hkl(2, nbcomp - 1)
            ReDim Preserve PRM_comp_strength(nbcomp - 1)
            ReDim Preserve PRM_comp_twin(nbcomp - 1)

            ListView1.Items.Remove(ListView1.Items(nbcomp))
        End If
    End Sub

    ''' <summary>
    ''' Fills the index text boxes from the chosen preset without adding anything; btn_Add_Click
    ''' reads them later. Twinning is cleared first and re-checked only for the "Twin" entries, so
    ''' the checkbox always follows the preset. An unmatched item leaves the text boxes as they
    ''' were.
    ''' </summary>
    Private Sub CB_Ideal_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CB_Ideal.SelectedIndexChanged
        CB_twinning.Checked = False
        Select Case CStr(CB_Ideal.SelectedItem)
            Case "(111)<110>"
                TB_Mh.Text = "1"
                TB_Mk.Text = "1"
                TB_Ml.Text = "1"
                TB_Mu.Text = "1"
                TB_Mv.Text = "-1"
                TB_Mw.Text = "0"
            Case "(111)<112>"
                TB_Mh.Text = "1"
                TB_Mk.Text = "1"
                TB_Ml.Text = "1"
                TB_Mu.Text = "1"
                TB_Mv.Text = "1"
                TB_Mw.Text = "-2"
            Case "(100)<110>"
                TB_Mh.Text = "1"
                TB_Mk.Text = "0"
                TB_Ml.Text = "0"
                TB_Mu.Text = "0"
                TB_Mv.Text = "1"
                TB_Mw.Text = "1"
            Case "(110)<110>"
                TB_Mh.Text = "1"
                TB_Mk.Text = "-1"
                TB_Ml.Text = "0"
                TB_Mu.Text = "1"
                TB_Mv.Text = "1"
                TB_Mw.Text = "0"
            Case "(110)<100>"
                TB_Mh.Text = "1"
                TB_Mk.Text = "-1"
                TB_Ml.Text = "0"
                TB_Mu.Text = "1"
                TB_Mv.Text = "0"
                TB_Mw.Text = "0"
            Case "(110)<111>"
                TB_Mh.Text = "1"
                TB_Mk.Text = "1"
                TB_Ml.Text = "0"
                TB_Mu.Text = "1"
                TB_Mv.Text = "-1"
                TB_Mw.Text = "1"
            Case "(112)<111>"
                TB_Mh.Text = "1"
                TB_Mk.Text = "1"
                TB_Ml.Text = "2"
                TB_Mu.Text = "1"
                TB_Mv.Text = "1"
                TB_Mw.Text = "-1"
            Case "(123)<111>"
                TB_Mh.Text = "1"
                TB_Mk.Text = "2"
                TB_Ml.Text = "3"
                TB_Mu.Text = "1"
                TB_Mv.Text = "1"
                TB_Mw.Text = "-1"
            Case "(332)<113>Twin"
                TB_Mh.Text = "3"
                TB_Mk.Text = "3"
                TB_Ml.Text = "-2"
                TB_Mu.Text = "1"
                TB_Mv.Text = "1"
                TB_Mw.Text = "3"
                CB_twinning.Checked = True
            ' The dotted labels still fill just three text boxes per vector.
            Case "(00.1)<12.0>"
                TB_Mh.Text = "0"
                TB_Mk.Text = "0"
                TB_Ml.Text = "1"
                TB_Mu.Text = "1"
                TB_Mv.Text = "-2"
                TB_Mw.Text = "0"
            Case "(10.0)<12.0>"
                TB_Mh.Text = "1"
                TB_Mk.Text = "0"
                TB_Ml.Text = "0"
                TB_Mu.Text = "-1"
                TB_Mv.Text = "2"
                TB_Mw.Text = "0"
            Case "(10.1)<12.0>"
                TB_Mh.Text = "1"
                TB_Mk.Text = "0"
                TB_Ml.Text = "1"
                TB_Mu.Text = "-1"
                TB_Mv.Text = "2"
                TB_Mw.Text = "0"
            Case "(10.1)<21.3>"
                TB_Mh.Text = "1"
                TB_Mk.Text = "0"
                TB_Ml.Text = "1"
                TB_Mu.Text = "2"
                TB_Mv.Text = "-1"
                TB_Mw.Text = "-3"
            Case "(21.2)<21.3>"
                TB_Mh.Text = "2"
                TB_Mk.Text = "-1"
                TB_Ml.Text = "2"
                TB_Mu.Text = "2"
                TB_Mv.Text = "-1"
                TB_Mw.Text = "-3"
            Case "(10.2)<10.1>Twin"
                TB_Mh.Text = "1"
                TB_Mk.Text = "0"
                TB_Ml.Text = "2"
                TB_Mu.Text = "1"
                TB_Mv.Text = "0"
                TB_Mw.Text = "-1"
                CB_twinning.Checked = True
            Case "(11.1)<11.6>Twin"
                TB_Mh.Text = "1"
                TB_Mk.Text = "1"
                TB_Ml.Text = "1"
                TB_Mu.Text = "-1"
                TB_Mv.Text = "-1"
                TB_Mw.Text = "6"
                CB_twinning.Checked = True
            Case "(11.2)<11.3>Twin"
                TB_Mh.Text = "-1"
                TB_Mk.Text = "-1"
                TB_Ml.Text = "2"
                TB_Mu.Text = "-1"
                TB_Mv.Text = "-1"
                TB_Mw.Text = "-3"
                CB_twinning.Checked = True
            Case "(10.1)<10.2>Twin"
                TB_Mh.Text = "1"
                TB_Mk.Text = "0"
                TB_Ml.Text = "1"
                TB_Mu.Text = "1"
                TB_Mv.Text = "0"
                TB_Mw.Text = "-2"
                CB_twinning.Checked = True
            Case "(10.3)<30.2>Twin"
                TB_Mh.Text = "1"
                TB_Mk.Text = "0"
                TB_Ml.Text = "3"
                TB_Mu.Text = "3"
                TB_Mv.Text = "0"
                TB_Mw.Text = "-2"
                CB_twinning.Checked = True
        End Select
    End Sub

    ''' <summary>
    ''' Only colour cells in column 1 react. Row -1 (the header) and the grid's last row are
    ''' excluded, so tabcouleur must hold an entry for every other row.
    ''' </summary>
    Private Sub DataGridView1_CellClick(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles DataGridView1.CellClick
        If e.ColumnIndex = 1 AndAlso e.RowIndex >= 0 AndAlso e.RowIndex < DataGridView1.RowCount - 1 Then
            If ColorDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
                DataGridView1.Rows(e.RowIndex).Cells(1).Style.BackColor = ColorDialog1.Color
                DataGridView1.Rows(e.RowIndex).Cells(1).Style.SelectionBackColor = ColorDialog1.Color
                tabcouleur(e.RowIndex) = ColorDialog1.Color
            End If
        End If
    End Sub

    ''' <summary>
    ''' The up-down control is one-based, so it subtracts 1 to index les_phases. Crystal systems
    ''' other than the three listed leave CB_symcrys unchanged, but inti_combobox_SS is still called
    ''' with the label text.
    ''' </summary>
    Private Sub NUD_cryst_plast_phase_ValueChanged(sender As Object, e As EventArgs) Handles NUD_cryst_plast_phase.ValueChanged
        Label_lasym.Text = lo_EBSD.les_phases(NUD_cryst_plast_phase.Value - 1).SystemCrist
        Select Case Label_lasym.Text
            Case "Cubic"
                CB_symcrys.SelectedItem = CB_symcrys.Items(0)
            Case "Hexagonal"
                CB_symcrys.SelectedItem = CB_symcrys.Items(1)
            Case "Orthorhombic"
                CB_symcrys.SelectedItem = CB_symcrys.Items(2)
        End Select
        inti_combobox_SS(Label_lasym.Text)
    End Sub

    ''' <summary>
    ''' Expects a first line whose first token is the colour count N, then N lines of red, green and
    ''' blue separated by ';' or spaces, e.g. "3" followed by "255;0;0". Colours are applied to rows
    ''' 0 to N-1 as they are read.
    ''' </summary>
    Private Sub Btn_load_custom_colors_Click(sender As Object, e As EventArgs) Handles btn_load_custom_colors.Click
        OpenFileDialog1.Filter = "ini files (*.ini)|*.ini"
        OpenFileDialog1.InitialDirectory = DirName_TORVATRO
        OpenFileDialog1.DereferenceLinks = False
        OpenFileDialog1.AutoUpgradeEnabled = False
        If OpenFileDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
            Try
                Dim name_file As String = OpenFileDialog1.FileName
                Dim fichier As StreamReader

                Dim SBuffer() As String
                Dim fi As Color
                fichier = New StreamReader(name_file)
                Using fichier
                SBuffer = fichier.ReadLine.Split(New Char() {" "c}, StringSplitOptions.RemoveEmptyEntries)


                ' Any parse error, a short file, a component outside 0 to 255, or N beyond the
                ' grid rows or tabcouleur throws into the catch. Colours already applied to
                ' earlier rows stay in place.
                For ii As Integer = 0 To CInt(SBuffer(0)) - 1
                    SBuffer = fichier.ReadLine.Split(New Char() {";"c, " "c}, StringSplitOptions.RemoveEmptyEntries)
                    fi = System.Drawing.Color.FromArgb(255, CInt(SBuffer(0)), CInt(SBuffer(1)), CInt(SBuffer(2)))
                    DataGridView1.Rows(ii).Cells(1).Style.BackColor = fi
                    DataGridView1.Rows(ii).Cells(1).Style.SelectionBackColor = fi
                    tabcouleur(ii) = fi
                Next

                fichier.Close()
                End Using
            Catch ex As Exception
                Dim message = "Something is wrong in your ini file"
                ' Call the new instance of the Messagebox with required arguments
                Dim mssg As New MessageBox(message, False, False, "info")
                ' Check user response
                Dim res As DialogResult = mssg.ShowDialog()

                If res = Windows.Forms.DialogResult.Yes Then
                ElseIf res = Windows.Forms.DialogResult.No Then
                Else
                End If
            End Try

        End If

    End Sub

    Private Sub CB_gam_pos_CheckedChanged(sender As Object, e As EventArgs) Handles CB_gam_pos.CheckedChanged

    End Sub

    Private Sub CB_tau_pos_CheckedChanged(sender As Object, e As EventArgs) Handles CB_tau_pos.CheckedChanged

    End Sub

    Private Sub btn_colorbar_CrystPlast_Click(sender As Object, e As EventArgs) Handles btn_colorbar_CrystPlast.Click
        ' The current colorbar is passed to the modal Colorbars form through lacolorbaractuelle,
        ' and whatever is in lacolorbar afterwards is taken as the result, with no check of how
        ' the dialog closed.
        lacolorbaractuelle = colorbar_CrystPlast
        My.Forms.Colorbars.ShowDialog()
        colorbar_CrystPlast = lacolorbar
        btn_colorbar_CrystPlast.BackgroundImage = colorbar_CrystPlast.Image_Colorbar_H

    End Sub

    Private Sub btn_colorbar_CrystPlastposneg_Click(sender As Object, e As EventArgs) Handles btn_colorbar_CrystPlastposneg.Click
        ' Same shared-variable exchange as above, for the positive/negative colorbar.
        lacolorbaractuelle = colorbar_CrystPlastposneg
        My.Forms.Colorbars.ShowDialog()
        colorbar_CrystPlastposneg = lacolorbar
        btn_colorbar_CrystPlastposneg.BackgroundImage = colorbar_CrystPlastposneg.Image_Colorbar_H

    End Sub

    Private Sub btn_help_video_Click(sender As Object, e As EventArgs) Handles btn_help_video.Click
        ' Opens the address with the system's default handler.
        System.Diagnostics.Process.Start("https://www.youtube.com/watch?v=5vo8d4swtDE")
    End Sub


    Private Sub ListView_SS_ItemSelectionChanged(sender As Object, e As ListViewItemSelectionChangedEventArgs)

    End Sub


    Private Sub Btn_scale_bar_Click(sender As Object, e As EventArgs) Handles btn_scale_bar.Click

        SaveFileDialog_scalebar.Title = "Save the sclabar as png"
        SaveFileDialog_scalebar.InitialDirectory = DirName_TORVATRO
        SaveFileDialog_scalebar.Filter = "Png files (*.png)|*.png"
        SaveFileDialog_scalebar.FileName = "colorbar_slip_systems"
        If SaveFileDialog_scalebar.ShowDialog = Windows.Forms.DialogResult.OK Then

            ' Guards against an empty name even when the dialog returns OK.
            If SaveFileDialog_scalebar.FileName = String.Empty Then
                Exit Sub
            End If

            Dim paraSC As Image
            ' The image is disposed right after saving, because colorbar_CP hands ownership to the
            ' caller.
            paraSC = colorbar_CP()

            paraSC.Save(SaveFileDialog_scalebar.FileName, Imaging.ImageFormat.Png)
            paraSC.Dispose()
            Dim message = "The scalebar" & " has been saved"
            ' Call the new instance of the Messagebox with required arguments
            Dim mssg As New MessageBox(message, True, True, "succes")
            ' Check user response
            Dim res As DialogResult = mssg.ShowDialog()

            If res = Windows.Forms.DialogResult.Yes Then
            ElseIf res = Windows.Forms.DialogResult.No Then
            Else
            End If
        End If
    End Sub

    ''' <summary>
    ''' Draws one swatch and label per entry in les_param_SC.Slip_Systems, coloured from tabcouleur
    ''' by the same index. tabcouleur therefore needs at least Nb_G_Sys entries.
    ''' </summary>
    Private Function colorbar_CP() As Image
        Dim ScaleBar As Bitmap

        Dim ln As Integer
        ln = 750
        ' Each system uses a 70-pixel step (60 high plus a 10 gap) and the first swatch starts at
        ' y = 70. Example: 12 systems give a height of 950, and the last swatch spans y = 840 to
        ' 900.
        Dim hd_scalebar As Integer = 75 * les_param_SC.Nb_G_Sys + 50
        ScaleBar = New Bitmap(ln, hd_scalebar, System.Drawing.Imaging.PixelFormat.Format32bppArgb)

        Dim Grapher As Graphics = Graphics.FromImage(ScaleBar)
        Dim RectColor As SolidBrush
        Dim ColorText As SolidBrush
        ColorText = New SolidBrush(Color.FromArgb(255, 38, 46, 54))
        Dim myFont As Font = New System.Drawing.Font("Arial", 36, FontStyle.Bold)

        Dim s_Slip_System(les_param_SC.Nb_G_Sys - 1) As String
        For i = 0 To les_param_SC.Nb_G_Sys - 1
            With les_param_SC.Slip_Systems(i)
                ' The indices are joined with no separators, e.g. hkl 1,1,1 and uvw 1,-1,0 give
                ' "(111)<1-10>".
                s_Slip_System(i) = "(" & .hkl(0).ToString & .hkl(1).ToString & .hkl(2).ToString & ")<" & .uvw(0).ToString & .uvw(1).ToString & .uvw(2).ToString & ">"
            End With
        Next
        Dim scalebar_rect As Rectangle
        With scalebar_rect
            .Width = 120
            .Height = 60
            .X = 20
            .Y = 20
            For i = 0 To les_param_SC.Nb_G_Sys - 1
                RectColor = New SolidBrush(tabcouleur(i))
                .X = .X
                ' Only Y changes per row; X stays at 20, so the labels start at x = 150, right of
                ' each 120-wide swatch.
                .Y = (i + 1) * (.Height + 10)
                Grapher.FillRectangle(RectColor, scalebar_rect)
                Grapher.DrawRectangle(Pens.Black, scalebar_rect)
                Grapher.DrawString(s_Slip_System(i), myFont, Brushes.Black, .X + .Width + 10, .Y)
                RectColor.Dispose()
            Next

        End With

        Grapher.Dispose()
        myFont.Dispose()
        ColorText.Dispose()
        Return ScaleBar
    End Function


End Class
