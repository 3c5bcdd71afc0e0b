' Drives this form's side menu and its grid of crystal phases. The menu buttons share one click
' handler, which restyles every button in FlowLayoutPanel10, highlights the one clicked and picks
' the matching tab; a resize calls resize_bouton_menu on the same panel. Adding a phase opens a
' dialog on a fresh default-cubic la_phase_courante, adds a grid column with default thresholds,
' and appends the phase to les_phases so that NbPhases matches the array length. Removing drops
' the last column and the last array entry, and both paths then call actualise_phase_famille.
' Value structures below hold planes, zone axes, band pairs and dictionary entries.
Imports TORVATRO.ModulepublicDeclarations

Partial Public Class Dico_Indexation
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Seven buttons share this handler; Btn_menu_Advanced and Btn_menu_Materials get the highlight
    ''' but no tab change, because the Select Case has no branch for them.
    ''' </summary>
    Private Sub Btn_menu_My_Data_Click_1(sender As Object, e As EventArgs) Handles Btn_menu_My_Data.Click, Btn_menu_Filtering.Click, Btn_menu_Calibration.Click, Btn_menu_Indexation.Click, Btn_menu_Mode_Spot.Click, Btn_menu_Advanced.Click, Btn_menu_Materials.Click
        Try
            color_bouton_menu(Me.FlowLayoutPanel10, 1)

            ' ctrl is typed Object, so ForeColor and FlatAppearance are resolved late at run time;
            ' every button is reset first so only the clicked one ends up highlighted.
            For Each ctrl In Me.FlowLayoutPanel10.Controls
                If TypeOf (ctrl) Is Button Then
                    ctrl.ForeColor = Color.GhostWhite
                    ctrl.FlatAppearance.BorderSize = 0
                End If
            Next
            Dim un_bouton As Button
            Dim couleur As Color

            un_bouton = (CType(sender, Button))
            ' FromArgb(255, colour) keeps the RGB of the button's current back colour but forces
            ' it fully opaque; that colour becomes its text and border colour.
            couleur = Color.FromArgb(255, un_bouton.BackColor)

            un_bouton.ForeColor = couleur
            un_bouton.FlatAppearance.BorderColor = couleur
            un_bouton.FlatAppearance.BorderSize = 1

            ' The tab is chosen by the control's Name string, so renaming a button in the designer
            ' silently stops its tab switch.
            Select Case un_bouton.Name

                Case "Btn_menu_Calibration"
                    Me.Tab_Control_INDEXATION.SelectedTab = Me.TAB_Calibration

                Case "Btn_menu_Filtering"
                    Me.Tab_Control_INDEXATION.SelectedTab = Me.TAB_Filtering

                Case "Btn_menu_Indexation"
                    Me.Tab_Control_INDEXATION.SelectedTab = Me.TAB_Indexation

                Case "Btn_menu_Mode_Spot"
                    Me.Tab_Control_INDEXATION.SelectedTab = Me.TAB_Mode_Spot

                Case "Btn_menu_My_Data"
                    Me.Tab_Control_INDEXATION.SelectedTab = Me.TAB_My_Data
            End Select

        Catch ex As Exception
        End Try
    End Sub

    Private Sub Dico_Indexation_SizeChanged(sender As Object, e As EventArgs) Handles Me.SizeChanged

        resize_bouton_menu(Me.FlowLayoutPanel10, 1, 3000)

    End Sub

    Private Sub btn_add_phase_Click(sender As Object, e As EventArgs) Handles btn_add_phase.Click
        Dim nbcol As Integer
        la_phase_courante = New Structure_Phase
        la_phase_courante.Set_Phase_to_default_Cubic()
        ' ShowDialog is modal, so the rows below read la_phase_courante only after the dialog
        ' closes; its result is not checked, so a column and phase are added however the dialog is
        ' closed.
        phases_test.ShowDialog()

        Me.DGW_Indexation_Phases.ColumnCount += 1
        Me.DGW_Indexation_Phases.RowCount = 12
        nbcol = Me.DGW_Indexation_Phases.ColumnCount
        ' Every header is renumbered on each add, so headers stay #1 to #n after earlier removals.
        For i As Integer = 0 To Me.DGW_Indexation_Phases.ColumnCount - 1
            Me.DGW_Indexation_Phases.Columns(i).HeaderCell.Value = "#" & (i + 1).ToString
        Next
        Me.DGW_Indexation_Phases.Rows(0).HeaderCell.Value = "Phase"
        Me.DGW_Indexation_Phases.Rows(1).HeaderCell.Value = "Symmetry"
        Me.DGW_Indexation_Phases.Rows(2).HeaderCell.Value = "Space Group"
        Me.DGW_Indexation_Phases.Rows(3).HeaderCell.Value = "dhkl limit"
        Me.DGW_Indexation_Phases.Rows(4).HeaderCell.Value = "Fact Struct limit"
        Me.DGW_Indexation_Phases.Rows(5).HeaderCell.Value = "Miller max"
        Me.DGW_Indexation_Phases.Rows(6).HeaderCell.Value = "a"
        Me.DGW_Indexation_Phases.Rows(7).HeaderCell.Value = "b"
        Me.DGW_Indexation_Phases.Rows(8).HeaderCell.Value = "c"
        Me.DGW_Indexation_Phases.Rows(9).HeaderCell.Value = "alpha"
        Me.DGW_Indexation_Phases.Rows(10).HeaderCell.Value = "beta"
        Me.DGW_Indexation_Phases.Rows(11).HeaderCell.Value = "gamma"
        ' The new phase is always the last column, index nbcol - 1; adding a third phase fills
        ' column 2.
        Me.DGW_Indexation_Phases.Columns(nbcol - 1).Width = 30
        Me.DGW_Indexation_Phases.RowHeadersWidth = 80
        Me.DGW_Indexation_Phases.Rows(0).Cells(nbcol - 1).Value = la_phase_courante.Nom
        Me.DGW_Indexation_Phases.Rows(1).Cells(nbcol - 1).Value = la_phase_courante.SystemCrist
        Me.DGW_Indexation_Phases.Rows(2).Cells(nbcol - 1).Value = la_phase_courante.Spatial_Grp
        Me.DGW_Indexation_Phases.Rows(3).Cells(nbcol - 1).Value = 0.9
        Me.DGW_Indexation_Phases.Rows(4).Cells(nbcol - 1).Value = 0.05
        Me.DGW_Indexation_Phases.Rows(5).Cells(nbcol - 1).Value = 2
        Me.DGW_Indexation_Phases.Rows(6).Cells(nbcol - 1).Value = la_phase_courante.latt_a
        Me.DGW_Indexation_Phases.Rows(7).Cells(nbcol - 1).Value = la_phase_courante.Latt_b
        Me.DGW_Indexation_Phases.Rows(8).Cells(nbcol - 1).Value = la_phase_courante.latt_c
        Me.DGW_Indexation_Phases.Rows(9).Cells(nbcol - 1).Value = la_phase_courante.latt_al
        Me.DGW_Indexation_Phases.Rows(10).Cells(nbcol - 1).Value = la_phase_courante.latt_be
        Me.DGW_Indexation_Phases.Rows(11).Cells(nbcol - 1).Value = la_phase_courante.latt_ga

        NbPhases += 1

        ' NbPhases is raised first, so upper bound NbPhases - 1 opens exactly one new slot; going
        ' from 2 to 3 phases gives indices 0 to 2.
        ReDim Preserve les_phases(NbPhases - 1)
        les_phases(NbPhases - 1) = la_phase_courante
        ' Spatial_Grp is used as 1-based, so space group 225 reads les_spaces_groupes(224).
        les_phases(NbPhases - 1).Motif = les_spaces_groupes(la_phase_courante.Spatial_Grp - 1).Motif
        les_phases(NbPhases - 1).seuil_dhkl = Me.DGW_Indexation_Phases.Rows(3).Cells(nbcol - 1).Value
        les_phases(NbPhases - 1).seuil_fact_struct = Me.DGW_Indexation_Phases.Rows(4).Cells(nbcol - 1).Value
        les_phases(NbPhases - 1).max_indices_reflecteurs = Me.DGW_Indexation_Phases.Rows(5).Cells(nbcol - 1).Value
        actualise_phase_famille()

    End Sub

    Private Sub btn_remove_phase_Click(sender As Object, e As EventArgs) Handles btn_remove_phase.Click
        If NbPhases > 0 Then
            ' Only the last phase can be removed; dropping the last column and the last array slot
            ' together keeps column i matched to les_phases(i).
            Me.DGW_Indexation_Phases.ColumnCount -= 1
            NbPhases -= 1
            ' When NbPhases falls to 0, ReDim to upper bound -1 leaves les_phases as an empty
            ' array rather than Nothing.
            ReDim Preserve les_phases(NbPhases - 1)
            actualise_phase_famille()
        End If
    End Sub

    ''' <summary>
    ''' A reflecting plane: Miller indices, spacing, structure factor, colour, owning phase index
    ''' and two drawing points.
    ''' </summary>
    Public Structure un_plan
        Public h As Integer
        Public k As Integer
        Public l As Integer
        Public dhkl As Single
        Public fact_struct As Single
        Public couleur As Color
        Public laphase As Integer
        Public pt1 As PointF
        Public pt2 As PointF

        ''' <summary>
        ''' These setters assign through Me; as this is a value type, calling them on a copy, such
        ''' as one read from a collection, leaves the original unchanged.
        ''' </summary>
        Sub Changept1(value As PointF)
            Me.pt1 = value
        End Sub

        Sub Changept2(value As PointF)
            Me.pt2 = value
        End Sub
    End Structure
    ''' <summary>
    ''' A zone axis from two planes, each with its own spacing, structure factor and colour, plus a
    ''' position, a label and a keep flag set through Changekeep.
    ''' </summary>
    Public Structure un_zone_axis
        Public h1 As Integer
        Public k1 As Integer
        Public l1 As Integer
        Public h2 As Integer
        Public k2 As Integer
        Public l2 As Integer
        Public dhkl1 As Single
        Public fact_struct1 As Single
        Public couleur1 As Color
        Public dhkl2 As Single
        Public fact_struct2 As Single
        Public couleur2 As Color
        Public X As Single
        Public Y As Single
        Public position As String
        Public keep As Boolean

        Sub Changekeep(value As Boolean)
            Me.keep = value
        End Sub
    End Structure

    ''' <summary>
    ''' A point with a label and an intensity value.
    ''' </summary>
    Public Structure un_zone_axis_intens
        Public pt As PointF
        Public position As String
        Public intensity As Single
    End Structure

    ''' <summary>
    ''' A pair of bands, each plane carrying two points: pt1_1 and pt1_2 for the first, pt2_1 and
    ''' pt2_2 for the second.
    ''' </summary>
    Public Structure couple_bande
        Public h1 As Integer
        Public k1 As Integer
        Public l1 As Integer
        Public dhkl1 As Single
        Public fact_struct1 As Single
        Public couleur1 As Color
        Public h2 As Integer
        Public k2 As Integer
        Public l2 As Integer
        Public dhkl2 As Single
        Public fact_struct2 As Single
        Public couleur2 As Color
        Public pt1_1 As PointF
        Public pt1_2 As PointF
        Public pt2_1 As PointF
        Public pt2_2 As PointF

    End Structure
    ''' <summary>
    ''' rho, theta, intensite and largeur are parallel arrays with nbplan held beside them; nothing
    ''' in this structure keeps that count and the array lengths in step.
    ''' </summary>
    Public Structure dico_struct
        Public rho() As Single
        Public theta() As Single
        Public intensite() As Single
        Public largeur() As Single
        Public nbplan As Integer
        Public phi1 As Single
        Public phi0 As Single
        Public phi2 As Single
    End Structure
    ''' <summary>
    ''' A rectangle with a floating-point origin and an integer width and height.
    ''' </summary>
    Public Structure une_zone
        Public X As Single
        Public Y As Single
        Public W As Integer
        Public H As Integer
    End Structure


End Class
