' Runs the grain-reconstruction panel of the EBSD form. It fills a combo box with
' orientation-relationship (OR) labels and turns the chosen label into one set of plane and
' direction Miller indices in the shared GR_csl arrays. It also starts grain detection and
' reconstruction. RB_x_in_a decides which label set the combo shows, and the selection handler
' only recognises labels spelled exactly as actualise_combo_GRec writes them, so the two must be
' edited together. Other handlers recolour phase buttons, swap a phase colorbar through the
' Colorbars dialog, copy panel spinners into the main-form controls, and show an extra panel for a
' fixed set of user names.
Partial Public Class EBSD_Interface
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Panel setup only rebuilds the OR list, so the list matches the state of RB_x_in_a at the
    ''' moment this runs.
    ''' </summary>
    Private Sub initialise_GRec()
        Me.actualise_combo_GRec()
    End Sub
    ''' <summary>
    ''' Clears and refills the OR labels. Both branches share the six cubic-cubic labels and
    ''' Ti2/Alum. The hexagonal labels switch their hexagonal direction between branches, and Porter
    ''' also changes its plane. Each string is a Case key in CB_GREC_ORList_SelectedIndexChanged, so
    ''' a label changed here but not there selects no indices.
    ''' </summary>
    Private Sub actualise_combo_GRec()
        Me.CB_GREC_ORList.Items.Clear()
        If Me.RB_x_in_a.Checked Then
            Me.CB_GREC_ORList.Items.Add("Bain: {010}g//{010}a - <001>g//<101>a")
            Me.CB_GREC_ORList.Items.Add("K.-S.: {111}g//{110}a - <1-10>g//<1-11>a")
            Me.CB_GREC_ORList.Items.Add("N.-W.: {111}g//{110}a - <0-11>g//<001>a")
            Me.CB_GREC_ORList.Items.Add("G.-T.: {111}g//{110}a - <-12-1>g//<1-10>a")
            Me.CB_GREC_ORList.Items.Add("G.T'.: {110}g//{111}a - <133>g//<123>a")
            Me.CB_GREC_ORList.Items.Add("Pitsch: {001}g//{-101}a - <110>g//<111>a")

            ' Hexagonal labels for the checked case, written with <11-20>-type directions except
            ' Porter, which uses <10-10>.
            Me.CB_GREC_ORList.Items.Add("Burgers: {0001}//{110} - <11-20>//<1-11>")
            Me.CB_GREC_ORList.Items.Add("Crawley: {0001}//{111} - <11-20>//<11-2>")
            Me.CB_GREC_ORList.Items.Add("Gjonnes-Ostmoe: {0001}//{110} - <11-20>//<1-12>")
            Me.CB_GREC_ORList.Items.Add("Porter: {1-21-1}//{110} - <10-10>//<1-10>")
            Me.CB_GREC_ORList.Items.Add("Nishi: {0001}//{111} - <11-20>//<1-10>")
            Me.CB_GREC_ORList.Items.Add("Ti2/Alum: {110}//{001} - <1-11>//<110>")
            Me.CB_GREC_ORList.Items.Add("gTi/Alum: {0001}//{111} - <11-20>hcp//<1-10>")
        Else
            Me.CB_GREC_ORList.Items.Add("Bain: {010}g//{010}a - <001>g//<101>a")
            Me.CB_GREC_ORList.Items.Add("K.-S.: {111}g//{110}a - <1-10>g//<1-11>a")
            Me.CB_GREC_ORList.Items.Add("N.-W.: {111}g//{110}a - <0-11>g//<001>a")
            Me.CB_GREC_ORList.Items.Add("G.-T.: {111}g//{110}a - <-12-1>g//<1-10>a")
            Me.CB_GREC_ORList.Items.Add("G.T'.: {110}g//{111}a - <133>g//<123>a")
            Me.CB_GREC_ORList.Items.Add("Pitsch: {001}g//{-101}a - <110>g//<111>a")

            ' Unchecked counterparts of the hexagonal labels, written with <10-10>-type directions
            ' except Porter, which uses {0-11-1} and <2-1-10>.
            Me.CB_GREC_ORList.Items.Add("Burgers: {0001}//{110} - <10-10>//<1-11>")
            Me.CB_GREC_ORList.Items.Add("Crawley: {0001}//{111} - <10-10>//<11-2>")
            Me.CB_GREC_ORList.Items.Add("Gjonnes-Ostmoe: {0001}//{110} - <10-10>//<1-12>")
            Me.CB_GREC_ORList.Items.Add("Porter: {0-11-1}//{110} - <2-1-10>//<1-10>")
            Me.CB_GREC_ORList.Items.Add("Nishi: {0001}//{111} - <10-10>//<1-10>")
            Me.CB_GREC_ORList.Items.Add("Ti2/Alum: {110}//{001} - <1-11>//<110>")
            Me.CB_GREC_ORList.Items.Add("gTi/Alum: {0001}//{111} - <10-10>hcp//<1-10>")
        End If
    End Sub

    ''' <summary>
    ''' Copies the panel's grain tolerance into NUD_minAngleGrain so the two controls agree. Setting
    ''' NumericUpDown.Value throws ArgumentOutOfRangeException if the value lies outside the target
    ''' control's Minimum–Maximum range.
    ''' </summary>
    Private Sub NUD_GRec_GrTol_ValueChanged(sender As Object, e As EventArgs) Handles NUD_GRec_GrTol.ValueChanged
        Me.NUD_minAngleGrain.Value = Me.NUD_GRec_GrTol.Value
    End Sub
    ''' <summary>
    ''' Same copy for the exclusion value into NUD_Exclude, with the same range rule on the target
    ''' control.
    ''' </summary>
    Private Sub NUD_GRec_exclude_ValueChanged(sender As Object, e As EventArgs) Handles NUD_GRec_exclude.ValueChanged
        Me.NUD_Exclude.Value = Me.NUD_GRec_exclude.Value
    End Sub
    ''' <summary>
    ''' Grain detection runs with the same flags before and after find_OR_for_GR2 on a new
    ''' Grain_Reconstruction instance. Because of this order, acturesult shows the result of the
    ''' second detection pass.
    ''' </summary>
    Private Sub btn_GRec_grdetect_Click(sender As Object, e As EventArgs) Handles btn_GRec_grdetect.Click
        vazy_grain_detection(False, True)
        Dim test As New Grain_Reconstruction
        test.find_OR_for_GR2()
        vazy_grain_detection(False, True)
        acturesult()
    End Sub
    ''' <summary>
    ''' Turns the selected label into one OR. a,b,c is the plane in the first phase, d,f,g the plane
    ''' in the second, and h,i,j and k,l,m the matching directions. The letter e is skipped because
    ''' it already names the EventArgs parameter. For example, K.-S. stores plane (1,1,1)//(1,1,0)
    ''' and direction (1,-1,0)//(1,-1,1).
    ''' </summary>
    Private Sub CB_GREC_ORList_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CB_GREC_ORList.SelectedIndexChanged
        Dim laphase As New Structure_Phase
        Dim a, b, c, d, f, g, h, i, j, k, l, m As Single
        ' Gr_nbOR is forced to 1, so every selection overwrites slot 0 and only the latest OR is
        ' kept.
        Gr_nbOR = 1 'c'est supoosé non?
        ' The nickname array is sized before the Select so each Case can write slot 0. Preserve
        ' keeps the previous nickname when the text matches no Case.
        ReDim Preserve GR_csl_nickname(Gr_nbOR - 1)
        ' Matching is by exact text. A label that matches no Case leaves all twelve Singles at
        ' their default 0 and loads no phase file.
        Select Case Me.CB_GREC_ORList.Text
            Case "Bain: {010}g//{010}a - <001>g//<101>a"
                a = 0
                b = 1
                c = 0

                d = 0
                f = 1
                g = 0

                h = 0
                i = 0
                j = 1

                k = 1
                l = 0
                m = 1

                ' Every Case loads the same phase XML from the phases folder under mypath, with
                ' the same second argument. Cases differ only in their indices and nickname.
                TORVATRO.Phases_IO.phase_from_fichier_xml(mypath & "\phases\TORVATRO_Fe_alpha.xml", 3)
                GR_csl_nickname(0) = "Bai"
            Case "K.-S.: {111}g//{110}a - <1-10>g//<1-11>a"
                a = 1
                b = 1
                c = 1

                d = 1
                f = 1
                g = 0

                h = 1
                i = -1
                j = 0

                k = 1
                l = -1
                m = 1

                TORVATRO.Phases_IO.phase_from_fichier_xml(mypath & "\phases\TORVATRO_Fe_alpha.xml", 3)
                GR_csl_nickname(0) = "K-S"
            Case "N.-W.: {111}g//{110}a - <0-11>g//<001>a"
                a = 1
                b = 1
                c = 1

                d = 1
                f = 1
                g = 0

                h = 0
                i = -1
                j = 1

                k = 0
                l = 0
                m = 1

                TORVATRO.Phases_IO.phase_from_fichier_xml(mypath & "\phases\TORVATRO_Fe_alpha.xml", 3)
                GR_csl_nickname(0) = "N-W"
            Case "G.-T.: {111}g//{110}a - <-12-1>g//<1-10>a"
                a = 1
                b = 1
                c = 1

                d = 1
                f = 1
                g = 0

                h = -1
                i = 2
                j = -1

                k = 1
                l = -1
                m = 0

                TORVATRO.Phases_IO.phase_from_fichier_xml(mypath & "\phases\TORVATRO_Fe_alpha.xml", 3)
                GR_csl_nickname(0) = "G-T"
            Case "G.T'.: {110}g//{111}a - <133>g//<123>a"
                a = 1
                b = 1
                c = 0

                d = 1
                f = 1
                g = 1

                h = 1
                i = 3
                j = 3

                k = 1
                l = 2
                m = 3

                TORVATRO.Phases_IO.phase_from_fichier_xml(mypath & "\phases\TORVATRO_Fe_alpha.xml", 3)
                GR_csl_nickname(0) = "GT'"
            Case "Pitsch: {001}g//{-101}a - <110>g//<111>a"
                a = 0
                b = 0
                c = 1

                d = -1
                f = 0
                g = 1

                h = 1
                i = 1
                j = 0

                k = 1
                l = 1
                m = 1

                TORVATRO.Phases_IO.phase_from_fichier_xml(mypath & "\phases\TORVATRO_Fe_alpha.xml", 3)
                GR_csl_nickname(0) = "Pit"
            Case "Ti2/Alum: {110}//{001} - <1-11>//<110>"
                a = 1
                b = 1
                c = 0

                d = 0
                f = 0
                g = 1

                h = 1
                i = -1
                j = 1

                k = 1
                l = 1
                m = 0

                TORVATRO.Phases_IO.phase_from_fichier_xml(mypath & "\phases\TORVATRO_Fe_alpha.xml", 3)
                GR_csl_nickname(0) = "Ti2"
            ' The hexagonal Cases cover both label sets produced by actualise_combo_GRec. That is
            ' why Nishi, Burgers, Crawley, Gjonnes-Ostmoe, Porter and gTi each appear twice, once
            ' in each direction convention.
            Case "Nishi: {0001}//{111} - <10-10>//<1-10>"
                a = 0
                b = 0
                c = 1

                d = 1
                f = 1
                g = 1

                h = 1
                i = 0
                j = 0

                k = 1
                l = -1
                m = 0

                TORVATRO.Phases_IO.phase_from_fichier_xml(mypath & "\phases\TORVATRO_Fe_alpha.xml", 3)
                GR_csl_nickname(0) = "Nishi"
            Case "Burgers: {0001}//{110} - <11-20>//<1-11>"
                a = 0
                b = 0
                c = 1

                d = 1
                f = 1
                g = 0

                h = 1
                i = 1
                j = 0

                k = 1
                l = -1
                m = 1

                TORVATRO.Phases_IO.phase_from_fichier_xml(mypath & "\phases\TORVATRO_Fe_alpha.xml", 3)
                GR_csl_nickname(0) = "Burgers"
            Case "Crawley: {0001}//{111} - <11-20>//<11-2>"
                a = 0
                b = 0
                c = 1

                d = 1
                f = 1
                g = 1

                h = 1
                i = 1
                j = 0

                k = 1
                l = 1
                m = -2

                TORVATRO.Phases_IO.phase_from_fichier_xml(mypath & "\phases\TORVATRO_Fe_alpha.xml", 3)
                GR_csl_nickname(0) = "Crawley"
            Case "Gjonnes-Ostmoe: {0001}//{110} - <11-20>//<1-12>"
                a = 0
                b = 0
                c = 1

                d = 1
                f = 1
                g = 0

                h = 1
                i = 1
                j = 0

                k = 1
                l = -1
                m = 2

                TORVATRO.Phases_IO.phase_from_fichier_xml(mypath & "\phases\TORVATRO_Fe_alpha.xml", 3)
                GR_csl_nickname(0) = "Gjonnes"
            Case "Porter: {1-21-1}//{110} - <10-10>//<1-10>"
                a = 1
                b = -2
                c = -1

                d = 1
                f = 1
                g = 0

                h = 1
                i = 0
                j = 0

                k = 1
                l = -1
                m = 0

                TORVATRO.Phases_IO.phase_from_fichier_xml(mypath & "\phases\TORVATRO_Fe_alpha.xml", 3)
                GR_csl_nickname(0) = "Porter"
            Case "gTi/Alum: {0001}//{111} - <11-20>hcp//<1-10>"
                a = 0
                b = 0
                c = 1

                d = 1
                f = 1
                g = 1

                h = 1
                i = 1
                j = 0

                k = 1
                l = -1
                m = 0

                TORVATRO.Phases_IO.phase_from_fichier_xml(mypath & "\phases\TORVATRO_Fe_alpha.xml", 3)
                GR_csl_nickname(0) = "gTi"
            Case "Nishi: {0001}//{111} - <11-20>//<1-10>"
                a = 0
                b = 0
                c = 1

                d = 1
                f = 1
                g = 1

                h = 1
                i = 1
                j = 0

                k = 1
                l = -1
                m = 0

                TORVATRO.Phases_IO.phase_from_fichier_xml(mypath & "\phases\TORVATRO_Fe_alpha.xml", 3)
                GR_csl_nickname(0) = "Nishi"
            Case "Burgers: {0001}//{110} - <10-10>//<1-11>"
                a = 0
                b = 0
                c = 1

                d = 1
                f = 1
                g = 0

                h = 1
                i = 0
                j = 0

                k = 1
                l = -1
                m = 1

                TORVATRO.Phases_IO.phase_from_fichier_xml(mypath & "\phases\TORVATRO_Fe_alpha.xml", 3)
                GR_csl_nickname(0) = "Burgers"
            Case "Crawley: {0001}//{111} - <10-10>//<11-2>"
                a = 0
                b = 0
                c = 1

                d = 1
                f = 1
                g = 1

                h = 1
                i = 0
                j = 0

                k = 1
                l = 1
                m = -2

                TORVATRO.Phases_IO.phase_from_fichier_xml(mypath & "\phases\TORVATRO_Fe_alpha.xml", 3)
                GR_csl_nickname(0) = "Crawley"
            Case "Gjonnes-Ostmoe: {0001}//{110} - <10-10>//<1-12>"
                a = 0
                b = 0
                c = 1

                d = 1
                f = 1
                g = 0

                h = 1
                i = 0
                j = 0

                k = 1
                l = -1
                m = 2

                TORVATRO.Phases_IO.phase_from_fichier_xml(mypath & "\phases\TORVATRO_Fe_alpha.xml", 3)
                GR_csl_nickname(0) = "Gjonnes"
            Case "Porter: {0-11-1}//{110} - <2-1-10>//<1-10>"
                a = 0
                b = -1
                c = -1

                d = 1
                f = 1
                g = 0

                h = 2
                i = -1
                j = 0

                k = 1
                l = -1
                m = 0

                TORVATRO.Phases_IO.phase_from_fichier_xml(mypath & "\phases\TORVATRO_Fe_alpha.xml", 3)
                GR_csl_nickname(0) = "Porter"
            Case "gTi/Alum: {0001}//{111} - <10-10>hcp//<1-10>"
                a = 0
                b = 0
                c = 1

                d = 1
                f = 1
                g = 1

                h = 1
                i = 0
                j = 0

                k = 1
                l = -1
                m = 0

                TORVATRO.Phases_IO.phase_from_fichier_xml(mypath & "\phases\TORVATRO_Fe_alpha.xml", 3)
                GR_csl_nickname(0) = "gTi"
        End Select
        ' Every per-OR array is resized to Gr_nbOR together, so index Gr_nbOR - 1 is valid in
        ' each. Preserve keeps whatever value this handler does not overwrite.
        ReDim Preserve GR_csl_h1(Gr_nbOR - 1)
        ReDim Preserve GR_csl_k1(Gr_nbOR - 1)
        ReDim Preserve GR_csl_l1(Gr_nbOR - 1)
        ReDim Preserve GR_csl_u1(Gr_nbOR - 1)
        ReDim Preserve GR_csl_v1(Gr_nbOR - 1)
        ReDim Preserve GR_csl_w1(Gr_nbOR - 1)
        ReDim Preserve Gr_csl_h2(Gr_nbOR - 1)
        ReDim Preserve Gr_csl_k2(Gr_nbOR - 1)
        ReDim Preserve Gr_csl_l2(Gr_nbOR - 1)
        ReDim Preserve Gr_csl_u2(Gr_nbOR - 1)
        ReDim Preserve Gr_csl_v2(Gr_nbOR - 1)
        ReDim Preserve Gr_csl_w2(Gr_nbOR - 1)
        ReDim Preserve Gr_csl_plane_tol(Gr_nbOR - 1)
        ReDim Preserve Gr_csl_dir_tol(Gr_nbOR - 1)
        ReDim Preserve Gr_csl_col(Gr_nbOR - 1)
        ReDim Preserve Gr_csl_id(Gr_nbOR - 1)
        ReDim Preserve Gr_csl_pha1(Gr_nbOR - 1)
        ReDim Preserve Gr_csl_pha2(Gr_nbOR - 1)


        ' Planes go to the h/k/l arrays and directions to the u/v/w arrays; suffix 1 is the first
        ' phase and suffix 2 the second.
        GR_csl_h1(Gr_nbOR - 1) = a
        GR_csl_k1(Gr_nbOR - 1) = b
        GR_csl_l1(Gr_nbOR - 1) = c
        Gr_csl_h2(Gr_nbOR - 1) = d
        Gr_csl_k2(Gr_nbOR - 1) = f
        Gr_csl_l2(Gr_nbOR - 1) = g

        GR_csl_u1(Gr_nbOR - 1) = h
        GR_csl_v1(Gr_nbOR - 1) = i
        GR_csl_w1(Gr_nbOR - 1) = j
        Gr_csl_u2(Gr_nbOR - 1) = k
        Gr_csl_v2(Gr_nbOR - 1) = l
        Gr_csl_w2(Gr_nbOR - 1) = m

        ' Both phase fields are set to 1, the OR is coloured GreenYellow, its full label becomes
        ' its id, and the plane tolerance is fixed at 15.
        Gr_csl_pha1(Gr_nbOR - 1) = 1
        Gr_csl_pha2(Gr_nbOR - 1) = 1
        Gr_csl_col(Gr_nbOR - 1) = Color.GreenYellow
        Gr_csl_id(Gr_nbOR - 1) = (Me.CB_GREC_ORList.Text)
        Gr_csl_plane_tol(Gr_nbOR - 1) = 15


    End Sub
    Private Sub btn_variants_Click(sender As Object, e As EventArgs) Handles btn_variants.Click
        ' Starts reconstruction, which relies on the shared state filled by the handlers above.
        EBSD_Grain_Reconstruction.grain_recons()
    End Sub

    ''' <summary>
    ''' Recolours the clicked phase button and its phase when the user confirms a colour. Cancelling
    ''' the dialog changes nothing.
    ''' </summary>
    Private Sub bt_ButtonClick(sender As Object, e As EventArgs)
        If ColorDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then

            Dim bonoeud As New Button
            bonoeud = sender
            Dim Pnom As String = bonoeud.Text
            For i = 0 To lo_EBSD.Nbphase - 1
                ' Finds the phase by rebuilding the button text: the name, a newline, then a, b,
                ' c, alpha, beta and gamma rounded to 2 decimals and joined by " - ". For example,
                ' a = 2.8664 appears as "2.87". ToString follows the current culture, so the text
                ' must have been built the same way. The loop does not stop at a match, so every
                ' phase with equal text is recoloured.
                If (lo_EBSD.les_phases(i).Nom & vbNewLine & Math.Round(lo_EBSD.les_phases(i).latt_a, 2).ToString & " - " & Math.Round(lo_EBSD.les_phases(i).Latt_b, 2).ToString & " - " & Math.Round(lo_EBSD.les_phases(i).latt_c, 2).ToString & " - " & Math.Round(lo_EBSD.les_phases(i).latt_al, 2).ToString & " - " & Math.Round(lo_EBSD.les_phases(i).latt_be, 2).ToString & " - " & Math.Round(lo_EBSD.les_phases(i).latt_ga, 2).ToString) = Pnom Then
                    'Il faut changer la couleur de cette phase..
                    bonoeud.ForeColor = ColorDialog1.Color
                    bonoeud.FlatAppearance.BorderColor = ColorDialog1.Color

                    ' The colour is stored on the phase itself, not only on the button, so the
                    ' phase keeps it after the button is rebuilt.
                    lo_EBSD.les_phases(i).couleur = ColorDialog1.Color
                End If
            Next
        End If
    End Sub
    ''' <summary>
    ''' Lets the user pick a new colorbar for one phase and shows it as the button's background.
    ''' </summary>
    Private Sub bt_button_colorbarClick(sender As Object, e As EventArgs)

        Dim bonoeud As New Button

        bonoeud = sender

        Dim Pnom As String = bonoeud.Text
        'detemrinatino de la position
        Dim thebutton As Integer = Me.FPanel_listphase.Controls.IndexOf(bonoeud) \ 3
        ' The order matters: lacolorbaractuelle must be set before the modal Colorbars dialog
        ' opens, and lacolorbar is read only after it closes.
        lacolorbaractuelle = colorbar_phases(thebutton)
        Colorbars.ShowDialog()
        colorbar_phases(thebutton) = lacolorbar
        bonoeud.BackgroundImage = lacolorbar.Image_Colorbar_H

    End Sub

    Private Sub bt_ButtonPlusClick(sender As Object, e As EventArgs)

    End Sub
    'outils particulier
    Private Sub user_particulier()
        ' Joins the two user-name parts and lowercases them so the comparison ignores case.
        Dim truc As String = StrConv(NomUTILISATEUR + NomUTILISATEUR2, VbStrConv.Lowercase)
        ' Compares against three fixed lowercase strings. Any other name leaves the panel's
        ' visibility as it was.
        If truc = "alicemartin" OrElse truc = "bobdupont" OrElse truc = "claire-annemoreau" Then
            Me.Panel_EBSD_cellule_size.Visible = True
        End If
    End Sub
    'drawing text informatino
    Private Sub init_panel_info()

    End Sub
End Class
