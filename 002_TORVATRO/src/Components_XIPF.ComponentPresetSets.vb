' Builds preset sets of texture components and appends them to the form's shared list
' lo_Components when an entry is picked in CB_Components, then refreshes ListView1 from that list.
' Each named preset reserves slots at the end of the list and fills them with components fetched
' by name through prends_une_component. The ECAE variants then shift the first angle of each
' component, and every preset stamps common settings from the form's controls before calling
' refsyslink with a preset-specific number. "User Defined" instead reads components from a chosen
' .dat file through Texture_Component.Read_text. The counter nbcomp must equal lo_Components.Count
' on entry, because new slots are addressed as nbcomp plus an offset.
Partial Public Class Components_XIPF
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Each accepted selection only appends, so components already in lo_Components keep their
    ''' positions and are never removed or replaced here.
    ''' </summary>
    Private Sub CB_Components_SelectedIndexChanged(sender As Object, e As System.EventArgs) Handles CB_Components.SelectedIndexChanged
        Dim num As Integer
        ' The ECAE rotation is read once for every choice, but only the three ECAE cases use it;
        ' it is added to the stored angles as is, with no wrapping into a range.
        Dim rot_ECAE As Single = CSng(NUD_rot_ECAE.Value)

        ' If nothing is selected, CStr gives Nothing, which compares equal only to an empty
        ' string, so no case matches and only the final list refresh runs.
        Select Case CStr(CB_Components.SelectedItem)
            Case "Sheared fcc", "ECAE fcc" 'shear and ECAE texture components for fcc
                ' num is the index of the first new slot; with nbcomp at 5, this set fills indices
                ' 5 to 11 and leaves nbcomp at 12.
                num = nbcomp
                ' The increment must equal the number of prends_une_component lines below: fewer
                ' slots would make the indexed assignments throw, and more would leave
                ' placeholders in the list.
                nbcomp += 7
                'Add 7 new fcc texture components
                Dim Compose As New Texture_Component
                ' The list is first grown by the needed count with one placeholder object so the
                ' indexed assignments below land inside the list; each of those slots is then
                ' overwritten by a fetched component.
                For i As Integer = num To nbcomp - 1
                    lo_Components.Add(Compose)
                Next
                ' k starts at -1 so each pre-increment yields offsets 0, 1, 2 and so on; after the
                ' last call k is the set size minus one (6 here), which bounds the loops that
                ' follow.
                Dim k As Integer = -1
                k += 1 : lo_Components(num + k) = prends_une_component("A1*")
                k += 1 : lo_Components(num + k) = prends_une_component("A2*")
                k += 1 : lo_Components(num + k) = prends_une_component("Abar")
                k += 1 : lo_Components(num + k) = prends_une_component("A")
                k += 1 : lo_Components(num + k) = prends_une_component("C")
                k += 1 : lo_Components(num + k) = prends_une_component("Bbar")
                k += 1 : lo_Components(num + k) = prends_une_component("B")
                If CStr(CB_Components.SelectedItem) = "ECAE fcc" Then
                    For i As Integer = 0 To k
                        ' Only Euler(0) of each component in the set is shifted by the ECAE
                        ' rotation; the other two angles are left as fetched.
                        lo_Components(num + i).Euler(0) = lo_Components(num + i).Euler(0) + rot_ECAE
                    Next
                Else
                End If
                ' The settings loop runs after the rotation, so actualiseMiller_compo receives the
                ' already rotated component.
                For i As Integer = 0 To k
                    ' The symbol is picked by position inside the set, not by list index, so every
                    ' preset starts again at CB_Symbol's first item; CB_Symbol must hold at least
                    ' as many items as the largest set (13, for "HEA fcc") or Items.Item throws.
                    lo_Components(num + i).Symbole = CB_Symbol.Items.Item(i)
                    actualiseMiller_compo(lo_Components(num + i))
                    ' Every component of one set gets the same colour, phase, spread and sample
                    ' symmetry, read from the controls at the moment of the selection.
                    lo_Components(num + i).Couleur = Btn_color.BackColor
                    lo_Components(num + i).Fibre = False
                    lo_Components(num + i).Miller_Fibre = False
                    lo_Components(num + i).Num_Phase = CInt(NUDPhase.Value)
                    lo_Components(num + i).Spread = CSng(NUD_Spread.Value)
                    lo_Components(num + i).Checked = True
                    ' Shear and ECAE sets take whatever sample symmetry is currently selected,
                    ' which is Nothing if none is; the rolled and later sets use the fixed fifth
                    ' item instead.
                    lo_Components(num + i).Component_Sample_Symmetry = CB_SampleSymIdeal.SelectedItem
                Next
                ' refsyslink gets a different number for each preset family and is called only
                ' after all components of the set are stored.
                refsyslink(1)
            Case "Sheared bcc", "ECAE bcc" 'shear and ECAE texture components for bcc
                num = nbcomp
                ' Same steps as the fcc shear set, with eight bcc components at offsets 0 to 7.
                nbcomp += 8
                'Add 8 new bcc texture components
                Dim Compose As New Texture_Component
                For i As Integer = num To nbcomp - 1
                    lo_Components.Add(Compose)
                Next
                Dim k As Integer = -1
                k += 1 : lo_Components(num + k) = prends_une_component("D1")
                k += 1 : lo_Components(num + k) = prends_une_component("D2")
                k += 1 : lo_Components(num + k) = prends_une_component("E1")
                k += 1 : lo_Components(num + k) = prends_une_component("E2")
                k += 1 : lo_Components(num + k) = prends_une_component("F")
                k += 1 : lo_Components(num + k) = prends_une_component("J1")
                k += 1 : lo_Components(num + k) = prends_une_component("J2")
                k += 1 : lo_Components(num + k) = prends_une_component("T")
                If CStr(CB_Components.SelectedItem) = "ECAE bcc" Then
                    For i As Integer = 0 To k
                        lo_Components(num + i).Euler(0) = lo_Components(num + i).Euler(0) + rot_ECAE
                    Next
                Else
                End If
                For i As Integer = 0 To k
                    lo_Components(num + i).Symbole = CB_Symbol.Items.Item(i)
                    actualiseMiller_compo(lo_Components(num + i))
                    lo_Components(num + i).Couleur = Btn_color.BackColor
                    lo_Components(num + i).Fibre = False
                    lo_Components(num + i).Miller_Fibre = False
                    lo_Components(num + i).Num_Phase = CInt(NUDPhase.Value)
                    lo_Components(num + i).Spread = CSng(NUD_Spread.Value)
                    lo_Components(num + i).Checked = True
                    lo_Components(num + i).Component_Sample_Symmetry = CB_SampleSymIdeal.SelectedItem
                Next
                refsyslink(2)
            Case "Sheared hcp", "ECAE hcp" 'shear and ECAE texture components for hcp
                num = nbcomp
                nbcomp += 6
                'Add 6 new hcp texture component fibres
                Dim Compose As New Texture_Component
                For i As Integer = num To nbcomp - 1
                    lo_Components.Add(Compose)
                Next
                Dim k As Integer = -1
                k += 1 : lo_Components(num + k) = prends_une_component("B-fibre")
                k += 1 : lo_Components(num + k) = prends_une_component("P-fibre")
                k += 1 : lo_Components(num + k) = prends_une_component("Y1-fibre")
                k += 1 : lo_Components(num + k) = prends_une_component("Y2-fibre")
                k += 1 : lo_Components(num + k) = prends_une_component("C1-fibre")
                k += 1 : lo_Components(num + k) = prends_une_component("C2-fibre")
                If CStr(CB_Components.SelectedItem) = "ECAE hcp" Then
                    For i As Integer = 0 To k
                        ' The hcp entries are fibres, so the ECAE rotation moves both bounds of
                        ' their first angle, min(0) and max(0), by the same amount, which keeps
                        ' the fibre's width; Euler is not touched in this case.
                        lo_Components(num + i).min(0) = lo_Components(num + i).min(0) + rot_ECAE
                        lo_Components(num + i).max(0) = lo_Components(num + i).max(0) + rot_ECAE
                    Next
                Else
                End If
                For i As Integer = 0 To k
                    lo_Components(num + i).Symbole = CB_Symbol.Items.Item(i)
                    actualiseMiller_compo(lo_Components(num + i))
                    lo_Components(num + i).Couleur = Btn_color.BackColor
                    ' Fibre is True only in this hcp shear set; every other preset sets it False.
                    lo_Components(num + i).Fibre = True
                    lo_Components(num + i).Miller_Fibre = False
                    lo_Components(num + i).Num_Phase = CInt(NUDPhase.Value)
                    lo_Components(num + i).Spread = CSng(NUD_Spread.Value)
                    lo_Components(num + i).Checked = True
                    lo_Components(num + i).Component_Sample_Symmetry = CB_SampleSymIdeal.SelectedItem
                Next
                refsyslink(3)
            ' Rolled and later presets have no ECAE step, so the rotation control has no effect on
            ' them.
            Case "Rolled fcc I" 'rolled texture components for fcc
                num = nbcomp
                nbcomp += 7
                'Add 7 new fcc texture components
                Dim Compose As New Texture_Component
                For i As Integer = num To nbcomp - 1
                    lo_Components.Add(Compose)
                Next
                Dim k As Integer = -1
                k += 1 : lo_Components(num + k) = prends_une_component("Cube")
                k += 1 : lo_Components(num + k) = prends_une_component("Goss")
                k += 1 : lo_Components(num + k) = prends_une_component("Brass")
                k += 1 : lo_Components(num + k) = prends_une_component("Copper")
                k += 1 : lo_Components(num + k) = prends_une_component("S1")
                k += 1 : lo_Components(num + k) = prends_une_component("S3")
                k += 1 : lo_Components(num + k) = prends_une_component("Dillamore")
                For i As Integer = 0 To k
                    lo_Components(num + i).Symbole = CB_Symbol.Items.Item(i)
                    actualiseMiller_compo(lo_Components(num + i))
                    lo_Components(num + i).Couleur = Btn_color.BackColor
                    lo_Components(num + i).Fibre = False
                    lo_Components(num + i).Miller_Fibre = False
                    lo_Components(num + i).Num_Phase = CInt(NUDPhase.Value)
                    lo_Components(num + i).Spread = CSng(NUD_Spread.Value)
                    lo_Components(num + i).Checked = True
                    ' Items(4) is the fifth entry of CB_SampleSymIdeal, applied regardless of its
                    ' current selection; the combo must hold at least five items.
                    lo_Components(num + i).Component_Sample_Symmetry = CB_SampleSymIdeal.Items(4)
                Next
                refsyslink(4)
            Case "Rolled fcc II" 'rolled texture components for fcc
                num = nbcomp
                nbcomp += 6
                'Add 6 new fcc texture components
                Dim Compose As New Texture_Component
                For i As Integer = num To nbcomp - 1
                    lo_Components.Add(Compose)
                Next
                Dim k As Integer = -1
                k += 1 : lo_Components(num + k) = prends_une_component("Cube")
                k += 1 : lo_Components(num + k) = prends_une_component("Goss")
                k += 1 : lo_Components(num + k) = prends_une_component("Brass")
                k += 1 : lo_Components(num + k) = prends_une_component("Copper")
                k += 1 : lo_Components(num + k) = prends_une_component("S")
                k += 1 : lo_Components(num + k) = prends_une_component("Dillamore")
                For i As Integer = 0 To k
                    lo_Components(num + i).Symbole = CB_Symbol.Items.Item(i)
                    actualiseMiller_compo(lo_Components(num + i))
                    lo_Components(num + i).Couleur = Btn_color.BackColor
                    lo_Components(num + i).Fibre = False
                    lo_Components(num + i).Miller_Fibre = False
                    lo_Components(num + i).Num_Phase = CInt(NUDPhase.Value)
                    lo_Components(num + i).Spread = CSng(NUD_Spread.Value)
                    lo_Components(num + i).Checked = True
                    lo_Components(num + i).Component_Sample_Symmetry = CB_SampleSymIdeal.Items(4)
                Next
                refsyslink(4)
            ' Six bcc components at offsets 0 to 5, using the first six CB_Symbol items.
            Case "Rolled bcc" 'rolled texture components for bcc
                num = nbcomp
                nbcomp += 6
                'Add 6 new bcc texture components
                Dim Compose As New Texture_Component
                For i As Integer = num To nbcomp - 1
                    lo_Components.Add(Compose)
                Next
                Dim k As Integer = -1
                k += 1 : lo_Components(num + k) = prends_une_component("Alpha1")
                k += 1 : lo_Components(num + k) = prends_une_component("Alpha2")
                k += 1 : lo_Components(num + k) = prends_une_component("Alpha3")
                k += 1 : lo_Components(num + k) = prends_une_component("Gamma1")
                k += 1 : lo_Components(num + k) = prends_une_component("Gamma2")
                k += 1 : lo_Components(num + k) = prends_une_component("Zeta")
                For i As Integer = 0 To k
                    lo_Components(num + i).Symbole = CB_Symbol.Items.Item(i)
                    actualiseMiller_compo(lo_Components(num + i))
                    lo_Components(num + i).Couleur = Btn_color.BackColor
                    lo_Components(num + i).Fibre = False
                    lo_Components(num + i).Miller_Fibre = False
                    lo_Components(num + i).Num_Phase = CInt(NUDPhase.Value)
                    lo_Components(num + i).Spread = CSng(NUD_Spread.Value)
                    lo_Components(num + i).Checked = True
                    lo_Components(num + i).Component_Sample_Symmetry = CB_SampleSymIdeal.Items(4)
                Next
                refsyslink(5)
            Case "Rolled hcp" 'rolled texture components for hcp
                num = nbcomp
                ' Only two slots here, so offsets 0 and 1 and the first two CB_Symbol items.
                nbcomp += 2
                'Add new hcp texture components
                Dim Compose As New Texture_Component
                For i As Integer = num To nbcomp - 1
                    lo_Components.Add(Compose)
                Next
                Dim k As Integer = -1
                k += 1 : lo_Components(num + k) = prends_une_component("RH1")
                k += 1 : lo_Components(num + k) = prends_une_component("RH2")
                For i As Integer = 0 To k
                    lo_Components(num + i).Symbole = CB_Symbol.Items.Item(i)
                    actualiseMiller_compo(lo_Components(num + i))
                    lo_Components(num + i).Couleur = Btn_color.BackColor
                    lo_Components(num + i).Fibre = False
                    lo_Components(num + i).Miller_Fibre = False
                    lo_Components(num + i).Num_Phase = CInt(NUDPhase.Value)
                    lo_Components(num + i).Spread = CSng(NUD_Spread.Value)
                    lo_Components(num + i).Checked = True
                    lo_Components(num + i).Component_Sample_Symmetry = CB_SampleSymIdeal.Items(4)
                Next
                refsyslink(6)
            Case "Rolled/Asym.Roll fcc" 'rolled/aymmetric rolled texture components for fcc
                num = nbcomp
                ' Names shared with other presets are fetched again, so picking this after "Rolled
                ' fcc I" appends separate entries for Cube, Goss, Brass, Copper and Dillamore.
                nbcomp += 12
                'Add 12 new fcc texture components
                Dim Compose As New Texture_Component
                For i As Integer = num To nbcomp - 1
                    lo_Components.Add(Compose)
                Next
                Dim k As Integer = -1
                k += 1 : lo_Components(num + k) = prends_une_component("Copper")
                k += 1 : lo_Components(num + k) = prends_une_component("S")
                k += 1 : lo_Components(num + k) = prends_une_component("Brass")
                k += 1 : lo_Components(num + k) = prends_une_component("Dillamore")
                k += 1 : lo_Components(num + k) = prends_une_component("RotCube")
                k += 1 : lo_Components(num + k) = prends_une_component("E")
                k += 1 : lo_Components(num + k) = prends_une_component("F")
                k += 1 : lo_Components(num + k) = prends_une_component("Cube")
                k += 1 : lo_Components(num + k) = prends_une_component("Goss")
                k += 1 : lo_Components(num + k) = prends_une_component("R")
                k += 1 : lo_Components(num + k) = prends_une_component("P")
                k += 1 : lo_Components(num + k) = prends_une_component("Q")
                For i As Integer = 0 To k
                    lo_Components(num + i).Symbole = CB_Symbol.Items.Item(i)
                    actualiseMiller_compo(lo_Components(num + i))
                    lo_Components(num + i).Couleur = Btn_color.BackColor
                    lo_Components(num + i).Fibre = False
                    lo_Components(num + i).Miller_Fibre = False
                    lo_Components(num + i).Num_Phase = CInt(NUDPhase.Value)
                    lo_Components(num + i).Spread = CSng(NUD_Spread.Value)
                    lo_Components(num + i).Checked = True
                    lo_Components(num + i).Component_Sample_Symmetry = CB_SampleSymIdeal.Items(4)
                Next
                refsyslink(8)
            Case "HEA fcc" 'high entropy alloys
                num = nbcomp
                ' This is the largest set, at 13 slots, which sets the minimum item count for
                ' CB_Symbol.
                nbcomp += 13
                'Add 13 new fcc texture components
                Dim Compose As New Texture_Component
                For i As Integer = num To nbcomp - 1
                    lo_Components.Add(Compose)
                Next
                Dim k As Integer = -1
                k += 1 : lo_Components(num + k) = prends_une_component("Copper")
                k += 1 : lo_Components(num + k) = prends_une_component("S")
                k += 1 : lo_Components(num + k) = prends_une_component("Brass")
                k += 1 : lo_Components(num + k) = prends_une_component("Goss")
                k += 1 : lo_Components(num + k) = prends_une_component("Goss/Brass")
                k += 1 : lo_Components(num + k) = prends_une_component("CopperTwin")
                k += 1 : lo_Components(num + k) = prends_une_component("Cube")
                k += 1 : lo_Components(num + k) = prends_une_component("BR")
                k += 1 : lo_Components(num + k) = prends_une_component("Goss/Brass_Twin")
                k += 1 : lo_Components(num + k) = prends_une_component("RotGoss")
                k += 1 : lo_Components(num + k) = prends_une_component("Dillamore")
                k += 1 : lo_Components(num + k) = prends_une_component("K")
                k += 1 : lo_Components(num + k) = prends_une_component("M")
                For i As Integer = 0 To k
                    lo_Components(num + i).Symbole = CB_Symbol.Items.Item(i)
                    actualiseMiller_compo(lo_Components(num + i))
                    lo_Components(num + i).Couleur = Btn_color.BackColor
                    lo_Components(num + i).Fibre = False
                    lo_Components(num + i).Miller_Fibre = False
                    lo_Components(num + i).Num_Phase = CInt(NUDPhase.Value)
                    lo_Components(num + i).Spread = CSng(NUD_Spread.Value)
                    lo_Components(num + i).Checked = True
                    lo_Components(num + i).Component_Sample_Symmetry = CB_SampleSymIdeal.Items(4)
                Next
                refsyslink(9)
            Case "Sheet anisotropy" 'in-plane anisotropies
                num = nbcomp
                ' Ten slots match the ten names fetched below; the set mixes names also used by
                ' the rolled and asymmetric rolling presets.
                nbcomp += 10
                'Add 10 new fcc texture components
                Dim Compose As New Texture_Component
                For i As Integer = num To nbcomp - 1
                    lo_Components.Add(Compose)
                Next
                Dim k As Integer = -1
                k += 1 : lo_Components(num + k) = prends_une_component("Brass")
                k += 1 : lo_Components(num + k) = prends_une_component("Goss")
                k += 1 : lo_Components(num + k) = prends_une_component("RotGoss")
                k += 1 : lo_Components(num + k) = prends_une_component("A")
                k += 1 : lo_Components(num + k) = prends_une_component("Cube")
                k += 1 : lo_Components(num + k) = prends_une_component("RotCube")
                k += 1 : lo_Components(num + k) = prends_une_component("E")
                k += 1 : lo_Components(num + k) = prends_une_component("F")
                k += 1 : lo_Components(num + k) = prends_une_component("Copper")
                k += 1 : lo_Components(num + k) = prends_une_component("CopperTwin")
                For i As Integer = 0 To k
                    lo_Components(num + i).Symbole = CB_Symbol.Items.Item(i)
                    actualiseMiller_compo(lo_Components(num + i))
                    lo_Components(num + i).Couleur = Btn_color.BackColor
                    lo_Components(num + i).Fibre = False
                    lo_Components(num + i).Miller_Fibre = False
                    lo_Components(num + i).Num_Phase = CInt(NUDPhase.Value)
                    lo_Components(num + i).Spread = CSng(NUD_Spread.Value)
                    lo_Components(num + i).Checked = True
                    lo_Components(num + i).Component_Sample_Symmetry = CB_SampleSymIdeal.Items(4)
                Next
                refsyslink(10)
            Case "User Defined" 'importation of a sample defined .dat file
                OpenFileDialog_components_xray.Filter = "dat files (*.dat)|*.dat"
                OpenFileDialog_components_xray.InitialDirectory = DirName_TORVATRO
                ' If the dialog is cancelled, nothing is read and nbcomp and the list stay
                ' unchanged; only the final refresh runs.
                If OpenFileDialog_components_xray.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
                    ' num keeps the count before reading so the file's entries go after the
                    ' existing ones and the fallback below can restore it.
                    num = nbcomp
                    FreeFile()
                    Dim chemin As String
                    chemin = DirName_TORVATRO & "\components.dat"
                    chemin = OpenFileDialog_components_xray.FileName
                    ' Dir returns an empty string when no file matches the path, so the reader is
                    ' opened only for a path that exists.
                    If Not (Dir(chemin) = "") Then
                        Dim mon_fichier_components As New IO.StreamReader(chemin)
                        Try
                        Dim Compose As Texture_Component
                        Titre_compo = mon_fichier_components.ReadLine() ' lecture de l'en-tête du fichier
                        TB_ref.Text = Titre_compo
                        Dim Type_of_Files As String = "jalrotec"
                        ' A title containing "New type" switches to the "newtype" layout; any
                        ' other title keeps "jalrotec".
                        If InStr(Titre_compo, "New type") > 0 Then
                            Type_of_Files = "newtype"
                        End If

                        TB_ref.Visible = True
                        nbcomp = CInt(mon_fichier_components.ReadLine().Split(" ")(0))
                        ' The count becomes the end index: with 4 components already present and a
                        ' count of 3, nbcomp becomes 7 and the loop reads indices 4 to 6.
                        nbcomp += num
                        For i As Integer = num To nbcomp - 1
                            Compose = New Texture_Component
                            ' Records are read one after another from the same reader, so each
                            ' Read_text call must consume exactly one component for the next call
                            ' to start at the following record.
                            Compose.Read_text(mon_fichier_components, Type_of_Files)
                            ' Unlike the presets, file components keep whatever symbol, colour,
                            ' phase and symmetry Read_text set; no form controls are applied and
                            ' refsyslink is not called.
                            lo_Components.Add(Compose)
                        Next
                        Finally
                            ' Closing in Finally releases the file even when the count line or a
                            ' record read throws.
                            mon_fichier_components.Close()
                            ' The count follows the entries actually appended, even if a record fails.
                            nbcomp = lo_Components.Count
                        End Try
                    Else
                        ' Shown when the chosen path no longer matches a file; nothing is read.
                        MsgBox("No components file available.")
                        ' Keeps the count at its previous value when the chosen file is not found;
                        ' entries already in the list stay.
                        nbcomp = num
                    End If
                End If
        End Select
        ' Runs for every outcome, including unmatched items and a cancelled dialog, so ListView1
        ' is rebuilt from lo_Components after each selection.
        actualise_liste_composante_new(ListView1)
    End Sub

End Class
