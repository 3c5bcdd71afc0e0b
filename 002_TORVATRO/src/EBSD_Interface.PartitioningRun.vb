' Filters the pixels of an EBSD map by up to three value ranges, then writes the selected region
' as a subset file or passes it to statistics. vazypartitionne clears the per-criterion maps
' parti1 to parti3 and has seeparti fill one map for each active criterion. It then combines the
' maps pixel by pixel into partitot, using a product for AND or a sum for OR, normalises the
' result to 0 or 1 and finds its bounding box. Check boxes decide whether the complement and/or
' the selection are written through Distrib.write_torvatro_subset, or whether partitot goes to
' stat_before_parti. parti_rang_text is separate: it turns one criterion's percentage limits into
' range labels scaled by a maximum value.
Imports System.IO
Imports System.Math
Imports System.Drawing.Imaging
Imports System.Xml.Serialization
Partial Public Class EBSD_Interface
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Per-criterion pixel maps indexed (x, y) over lo_EBSD.NbpixX by lo_EBSD.NbpixY.
    ''' vazypartitionne zeroes them before seeparti fills them, so they must already be sized to the
    ''' map.
    ''' </summary>
    Dim parti1(,) As Integer
    Dim parti2(,) As Integer
    Dim parti3(,) As Integer
    ''' <summary>
    ''' Combined selection map; vazypartitionne reallocates it on each successful run, and after
    ''' normalisation it holds 1 for selected pixels and 0 for the rest.
    ''' </summary>
    Dim partitot(,) As Integer
    ''' <summary>
    ''' Writes the physical equivalents of criterion lenum's min and max percentage spinners into
    ''' its range labels, scaling each by lemax. lemin is not read.
    ''' </summary>
    Private Sub parti_rang_text(lenum As Integer, lemax As Single, lemin As Single)
        Try
            Select Case lenum
                ' Criterion 1 is the only criterion whose labels are reformatted before
                ' conversion. If a label's text cannot be read as a number, CSng throws and the
                ' empty Catch leaves every label of that call unchanged.
                Case 1
                    ' These two lines reformat the labels of criterion 1 before its conversion.
                    lbl_Parti_rangmax_1.Text = CSng(lbl_Parti_rangmax_1.Text).ToString("0.00e0")
                    lbl_Parti_rangmin_1.Text = CSng(lbl_Parti_rangmin_1.Text).ToString("0.00e0")
                    ' With no quantity selected in the combo box, the labels keep their current
                    ' text.
                    If Not (CB_Parti_1.SelectedItem Is Nothing) Then
                        Select Case CB_Parti_1.SelectedItem.ToString
                            ' "Phase" has no branch code, so its labels are left as they are.
                            Case "Phase"
                            Case "Band Contrast", "Band Slope", "MAD", "Grain Sizes", "Grain Ellipticity", "Grain Number Of Neighbors", "Schmid Factor"
                                ' Percent of lemax, rounded to one decimal; for example, a spinner
                                ' value of 50 with lemax 200 gives 50 × 200 / 100 = 100.
                                lbl_Parti_rangmax_1.Text = CStr(Math.Round(Convert.ToSingle(NUD_Parti_max_1.Value) * lemax / 100, 1))
                                lbl_Parti_rangmin_1.Text = CStr(Math.Round(Convert.ToSingle(NUD_Parti_min_1.Value) * lemax / 100, 1))
                            Case "Grain Disor. Average / D"
                                lbl_Parti_rangmax_1.Text = CStr(Math.Round(Convert.ToSingle(NUD_Parti_max_1.Value) * lemax / 100, 4))
                                lbl_Parti_rangmin_1.Text = CStr(Math.Round(Convert.ToSingle(NUD_Parti_min_1.Value) * lemax / 100, 4))
                            Case "Phi1", "Phi", "Phi2", "Disorientation", "Disor. From Gravity Centres", "Disor. From Average", "Grain Ellipse Angles", "Grain Disor. Grav. Center", "Grain Disor. Average"
                                ' Angular quantities treat lemax as radians and show degrees; for
                                ' example, a spinner value of 50 with lemax = π gives 50 × π × 180
                                ' / π / 100 = 90.
                                lbl_Parti_rangmax_1.Text = CStr(Math.Round(Convert.ToSingle(NUD_Parti_max_1.Value) * lemax * 180 / Math.PI / 100, 1))
                                lbl_Parti_rangmin_1.Text = CStr(Math.Round(Convert.ToSingle(NUD_Parti_min_1.Value) * lemax * 180 / Math.PI / 100, 1))
                            Case "GNDnorme", "GNDtotal"
                                ' GND quantities are shown in scientific notation with two
                                ' decimals, because their magnitudes do not suit fixed rounding.
                                lbl_Parti_rangmax_1.Text = (Convert.ToSingle(NUD_Parti_max_1.Value) * lemax / 100).ToString("0.00e0")
                                lbl_Parti_rangmin_1.Text = (Convert.ToSingle(NUD_Parti_min_1.Value) * lemax / 100).ToString("0.00e0")
                        End Select
                    Else
                        Exit Sub
                    End If
                ' Criteria 2 and 3 use the same scaling rules as criterion 1, applied to their own
                ' combo box, spinners and labels.
                Case 2
                    If Not (CB_Parti_2.SelectedItem Is Nothing) Then
                        Select Case CB_Parti_2.SelectedItem.ToString
                            Case "Phase"
                            Case "Band Contrast", "Band Slope", "MAD", "Grain Sizes", "Grain Ellipticity", "Grain Number Of Neighbors", "Schmid Factor"
                                lbl_Parti_rangmax_2.Text = CStr(Math.Round(Convert.ToSingle(NUD_Parti_max_2.Value) * lemax / 100, 1))
                                lbl_Parti_rangmin_2.Text = CStr(Math.Round(Convert.ToSingle(NUD_Parti_min_2.Value) * lemax / 100, 1))
                            Case "Grain Disor. Average / D"
                                lbl_Parti_rangmax_2.Text = CStr(Math.Round(Convert.ToSingle(NUD_Parti_max_2.Value) * lemax / 100, 4))
                                lbl_Parti_rangmin_2.Text = CStr(Math.Round(Convert.ToSingle(NUD_Parti_min_2.Value) * lemax / 100, 4))
                            Case "Phi1", "Phi", "Phi2", "Disorientation", "Disor. From Gravity Centres", "Disor. From Average", "Grain Ellipse Angles", "Grain Disor. Grav. Center", "Grain Disor. Average"
                                lbl_Parti_rangmax_2.Text = CStr(Math.Round(Convert.ToSingle(NUD_Parti_max_2.Value) * lemax * 180 / Math.PI / 100, 1))
                                lbl_Parti_rangmin_2.Text = CStr(Math.Round(Convert.ToSingle(NUD_Parti_min_2.Value) * lemax * 180 / Math.PI / 100, 1))
                            Case "GNDnorme", "GNDtotal"
                                lbl_Parti_rangmax_2.Text = (Convert.ToSingle(NUD_Parti_max_2.Value) * lemax / 100).ToString("0.00e0")
                                lbl_Parti_rangmin_2.Text = (Convert.ToSingle(NUD_Parti_min_2.Value) * lemax / 100).ToString("0.00e0")
                        End Select
                    Else
                        Exit Sub
                    End If
                Case 3
                    If Not (CB_Parti_3.SelectedItem Is Nothing) Then
                        Select Case CB_Parti_3.SelectedItem.ToString
                            Case "Phase"
                            Case "Band Contrast", "Band Slope", "MAD", "Grain Sizes", "Grain Ellipticity", "Grain Number Of Neighbors", "Schmid Factor"
                                lbl_Parti_rangmax_3.Text = CStr(Math.Round(Convert.ToSingle(NUD_Parti_max_3.Value) * lemax / 100, 1))
                                lbl_Parti_rangmin_3.Text = CStr(Math.Round(Convert.ToSingle(NUD_Parti_min_3.Value) * lemax / 100, 1))
                            Case "Grain Disor. Average / D"
                                lbl_Parti_rangmax_3.Text = CStr(Math.Round(Convert.ToSingle(NUD_Parti_max_3.Value) * lemax / 100, 4))
                                lbl_Parti_rangmin_3.Text = CStr(Math.Round(Convert.ToSingle(NUD_Parti_min_3.Value) * lemax / 100, 4))
                            Case "Phi1", "Phi", "Phi2", "Disorientation", "Disor. From Gravity Centres", "Disor. From Average", "Grain Ellipse Angles", "Grain Disor. Grav. Center", "Grain Disor. Average"
                                lbl_Parti_rangmax_3.Text = CStr(Math.Round(Convert.ToSingle(NUD_Parti_max_3.Value) * lemax * 180 / Math.PI / 100, 1))
                                lbl_Parti_rangmin_3.Text = CStr(Math.Round(Convert.ToSingle(NUD_Parti_min_3.Value) * lemax * 180 / Math.PI / 100, 1))
                            Case "GNDnorme", "GNDtotal"
                                lbl_Parti_rangmax_3.Text = (Convert.ToSingle(NUD_Parti_max_3.Value) * lemax / 100).ToString("0.00e0")
                                lbl_Parti_rangmin_3.Text = (Convert.ToSingle(NUD_Parti_min_3.Value) * lemax / 100).ToString("0.00e0")
                        End Select
                    Else
                        Exit Sub
                    End If
            End Select
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Runs the whole partitioning, and the order of its steps matters: clear maps, fill them per
    ''' criterion, combine, normalise and bound, optionally write the complement, then write the
    ''' subset or compute statistics.
    ''' </summary>
    Private Sub vazypartitionne()
        I_Step_G = 0
        ' Total progress steps: one for each criterion plus two, and two more when a complementary
        ' subset is also produced; for example, 2 criteria with the complement give 6.
        N_Step_G = NUD_Parti_Quantities.Value + 2
        If CB_complementary_subset.Checked Then
            N_Step_G = N_Step_G + 2
        End If
        ' Maps of criteria that are not in use stay at zero, so leftovers from an earlier run with
        ' more criteria cannot enter the combination.
        For px = 0 To lo_EBSD.NbpixX - 1
            For py = 0 To lo_EBSD.NbpixY - 1
                parti1(px, py) = 0
                parti2(px, py) = 0
                parti3(px, py) = 0
            Next
        Next
        Dim work_done As Boolean = False
        ' The criterion count fixes which of parti1 to parti3 are filled, and the combination step
        ' below relies on the same count.
        Select Case NUD_Parti_Quantities.Value
            Case 1
                I_Step_G = I_Step_G + 1
                ' work_done is False if any seeparti call fails.
                work_done = seeparti(1, CB_parti_NOT_1.Checked, False)
            Case 2
                I_Step_G = I_Step_G + 1
                work_done = seeparti(1, CB_parti_NOT_1.Checked, False)
                I_Step_G = I_Step_G + 1
                work_done = seeparti(2, CB_parti_NOT_2.Checked, False) And work_done
            Case 3
                I_Step_G = I_Step_G + 1
                work_done = seeparti(1, CB_parti_NOT_1.Checked, False)
                I_Step_G = I_Step_G + 1
                work_done = seeparti(2, CB_parti_NOT_2.Checked, False) And work_done
                I_Step_G = I_Step_G + 1
                work_done = seeparti(3, CB_parti_NOT_3.Checked, False) And work_done
        End Select
        ' On failure both dialog answers leave the method, and partitot keeps whatever it held
        ' before this run.
        If work_done = False Then
            Dim L_MessageBox As New MessageBox("Something wrong happened, the data could not be partitioned", False, False, "echec")
            Select Case L_MessageBox.ShowDialog()
                Case DialogResult.Yes
                    Exit Sub
                Case DialogResult.No
                    Exit Sub
            End Select
        Else
            ' Reallocation clears the combined map to zeros before it is filled.
            ReDim partitot(lo_EBSD.NbpixX - 1, lo_EBSD.NbpixY - 1)
            Select Case NUD_Parti_Quantities.Value
                Case 1
                    For px = 0 To lo_EBSD.NbpixX - 1
                        For py = 0 To lo_EBSD.NbpixY - 1
                            partitot(px, py) = parti1(px, py)
                        Next
                    Next
                Case 2
                    For px = 0 To lo_EBSD.NbpixX - 1
                        For py = 0 To lo_EBSD.NbpixY - 1
                            If RB_parti_AND_12.Checked = True Then
                                ' When the per-criterion maps hold 0 or 1, the product acts as AND
                                ' and the sum as OR. Criteria 1 = 1 and 2 = 0 give 0 with AND and
                                ' 1 with OR; both set to 1 gives 2 with OR, which the
                                ' normalisation below turns into 1.
                                partitot(px, py) = parti1(px, py) * parti2(px, py)
                            Else
                                partitot(px, py) = parti1(px, py) + parti2(px, py)
                            End If
                        Next
                    Next
                Case 3
                    For px = 0 To lo_EBSD.NbpixX - 1
                        For py = 0 To lo_EBSD.NbpixY - 1
                            If RB_parti_AND_12.Checked = True Then
                                partitot(px, py) = parti1(px, py) * parti2(px, py)
                            Else
                                partitot(px, py) = parti1(px, py) + parti2(px, py)
                            End If
                        Next
                    Next
                    ' The third criterion is combined with the result of criteria 1 and 2, so with
                    ' three criteria the grouping is always (1 op12 2) op23 3.
                    For px = 0 To lo_EBSD.NbpixX - 1
                        For py = 0 To lo_EBSD.NbpixY - 1
                            If RB_parti_AND_23.Checked = True Then
                                partitot(px, py) = partitot(px, py) * parti3(px, py)
                            Else
                                partitot(px, py) = partitot(px, py) + parti3(px, py)
                            End If
                        Next
                    Next
            End Select
            ' The starting bounds sit outside any pixel index, so the first selected pixel sets
            ' all four of them.
            Dim xmin As Integer = 1000000000
            Dim ymin As Integer = 1000000000
            Dim xmax As Integer = -1
            Dim ymax As Integer = -1
            For px = 0 To lo_EBSD.NbpixX - 1
                For py = 0 To lo_EBSD.NbpixY - 1
                    ' Any positive value counts as selected and is normalised to 1, which the
                    ' complement inversion below relies on. The same pass finds the bounding box
                    ' of the selection. If nothing is selected, the bounds keep their starting
                    ' values and the partitioning stops below when a file would be written.
                    If partitot(px, py) > 0 Then
                        partitot(px, py) = 1
                        If px <= xmin Then
                            xmin = px
                        End If
                        If py <= ymin Then
                            ymin = py
                        End If
                        If px >= xmax Then
                            xmax = px
                        End If
                        If py >= ymax Then
                            ymax = py
                        End If
                    End If
                Next
            Next
            ' The check runs only when a file would be written. In statistics mode without the
            ' complement, an empty selection still goes on to stat_before_parti.
            If xmax < 0 AndAlso (CB_complementary_subset.Checked OrElse Not CB_partionning_stat.Checked) Then
                Dim L_MessageBox As New MessageBox("No pixel matches the selected ranges, the data could not be partitioned", False, False, "echec")
                L_MessageBox.ShowDialog()
                I_Step_G = 0
                N_Step_G = 0
                fin_PGB()
                Exit Sub
            End If
            ymax = ymax 'we need plus on in so that in the end ny + 1 and nx + 1 records are exported to properly plot pcolor object
            xmax = xmax
            ' When the selection reaches the last row or column, its bound moves one past it; for
            ' example, with NbpixX = 100 and a selected pixel at px = 99, xmax becomes 100.
            If ymax = lo_EBSD.NbpixY - 1 Then ymax = ymax + 1
            If xmax = lo_EBSD.NbpixX - 1 Then xmax = xmax + 1
            Dim L_DR As DialogResult
            Dim fichierdestination As String

            ' The map is inverted so that the complement can be written as its own file, then
            ' inverted back so that the later steps work on the original selection. Both writes
            ' receive the selection's bounding box.
            If CB_complementary_subset.Checked Then
                For px = 0 To lo_EBSD.NbpixX - 1
                    For py = 0 To lo_EBSD.NbpixY - 1
                        If partitot(px, py) = 1 Then
                            partitot(px, py) = 0
                        Else
                            partitot(px, py) = 1
                        End If
                    Next
                Next
                ' The "_CMP_" suffix marks the complementary file and "_SUB_" marks the selected
                ' subset; both names are derived from datafilefull_TORVATRO.
                fichierdestination = cree_nom_de_fichier_suffix(datafilefull_TORVATRO, ".ebsd.torvatro", "_CMP_")
                Distrib.write_torvatro_subset(partitot, xmin, xmax, ymin, ymax, fichierdestination, lo_EBSD.KIKU_flag, False, True, "Partitioning by Range Comp")
                Dim L_MessageBox As New MessageBox("The file " & fichierdestination & " has been saved in your working directory", False, False, "succes")
                L_DR = L_MessageBox.ShowDialog
                Select Case L_DR
                    Case DialogResult.Yes
                    Case DialogResult.No
                End Select
                ' This second inversion restores partitot to the selection, which the statistics
                ' or the _SUB_ write below need.
                For px = 0 To lo_EBSD.NbpixX - 1
                    For py = 0 To lo_EBSD.NbpixY - 1
                        If partitot(px, py) = 1 Then
                            partitot(px, py) = 0
                        Else
                            partitot(px, py) = 1
                        End If
                    Next
                Next
                ' Statistics mode replaces the subset file: stat_before_parti receives the
                ' selection map, and no _SUB_ file is written.
                If CB_partionning_stat.Checked Then
                    stat_before_parti(partitot)
                Else
                    fichierdestination = cree_nom_de_fichier_suffix(datafilefull_TORVATRO, ".ebsd.torvatro", "_SUB_")
                    Distrib.write_torvatro_subset(partitot, xmin, xmax, ymin, ymax, fichierdestination, lo_EBSD.KIKU_flag, True, True, "Partitioning by Range")
                End If
            Else
                If CB_partionning_stat.Checked Then
                    stat_before_parti(partitot)
                Else
                    fichierdestination = cree_nom_de_fichier_suffix(datafilefull_TORVATRO, ".ebsd.torvatro", "_SUB_")
                    Distrib.write_torvatro_subset(partitot, xmin, xmax, ymin, ymax, fichierdestination, lo_EBSD.KIKU_flag, True, True, "Partitioning by Range")
                End If
            End If
            ' Clearing the step counters before fin_PGB marks the progress as finished on both the
            ' write path and the statistics path.
            I_Step_G = 0
            N_Step_G = 0
            fin_PGB()
        End If
    End Sub

End Class
