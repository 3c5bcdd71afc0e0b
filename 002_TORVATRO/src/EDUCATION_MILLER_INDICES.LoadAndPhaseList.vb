' Sets up a form that, on load, picks default entries in its video and draw-quality lists and
' loads the default phase into la_phase_courante. It then copies that phase to laphase_common,
' builds the atom button panel and the 3D cell plot from it, and starts a 40 ms timer.
' draw_les_atoms_FP turns the shared phase's element list into up to 23 image buttons sized to fit
' their panel. read_all_data scans the phases folder for XML phase files, parses each one, and
' tallies how many phases carry each of five category tags into the nb_ counters.
Imports System.Math

Partial Public Class EDUCATION_Miller_indices
    Inherits System.Windows.Forms.Form

    Private Sub EDUCATION_Miller_indices_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The designer lists must already hold these items: Items(0) for each video list and
        ' Items(2) for draw quality, or the indexing throws.
        CB_VIDEO_HROT_EVOL.SelectedItem = CB_VIDEO_HROT_EVOL.Items(0)
        CB_VIDEO_VROT_EVOL.SelectedItem = CB_VIDEO_VROT_EVOL.Items(0)
        CB_VIDEO_ZOOM_EVOL.SelectedItem = CB_VIDEO_ZOOM_EVOL.Items(0)
        CB_VIDEO_CODEC.SelectedItem = CB_VIDEO_CODEC.Items(0)
        CmB_Draw_Quality.SelectedItem = CmB_Draw_Quality.Items(2)

        numero_phase_courante = 1
        Phases_IO.load_default_phases()
        lbl_phase_name.Text = la_phase_courante.Nom
        lbl_system.Text = la_phase_courante.SystemCrist
        ' laphase_common must be assigned before draw_les_atoms_FP and plot_maille_3D below,
        ' because both work from it rather than from la_phase_courante.
        laphase_common = la_phase_courante
        read_space_groupe()
        Phases_IO.read_Wyckoff_ini(mypath + "\INI_FILE_TORVATRO_wyckoff.ini")
        Tableau_periodique.read_atome()

        ' Only indexes 0 to 15 are set, so btn_atom_CS must have at least 16 entries.
        For i As Integer = 0 To 15 Step 1
            btn_atom_CS(i) = True
        Next
        draw_les_atoms_FP()
        draw_ok = True
        EDUCATION_Miller_indices_3D.plot_maille_3D(laphase_common)
        ' The timer starts last, after the phase, buttons and 3D cell exist, and ticks every 40
        ' ms, that is 25 times a second.
        Timer1.Interval = 40
        Timer1.Start()
    End Sub
    ''' <summary>
    ''' Fills la_phase_courante from TORVATRO_Al.xml. The space group, Wyckoff and atom tables are read
    ''' before the phase file is parsed.
    ''' </summary>
    Public Sub load_default_phases()

        read_space_groupe()
        Phases_IO.read_Wyckoff_ini(mypath + "\INI_FILE_TORVATRO_wyckoff.ini")
        Tableau_periodique.read_atome()
        la_phase_courante = phase_from_fichier_xml(mypath + "\torvatro_xml_db\TORVATRO_Al.xml")

    End Sub

    Private Sub draw_les_atoms_FP()

        ' Clearing every image first means buttons left over from a previous phase with more
        ' elements show nothing.
        Me.btn_atom1.BackgroundImage = Nothing
        Me.btn_atom2.BackgroundImage = Nothing
        Me.btn_atom3.BackgroundImage = Nothing
        Me.btn_atom4.BackgroundImage = Nothing
        Me.btn_atom5.BackgroundImage = Nothing
        Me.btn_atom6.BackgroundImage = Nothing
        Me.btn_atom7.BackgroundImage = Nothing
        Me.btn_atom8.BackgroundImage = Nothing
        Me.btn_atom9.BackgroundImage = Nothing
        Me.btn_atom10.BackgroundImage = Nothing
        Me.btn_atom11.BackgroundImage = Nothing
        Me.btn_atom12.BackgroundImage = Nothing
        Me.btn_atom13.BackgroundImage = Nothing
        Me.btn_atom14.BackgroundImage = Nothing
        Me.btn_atom15.BackgroundImage = Nothing
        Me.btn_atom16.BackgroundImage = Nothing
        Me.btn_atom17.BackgroundImage = Nothing
        Me.btn_atom18.BackgroundImage = Nothing
        Me.btn_atom19.BackgroundImage = Nothing
        Me.btn_atom20.BackgroundImage = Nothing
        Me.btn_atom21.BackgroundImage = Nothing
        Me.btn_atom22.BackgroundImage = Nothing
        Me.btn_atom23.BackgroundImage = Nothing

        Dim atom_list As String = laphase_common.element_list

        ' Elements may be separated by commas, tabs, line breaks, spaces, colons or slashes. Empty
        ' pieces from repeated separators are dropped, so "Fe, C" gives two elements.
        Dim elements As String() = atom_list.Split(New Char() {ChrW(44), ChrW(9), ChrW(13), ChrW(10), ChrW(32), ChrW(58), ChrW(47), ","c}, StringSplitOptions.RemoveEmptyEntries)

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

        ' Element i goes to button i+1. Elements past the 23rd still have an image drawn but get
        ' no button, and an empty list leaves every button hidden.
        For i As Integer = 0 To elements.Length - 1 Step 1
            Dim atom As Drawing.Image = draw_2D_atom_image(elements(i), True)
            If i = 0 Then btn_atom1.BackgroundImage = atom : btn_atom1.Visible = True
            If i = 1 Then btn_atom2.BackgroundImage = atom : btn_atom2.Visible = True
            If i = 2 Then btn_atom3.BackgroundImage = atom : btn_atom3.Visible = True
            If i = 3 Then btn_atom4.BackgroundImage = atom : btn_atom4.Visible = True
            If i = 4 Then btn_atom5.BackgroundImage = atom : btn_atom5.Visible = True
            If i = 5 Then btn_atom6.BackgroundImage = atom : btn_atom6.Visible = True
            If i = 6 Then btn_atom7.BackgroundImage = atom : btn_atom7.Visible = True
            If i = 7 Then btn_atom8.BackgroundImage = atom : btn_atom8.Visible = True
            If i = 8 Then btn_atom9.BackgroundImage = atom : btn_atom9.Visible = True
            If i = 9 Then btn_atom10.BackgroundImage = atom : btn_atom10.Visible = True
            If i = 10 Then btn_atom11.BackgroundImage = atom : btn_atom11.Visible = True
            If i = 11 Then btn_atom12.BackgroundImage = atom : btn_atom12.Visible = True
            If i = 12 Then btn_atom13.BackgroundImage = atom : btn_atom13.Visible = True
            If i = 13 Then btn_atom14.BackgroundImage = atom : btn_atom14.Visible = True
            If i = 14 Then btn_atom15.BackgroundImage = atom : btn_atom15.Visible = True
            If i = 15 Then btn_atom16.BackgroundImage = atom : btn_atom16.Visible = True
            If i = 16 Then btn_atom17.BackgroundImage = atom : btn_atom17.Visible = True
            If i = 17 Then btn_atom18.BackgroundImage = atom : btn_atom18.Visible = True
            If i = 18 Then btn_atom19.BackgroundImage = atom : btn_atom19.Visible = True
            If i = 19 Then btn_atom20.BackgroundImage = atom : btn_atom20.Visible = True
            If i = 20 Then btn_atom21.BackgroundImage = atom : btn_atom21.Visible = True
            If i = 21 Then btn_atom22.BackgroundImage = atom : btn_atom22.Visible = True
            If i = 22 Then btn_atom23.BackgroundImage = atom : btn_atom23.Visible = True
        Next

        Try

            Dim nb As Integer = 0
            Dim button_height As Integer
            ' Every visible Button in the panel is counted, not only the atom buttons. Its members
            ' are reached through late binding on Object.
            For Each obj As Object In FlowLayoutPanel_ATOM.Controls
                If TypeOf obj Is Button Then

                    obj.backgroundimagelayout = ImageLayout.Center
                    If obj.visible = True Then nb += 1
                End If
            Next

            ' With more than 16 visible buttons, images switch to Zoom so they scale to the
            ' smaller heights computed below.
            If nb > 16 Then
                For Each obj As Object In FlowLayoutPanel_ATOM.Controls
                    If TypeOf obj Is Button Then
                        obj.backgroundimagelayout = ImageLayout.Zoom
                    End If
                Next

            End If


            Dim i As Integer = -1
            For Each obj As Object In FlowLayoutPanel_ATOM.Controls
                If TypeOf obj Is Button Then
                    i += 1
                    ' The height is the panel height, minus 4 pixels per visible button and twice
                    ' the top margin, split evenly and capped at 43. For example, a height of 400,
                    ' margin 3 and nb 5 give 374\5 = 74, capped to 43; nb 20 gives 314\20 = 15.
                    ' With nb 0 the integer division throws, the empty Catch swallows it, and
                    ' heights stay unchanged.
                    button_height = Math.Min(31 + 12, (FlowLayoutPanel_ATOM.Height - nb * 4 - FlowLayoutPanel_ATOM.Margin.Top * 2) \ nb)
                    obj.height = button_height
                End If
            Next

        Catch ex As Exception

        End Try
    End Sub

    Private Function read_all_data() As List(Of Structure_Phase)
        Dim result_data As New List(Of Structure_Phase)
        ' Searches mypath\phases and all of its subfolders. The folder must exist, or GetFiles
        ' throws.
        Dim files As String() = IO.Directory.GetFiles(mypath + "\phases", "*.xml", IO.SearchOption.AllDirectories)
        Dim files_sorted As IEnumerable(Of String) = files.Distinct()
        Dim list_phase As String()
        Dim list_phase_path As String()

        Dim i As Integer = 0
        For Each fileName As String In files

            ' Any path containing the example marker is skipped, including a match in a folder
            ' name. IndexOf here is case-sensitive.
            If fileName.IndexOf("0000_MATERIAL_FILE_EXAMPLE") < 0 Then
                i += 1

                ' Both arrays grow by one for each accepted file, which keeps a name and its path
                ' at the same index.
                ReDim Preserve list_phase(i - 1)
                ReDim Preserve list_phase_path(i - 1)

                list_phase(i - 1) = IO.Path.GetFileNameWithoutExtension(fileName)
                ' Drops the first five characters of the file name, so TORVATRO_Fe gives Fe. A name
                ' shorter than five characters is kept whole.
                If list_phase(i - 1).Length >= 5 Then list_phase(i - 1) = list_phase(i - 1).Substring(5, list_phase(i - 1).Length - 5)
                list_phase_path(i - 1) = fileName


            End If

        Next

        ' The counters are reset on every call, so repeated scans do not accumulate.
        nb_metals = 0
        nb_steels = 0
        nb_oxides = 0
        nb_hidrid = 0
        nb_minera = 0

        ' If no file was accepted, list_phase_path was never allocated and reading its Length
        ' raises an exception. Otherwise each path adds exactly one phase in order, so
        ' result_data(i) is the phase just parsed.
        For i = 0 To list_phase_path.Length - 1 Step 1
            result_data.Add(phase_from_fichier_xml(list_phase_path(i)))
            Dim nomfile1 As String = result_data(i).categorie_1

            ' Tags split on semicolons as well as the other separators. Matching is exact and
            ' case-sensitive, so "Metals" is not counted. "metals;oxides" adds one to each count,
            ' and a repeated tag counts twice.
            Dim categories_phase As String() = nomfile1.Split(New Char() {ChrW(59), ChrW(9), ChrW(13), ChrW(10), ChrW(32), ChrW(58), ChrW(47), ","c}, StringSplitOptions.RemoveEmptyEntries)

            For n = 0 To categories_phase.Length - 1 Step 1
                If categories_phase(n) = "hydrides" Then nb_hidrid += 1
                If categories_phase(n) = "metals" Then nb_metals += 1
                If categories_phase(n) = "minerals" Then nb_minera += 1
                If categories_phase(n) = "oxides" Then nb_oxides += 1
                If categories_phase(n) = "steels" Then nb_steels += 1
            Next
        Next

        ' Phases are returned in GetFiles order, without sorting.
        Return result_data
    End Function
End Class
