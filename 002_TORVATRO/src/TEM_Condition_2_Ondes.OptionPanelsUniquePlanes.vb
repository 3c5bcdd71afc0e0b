' Wires the form's option controls to refresh work and builds the lists of symmetry-equivalent
' planes and directions for each crystal system. Value and check-box handlers end in redraw_all or
' _Tra_kikuchi, and the material-limit handler first reloads the phase from its XML file. The menu
' buttons restyle themselves and pick a tab, and the option labels each pass one panel to
' repli_Petit_Panel. Every GetUnique* function follows the same path: it generates a fixed set of
' signed or permuted index triples (or quadruples), keeps the first of each equivalent group, and
' returns them in generation order as vecteur.
Option Explicit On
Imports System.Math
Imports Accord.Math

Partial Public Class TEM_Condition_2_Ondes
    Inherits Form


    ''' <summary>
    ''' These four limits change which reflections a phase carries, so the phase is rebuilt from its
    ''' file rather than redrawn as it stands; nothing happens until active_interface is set and a
    ''' first phase exists.
    ''' </summary>
    Private Sub NUD_dhkl_limit_ValueChanged(sender As Object, e As EventArgs) Handles NUD_max_indices.ValueChanged, NUD_fact_struct_limit.ValueChanged, NUD_dhkl_limit.ValueChanged, NUD_plan_intensity.ValueChanged

        If active_interface = True Then
            If les_phases(0) IsNot Nothing Then
                ' The phase is re-read from les_phases(0).nom_du_fichier with the current
                ' NUD_max_indices value, so the index cap takes effect only through this reload.
                la_phase_courante = Phases_IO.phase_from_fichier_xml(les_phases(0).nom_du_fichier, NUD_max_indices.Value)
                ' Order matters here: the phase is refreshed first, then the family list built
                ' from it, and only then the drawing, which reads both.
                actualise_la_phase()
                actualise_Listview_famille()
                redraw_all()
            End If
        End If

    End Sub

    Private Sub Chart1_GetToolTipText(sender As Object, e As DataVisualization.Charting.ToolTipEventArgs)

        'Pas sûr que ce soit utile

    End Sub

  
    Private Sub NUD_tilt_ini_ValueChanged(sender As Object, e As EventArgs) Handles NUD_rot_ini.ValueChanged, NUD_tilt_ini.ValueChanged, NUD_rot_ini_ini.ValueChanged, NUD_tilt_ini_ini.ValueChanged, NUD_Beam_Rotation.ValueChanged
        ' Tilt, rotation and beam-rotation changes only move what is drawn, so a plain redraw is
        ' enough and no phase data is reloaded.
        redraw_all()
    End Sub



    Private Sub NUD_aa_ValueChanged(sender As Object, e As EventArgs) Handles NUD_phi2.ValueChanged, NUD_phi1.ValueChanged, NUD_phi0.ValueChanged, NUD_tension_V.ValueChanged, NUD_max_alpha_tilt.ValueChanged, NUD_max_beta_tilt.ValueChanged, NUD_seuil_2_ondes.ValueChanged, NUD_Beam_Divergence_mrad.ValueChanged, NUD_Beam_Convergence_mrad.ValueChanged
        ' Orientation angles, voltage, tilt limits, two-beam threshold and beam divergence or
        ' convergence all lead to a redraw; unlike the material limits, this handler redraws
        ' without checking active_interface.
        redraw_all()
    End Sub


    Private Sub CB_band_width_CheckedChanged(sender As Object, e As EventArgs) Handles CB_band_width.CheckedChanged, CB_polycrystal.CheckedChanged, CB_spot_indices.CheckedChanged, CB_periodicity.CheckedChanged, CB_Spot_Same_Colored.CheckedChanged
        ' Display toggles for the Kikuchi plot only re-run _Tra_kikuchi, and only once
        ' active_interface is set.
        If active_interface Then Call _Tra_kikuchi()
    End Sub

    Private Sub Btn_menu_Param_Click(sender As Object, e As EventArgs) Handles Btn_menu_Material.Click, Btn_menu_Microscope.Click, Btn_menu_Plotting.Click, Btn_menu_Indexation.Click, Btn_menu_Spots.Click
        ' The sender is always one of the five menu buttons listed in Handles, so it is passed on
        ' as a Button.
        Dim monbouton As Button = sender
        Call actualise_tab(monbouton)

    End Sub
    Private Sub actualise_tab(mybutton As Button)
        Try
            ' Styling runs in a fixed order: color_bouton_menu first, then every button in
            ' FlowLayoutPanel10 is reset to GhostWhite text with no border, and only then is the
            ' clicked button highlighted.
            Call color_bouton_menu(FlowLayoutPanel10, 0)
            Dim mycolor As Color
            For Each mycontrol In FlowLayoutPanel10.Controls
                If TypeOf mycontrol Is Button Then
                    mycontrol.ForeColor = Color.GhostWhite
                    mycontrol.FlatAppearance.BorderSize = 0
                End If
            Next
            ' The clicked button's back colour, forced to full opacity (alpha 255), becomes its
            ' text and border colour, so the highlight matches the button's own colour.
            mycolor = Color.FromArgb(255, mybutton.BackColor)
            mybutton.ForeColor = mycolor
            mybutton.FlatAppearance.BorderColor = mycolor
            mybutton.FlatAppearance.BorderSize = 1

            ' The tab is chosen by control name; a name not listed here leaves the current tab
            ' unchanged, and any exception in styling or selection is swallowed by the empty
            ' Catch.
            Select Case mybutton.Name
                Case Is = "Btn_menu_Material"
                    Tab_Control_2ONDDES.SelectedTab = Tab_Material
                Case Is = "Btn_menu_Microscope"
                    Tab_Control_2ONDDES.SelectedTab = Tab_Microscope
                Case Is = "Btn_menu_Plotting"
                    Tab_Control_2ONDDES.SelectedTab = Tab_Plotting_Options
                Case Is = "Btn_menu_Indexation"
                    Tab_Control_2ONDDES.SelectedTab = Tab_Indexation
                Case Is = "Btn_menu_Spots"
                    Tab_Control_2ONDDES.SelectedTab = Tab_Spots
            End Select
        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' Each option label passes its own panel and that panel's stored size variable to
    ''' repli_Petit_Panel; the handlers below differ only in which pair they pass.
    ''' </summary>
    Private Sub Label_Options_Reflectors_Click(sender As Object, e As EventArgs) Handles Label_Options_Reflectors.Click
        Call repli_Petit_Panel(Panel_Options_Reflectors, Panel_Options_Reflectors_Taille)
    End Sub

    Private Sub Label_Options_ZA_DIR_Click(sender As Object, e As EventArgs) Handles Label_Options_ZA_DIR.Click
        Call repli_Petit_Panel(Panel_Options_ZA_DIR, Panel_Options_ZA_DIR_Taille)
    End Sub

    Private Sub Lbl_Options_Phases_Click(sender As Object, e As EventArgs) Handles Lbl_Options_Phases.Click
        Call repli_Petit_Panel(Panel_Options_Phases, Panel_Options_Phases_Taille)
    End Sub

    Private Sub Label_Options_Conditions_Click(sender As Object, e As EventArgs) Handles Label_Options_Conditions.Click
        Call repli_Petit_Panel(Panel_Options_Conditions, Panel_Options_Conditions_Taille)
    End Sub

    Private Sub Label_Options_Kikuchi_Click(sender As Object, e As EventArgs) Handles Label_Options_Kikuchi.Click
        Call repli_Petit_Panel(Panel_Options_Kikuchi, Panel_Options_Kikuchi_Taille)
    End Sub

    Private Sub Label_Options_Pole_Figure_Click(sender As Object, e As EventArgs) Handles Label_Options_Pole_Figure.Click
        Call repli_Petit_Panel(Panel_Options_Pole_Figure, Panel_Options_Pole_Figure_Taille)
    End Sub

    Private Sub Label_Options_Diffraction_Diagramme_Click(sender As Object, e As EventArgs) Handles Label_Options_Diffraction_Diagramme.Click
        Call repli_Petit_Panel(Panel_Options_Diffraction_Diagramme, Panel_Options_Diffraction_Diagramme_Taille)
    End Sub

    Private Sub Label_Options_Microscope_Click(sender As Object, e As EventArgs) Handles Label_Options_Microscope.Click
        Call repli_Petit_Panel(Panel_Options_Microscope, Panel_Options_Microscope_Taille)
    End Sub

    Private Sub Label_Options_Others_Click(sender As Object, e As EventArgs) Handles Label_Options_Others.Click
        Call repli_Petit_Panel(Panel_Options_Others, Panel_Options_Others_Taille)
    End Sub


    '-----------------------------------------------------------------------------------------------------------------------
    '----------------------  Algorithmes de réduction des directions et des plans à leur unité --------------------------
    '-----------------------------------------------------------------------------------------------------------------------

    Public Function GetUniquePlanes_Cubic(ByVal h As Single, ByVal k As Single, ByVal l As Single) As List(Of vecteur)

        ' Cubic planes: six orderings of (h,k,l) times eight sign patterns give 48 candidates,
        ' which are then reduced with EstIdentiqueAuPlan.
        Dim myPlans As New List(Of vecteur)
        Dim myDir As vecteur
        ' All six orderings of the three indices are listed; for (1,0,0) they reduce to the three
        ' triples (1,0,0), (0,1,0) and (0,0,1) before signs are applied.
        Dim permutations As Single()() = {New Single() {h, k, l}, New Single() {h, l, k}, New Single() {k, h, l}, New Single() {k, l, h}, New Single() {l, h, k}, New Single() {l, k, h}}
        Dim signs() As Single = {1, -1}

        For Each p In permutations
            For Each sx In signs
                For Each sy In signs
                    For Each sz In signs
                        myDir = New vecteur With {.X = sx * p(0), .Y = sy * p(1), .Z = sz * p(2)}
                        myPlans.Add(myDir)
                    Next
                Next
            Next
        Next

        ' Each candidate is kept only if no plane already kept matches it under
        ' EstIdentiqueAuPlan, so the first form met wins and output order follows the permutation
        ' and sign loops.
        Dim uniquePlanes As New List(Of vecteur)
        For Each plan In myPlans
            If Not uniquePlanes.Any(Function(myPlan) myPlan.EstIdentiqueAuPlan(plan)) Then
                uniquePlanes.Add(plan)
            End If
        Next

        Return uniquePlanes
    End Function


    Public Function GetUniquePlanes_Hexagonal(ByVal h As Single, ByVal k As Single, ByVal l As Single) As List(Of vecteur)
        ' The third Miller-Bravais index is derived so that h+k+i = 0; for (1,0,0) it gives i =
        ' -1.
        Dim i As Single = -(h + k)
        Dim myPlans As New List(Of Single())
        ' Three cyclic shifts of (h,k,i) and their negations keep the sum at zero. For (1,0,0)
        ' they give (1,0,-1), (0,-1,1), (-1,1,0) and the three negatives.
        For Each p In New Single()() {New Single() {h, k, i, l}, New Single() {k, i, h, l}, New Single() {i, h, k, l},
       New Single() {-h, -k, -i, l}, New Single() {-k, -i, -h, l}, New Single() {-i, -h, -k, l}}
            myPlans.Add(p)
            ' Each of the six entries is stored once with l and once with -l, giving 12
            ' candidates; when l is 0 the two copies coincide.
            myPlans.Add({p(0), p(1), p(2), -p(3)})
        Next

        Dim uniquePlanes As New List(Of vecteur4)
        For Each plan In myPlans
            Dim myPlan4 As New vecteur4 With {
            .H = plan(0),
            .K = plan(1),
            .I = plan(2),
            .L = plan(3)
        }
            ' Reduction is done on the four-index form with vecteur4.EstIdentiqueAuPlan, before
            ' the redundant index is dropped.
            If Not uniquePlanes.Any(Function(myPlan) myPlan.EstIdentiqueAuPlan(myPlan4)) Then
                uniquePlanes.Add(myPlan4)
            End If
        Next

        Dim retour As New List(Of vecteur)
        For Each myvecteur In uniquePlanes
            retour.Add(New vecteur With {
                .X = myvecteur.H,
                .Y = myvecteur.K,
                .Z = myvecteur.L
                       })
        Next

        Return retour
    End Function


    Public Function GetUniquePlanes_Trigonal(ByVal h As Single, ByVal k As Single, ByVal l As Single) As List(Of vecteur)
        ' This builds exactly the same 12 candidates as GetUniquePlanes_Hexagonal, so both
        ' functions return the same list for the same (h,k,l).
        Dim i As Single = -(h + k)
        Dim myPlans As New List(Of Single())
        For Each p In New Single()() {New Single() {h, k, i, l}, New Single() {k, i, h, l}, New Single() {i, h, k, l},
       New Single() {-h, -k, -i, l}, New Single() {-k, -i, -h, l}, New Single() {-i, -h, -k, l}}
            myPlans.Add(p)
            myPlans.Add({p(0), p(1), p(2), -p(3)})
        Next

        Dim uniquePlanes As New List(Of vecteur4)
        For Each plan In myPlans
            Dim myPlan4 As New vecteur4 With {
            .H = plan(0),
            .K = plan(1),
            .I = plan(2),
            .L = plan(3)
        }
            If Not uniquePlanes.Any(Function(myPlan) myPlan.EstIdentiqueAuPlan(myPlan4)) Then
                uniquePlanes.Add(myPlan4)
            End If
        Next

        Dim retour As New List(Of vecteur)
        For Each myvecteur In uniquePlanes
            retour.Add(New vecteur With {
                .X = myvecteur.H,
                .Y = myvecteur.K,
                .Z = myvecteur.L
                       })
        Next

        Return retour

    End Function


    ''' <summary>
    ''' Tetragonal planes: four 90° turns of (h,k) about the third axis, each with l and -l, plus
    ''' the h/k swap of every entry, give 16 candidates.
    ''' </summary>
    Public Function GetUniquePlanes_Tetragonal(ByVal h As Single, ByVal k As Single, ByVal l As Single) As List(Of vecteur)

        Dim myPlans As New List(Of Single())
        For Each p In New Single()() {New Single() {h, k, l}, New Single() {-k, h, l}, New Single() {-h, -k, l}, New Single() {k, -h, l},
       New Single() {h, k, -l}, New Single() {-k, h, -l}, New Single() {-h, -k, -l}, New Single() {k, -h, -l}}
            myPlans.Add(p)
            ' The swap doubles the set. For (1,2,3) the eight in-plane pairs are (1,2), (-2,1),
            ' (-1,-2), (2,-1) and their swaps (2,1), (1,-2), (-2,-1), (-1,2), each with ±3.
            myPlans.Add({p(1), p(0), p(2)})
        Next

        Dim uniquePlanes As New List(Of vecteur)
        For Each plan In myPlans
            Dim myplan3 As New vecteur With {
                .X = plan(0),
                .Y = plan(1),
                .Z = plan(2)
            }
            ' Duplicates arise only when indices are zero or equal, for example h = k, and
            ' EstIdentiqueAuPlan decides which of them merge.
            If Not uniquePlanes.Any(Function(myPlan) myPlan.EstIdentiqueAuPlan(myplan3)) Then
                uniquePlanes.Add(myplan3)
            End If
        Next

        Return uniquePlanes

    End Function


    ''' <summary>
    ''' Orthorhombic planes are the eight independent sign flips of (h,k,l), with no exchange of
    ''' indices.
    ''' </summary>
    Public Function GetUniquePlanes_Orthorhombic(ByVal h As Single, ByVal k As Single, ByVal l As Single) As List(Of vecteur)
        Dim myPlans As List(Of Single()) = New List(Of Single()) From {
        New Single() {h, k, l}, New Single() {-h, k, l},
        New Single() {h, -k, l}, New Single() {h, k, -l},
        New Single() {-h, -k, l}, New Single() {-h, k, -l},
        New Single() {h, -k, -l}, New Single() {-h, -k, -l}
        }
        Dim uniquePlanes As New List(Of vecteur)
        For Each plan In myPlans
            Dim mygroupplans As New vecteur With {
                .X = plan(0),
                .Y = plan(1),
                .Z = plan(2)
            }
            If Not uniquePlanes.Any(Function(myPlan) myPlan.EstIdentiqueAuPlan(mygroupplans)) Then
                uniquePlanes.Add(mygroupplans)
            End If
        Next

        Return uniquePlanes

    End Function


    ''' <summary>
    ''' Monoclinic planes keep the identity, the flip of h and l together, the flip of k alone, and
    ''' full inversion, giving four candidates.
    ''' </summary>
    Public Function GetUniquePlanes_Monoclinic(ByVal h As Single, ByVal k As Single, ByVal l As Single) As List(Of vecteur)
        Dim myPlans As List(Of Single()) = New List(Of Single()) From {
        New Single() {h, k, l}, New Single() {-h, k, -l},
        New Single() {h, -k, l}, New Single() {-h, -k, -l}
        }

        Dim uniquePlanes As New List(Of vecteur)
        For Each plan In myPlans
            Dim mygroupplans As New vecteur With {
                .X = plan(0),
                .Y = plan(1),
                .Z = plan(2)
            }
            If Not uniquePlanes.Any(Function(myPlan) myPlan.EstIdentiqueAuPlan(mygroupplans)) Then
                uniquePlanes.Add(mygroupplans)
            End If
        Next
        Return uniquePlanes

    End Function


    ''' <summary>
    ''' Triclinic planes are only (h,k,l) and its inverse; EstIdentiqueAuPlan decides whether these
    ''' count as one plane or two.
    ''' </summary>
    Public Function GetUniquePlanes_Triclinic(ByVal h As Single, ByVal k As Single, ByVal l As Single) As List(Of vecteur)
        Dim myPlans As List(Of Single()) = New List(Of Single()) From {
        New Single() {h, k, l},
        New Single() {-h, -k, -l}
        }

        Dim uniquePlanes As New List(Of vecteur)
        For Each plan In myPlans
            Dim mygroupplans As New vecteur With {
                .X = plan(0),
                .Y = plan(1),
                .Z = plan(2)
            }
            If Not uniquePlanes.Any(Function(myPlan) myPlan.EstIdentiqueAuPlan(mygroupplans)) Then
                uniquePlanes.Add(mygroupplans)
            End If
        Next

        Return uniquePlanes

    End Function


    Public Function GetUniqueDirections_Cubic(ByVal u As Single, ByVal v As Single, ByVal w As Single) As List(Of vecteur)
        ' Cubic directions use the same 48 candidates as the cubic planes (six orderings times
        ' eight sign patterns), but reduce them with exact comparison instead of
        ' EstIdentiqueAuPlan.
        Dim permutations As Single()() = {New Single() {u, v, w}, New Single() {u, w, v}, New Single() {v, u, w}, New Single() {v, w, u}, New Single() {w, u, v}, New Single() {w, v, u}}
        Dim signs As Integer()() = {New Integer() {1, 1, 1}, New Integer() {1, 1, -1}, New Integer() {1, -1, 1}, New Integer() {1, -1, -1}, New Integer() {-1, 1, 1}, New Integer() {-1, 1, -1}, New Integer() {-1, -1, 1}, New Integer() {-1, -1, -1}}

        Dim directions As New List(Of Single())
        For Each p In permutations
            For Each s In signs
                directions.Add(New Single() {p(0) * s(0), p(1) * s(1), p(2) * s(2)})
            Next
        Next

        Dim uniqueDirs As New List(Of Single())
        For Each dir As Single() In directions
            ' A candidate is dropped if it or its negative is already kept, so opposite directions
            ' collapse to one. For [1,1,1] the 48 candidates leave (1,1,1), (1,1,-1), (1,-1,1),
            ' (1,-1,-1). Since 0 and -0 compare equal, sign flips on zero indices also merge.
            If Not uniqueDirs.Any(Function(d) Enumerable.SequenceEqual(d, dir)) AndAlso
            Not uniqueDirs.Any(Function(d) Enumerable.SequenceEqual(d, New Single() {-dir(0), -dir(1), -dir(2)})) Then
                uniqueDirs.Add(dir)
            End If
        Next

        Dim retour As New List(Of vecteur)

        For Each myvecteur In uniqueDirs
            retour.Add(New vecteur With {
                .X = myvecteur(0),
                .Y = myvecteur(1),
                .Z = myvecteur(2)
                       })
        Next

        Return retour

    End Function


    Public Function GetUniqueDirections_Hexagonal(ByVal u As Single, ByVal v As Single, ByVal w As Single) As List(Of vecteur)
        ' The third index is derived so that u+v+t = 0, as for the hexagonal planes.
        Dim t As Single = -(u + v)
        ' Unlike the hexagonal planes, all six orderings of (u,v,t) are used, not only the cyclic
        ' ones, and w is never changed on its own.
        Dim permutations As Single()() = {New Single() {u, v, t, w}, New Single() {v, t, u, w}, New Single() {t, u, v, w},
        New Single() {u, t, v, w}, New Single() {t, v, u, w}, New Single() {v, u, t, w}}

        Dim directions As New List(Of Single())
        For Each dir As Single() In permutations
            directions.Add(dir)
            ' Only full negation is added, giving 12 candidates; whether opposite directions then
            ' merge depends on vecteur4.EstIdentiqueADirection.
            directions.Add({-dir(0), -dir(1), -dir(2), -dir(3)})
        Next

        Dim uniquePlanes As New List(Of vecteur4)

        For Each dir As Single() In directions
            Dim myvect As New vecteur4 With {
            .H = dir(0),
            .K = dir(1),
            .I = dir(2),
            .L = dir(3)
        }
            If Not uniquePlanes.Any(Function(uniquePlane) uniquePlane.EstIdentiqueADirection(myvect)) Then
                uniquePlanes.Add(myvect)
            End If
        Next

        Dim retour As New List(Of vecteur)

        For Each myvecteur In uniquePlanes
            retour.Add(New vecteur With {
                .X = myvecteur.H,
                .Y = myvecteur.K,
                .Z = myvecteur.L
                       })
        Next

        Return retour

    End Function


    Public Function GetUniqueDirections_Trigonal(ByVal u As Single, ByVal v As Single, ByVal w As Single) As List(Of vecteur)

        ' Each row is the previous one turned by one third of a turn in these three-index axes;
        ' applying the turn a third time gives back (u,v,w). For [1,0,0] the rows are (1,0,0),
        ' (0,1,0), (-1,-1,0).
        Dim permutations As Single()() = {
        New Single() {u, v, w},
        New Single() {-v, u - v, w},
        New Single() {v - u, -u, w}
    }

        Dim uniqueDirections As New List(Of Single())

        For Each dir As Single() In permutations
            ' The same reduction as the cubic directions: exact match or exact negative already
            ' kept means the row is skipped, so at most three rows survive.
            If Not uniqueDirections.Any(Function(d) Enumerable.SequenceEqual(d, dir)) AndAlso
           Not uniqueDirections.Any(Function(d) Enumerable.SequenceEqual(d, New Single() {-dir(0), -dir(1), -dir(2)})) Then
                uniqueDirections.Add(dir)
            End If
        Next

        Dim retour As New List(Of vecteur)

        For Each myvecteur In uniqueDirections
            retour.Add(New vecteur With {
                .X = myvecteur(0),
                .Y = myvecteur(1),
                .Z = myvecteur(2)
                       })
        Next

        Return retour

    End Function


    Public Function GetUniqueDirections_Tetragonal(ByVal u As Single, ByVal v As Single, ByVal w As Single) As List(Of vecteur)

        ' The four 90° turns of (u,v) about the third axis; the second pair are the negatives of
        ' the first in u and v but keep w.
        Dim permutations As Single()() = {
        New Single() {u, v, w},
        New Single() {-v, u, w},
        New Single() {-u, -v, w},
        New Single() {v, -u, w}
        }

        Dim uniqueDirections As New List(Of Single())

        For Each dir As Single() In permutations
            ' With the negative check, [1,0,0] keeps only (1,0,0) and (0,1,0), because the other
            ' two turns are their negatives, while [1,1,1] keeps all four.
            If Not uniqueDirections.Any(Function(d) Enumerable.SequenceEqual(d, dir)) AndAlso
           Not uniqueDirections.Any(Function(d) Enumerable.SequenceEqual(d, New Single() {-dir(0), -dir(1), -dir(2)})) Then
                uniqueDirections.Add(dir)
            End If
        Next

        Dim retour As New List(Of vecteur)

        For Each myvecteur In uniqueDirections
            retour.Add(New vecteur With {
                .X = myvecteur(0),
                .Y = myvecteur(1),
                .Z = myvecteur(2)
                       })
        Next

        Return retour
    End Function


    Public Function GetUniqueDirections_Orthorhombic(ByVal u As Single, ByVal v As Single, ByVal w As Single) As List(Of vecteur)

        ' These are sign patterns, not orderings: each of u, v, w is flipped on its own, giving
        ' eight candidates.
        Dim permutations As Integer()() = {
        New Integer() {1, 1, 1}, New Integer() {1, 1, -1}, New Integer() {1, -1, 1}, New Integer() {1, -1, -1},
        New Integer() {-1, 1, 1}, New Integer() {-1, 1, -1}, New Integer() {-1, -1, 1}, New Integer() {-1, -1, -1}
        }

        Dim directions As New List(Of Single())
        For Each p In permutations
            directions.Add(New Single() {u * p(0), v * p(1), w * p(2)})
        Next

        Dim uniqueDirs As New List(Of Single())
        For Each dir As Single() In directions
            ' Because each pattern and its full negation both appear, at most four survive;
            ' (1,2,3) keeps (1,2,3), (1,2,-3), (1,-2,3), (1,-2,-3).
            If Not uniqueDirs.Any(Function(d) Enumerable.SequenceEqual(d, dir)) AndAlso
            Not uniqueDirs.Any(Function(d) Enumerable.SequenceEqual(d, New Single() {-dir(0), -dir(1), -dir(2)})) Then
                uniqueDirs.Add(dir)
            End If
        Next

        Dim retour As New List(Of vecteur)

        For Each myvecteur In uniqueDirs
            retour.Add(New vecteur With {
                .X = myvecteur(0),
                .Y = myvecteur(1),
                .Z = myvecteur(2)
                       })
        Next

        Return retour

    End Function


    Public Function GetUniqueDirections_Monoclinic(ByVal u As Single, ByVal v As Single, ByVal w As Single) As List(Of vecteur)

        ' The fourth row negates the first and the third negates the second, so the negative check
        ' leaves at most two directions.
        Dim permutations As Single()() = {
        New Single() {u, v, w},
        New Single() {-u, v, -w},
        New Single() {u, -v, w},
        New Single() {-u, -v, -w}
        }

        Dim uniqueDirections As New List(Of Single())

        For Each dir As Single() In permutations
            ' For (1,2,3) this keeps (1,2,3) and (-1,2,-3). With v = 0 the second row is the
            ' negative of the first, so only one direction is returned.
            If Not uniqueDirections.Any(Function(d) Enumerable.SequenceEqual(d, dir)) AndAlso
           Not uniqueDirections.Any(Function(d) Enumerable.SequenceEqual(d, New Single() {-dir(0), -dir(1), -dir(2)})) Then
                uniqueDirections.Add(dir)
            End If
        Next

        Dim retour As New List(Of vecteur)

        For Each myvecteur In uniqueDirections
            retour.Add(New vecteur With {
                .X = myvecteur(0),
                .Y = myvecteur(1),
                .Z = myvecteur(2)
                       })
        Next

        Return retour

    End Function


End Class
