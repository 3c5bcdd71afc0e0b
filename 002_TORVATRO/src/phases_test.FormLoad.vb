' Prepares the phases editor when the form loads: reads space groups, Wyckoff positions and atoms,
' loads every stored phase into the tree, shows the first phase found with its atoms checked, then
' draws its cell in 3D and starts the timer, all inside a progress bar.
Option Explicit On
Imports Accord.Math
Imports System.Management


Partial Public Class phases_test
    Inherits System.Windows.Forms.Form


    Private Sub phases_test_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim oneitemphase
        Dim oneitematome


        debut_PGB("Opening Phases Editor", 0, 0)

        CB_sortby.SelectedItem = CB_sortby.Items(0)


        Public_Functions.read_space_groupe()

        Phases_IO.read_Wyckoff_ini(mypath + "\INI_FILE_TORVATRO_wyckoff.ini")
        Tableau_periodique.read_atome()

        CmB_Draw_Quality.SelectedItem = CmB_Draw_Quality.Items(2)
        fulllist_phases = read_all_data()

        rempli_tree_view_phases(fulllist_phases)

        ' Only the first top-level node that has a child is used; that child's text names the
        ' phase to show.
        For Each oneitemphase In TreeView_Phases.Nodes
            If oneitemphase.FirstNode IsNot Nothing Then
                laphase_common = get_phase_from_list(oneitemphase.FirstNode.Text)
                rempli_label_phase(laphase_common)
                For Each oneitematome In TreeView_phase_atoms.Nodes
                    oneitematome.Checked = True
                Next
                Exit For
            End If
        Next

        Public_Functions.rempli_CB_atom(CB_atom_1)
        Public_Functions.rempli_CB_atom(CB_atom_2)
        Public_Functions.rempli_CB_atom(CB_atom_3)
        ' Items 0, 1 and 2 are picked, so each atom list needs at least three entries.
        CB_atom_1.SelectedItem = CB_atom_1.Items(0)
        CB_atom_2.SelectedItem = CB_atom_2.Items(1)
        CB_atom_3.SelectedItem = CB_atom_3.Items(2)

        Label1.Text = "Vol. [nm" & _3_sup & "]:"

        Dim z As Integer
        For z = 0 To 15
            btn_atom_CS(z) = True
        Next

        draw_les_atoms_FP()
        draw_ok = True

        Trace_une_maille_en_3D.plot_maille_3D(laphase_common)

        ' 40 ms gives about 25 ticks per second.
        Timer1.Interval = 40
        Timer1.Start()

        fin_PGB()

    End Sub
End Class
