' Fills up to 23 element buttons with images built from the element list held in laphase_common,
' then sizes them to fit their flow panel. It also loads every phase XML file under the phases
' folder, counts the phases in each category, and writes those counts into the category check
' boxes. Both routines share form state: draw_les_atoms_FP reads laphase_common.element_list, and
' read_all_data resets the nb_* counters before filling them.
Imports System.IO
Partial Public Class phases_test
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Clears every button's image before parsing, so symbols left over from a longer earlier list
    ''' do not remain on buttons that will not be reassigned.
    ''' </summary>
    Private Sub draw_les_atoms_FP()
        ' All symbol 2D images
        btn_atom1.BackgroundImage = Nothing
        btn_atom2.BackgroundImage = Nothing
        btn_atom3.BackgroundImage = Nothing
        btn_atom4.BackgroundImage = Nothing
        btn_atom5.BackgroundImage = Nothing
        btn_atom6.BackgroundImage = Nothing
        btn_atom7.BackgroundImage = Nothing
        btn_atom8.BackgroundImage = Nothing
        btn_atom9.BackgroundImage = Nothing
        btn_atom10.BackgroundImage = Nothing
        btn_atom11.BackgroundImage = Nothing
        btn_atom12.BackgroundImage = Nothing
        btn_atom13.BackgroundImage = Nothing
        btn_atom14.BackgroundImage = Nothing
        btn_atom15.BackgroundImage = Nothing
        btn_atom16.BackgroundImage = Nothing
        btn_atom17.BackgroundImage = Nothing
        btn_atom18.BackgroundImage = Nothing
        btn_atom19.BackgroundImage = Nothing
        btn_atom20.BackgroundImage = Nothing
        btn_atom21.BackgroundImage = Nothing
        btn_atom22.BackgroundImage = Nothing
        btn_atom23.BackgroundImage = Nothing

        ' Entries may be separated by commas, tabs, line breaks, spaces, colons or slashes, and
        ' empty pieces are dropped, so "Fe, Ni" yields the two entries "Fe" and "Ni".
        Dim listing_atom_in_the_lib() As String = laphase_common.element_list.Split({","c, ControlChars.Tab, ControlChars.Cr, ControlChars.Lf, " "c, ":"c, "/"c, ","c}, StringSplitOptions.RemoveEmptyEntries)

        ' All buttons are hidden first, so only those matched to a list entry below become
        ' visible; an empty list leaves all 23 hidden.
        btn_atom1.Visible = False
        btn_atom2.Visible = False
        btn_atom3.Visible = False
        btn_atom4.Visible = False
        btn_atom5.Visible = False
        btn_atom6.Visible = False
        btn_atom7.Visible = False
        btn_atom8.Visible = False
        btn_atom9.Visible = False
        btn_atom10.Visible = False
        btn_atom11.Visible = False
        btn_atom12.Visible = False
        btn_atom13.Visible = False
        btn_atom14.Visible = False
        btn_atom15.Visible = False
        btn_atom16.Visible = False
        btn_atom17.Visible = False
        btn_atom18.Visible = False
        btn_atom19.Visible = False
        btn_atom20.Visible = False
        btn_atom21.Visible = False
        btn_atom22.Visible = False
        btn_atom23.Visible = False

        Dim ij As Integer
        ' Entry index ij goes to button ij+1. If there are more than 23 entries, images are still
        ' drawn for the extra ones, but no button receives them.
        For ij = 0 To listing_atom_in_the_lib.Length - 1
            Dim current_atom_2D_image As Image = draw_2D_atom_image(listing_atom_in_the_lib(ij), True)
            If ij = 0 Then
                btn_atom1.BackgroundImage = current_atom_2D_image
                btn_atom1.Visible = True
            End If
            If ij = 1 Then
                btn_atom2.BackgroundImage = current_atom_2D_image
                btn_atom2.Visible = True
            End If
            If ij = 2 Then
                btn_atom3.BackgroundImage = current_atom_2D_image
                btn_atom3.Visible = True
            End If
            If ij = 3 Then
                btn_atom4.BackgroundImage = current_atom_2D_image
                btn_atom4.Visible = True
            End If
            If ij = 4 Then
                btn_atom5.BackgroundImage = current_atom_2D_image
                btn_atom5.Visible = True
            End If
            If ij = 5 Then
                btn_atom6.BackgroundImage = current_atom_2D_image
                btn_atom6.Visible = True
            End If
            If ij = 6 Then
                btn_atom7.BackgroundImage = current_atom_2D_image
                btn_atom7.Visible = True
            End If
            If ij = 7 Then
                btn_atom8.BackgroundImage = current_atom_2D_image
                btn_atom8.Visible = True
            End If
            If ij = 8 Then
                btn_atom9.BackgroundImage = current_atom_2D_image
                btn_atom9.Visible = True
            End If
            If ij = 9 Then
                btn_atom10.BackgroundImage = current_atom_2D_image
                btn_atom10.Visible = True
            End If
            If ij = 10 Then
                btn_atom11.BackgroundImage = current_atom_2D_image
                btn_atom11.Visible = True
            End If
            If ij = 11 Then
                btn_atom12.BackgroundImage = current_atom_2D_image
                btn_atom12.Visible = True
            End If
            If ij = 12 Then
                btn_atom13.BackgroundImage = current_atom_2D_image
                btn_atom13.Visible = True
            End If
            If ij = 13 Then
                btn_atom14.BackgroundImage = current_atom_2D_image
                btn_atom14.Visible = True
            End If
            If ij = 14 Then
                btn_atom15.BackgroundImage = current_atom_2D_image
                btn_atom15.Visible = True
            End If
            If ij = 15 Then
                btn_atom16.BackgroundImage = current_atom_2D_image
                btn_atom16.Visible = True
            End If
            If ij = 16 Then
                btn_atom17.BackgroundImage = current_atom_2D_image
                btn_atom17.Visible = True
            End If
            If ij = 17 Then
                btn_atom18.BackgroundImage = current_atom_2D_image
                btn_atom18.Visible = True
            End If
            If ij = 18 Then
                btn_atom19.BackgroundImage = current_atom_2D_image
                btn_atom19.Visible = True
            End If
            If ij = 19 Then
                btn_atom20.BackgroundImage = current_atom_2D_image
                btn_atom20.Visible = True
            End If
            If ij = 20 Then
                btn_atom21.BackgroundImage = current_atom_2D_image
                btn_atom21.Visible = True
            End If
            If ij = 21 Then
                btn_atom22.BackgroundImage = current_atom_2D_image
                btn_atom22.Visible = True
            End If
            If ij = 22 Then
                btn_atom23.BackgroundImage = current_atom_2D_image
                btn_atom23.Visible = True
            End If
        Next

        ' To better optimise the space in the panel, adapt the height of the buttons
        Try

            ' ctrl is late-bound here, so the lower-case property names still resolve to
            ' BackgroundImageLayout, Visible and Height at run time.
            Dim nb_visible_btn As Integer = 0
            For Each ctrl In FlowLayoutPanel_ATOM.Controls
                If TypeOf ctrl Is Button Then
                    ctrl.backgroundimagelayout = ImageLayout.Center
                    If ctrl.visible = True Then nb_visible_btn += 1
                End If
            Next
            ' With more than 16 visible buttons, they become short enough that the symbol images
            ' are scaled (Zoom) rather than centred at their natural size.
            If nb_visible_btn > 16 Then
                For Each ctrl In FlowLayoutPanel_ATOM.Controls
                    If TypeOf ctrl Is Button Then
                        ctrl.backgroundimagelayout = ImageLayout.Zoom
                    End If
                Next
            End If
            Dim index_btn As Integer = -1
            For Each ctrl In FlowLayoutPanel_ATOM.Controls
                If TypeOf ctrl Is Button Then
                    index_btn += 1
                    ' Every button in the panel gets this height, hidden ones included, capped at
                    ' 43. Example: panel height 500, top margin 3, 20 visible buttons gives (500 -
                    ' 80 - 6) \ 20 = 20; with 5 visible it gives 94, so the cap of 43 applies.
                    ' With no visible buttons the integer division throws, the empty Catch absorbs
                    ' it, and the heights stay as they were.
                    ctrl.height = Math.Min(43, (FlowLayoutPanel_ATOM.Height - nb_visible_btn * 4 - FlowLayoutPanel_ATOM.Margin.Top * 2) \ nb_visible_btn)
                End If
            Next

        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Returns one parsed phase per XML file found, in the order Directory.GetFiles lists them. As
    ''' a side effect it refreshes the category counters and the check box captions.
    ''' </summary>
    Private Function read_all_data() As List(Of Structure_Phase)
        ' To read the phases 
        Dim all_phases_datas As New List(Of Structure_Phase)
        ' The search is recursive, so XML files in any subfolder of mypath\phases are included.
        Dim mesFichiers As String() = Directory.GetFiles(mypath + "\phases", "*.xml", SearchOption.AllDirectories)
        mesFichiers.Distinct()
        Dim liste_nom() As String
        Dim liste_path() As String = New String() {}
        Dim index_luc As Integer = 0
        For Each Fichiers As String In mesFichiers
            ' The match is a substring test on the full path, so any file or folder whose path
            ' contains this marker is skipped.
            If Fichiers.IndexOf("0000_MATERIAL_FILE_EXAMPLE") >= 0 Then
                Continue For
            Else
                index_luc += 1
                ReDim Preserve liste_nom(index_luc - 1)
                ReDim Preserve liste_path(index_luc - 1)
                liste_nom(index_luc - 1) = Path.GetFileNameWithoutExtension(Fichiers)
                ' Drops the first five characters of the file name, so "0012_Iron" becomes "Iron".
                ' A file name shorter than five characters makes Substring throw and stops the
                ' whole load.
                liste_nom(index_luc - 1) = liste_nom(index_luc - 1).Substring(5, liste_nom(index_luc - 1).Length - 5)
                liste_path(index_luc - 1) = Fichiers
            End If
        Next
        ' The counters are reset here because each counter is only ever incremented below; without
        ' the reset, a second call would add to the totals from the first.
        nb_metals = 0 : nb_steels = 0 : nb_oxides = 0 : nb_hidrid = 0 : nb_minera = 0 : nb_nuclea = 0 : nb_rares = 0 : nb_biomed = 0
        ' If every file was skipped or none was found, liste_path stays empty and the loop does
        ' not run.
        For ijk As Integer = 0 To liste_path.Length - 1

            ' To read all the phases
            all_phases_datas.Add(phase_from_fichier_xml(liste_path(ijk), 3))

            ' ========================================================
            ' For the classification in the phase explorer
            ' =======================================================
            ' First get the categories of the phase
            Dim categorie_laphase_1() As String = all_phases_datas(ijk).categorie_1.Split({";"c, ControlChars.Tab, ControlChars.Cr, ControlChars.Lf, " "c, ":"c, "/"c, ","c}, StringSplitOptions.RemoveEmptyEntries)
            ' One phase can count toward several categories; for example, "metals;steels" adds to
            ' both nb_metals and nb_steels. The comparisons are exact and case-sensitive, so
            ' "Metals" matches nothing. A tag repeated within one phase is counted each time it
            ' appears.
            For i2 As Integer = 0 To categorie_laphase_1.Length - 1
                If categorie_laphase_1(i2) = "hydrides" Then nb_hidrid += 1
                If categorie_laphase_1(i2) = "metals" Then nb_metals += 1
                If categorie_laphase_1(i2) = "minerals" Then nb_minera += 1
                If categorie_laphase_1(i2) = "oxides" Then nb_oxides += 1
                If categorie_laphase_1(i2) = "steels" Then nb_steels += 1
                If categorie_laphase_1(i2) = "nuclear" Then nb_nuclea += 1
                If categorie_laphase_1(i2) = "rare" Then nb_rares += 1
                If categorie_laphase_1(i2) = "biomedical" Then nb_biomed += 1
            Next

        Next

        ' EDIT THE CATEGORY WITH THE Nb OF ASSOCIATED PHASES
        CB_CAT_metals.Text = "Metals" + " (" + nb_metals.ToString + ")"
        CB_CAT_Steel.Text = "Steels" + " (" + nb_steels.ToString + ")"
        CB_CAT_oxides.Text = "Oxides" + " (" + nb_oxides.ToString + ")"
        CB_CAT_mineral.Text = "Minerals" + " (" + nb_minera.ToString + ")"
        CB_CAT_hybrides.Text = "Hydrides" + " (" + nb_hidrid.ToString + ")"
        CB_CAT_Nuclear.Text = "Nuclear" + " (" + nb_nuclea.ToString + ")"
        CB_CAT_rares.Text = "Rare Earth" + " (" + nb_rares.ToString + ")"
        CB_CAT_biomed.Text = "Biomedical" + " (" + nb_biomed.ToString + ")"

        ' In a single-line If, both statements after the colon depend on the condition. An empty
        ' category is disabled and unchecked, but a category with phases is not re-enabled here,
        ' so it keeps whatever Enabled state it already had.
        If nb_metals = 0 Then CB_CAT_metals.Enabled = False : CB_CAT_metals.Checked = False
        If nb_steels = 0 Then CB_CAT_Steel.Enabled = False : CB_CAT_Steel.Checked = False
        If nb_oxides = 0 Then CB_CAT_oxides.Enabled = False : CB_CAT_oxides.Checked = False
        If nb_minera = 0 Then CB_CAT_mineral.Enabled = False : CB_CAT_mineral.Checked = False
        If nb_hidrid = 0 Then CB_CAT_hybrides.Enabled = False : CB_CAT_hybrides.Checked = False
        If nb_nuclea = 0 Then CB_CAT_Nuclear.Enabled = False : CB_CAT_Nuclear.Checked = False
        If nb_rares = 0 Then CB_CAT_rares.Enabled = False : CB_CAT_rares.Checked = False
        If nb_biomed = 0 Then CB_CAT_biomed.Enabled = False : CB_CAT_biomed.Checked = False

        ' The list may be empty when no eligible file exists. In that case every counter is zero
        ' and every category box ends up disabled and unchecked.
        Return all_phases_datas

    End Function

End Class
