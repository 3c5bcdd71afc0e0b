Imports System.Windows
Imports LiveCharts
Imports LiveCharts.Wpf
Imports LiveCharts.Defaults
Partial Public Class Phases_Definition
    Inherits System.Windows.Forms.Form

#Region "Methodes"

    ''' <summary>
    ''' Bounds follow the standard space group numbering, 1 to 230, split by crystal system and
    ''' returned through ByRef. An unknown system gives 0 and 0, so the list is only emptied.
    ''' </summary>
    Private Sub init_combobox_spce_group(ByVal systcryst As String, ByRef borne_inf As Integer, ByRef borne_sup As Integer)
        'Attribue des valeurs en sortie qui indique que les éléments de la liste déroulante code espace sont ceux entre les valeurs m et n des entrées
        Select Case systcryst
            Case "Triclinic"
                borne_inf = 1 : borne_sup = 2
            Case "Monoclinic"
                borne_inf = 3 : borne_sup = 15
            Case "Orthorhombic"
                borne_inf = 16 : borne_sup = 74
            Case "Tetragonal"
                borne_inf = 75 : borne_sup = 142
            ' Only these exact spellings match. Any other casing of a system name falls to Case
            ' Else.
            Case "TRIGONAL", "Trigonal", "trigonal"
                borne_inf = 143 : borne_sup = 167
            Case "Hexagonal"
                borne_inf = 168 : borne_sup = 194
            Case "Cubic"
                borne_inf = 195 : borne_sup = 230
            Case Else
                borne_inf = 0 : borne_sup = 0
        End Select

        'Vidage de la combobox code espace
        CmB_Space_Group.Items.Clear()
        'Remplissage de la combox code espace avec les éléments correspondant à aux paramètres précedents
        For i As Integer = Math.Max(borne_inf, 1) To borne_sup
            ' Group number i is read at index i - 1, so les_spaces_groupes must hold the groups in
            ' numeric order, with at least 230 entries for Cubic.
            With les_spaces_groupes(i - 1)
                CmB_Space_Group.Items.Add(.Numero.ToString + ": " + .Motif + " " + .El_Sym_X + " " + .El_Sym_Y + " " + .El_Sym_Z + " :" + .Groupe_Ponc1 + " " + .Groupe_Ponc2)
            End With
        Next
        'Intialisation du selectedindex de la combobox
        If CmB_Space_Group.Items.Count > 0 Then
            CmB_Space_Group.SelectedItem = CmB_Space_Group.Items(0)
        End If
    End Sub
    Private Sub init_lattice_Param(ByVal systcryst As String)

        ' Everything is re-enabled first so locks from the previously chosen system do not carry
        ' over. Case Else relies on this to leave every field free and every text unchanged.
        TB_a.Enabled = True : TB_b.Enabled = True : TB_c.Enabled = True
        TB_al.Enabled = True : TB_be.Enabled = True : TB_ga.Enabled = True
        Select Case systcryst
            Case "Triclinic"
                'Appliquer relations de symétries
                TB_a.Enabled = True
                TB_b.Enabled = True
                TB_c.Enabled = True
                TB_al.Enabled = True
                TB_be.Enabled = True
                TB_ga.Enabled = True

            Case "Monoclinic"
                'alpha=beta=90
                'Appliquer relations de symétries
                TB_a.Enabled = True
                TB_b.Enabled = True
                TB_c.Enabled = True
                ' Fixed angles overwrite whatever the user typed before. Gamma stays editable.
                TB_al.Text = "90"
                TB_be.Text = "90"

                TB_al.Enabled = False
                TB_be.Enabled = False

                TB_ga.Enabled = True

            Case "Orthorhombic"
                'Appliquer relations de symétries
                TB_a.Enabled = True
                TB_b.Enabled = True
                TB_c.Enabled = True

                TB_al.Text = "90"
                TB_be.Text = "90"
                TB_ga.Text = "90"

                TB_al.Enabled = False
                TB_be.Enabled = False
                TB_ga.Enabled = False

            Case "Tetragonal"
                'a=b , alpha=beta=gamma=90
                'Appliquer relations de symétries
                TB_a.Enabled = True
                ' b copies a only when this runs. Later edits of a do not reach b from here.
                TB_b.Text = TB_a.Text
                TB_c.Enabled = True

                TB_al.Text = "90" : TB_be.Text = "90" : TB_ga.Text = "90"

                TB_b.Enabled = False
                TB_al.Enabled = False
                TB_be.Enabled = False
                TB_ga.Enabled = False

            Case "TRIGONAL", "Trigonal", "trigonal"
                'a=b , alpha=beta=90 ,gamma=120
                'Appliquer relations de symétries
                TB_a.Enabled = True
                TB_b.Text = TB_a.Text
                TB_c.Enabled = True
                ' Trigonal uses hexagonal axes here, like Hexagonal: gamma is 120, not the
                ' rhombohedral setting.
                TB_al.Text = "90" : TB_be.Text = "90" : TB_ga.Text = "120"

                TB_b.Enabled = False
                TB_al.Enabled = False : TB_be.Enabled = False : TB_ga.Enabled = False

            Case "Hexagonal"
                'a=b , alpha=beta=90 ,gamma=120
                'Appliquer relations de symétries
                TB_a.Enabled = True
                TB_b.Text = TB_a.Text
                TB_c.Enabled = True
                TB_al.Text = "90" : TB_be.Text = "90" : TB_ga.Text = "120"

                TB_b.Enabled = False
                TB_al.Enabled = False : TB_be.Enabled = False : TB_ga.Enabled = False

            Case "Cubic"

                'a=b=c , alpha=beta=gamma=90
                'Appliquer relations de symétries
                TB_a.Enabled = True
                TB_b.Text = TB_a.Text
                TB_c.Text = TB_a.Text
                TB_al.Text = "90" : TB_be.Text = "90" : TB_ga.Text = "90"

                TB_b.Enabled = False : TB_c.Enabled = False
                TB_al.Enabled = False : TB_be.Enabled = False : TB_ga.Enabled = False

            Case Else
                'Rien par défaut

        End Select

    End Sub
#End Region 'Methodes


End Class
