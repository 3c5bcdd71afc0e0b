' Adds predefined sets of ideal texture components, or a set read from a user-chosen .dat file, to
' the form's component list lo_Components. The counter nbcomp is raised in step with the list. One
' handler picks the set by the text of the item selected in CB_Components. It builds each new
' component from the current values of the form's color, phase, spread and sample-symmetry
' controls, then fills names, symbols and orientation data by position from kk, the old count.
' Each preset block ends with a refsyslink call that takes a set number. The ECAE sets shift their
' first angle by the value of NUD_rot_ECAE, and the rolled and sheet sets first force the
' sample-symmetry combo. Finally the list view is rebuilt from lo_Components by
' actualise_liste_composante_new.
Partial Public Class Components_XIPF
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Appends the preset picked in CB_Components to lo_Components and raises nbcomp by the same
    ''' count. Nothing is removed, so picking the same preset twice adds its components twice. The
    ''' list view is refreshed at the end in every case, including a cancelled file dialog and an
    ''' item that matches no Case.
    ''' </summary>
    Private Sub CB_Components_SelectedIndexChanged_save(sender As Object, e As EventArgs)

        ' kk is assigned at the start of each branch, before nbcomp grows, so it always holds the
        ' first free index. The cases that branch off without setting it (no match, cancelled
        ' dialog) never read it.
        Dim kk As Integer
        ' Adding rot_diff to a Double literal such as 35.26 widens it to Double, so every ECAE sum
        ' is computed in Double from the Single copy of the control value.
        Dim rot_diff As Single
        ' rot_diff is read once, before the Select, and only the ECAE cases use it. For example,
        ' with NUD_rot_ECAE at 10, A1's first Euler angle becomes 35.26 + 10 = 45.26. The
        ' control's Decimal value is narrowed to Single here.
        rot_diff = NUD_rot_ECAE.Value
        'Copper, Brass, S et bronze
        Select Case CStr(CB_Components.SelectedItem)
            'préciser pour chaque composante le sous ensemble de symétrie relié
            Case "Sheared fcc" 'FCC
                ' The new components take indices kk to kk+6. This relies on lo_Components holding
                ' exactly nbcomp items beforehand; if the two disagree, the indexed assignments
                ' below land on older entries instead of the ones just added. Every preset case
                ' follows the same pattern.
                kk = nbcomp
                ' The loop bound below uses the already raised nbcomp, so it runs exactly seven
                ' times, for example ii from 3 to 9 when three components existed. ii itself is
                ' only a counter and is not used inside the loop.
                nbcomp = nbcomp + 7
                Dim mm As New Texture_Component
                ' The loop only creates and appends components with the settings shared by the
                ' whole preset. Names, symbols and orientations are filled in by index afterwards,
                ' so the count added to nbcomp must equal the number of indexed blocks that
                ' follow.
                For ii = kk To nbcomp - 1
                    ' A fresh instance on every pass gives each list slot its own object. Adding
                    ' the same instance seven times would make every slot share one object, and
                    ' the indexed assignments below would overwrite each other.
                    mm = New Texture_Component
                    ' All components of one preset take the same color from Btn_color's
                    ' background. Within a set, only the symbols taken from CB_Symbol tell them
                    ' apart.
                    mm.Couleur = Btn_color.BackColor
                    ' Fibre False means the component is described by the hkl, uvw and Euler
                    ' values set below, not by the min and max ranges that the hcp presets fill.
                    mm.Fibre = False
                    mm.Miller_Fibre = False
                    ' NUDPhase is the same control that text_comp_ebsd uses to pick pixels, where
                    ' it is compared with the map's phase number and reduced by one to index
                    ' les_phases. The phase stored here is therefore one-based as well.
                    mm.Num_Phase = NUDPhase.Value
                    ' Every component of the preset gets the same spread from NUD_Spread. Changing
                    ' it for one component has to be done after the preset is added.
                    mm.Spread = NUD_Spread.Value
                    ' Each new component starts checked, whatever the state of components already
                    ' in the list.
                    mm.Checked = True
                    ' Sheared and ECAE presets keep whatever sample symmetry the user had
                    ' selected. Each component holds the selection current at its creation, not a
                    ' live link to the combo box.
                    mm.Component_Sample_Symmetry = CB_SampleSymIdeal.SelectedItem
                    ' Add appends at the end, so the component built on pass ii lands at index ii
                    ' only when the list held exactly kk items before the loop.
                    lo_Components.Add(mm)
                Next
                ' Names are not checked for uniqueness. Choosing this preset and ECAE fcc, or this
                ' one twice, gives several entries called A1.
                lo_Components(kk + 0).Nom = "A1"
                lo_Components(kk + 1).Nom = "A2"
                lo_Components(kk + 2).Nom = "Ab"
                lo_Components(kk + 3).Nom = "A"
                lo_Components(kk + 4).Nom = "C"
                lo_Components(kk + 5).Nom = "Bb"
                lo_Components(kk + 6).Nom = "B"
                ' Symbols are taken by position from CB_Symbol. That combo must hold at least as
                ' many items as the preset has components: seven here, and twelve for the
                ' asymmetric rolling set.
                lo_Components(kk + 0).Symbole = CB_Symbol.Items(0)
                ' Symbols come from the same fixed positions in every preset, so two presets added
                ' one after the other repeat the same symbols, both starting at Items(0).
                lo_Components(kk + 1).Symbole = CB_Symbol.Items(1)
                lo_Components(kk + 2).Symbole = CB_Symbol.Items(2)
                lo_Components(kk + 3).Symbole = CB_Symbol.Items(3)
                lo_Components(kk + 4).Symbole = CB_Symbol.Items(4)
                lo_Components(kk + 5).Symbole = CB_Symbol.Items(5)
                lo_Components(kk + 6).Symbole = CB_Symbol.Items(6)


                ' Miller indices and Euler angles are both set literally. Nothing here computes
                ' one from the other, so a change to either must be matched by hand in the other.
                lo_Components(kk + 0).hkl(0) = -1
                ' hkl and uvw each hold three integers in index order 0, 1, 2, written here as
                ' (-1,-1,1) and (1,1,2) for A1.
                lo_Components(kk + 0).hkl(1) = -1
                lo_Components(kk + 0).hkl(2) = 1
                lo_Components(kk + 0).uvw(0) = 1
                lo_Components(kk + 0).uvw(1) = 1
                lo_Components(kk + 0).uvw(2) = 2
                ' The three Euler values are written in index order 0, 1, 2. The fibre cases use
                ' the same three positions for their min and max ranges.
                lo_Components(kk + 0).Euler(0) = 35.26
                lo_Components(kk + 0).Euler(1) = 45
                lo_Components(kk + 0).Euler(2) = 0

                ' A2 takes A1's hkl with every sign flipped, (1,1,-1) against (-1,-1,1), and keeps
                ' the same uvw of (1,1,2).
                lo_Components(kk + 1).hkl(0) = 1
                lo_Components(kk + 1).hkl(1) = 1
                lo_Components(kk + 1).hkl(2) = -1
                lo_Components(kk + 1).uvw(0) = 1
                lo_Components(kk + 1).uvw(1) = 1
                lo_Components(kk + 1).uvw(2) = 2
                ' A2's first angle is A1's subtracted from 180: 144.74 = 180 − 35.26.
                lo_Components(kk + 1).Euler(0) = 144.74
                lo_Components(kk + 1).Euler(1) = 45
                lo_Components(kk + 1).Euler(2) = 0

                ' Ab and A form a pair whose hkl and uvw are negatives of each other: (-1,1,1)
                ' with (-1,-1,0) here, and (1,-1,-1) with (1,1,0) for A.
                lo_Components(kk + 2).hkl(0) = -1
                lo_Components(kk + 2).hkl(1) = 1
                lo_Components(kk + 2).hkl(2) = 1
                lo_Components(kk + 2).uvw(0) = -1
                lo_Components(kk + 2).uvw(1) = -1
                lo_Components(kk + 2).uvw(2) = 0
                ' Ab's first angle is 180 and A's is 0. The pair shares the second and third
                ' angles, 35.26 and 45.
                lo_Components(kk + 2).Euler(0) = 180
                lo_Components(kk + 2).Euler(1) = 35.26
                lo_Components(kk + 2).Euler(2) = 45

                ' A uses the same uvw, (1,1,0), as C and B.
                lo_Components(kk + 3).hkl(0) = 1
                lo_Components(kk + 3).hkl(1) = -1
                lo_Components(kk + 3).hkl(2) = -1
                lo_Components(kk + 3).uvw(0) = 1
                lo_Components(kk + 3).uvw(1) = 1
                lo_Components(kk + 3).uvw(2) = 0
                lo_Components(kk + 3).Euler(0) = 0
                lo_Components(kk + 3).Euler(1) = 35.26
                lo_Components(kk + 3).Euler(2) = 45

                ' C keeps the second and third angles of A1 and A2, 45 and 0.
                lo_Components(kk + 4).hkl(0) = 1
                lo_Components(kk + 4).hkl(1) = 0
                lo_Components(kk + 4).hkl(2) = 0
                lo_Components(kk + 4).uvw(0) = 1
                lo_Components(kk + 4).uvw(1) = 1
                lo_Components(kk + 4).uvw(2) = 0
                ' C's first angle of 90 lies halfway between A1 and A2: (35.26 + 144.74) / 2 = 90.
                lo_Components(kk + 4).Euler(0) = 90
                lo_Components(kk + 4).Euler(1) = 45
                lo_Components(kk + 4).Euler(2) = 0

                ' Bb and B repeat the pattern of Ab and A. Their hkl (1,-1,-2) and (-1,1,2) are
                ' negatives, and so are their uvw (-1,-1,0) and (1,1,0).
                lo_Components(kk + 5).hkl(0) = 1
                lo_Components(kk + 5).hkl(1) = -1
                lo_Components(kk + 5).hkl(2) = -2
                lo_Components(kk + 5).uvw(0) = -1
                lo_Components(kk + 5).uvw(1) = -1
                lo_Components(kk + 5).uvw(2) = 0
                ' Bb's first angle of 180 pairs with B's 0, just as Ab's 180 pairs with A's 0.
                lo_Components(kk + 5).Euler(0) = 180
                ' 54.74 here is 90 − 35.26. Bb and B use it where Ab and A use 35.26, with the
                ' same third angle of 45.
                lo_Components(kk + 5).Euler(1) = 54.74
                lo_Components(kk + 5).Euler(2) = 45

                ' B is the last of the seven blocks, at kk + 6, which matches the nbcomp + 7
                ' above.
                lo_Components(kk + 6).hkl(0) = -1
                lo_Components(kk + 6).hkl(1) = 1
                lo_Components(kk + 6).hkl(2) = 2
                lo_Components(kk + 6).uvw(0) = 1
                lo_Components(kk + 6).uvw(1) = 1
                lo_Components(kk + 6).uvw(2) = 0
                ' B's angles are (0, 54.74, 45), so B differs from A only in the second angle.
                lo_Components(kk + 6).Euler(0) = 0
                lo_Components(kk + 6).Euler(1) = 54.74
                lo_Components(kk + 6).Euler(2) = 45

                ' Each preset ends with a refsyslink call. ECAE fcc passes the same 1, so the
                ' sheared and ECAE fcc presets share it.
                refsyslink(1)
            ' The bcc shear set adds eight components, one more than fcc, so it also reads
            ' CB_Symbol.Items(7).
            Case "Sheared bcc" 'BCC
                kk = nbcomp
                ' Raised by eight to match the eight indexed blocks D1 to T that follow.
                nbcomp = nbcomp + 8
                ' mm is declared here without an initial instance. The loop creates each one
                ' before it is used.
                Dim mm As Texture_Component
                For ii = kk To nbcomp - 1
                    mm = New Texture_Component
                    mm.Couleur = Btn_color.BackColor
                    mm.Fibre = False
                    mm.Miller_Fibre = False
                    mm.Num_Phase = NUDPhase.Value
                    mm.Spread = NUD_Spread.Value
                    mm.Checked = True
                    mm.Component_Sample_Symmetry = CB_SampleSymIdeal.SelectedItem
                    lo_Components.Add(mm)
                Next
                ' Names D1 to T are not checked against entries already in lo_Components, so
                ' adding the ECAE bcc set as well duplicates every one of them.
                lo_Components(kk + 0).Nom = "D1"
                lo_Components(kk + 1).Nom = "D2"
                lo_Components(kk + 2).Nom = "E1"
                lo_Components(kk + 3).Nom = "E2"
                lo_Components(kk + 4).Nom = "F"
                lo_Components(kk + 5).Nom = "J1"
                lo_Components(kk + 6).Nom = "J2"
                lo_Components(kk + 7).Nom = "T"
                lo_Components(kk + 0).Symbole = CB_Symbol.Items(0)
                lo_Components(kk + 1).Symbole = CB_Symbol.Items(1)
                lo_Components(kk + 2).Symbole = CB_Symbol.Items(2)
                lo_Components(kk + 3).Symbole = CB_Symbol.Items(3)
                lo_Components(kk + 4).Symbole = CB_Symbol.Items(4)
                lo_Components(kk + 5).Symbole = CB_Symbol.Items(5)
                lo_Components(kk + 6).Symbole = CB_Symbol.Items(6)
                lo_Components(kk + 7).Symbole = CB_Symbol.Items(7)

                ' D1 and D2 have hkl of opposite sign, (1,1,-2) and (-1,-1,2), and share the uvw
                ' (1,1,1).
                lo_Components(kk + 0).hkl(0) = 1
                lo_Components(kk + 0).hkl(1) = 1
                lo_Components(kk + 0).hkl(2) = -2
                lo_Components(kk + 0).uvw(0) = 1
                lo_Components(kk + 0).uvw(1) = 1
                lo_Components(kk + 0).uvw(2) = 1
                ' D1's first angle is 90 + 35.26 = 125.26, and together with D2's 54.74 it sums to
                ' 180.
                lo_Components(kk + 0).Euler(0) = 125.26
                lo_Components(kk + 0).Euler(1) = 45
                lo_Components(kk + 0).Euler(2) = 0

                ' D2 keeps D1's second and third angles, 45 and 0, so only the first angle
                ' separates them.
                lo_Components(kk + 1).hkl(0) = -1
                lo_Components(kk + 1).hkl(1) = -1
                lo_Components(kk + 1).hkl(2) = 2
                lo_Components(kk + 1).uvw(0) = 1
                lo_Components(kk + 1).uvw(1) = 1
                lo_Components(kk + 1).uvw(2) = 1
                lo_Components(kk + 1).Euler(0) = 54.74
                lo_Components(kk + 1).Euler(1) = 45
                lo_Components(kk + 1).Euler(2) = 0

                ' E1 and E2 flip the sign of hkl, (0,1,-1) against (0,-1,1), and share the uvw
                ' (1,1,1).
                lo_Components(kk + 2).hkl(0) = 0
                lo_Components(kk + 2).hkl(1) = 1
                lo_Components(kk + 2).hkl(2) = -1
                lo_Components(kk + 2).uvw(0) = 1
                lo_Components(kk + 2).uvw(1) = 1
                lo_Components(kk + 2).uvw(2) = 1
                ' E1's 270 and E2's 90 differ by 180, and both keep 35.26 and 45 for the other two
                ' angles.
                lo_Components(kk + 2).Euler(0) = 270
                lo_Components(kk + 2).Euler(1) = 35.26
                lo_Components(kk + 2).Euler(2) = 45

                ' E2 at (90, 35.26, 45) has the same three angles as E1 except for the first.
                lo_Components(kk + 3).hkl(0) = 0
                lo_Components(kk + 3).hkl(1) = -1
                lo_Components(kk + 3).hkl(2) = 1
                lo_Components(kk + 3).uvw(0) = 1
                lo_Components(kk + 3).uvw(1) = 1
                lo_Components(kk + 3).uvw(2) = 1
                lo_Components(kk + 3).Euler(0) = 90
                lo_Components(kk + 3).Euler(1) = 35.26
                lo_Components(kk + 3).Euler(2) = 45

                ' F is the only bcc shear component whose uvw, (0,0,1), lies along a single axis.
                lo_Components(kk + 4).hkl(0) = 1
                lo_Components(kk + 4).hkl(1) = 1
                lo_Components(kk + 4).hkl(2) = 0
                lo_Components(kk + 4).uvw(0) = 0
                lo_Components(kk + 4).uvw(1) = 0
                lo_Components(kk + 4).uvw(2) = 1
                ' F's angles (180, 45, 0) share the second and third values with D1 and D2.
                lo_Components(kk + 4).Euler(0) = 180
                lo_Components(kk + 4).Euler(1) = 45
                lo_Components(kk + 4).Euler(2) = 0

                ' J1 and J2 repeat the first angles of E1 and E2, 270 and 90, but with a second
                ' angle of 54.74 instead of 35.26.
                lo_Components(kk + 5).hkl(0) = 0
                lo_Components(kk + 5).hkl(1) = -1
                lo_Components(kk + 5).hkl(2) = 1
                lo_Components(kk + 5).uvw(0) = -2
                lo_Components(kk + 5).uvw(1) = 1
                lo_Components(kk + 5).uvw(2) = 1
                ' J1 is stored as (270, 54.74, 45).
                lo_Components(kk + 5).Euler(0) = 270
                lo_Components(kk + 5).Euler(1) = 54.74
                lo_Components(kk + 5).Euler(2) = 45

                ' J2's hkl (1,-1,0) and uvw (-1,-1,2) are not simply J1's values with the signs
                ' flipped, unlike the D and E pairs.
                lo_Components(kk + 6).hkl(0) = 1
                lo_Components(kk + 6).hkl(1) = -1
                lo_Components(kk + 6).hkl(2) = 0
                lo_Components(kk + 6).uvw(0) = -1
                lo_Components(kk + 6).uvw(1) = -1
                lo_Components(kk + 6).uvw(2) = 2
                ' J2 shares its second and third angles, 54.74 and 45, with J1.
                lo_Components(kk + 6).Euler(0) = 90
                lo_Components(kk + 6).Euler(1) = 54.74
                lo_Components(kk + 6).Euler(2) = 45

                ' T uses large Miller indices, (15,5,36) and (9,-10,10), where the other bcc shear
                ' components use small ones.
                lo_Components(kk + 7).hkl(0) = 15
                lo_Components(kk + 7).hkl(1) = 5
                lo_Components(kk + 7).hkl(2) = 36
                lo_Components(kk + 7).uvw(0) = 9
                lo_Components(kk + 7).uvw(1) = -10
                lo_Components(kk + 7).uvw(2) = 10
                ' T's third angle of 17.1 is the only one in this set that is neither 0 nor 45.
                lo_Components(kk + 7).Euler(0) = 46.5
                lo_Components(kk + 7).Euler(1) = 55.3
                lo_Components(kk + 7).Euler(2) = 17.1
                ' Shared with ECAE bcc, which also passes 2.
                refsyslink(2)
            ' The hcp shear set adds six fibre components that are filled only through min and
            ' max.
            Case "Sheared hcp" 'HCP
                kk = nbcomp
                ' Raised by six to match the six blocks Bf to C2.
                nbcomp = nbcomp + 6
                Dim mm As Texture_Component
                ' The loop settings are the same as in the other shear presets apart from Fibre.
                For ii = kk To nbcomp - 1
                    mm = New Texture_Component
                    mm.Couleur = Btn_color.BackColor
                    ' Sheared hcp components are fibres. Fibre is True here only, and they are
                    ' described by min/max ranges rather than by hkl, uvw and Euler values.
                    mm.Fibre = True
                    ' Miller_Fibre stays False in every preset, including the fibre ones.
                    mm.Miller_Fibre = False
                    mm.Num_Phase = NUDPhase.Value
                    mm.Spread = NUD_Spread.Value
                    mm.Checked = True
                    mm.Component_Sample_Symmetry = CB_SampleSymIdeal.SelectedItem
                    lo_Components.Add(mm)
                Next

                ' The same six names, Bf to C2, are reused by ECAE hcp.
                lo_Components(kk + 0).Nom = "Bf"
                lo_Components(kk + 1).Nom = "Pf"
                lo_Components(kk + 2).Nom = "Y1"
                lo_Components(kk + 3).Nom = "Y2"
                lo_Components(kk + 4).Nom = "C1"
                lo_Components(kk + 5).Nom = "C2"
                ' Six symbols, Items(0) to Items(5), are needed here.
                lo_Components(kk + 0).Symbole = CB_Symbol.Items(0)
                lo_Components(kk + 1).Symbole = CB_Symbol.Items(1)
                lo_Components(kk + 2).Symbole = CB_Symbol.Items(2)
                lo_Components(kk + 3).Symbole = CB_Symbol.Items(3)
                lo_Components(kk + 4).Symbole = CB_Symbol.Items(4)
                lo_Components(kk + 5).Symbole = CB_Symbol.Items(5)

                ' In each fibre two indices have min equal to max and one spans a range. Bf holds
                ' index 0 at 0 and index 1 at 90 while index 2 runs from 0 to 180. Pf is the one
                ' whose sweep is on index 1, with index 2 held at 30.
                lo_Components(kk + 0).min(0) = 0
                lo_Components(kk + 0).max(0) = 0
                lo_Components(kk + 0).min(1) = 90
                lo_Components(kk + 0).max(1) = 90
                lo_Components(kk + 0).min(2) = 0
                lo_Components(kk + 0).max(2) = 180
                ' Pf keeps index 0 at 0 like Bf, but holds index 2 fixed at 30 and sweeps index 1
                ' instead.
                lo_Components(kk + 1).min(0) = 0
                lo_Components(kk + 1).max(0) = 0
                lo_Components(kk + 1).min(1) = 0
                lo_Components(kk + 1).max(1) = 180
                lo_Components(kk + 1).min(2) = 30
                lo_Components(kk + 1).max(2) = 30
                ' Y1 keeps index 1 fixed at 30 and sweeps index 2 from 0 to 180, the same sweep as
                ' Bf.
                lo_Components(kk + 2).min(0) = 0
                lo_Components(kk + 2).max(0) = 0
                lo_Components(kk + 2).min(1) = 30
                lo_Components(kk + 2).max(1) = 30
                lo_Components(kk + 2).min(2) = 0
                lo_Components(kk + 2).max(2) = 180
                ' Y2 is Y1 with the fixed index 1 negated.
                lo_Components(kk + 3).min(0) = 0
                lo_Components(kk + 3).max(0) = 0
                ' Y2 uses -30 where Y1 uses 30. The negative value is stored as given, not shifted
                ' into a positive range.
                lo_Components(kk + 3).min(1) = -30
                lo_Components(kk + 3).max(1) = -30
                lo_Components(kk + 3).min(2) = 0
                lo_Components(kk + 3).max(2) = 180
                ' C1 and C2 repeat Bf's ranges with index 0 moved to 60 and 120, so Bf, C1 and C2
                ' sit 60 apart at 0, 60 and 120.
                lo_Components(kk + 4).min(0) = 60
                lo_Components(kk + 4).max(0) = 60
                lo_Components(kk + 4).min(1) = 90
                lo_Components(kk + 4).max(1) = 90
                lo_Components(kk + 4).min(2) = 0
                lo_Components(kk + 4).max(2) = 180
                ' C2's fixed index 0 is 120, twice C1's 60.
                lo_Components(kk + 5).min(0) = 120
                lo_Components(kk + 5).max(0) = 120
                lo_Components(kk + 5).min(1) = 90
                lo_Components(kk + 5).max(1) = 90
                lo_Components(kk + 5).min(2) = 0
                lo_Components(kk + 5).max(2) = 180

                ' Shared with ECAE hcp, which also passes 3.
                refsyslink(3)

            ' The rolled fcc set adds eight components. Its forced sample symmetry needs at least
            ' five items in CB_SampleSymIdeal, because Items(4) is read.
            Case "Rolled fcc"  'FCC
                ' Rolled presets force item 4 of CB_SampleSymIdeal before the loop because each
                ' component copies SelectedItem when it is created. Moving this line after the
                ' loop would leave the new components with the previous selection. The user's
                ' selection also stays changed afterwards.
                CB_SampleSymIdeal.SelectedItem = CB_SampleSymIdeal.Items(4)
                ' kk is taken after the symmetry is changed, so it still equals the count before
                ' this preset.
                kk = nbcomp
                ' Raised by eight to match the eight blocks Cb to D below.
                nbcomp = nbcomp + 8
                Dim mm As Texture_Component

                ' Every component created here copies the symmetry item forced just above.
                For ii = kk To nbcomp - 1
                    mm = New Texture_Component
                    mm.Couleur = Btn_color.BackColor
                    mm.Fibre = False
                    mm.Miller_Fibre = False
                    mm.Num_Phase = NUDPhase.Value
                    mm.Spread = NUD_Spread.Value
                    mm.Checked = True
                    mm.Component_Sample_Symmetry = CB_SampleSymIdeal.SelectedItem
                    lo_Components.Add(mm)
                Next
                ' The names Cb, Gs, Bs and Cu occur again in the sheet anisotropy and asymmetric
                ' rolling sets, so combining presets gives repeated names.
                lo_Components(kk + 0).Nom = "Cb"
                lo_Components(kk + 1).Nom = "Gs"
                lo_Components(kk + 2).Nom = "Bs"
                lo_Components(kk + 3).Nom = "S1"
                lo_Components(kk + 4).Nom = "S2"
                lo_Components(kk + 5).Nom = "S3"
                lo_Components(kk + 6).Nom = "Cu"
                lo_Components(kk + 7).Nom = "D"
                ' Eight symbols, Items(0) to Items(7), are used.
                lo_Components(kk + 0).Symbole = CB_Symbol.Items(0)
                lo_Components(kk + 1).Symbole = CB_Symbol.Items(1)
                lo_Components(kk + 2).Symbole = CB_Symbol.Items(2)
                lo_Components(kk + 3).Symbole = CB_Symbol.Items(3)
                lo_Components(kk + 4).Symbole = CB_Symbol.Items(4)
                lo_Components(kk + 5).Symbole = CB_Symbol.Items(5)
                lo_Components(kk + 6).Symbole = CB_Symbol.Items(6)
                lo_Components(kk + 7).Symbole = CB_Symbol.Items(7)

                ' Cb is stored with hkl (-1,0,0) and uvw (0,-1,0).
                lo_Components(kk + 0).hkl(0) = -1
                lo_Components(kk + 0).hkl(1) = 0
                lo_Components(kk + 0).hkl(2) = 0
                lo_Components(kk + 0).uvw(0) = 0
                lo_Components(kk + 0).uvw(1) = -1
                lo_Components(kk + 0).uvw(2) = 0
                ' Cb at (0, 0, 90) differs from Gs only in the second angle, 0 against 45.
                lo_Components(kk + 0).Euler(0) = 0
                lo_Components(kk + 0).Euler(1) = 0
                lo_Components(kk + 0).Euler(2) = 90

                ' Gs shares Cb's uvw (0,-1,0) and Bs's hkl (-1,0,1).
                lo_Components(kk + 1).hkl(0) = -1
                lo_Components(kk + 1).hkl(1) = 0
                lo_Components(kk + 1).hkl(2) = 1
                lo_Components(kk + 1).uvw(0) = 0
                lo_Components(kk + 1).uvw(1) = -1
                lo_Components(kk + 1).uvw(2) = 0
                ' Gs's angles are (0, 45, 90).
                lo_Components(kk + 1).Euler(0) = 0
                lo_Components(kk + 1).Euler(1) = 45
                lo_Components(kk + 1).Euler(2) = 90

                ' Bs keeps Gs's hkl but uses the uvw (-1,-2,-1).
                lo_Components(kk + 2).hkl(0) = -1
                lo_Components(kk + 2).hkl(1) = 0
                lo_Components(kk + 2).hkl(2) = 1
                lo_Components(kk + 2).uvw(0) = -1
                lo_Components(kk + 2).uvw(1) = -2
                lo_Components(kk + 2).uvw(2) = -1
                ' Bs shares the second and third angles 45 and 90 with Gs and differs only in the
                ' first, 35.26 against 0.
                lo_Components(kk + 2).Euler(0) = 35.26
                lo_Components(kk + 2).Euler(1) = 45
                lo_Components(kk + 2).Euler(2) = 90

                ' The three S components use different hkl and uvw, and each has its own triple of
                ' angles.
                lo_Components(kk + 3).hkl(0) = -2
                lo_Components(kk + 3).hkl(1) = 1
                lo_Components(kk + 3).hkl(2) = 4
                lo_Components(kk + 3).uvw(0) = -1
                lo_Components(kk + 3).uvw(1) = -2
                lo_Components(kk + 3).uvw(2) = 1
                ' S1's angles (56.79, 29.21, 63.43) are written with two decimals like the other
                ' values in this set.
                lo_Components(kk + 3).Euler(0) = 56.79
                lo_Components(kk + 3).Euler(1) = 29.21
                lo_Components(kk + 3).Euler(2) = 63.43

                ' S2 is stored with hkl (1,2,3) and uvw (4,1,-2).
                lo_Components(kk + 4).hkl(0) = 1
                lo_Components(kk + 4).hkl(1) = 2
                lo_Components(kk + 4).hkl(2) = 3
                lo_Components(kk + 4).uvw(0) = 4
                lo_Components(kk + 4).uvw(1) = 1
                lo_Components(kk + 4).uvw(2) = -2
                ' S2's first Euler angle is negative. It is stored as given, not shifted into 0 to
                ' 360.
                lo_Components(kk + 4).Euler(0) = -46.91
                ' S2 and S3 share the second angle of 36.7.
                lo_Components(kk + 4).Euler(1) = 36.7
                lo_Components(kk + 4).Euler(2) = 26.57

                ' S3 is stored with hkl (-2,1,3) and uvw (-3,-6,4).
                lo_Components(kk + 5).hkl(0) = -2
                lo_Components(kk + 5).hkl(1) = 1
                lo_Components(kk + 5).hkl(2) = 3
                lo_Components(kk + 5).uvw(0) = -3
                lo_Components(kk + 5).uvw(1) = -6
                lo_Components(kk + 5).uvw(2) = 4
                ' S3's third angle of 63.43 equals S1's. S2's 26.57 complements it: 63.43 + 26.57
                ' = 90.
                lo_Components(kk + 5).Euler(0) = 58.98
                lo_Components(kk + 5).Euler(1) = 36.7
                lo_Components(kk + 5).Euler(2) = 63.43

                ' Cu here and the Cu of the sheet anisotropy set have the same hkl (-1,1,2), uvw
                ' (-1,-1,1) and angles.
                lo_Components(kk + 6).hkl(0) = -1
                lo_Components(kk + 6).hkl(1) = 1
                lo_Components(kk + 6).hkl(2) = 2
                lo_Components(kk + 6).uvw(0) = -1
                lo_Components(kk + 6).uvw(1) = -1
                lo_Components(kk + 6).uvw(2) = 1
                ' The asymmetric-rolling set's Cu uses (1,1,2), (1,1,1) and a rounded 35, so the
                ' two presets do not give identical Cu entries.
                lo_Components(kk + 6).Euler(0) = 90
                lo_Components(kk + 6).Euler(1) = 35.26
                lo_Components(kk + 6).Euler(2) = 45

                ' D is stored with hkl (-4,4,11) and uvw (-11,-11,8).
                lo_Components(kk + 7).hkl(0) = -4
                lo_Components(kk + 7).hkl(1) = 4
                lo_Components(kk + 7).hkl(2) = 11
                lo_Components(kk + 7).uvw(0) = -11
                lo_Components(kk + 7).uvw(1) = -11
                lo_Components(kk + 7).uvw(2) = 8
                ' D shares Cu's first and third angles, 90 and 45, and differs only in the second,
                ' 27.27 against 35.26.
                lo_Components(kk + 7).Euler(0) = 90
                lo_Components(kk + 7).Euler(1) = 27.27
                lo_Components(kk + 7).Euler(2) = 45

                ' The set number 4 belongs to this preset alone.
                refsyslink(4)
            ' The rolled bcc set adds six components, a1 to z.
            Case "Rolled bcc" 'bcc
                ' As in Rolled fcc, the sample symmetry is forced to item 4 before the components
                ' copy it.
                CB_SampleSymIdeal.SelectedItem = CB_SampleSymIdeal.Items(4)
                ' kk is again read after the forced symmetry change and equals the old count.
                kk = nbcomp
                ' Raised by six to match the six indexed blocks.
                nbcomp = nbcomp + 6
                Dim mm As Texture_Component
                For ii = kk To nbcomp - 1
                    mm = New Texture_Component
                    mm.Couleur = Btn_color.BackColor
                    mm.Fibre = False
                    mm.Miller_Fibre = False
                    mm.Num_Phase = NUDPhase.Value
                    mm.Spread = NUD_Spread.Value
                    mm.Checked = True
                    mm.Component_Sample_Symmetry = CB_SampleSymIdeal.SelectedItem
                    lo_Components.Add(mm)
                Next
                ' These names are lower case, unlike the other presets, and are used by no other
                ' case.
                lo_Components(kk + 0).Nom = "a1"
                lo_Components(kk + 1).Nom = "a2"
                lo_Components(kk + 2).Nom = "a3"
                lo_Components(kk + 3).Nom = "g1"
                lo_Components(kk + 4).Nom = "g2"
                lo_Components(kk + 5).Nom = "z"
                ' Six symbols, Items(0) to Items(5), are needed.
                lo_Components(kk + 0).Symbole = CB_Symbol.Items(0)
                lo_Components(kk + 1).Symbole = CB_Symbol.Items(1)
                lo_Components(kk + 2).Symbole = CB_Symbol.Items(2)
                lo_Components(kk + 3).Symbole = CB_Symbol.Items(3)
                lo_Components(kk + 4).Symbole = CB_Symbol.Items(4)
                lo_Components(kk + 5).Symbole = CB_Symbol.Items(5)

                ' a1 is stored with hkl (0,0,1) and uvw (1,1,0).
                lo_Components(kk + 0).hkl(0) = 0
                lo_Components(kk + 0).hkl(1) = 0
                lo_Components(kk + 0).hkl(2) = 1
                lo_Components(kk + 0).uvw(0) = 1
                lo_Components(kk + 0).uvw(1) = 1
                lo_Components(kk + 0).uvw(2) = 0
                ' a1 is (45, 0, 0), the only component in this set with a second angle of 0.
                lo_Components(kk + 0).Euler(0) = 45
                lo_Components(kk + 0).Euler(1) = 0
                lo_Components(kk + 0).Euler(2) = 0

                ' a2 is stored with hkl (2,1,1) and uvw (0,1,1).
                lo_Components(kk + 1).hkl(0) = 2
                lo_Components(kk + 1).hkl(1) = 1
                lo_Components(kk + 1).hkl(2) = 1
                lo_Components(kk + 1).uvw(0) = 0
                lo_Components(kk + 1).uvw(1) = 1
                lo_Components(kk + 1).uvw(2) = 1
                ' This set stores whole-degree angles, such as a2's (51, 66, 63), where the fcc
                ' presets use two decimals.
                lo_Components(kk + 1).Euler(0) = 51
                lo_Components(kk + 1).Euler(1) = 66
                lo_Components(kk + 1).Euler(2) = 63

                ' a3 and g1 share the hkl (1,1,1) but have different uvw, (0,1,1) and (1,1,2).
                lo_Components(kk + 2).hkl(0) = 1
                lo_Components(kk + 2).hkl(1) = 1
                lo_Components(kk + 2).hkl(2) = 1
                lo_Components(kk + 2).uvw(0) = 0
                lo_Components(kk + 2).uvw(1) = 1
                lo_Components(kk + 2).uvw(2) = 1
                ' a3 and g1 both have 55 and 45 for the last two angles. Their first angles are 60
                ' and 90.
                lo_Components(kk + 2).Euler(0) = 60
                lo_Components(kk + 2).Euler(1) = 55
                lo_Components(kk + 2).Euler(2) = 45

                ' g1 is stored with hkl (1,1,1) and uvw (1,1,2).
                lo_Components(kk + 3).hkl(0) = 1
                lo_Components(kk + 3).hkl(1) = 1
                lo_Components(kk + 3).hkl(2) = 1
                lo_Components(kk + 3).uvw(0) = 1
                lo_Components(kk + 3).uvw(1) = 1
                lo_Components(kk + 3).uvw(2) = 2
                ' g1's angles are (90, 55, 45).
                lo_Components(kk + 3).Euler(0) = 90
                lo_Components(kk + 3).Euler(1) = 55
                lo_Components(kk + 3).Euler(2) = 45

                ' g2 is stored with hkl (11,11,8) and uvw (4,4,11).
                lo_Components(kk + 4).hkl(0) = 11
                lo_Components(kk + 4).hkl(1) = 11
                lo_Components(kk + 4).hkl(2) = 8
                lo_Components(kk + 4).uvw(0) = 4
                lo_Components(kk + 4).uvw(1) = 4
                lo_Components(kk + 4).uvw(2) = 11
                ' g2 keeps g1's first and third angles and raises the second from 55 to 63.
                lo_Components(kk + 4).Euler(0) = 90
                lo_Components(kk + 4).Euler(1) = 63
                lo_Components(kk + 4).Euler(2) = 45


                ' z has the same three values, (1,1,0), in both hkl and uvw.
                lo_Components(kk + 5).hkl(0) = 1
                lo_Components(kk + 5).hkl(1) = 1
                lo_Components(kk + 5).hkl(2) = 0
                lo_Components(kk + 5).uvw(0) = 1
                lo_Components(kk + 5).uvw(1) = 1
                lo_Components(kk + 5).uvw(2) = 0
                ' z's second angle of 90 is the largest second angle in this set.
                lo_Components(kk + 5).Euler(0) = 0
                lo_Components(kk + 5).Euler(1) = 90
                lo_Components(kk + 5).Euler(2) = 45

                ' The set number 5 belongs to this preset alone.
                refsyslink(5)
            ' The rolled hcp set adds only two components, H1 and H2.
            Case "Rolled hcp" 'hcp
                ' As in Rolled fcc, the sample symmetry is forced to item 4 before the components
                ' copy it.
                CB_SampleSymIdeal.SelectedItem = CB_SampleSymIdeal.Items(4)
                ' kk is read after the forced symmetry change and equals the old count.
                kk = nbcomp
                ' Raised by two to match the two blocks below.
                nbcomp = nbcomp + 2
                Dim mm As Texture_Component
                For ii = kk To nbcomp - 1
                    mm = New Texture_Component
                    mm.Couleur = Btn_color.BackColor
                    mm.Fibre = False
                    mm.Miller_Fibre = False
                    mm.Num_Phase = NUDPhase.Value
                    mm.Spread = NUD_Spread.Value
                    mm.Checked = True
                    mm.Component_Sample_Symmetry = CB_SampleSymIdeal.SelectedItem
                    lo_Components.Add(mm)
                Next
                ' The names H1 and H2 are used by no other case.
                lo_Components(kk + 0).Nom = "H1"
                lo_Components(kk + 1).Nom = "H2"
                ' Only Items(0) and Items(1) of CB_Symbol are needed here.
                lo_Components(kk + 0).Symbole = CB_Symbol.Items(0)
                lo_Components(kk + 1).Symbole = CB_Symbol.Items(1)

                ' H1 and H2 use large Miller indices, such as (59,1,75), rather than small ones.
                lo_Components(kk + 0).hkl(0) = 59
                lo_Components(kk + 0).hkl(1) = 1
                lo_Components(kk + 0).hkl(2) = 75
                lo_Components(kk + 0).uvw(0) = -78
                lo_Components(kk + 0).uvw(1) = -2
                lo_Components(kk + 0).uvw(2) = 62
                ' H1 and H2 share the second angle of 114. Their first angles, 0 and 180, differ
                ' by 180, and so do their third angles, 300 and 120.
                lo_Components(kk + 0).Euler(0) = 0
                lo_Components(kk + 0).Euler(1) = 114
                lo_Components(kk + 0).Euler(2) = 300

                ' H2 is stored with hkl (28,41,-63) and uvw (46,64,62).
                lo_Components(kk + 1).hkl(0) = 28
                lo_Components(kk + 1).hkl(1) = 41
                lo_Components(kk + 1).hkl(2) = -63
                lo_Components(kk + 1).uvw(0) = 46
                lo_Components(kk + 1).uvw(1) = 64
                lo_Components(kk + 1).uvw(2) = 62
                ' H2's angles are (180, 114, 120).
                lo_Components(kk + 1).Euler(0) = 180
                lo_Components(kk + 1).Euler(1) = 114
                lo_Components(kk + 1).Euler(2) = 120

                ' The set number 6 belongs to this preset alone.
                refsyslink(6)
            ' ECAE fcc adds the same seven components as Sheared fcc, with the first angles
            ' shifted by rot_diff.
            Case "ECAE fcc" 'FCC
                ' kk is read before the raise, as in every preset.
                kk = nbcomp
                ' Raised by seven, the same count as the sheared fcc set.
                nbcomp = nbcomp + 7
                Dim mm As Texture_Component
                For ii = kk To nbcomp - 1
                    mm = New Texture_Component
                    mm.Couleur = Btn_color.BackColor
                    mm.Fibre = False
                    mm.Miller_Fibre = False
                    mm.Num_Phase = NUDPhase.Value
                    mm.Spread = NUD_Spread.Value
                    mm.Checked = True
                    mm.Component_Sample_Symmetry = CB_SampleSymIdeal.SelectedItem
                    lo_Components.Add(mm)
                Next
                ' These are the same names as the sheared fcc set, so adding both gives two
                ' entries for each name.
                lo_Components(kk + 0).Nom = "A1"
                lo_Components(kk + 1).Nom = "A2"
                lo_Components(kk + 2).Nom = "Ab"
                lo_Components(kk + 3).Nom = "A"
                lo_Components(kk + 4).Nom = "C"
                lo_Components(kk + 5).Nom = "Bb"
                lo_Components(kk + 6).Nom = "B"

                ' The symbols follow the same seven positions as in the sheared fcc set, so the
                ' two sets' components also repeat each other's symbols.
                lo_Components(kk + 0).Symbole = CB_Symbol.Items(0)
                lo_Components(kk + 1).Symbole = CB_Symbol.Items(1)
                lo_Components(kk + 2).Symbole = CB_Symbol.Items(2)
                lo_Components(kk + 3).Symbole = CB_Symbol.Items(3)
                lo_Components(kk + 4).Symbole = CB_Symbol.Items(4)
                lo_Components(kk + 5).Symbole = CB_Symbol.Items(5)
                lo_Components(kk + 6).Symbole = CB_Symbol.Items(6)


                ' hkl and uvw are copied unchanged from the sheared case. rot_diff never touches
                ' them, so they keep their values while the angles move.
                lo_Components(kk + 0).hkl(0) = -1
                lo_Components(kk + 0).hkl(1) = -1
                lo_Components(kk + 0).hkl(2) = 1
                lo_Components(kk + 0).uvw(0) = 1
                lo_Components(kk + 0).uvw(1) = 1
                lo_Components(kk + 0).uvw(2) = 2
                ' ECAE fcc repeats the sheared fcc set with rot_diff added to the first Euler
                ' angle only; the second and third stay as in the sheared case. The sum is not
                ' wrapped, so Ab at 180 with a rot_diff of 200 stays 380.
                lo_Components(kk + 0).Euler(0) = 35.26 + rot_diff
                ' With rot_diff at 0, every angle in this block equals the sheared fcc value, so
                ' the two presets then give identical orientations.
                lo_Components(kk + 0).Euler(1) = 45
                lo_Components(kk + 0).Euler(2) = 0

                ' A2 is stored with hkl (1,1,-1) and uvw (1,1,2).
                lo_Components(kk + 1).hkl(0) = 1
                lo_Components(kk + 1).hkl(1) = 1
                lo_Components(kk + 1).hkl(2) = -1
                lo_Components(kk + 1).uvw(0) = 1
                lo_Components(kk + 1).uvw(1) = 1
                lo_Components(kk + 1).uvw(2) = 2
                ' With rot_diff at 10, A2's first angle becomes 154.74. The gap to A1 stays 109.48
                ' whatever the shift.
                lo_Components(kk + 1).Euler(0) = 144.74 + rot_diff
                lo_Components(kk + 1).Euler(1) = 45
                lo_Components(kk + 1).Euler(2) = 0

                ' Ab is stored with hkl (-1,1,1) and uvw (-1,-1,0).
                lo_Components(kk + 2).hkl(0) = -1
                lo_Components(kk + 2).hkl(1) = 1
                lo_Components(kk + 2).hkl(2) = 1
                lo_Components(kk + 2).uvw(0) = -1
                lo_Components(kk + 2).uvw(1) = -1
                lo_Components(kk + 2).uvw(2) = 0
                ' Ab's shifted first angle is 180 + rot_diff, so Ab and A stay 180 apart for any
                ' rot_diff.
                lo_Components(kk + 2).Euler(0) = 180 + rot_diff
                lo_Components(kk + 2).Euler(1) = 35.26
                lo_Components(kk + 2).Euler(2) = 45

                ' A is stored with hkl (1,-1,-1) and uvw (1,1,0).
                lo_Components(kk + 3).hkl(0) = 1
                lo_Components(kk + 3).hkl(1) = -1
                lo_Components(kk + 3).hkl(2) = -1
                lo_Components(kk + 3).uvw(0) = 1
                lo_Components(kk + 3).uvw(1) = 1
                lo_Components(kk + 3).uvw(2) = 0
                ' A's first angle is rot_diff itself. A negative NUD_rot_ECAE value would be
                ' stored as a negative angle.
                lo_Components(kk + 3).Euler(0) = 0 + rot_diff
                lo_Components(kk + 3).Euler(1) = 35.26
                lo_Components(kk + 3).Euler(2) = 45

                ' C is stored with hkl (1,0,0) and uvw (1,1,0).
                lo_Components(kk + 4).hkl(0) = 1
                lo_Components(kk + 4).hkl(1) = 0
                lo_Components(kk + 4).hkl(2) = 0
                lo_Components(kk + 4).uvw(0) = 1
                lo_Components(kk + 4).uvw(1) = 1
                lo_Components(kk + 4).uvw(2) = 0
                ' C stays midway between A1 and A2 after the shift: ((35.26 + r) + (144.74 + r)) /
                ' 2 = 90 + r.
                lo_Components(kk + 4).Euler(0) = 90 + rot_diff
                lo_Components(kk + 4).Euler(1) = 45
                lo_Components(kk + 4).Euler(2) = 0

                ' Bb is stored with hkl (1,-1,-2) and uvw (-1,-1,0).
                lo_Components(kk + 5).hkl(0) = 1
                lo_Components(kk + 5).hkl(1) = -1
                lo_Components(kk + 5).hkl(2) = -2
                lo_Components(kk + 5).uvw(0) = -1
                lo_Components(kk + 5).uvw(1) = -1
                lo_Components(kk + 5).uvw(2) = 0
                ' Bb's first angle is shifted by the same rot_diff as Ab, so both stay at 180 + r.
                lo_Components(kk + 5).Euler(0) = 180 + rot_diff
                lo_Components(kk + 5).Euler(1) = 54.74
                lo_Components(kk + 5).Euler(2) = 45

                ' B is stored with hkl (-1,1,2) and uvw (1,1,0).
                lo_Components(kk + 6).hkl(0) = -1
                lo_Components(kk + 6).hkl(1) = 1
                lo_Components(kk + 6).hkl(2) = 2
                lo_Components(kk + 6).uvw(0) = 1
                lo_Components(kk + 6).uvw(1) = 1
                lo_Components(kk + 6).uvw(2) = 0
                ' B's first angle equals A's after the shift, both being 0 + rot_diff.
                lo_Components(kk + 6).Euler(0) = 0 + rot_diff
                lo_Components(kk + 6).Euler(1) = 54.74
                lo_Components(kk + 6).Euler(2) = 45

                ' The same set number as the sheared fcc preset.
                refsyslink(1)
            ' ECAE bcc adds the same eight components as Sheared bcc, with the first angles
            ' shifted by rot_diff.
            Case "ECAE bcc" 'BCC
                kk = nbcomp
                ' Raised by eight, the same count as the sheared bcc set.
                nbcomp = nbcomp + 8
                Dim mm As Texture_Component
                For ii = kk To nbcomp - 1
                    mm = New Texture_Component
                    mm.Couleur = Btn_color.BackColor
                    mm.Fibre = False
                    mm.Miller_Fibre = False
                    mm.Num_Phase = NUDPhase.Value
                    mm.Spread = NUD_Spread.Value
                    mm.Checked = True
                    mm.Component_Sample_Symmetry = CB_SampleSymIdeal.SelectedItem
                    lo_Components.Add(mm)
                Next
                ' These are the same names as the sheared bcc set, D1 to T.
                lo_Components(kk + 0).Nom = "D1"
                lo_Components(kk + 1).Nom = "D2"
                lo_Components(kk + 2).Nom = "E1"
                lo_Components(kk + 3).Nom = "E2"
                lo_Components(kk + 4).Nom = "F"
                lo_Components(kk + 5).Nom = "J1"
                lo_Components(kk + 6).Nom = "J2"
                lo_Components(kk + 7).Nom = "T"
                lo_Components(kk + 0).Symbole = CB_Symbol.Items(0)
                lo_Components(kk + 1).Symbole = CB_Symbol.Items(1)
                lo_Components(kk + 2).Symbole = CB_Symbol.Items(2)
                lo_Components(kk + 3).Symbole = CB_Symbol.Items(3)
                lo_Components(kk + 4).Symbole = CB_Symbol.Items(4)
                lo_Components(kk + 5).Symbole = CB_Symbol.Items(5)
                lo_Components(kk + 6).Symbole = CB_Symbol.Items(6)
                lo_Components(kk + 7).Symbole = CB_Symbol.Items(7)

                ' D1's hkl and uvw are copied unchanged from the sheared bcc case.
                lo_Components(kk + 0).hkl(0) = 1
                lo_Components(kk + 0).hkl(1) = 1
                lo_Components(kk + 0).hkl(2) = -2
                lo_Components(kk + 0).uvw(0) = 1
                lo_Components(kk + 0).uvw(1) = 1
                lo_Components(kk + 0).uvw(2) = 1
                ' As for fcc, all eight bcc components, T included, get rot_diff on the first
                ' Euler angle only. E1 and J1 start at 270, so any rot_diff above 90 takes them
                ' past 360 unwrapped.
                lo_Components(kk + 0).Euler(0) = 125.26 + rot_diff
                ' Only the first angle moves. D1 keeps (45, 0) for its second and third angles.
                lo_Components(kk + 0).Euler(1) = 45
                lo_Components(kk + 0).Euler(2) = 0

                ' D2 is stored with hkl (-1,-1,2) and uvw (1,1,1).
                lo_Components(kk + 1).hkl(0) = -1
                lo_Components(kk + 1).hkl(1) = -1
                lo_Components(kk + 1).hkl(2) = 2
                lo_Components(kk + 1).uvw(0) = 1
                lo_Components(kk + 1).uvw(1) = 1
                lo_Components(kk + 1).uvw(2) = 1
                ' D1 and D2 still sum to 180 + 2r after the shift. For example, with r at 10 they
                ' are 135.26 and 64.74.
                lo_Components(kk + 1).Euler(0) = 54.74 + rot_diff
                lo_Components(kk + 1).Euler(1) = 45
                lo_Components(kk + 1).Euler(2) = 0

                lo_Components(kk + 2).hkl(0) = 0
                lo_Components(kk + 2).hkl(1) = 1
                lo_Components(kk + 2).hkl(2) = -1
                lo_Components(kk + 2).uvw(0) = 1
                lo_Components(kk + 2).uvw(1) = 1
                lo_Components(kk + 2).uvw(2) = 1
                ' E1 is stored as (270 + rot_diff, 35.26, 45).
                lo_Components(kk + 2).Euler(0) = 270 + rot_diff
                lo_Components(kk + 2).Euler(1) = 35.26
                lo_Components(kk + 2).Euler(2) = 45

                lo_Components(kk + 3).hkl(0) = 0
                lo_Components(kk + 3).hkl(1) = -1
                lo_Components(kk + 3).hkl(2) = 1
                lo_Components(kk + 3).uvw(0) = 1
                lo_Components(kk + 3).uvw(1) = 1
                lo_Components(kk + 3).uvw(2) = 1
                ' E2 stays 180 below E1 for any rot_diff.
                lo_Components(kk + 3).Euler(0) = 90 + rot_diff
                lo_Components(kk + 3).Euler(1) = 35.26
                lo_Components(kk + 3).Euler(2) = 45

                lo_Components(kk + 4).hkl(0) = 1
                lo_Components(kk + 4).hkl(1) = 1
                lo_Components(kk + 4).hkl(2) = 0
                lo_Components(kk + 4).uvw(0) = 0
                lo_Components(kk + 4).uvw(1) = 0
                lo_Components(kk + 4).uvw(2) = 1
                ' F's first angle becomes 180 + rot_diff, for example 190 with r at 10.
                lo_Components(kk + 4).Euler(0) = 180 + rot_diff
                lo_Components(kk + 4).Euler(1) = 45
                lo_Components(kk + 4).Euler(2) = 0

                lo_Components(kk + 5).hkl(0) = 0
                lo_Components(kk + 5).hkl(1) = -1
                lo_Components(kk + 5).hkl(2) = 1
                lo_Components(kk + 5).uvw(0) = -2
                lo_Components(kk + 5).uvw(1) = 1
                lo_Components(kk + 5).uvw(2) = 1
                ' J1 is stored as (270 + rot_diff, 54.74, 45).
                lo_Components(kk + 5).Euler(0) = 270 + rot_diff
                lo_Components(kk + 5).Euler(1) = 54.74
                lo_Components(kk + 5).Euler(2) = 45

                lo_Components(kk + 6).hkl(0) = 1
                lo_Components(kk + 6).hkl(1) = -1
                lo_Components(kk + 6).hkl(2) = 0
                lo_Components(kk + 6).uvw(0) = -1
                lo_Components(kk + 6).uvw(1) = -1
                lo_Components(kk + 6).uvw(2) = 2
                ' J2 stays 180 below J1 for any rot_diff.
                lo_Components(kk + 6).Euler(0) = 90 + rot_diff
                lo_Components(kk + 6).Euler(1) = 54.74
                lo_Components(kk + 6).Euler(2) = 45

                ' T keeps the large Miller indices of the sheared case.
                lo_Components(kk + 7).hkl(0) = 15
                lo_Components(kk + 7).hkl(1) = 5
                lo_Components(kk + 7).hkl(2) = 36
                lo_Components(kk + 7).uvw(0) = 9
                lo_Components(kk + 7).uvw(1) = -10
                lo_Components(kk + 7).uvw(2) = 10
                ' With r at 10, T's first angle becomes 56.5, while 55.3 and 17.1 stay fixed.
                lo_Components(kk + 7).Euler(0) = 46.5 + rot_diff
                lo_Components(kk + 7).Euler(1) = 55.3
                lo_Components(kk + 7).Euler(2) = 17.1
                ' The same set number as the sheared bcc preset.
                refsyslink(2)
            ' ECAE hcp adds the six fibres of Sheared hcp, with both bounds of index 0 shifted by
            ' rot_diff.
            Case "ECAE hcp" 'HCP
                kk = nbcomp
                nbcomp = nbcomp + 6
                Dim mm As Texture_Component
                For ii = kk To nbcomp - 1
                    mm = New Texture_Component
                    mm.Couleur = Btn_color.BackColor
                    ' As in the sheared hcp case, these are fibres, so only min and max are filled
                    ' below.
                    mm.Fibre = True
                    mm.Miller_Fibre = False
                    mm.Num_Phase = NUDPhase.Value
                    mm.Spread = NUD_Spread.Value
                    mm.Checked = True
                    mm.Component_Sample_Symmetry = CB_SampleSymIdeal.SelectedItem
                    lo_Components.Add(mm)
                Next

                ' These are the same six names as the sheared hcp set.
                lo_Components(kk + 0).Nom = "Bf"
                lo_Components(kk + 1).Nom = "Pf"
                lo_Components(kk + 2).Nom = "Y1"
                lo_Components(kk + 3).Nom = "Y2"
                lo_Components(kk + 4).Nom = "C1"
                lo_Components(kk + 5).Nom = "C2"
                lo_Components(kk + 0).Symbole = CB_Symbol.Items(0)
                lo_Components(kk + 1).Symbole = CB_Symbol.Items(1)
                lo_Components(kk + 2).Symbole = CB_Symbol.Items(2)
                lo_Components(kk + 3).Symbole = CB_Symbol.Items(3)
                lo_Components(kk + 4).Symbole = CB_Symbol.Items(4)
                lo_Components(kk + 5).Symbole = CB_Symbol.Items(5)

                ' Both min(0) and max(0) get the same rot_diff, so the fixed index stays fixed.
                ' For example, C1 with rot_diff 10 becomes 70 to 70, while index 2 still sweeps 0
                ' to 180.
                lo_Components(kk + 0).min(0) = 0 + rot_diff
                lo_Components(kk + 0).max(0) = 0 + rot_diff
                ' Index 1 and index 2 keep the sheared values. Only index 0 is shifted.
                lo_Components(kk + 0).min(1) = 90
                lo_Components(kk + 0).max(1) = 90
                lo_Components(kk + 0).min(2) = 0
                lo_Components(kk + 0).max(2) = 180
                ' Pf's sweep on index 1, from 0 to 180, is not shifted by rot_diff.
                lo_Components(kk + 1).min(0) = 0 + rot_diff
                lo_Components(kk + 1).max(0) = 0 + rot_diff
                ' Pf's index 1 runs from 0 to 180, unchanged from the sheared case.
                lo_Components(kk + 1).min(1) = 0
                lo_Components(kk + 1).max(1) = 180
                lo_Components(kk + 1).min(2) = 30
                lo_Components(kk + 1).max(2) = 30
                ' Y1 is Bf with the fixed index 1 set to 30, and index 0 shifted the same way.
                lo_Components(kk + 2).min(0) = 0 + rot_diff
                lo_Components(kk + 2).max(0) = 0 + rot_diff
                lo_Components(kk + 2).min(1) = 30
                lo_Components(kk + 2).max(1) = 30
                lo_Components(kk + 2).min(2) = 0
                lo_Components(kk + 2).max(2) = 180
                ' Y2 keeps the negative index 1 of the sheared case while index 0 moves with
                ' rot_diff.
                lo_Components(kk + 3).min(0) = 0 + rot_diff
                lo_Components(kk + 3).max(0) = 0 + rot_diff
                lo_Components(kk + 3).min(1) = -30
                lo_Components(kk + 3).max(1) = -30
                lo_Components(kk + 3).min(2) = 0
                lo_Components(kk + 3).max(2) = 180
                ' C1's fixed index 0 is 60 + rot_diff.
                lo_Components(kk + 4).min(0) = 60 + rot_diff
                lo_Components(kk + 4).max(0) = 60 + rot_diff
                lo_Components(kk + 4).min(1) = 90
                lo_Components(kk + 4).max(1) = 90
                lo_Components(kk + 4).min(2) = 0
                lo_Components(kk + 4).max(2) = 180
                ' C2's index 0 becomes 120 + rot_diff, for example 130 with r at 10. It stays 60
                ' above C1.
                lo_Components(kk + 5).min(0) = 120 + rot_diff
                lo_Components(kk + 5).max(0) = 120 + rot_diff
                lo_Components(kk + 5).min(1) = 90
                lo_Components(kk + 5).max(1) = 90
                lo_Components(kk + 5).min(2) = 0
                lo_Components(kk + 5).max(2) = 180
                ' The same set number as the sheared hcp preset.
                refsyslink(3)
            ' The asymmetric rolling set is the largest preset, with twelve components.
            Case "Rolled/Asym.Roll fcc"   'FCC
                ' As in Rolled fcc, the sample symmetry is forced to item 4 before the components
                ' copy it.
                CB_SampleSymIdeal.SelectedItem = CB_SampleSymIdeal.Items(4)
                ' kk is read after the forced symmetry change and equals the old count.
                kk = nbcomp
                ' Raised by twelve to match the twelve blocks, kk + 0 to kk + 11.
                nbcomp = nbcomp + 12
                Dim mm As Texture_Component
                For ii = kk To nbcomp - 1
                    mm = New Texture_Component
                    mm.Couleur = Btn_color.BackColor
                    mm.Fibre = False
                    mm.Miller_Fibre = False
                    mm.Num_Phase = NUDPhase.Value
                    mm.Spread = NUD_Spread.Value
                    mm.Checked = True
                    mm.Component_Sample_Symmetry = CB_SampleSymIdeal.SelectedItem
                    lo_Components.Add(mm)
                Next
                ' Several of these names also appear in the rolled fcc, sheet anisotropy and
                ' sheared bcc sets.
                lo_Components(kk + 0).Nom = "Cu"
                lo_Components(kk + 1).Nom = "S"
                lo_Components(kk + 2).Nom = "Bs"
                lo_Components(kk + 3).Nom = "Di"
                lo_Components(kk + 4).Nom = "Rc"
                lo_Components(kk + 5).Nom = "E"
                lo_Components(kk + 6).Nom = "F"
                lo_Components(kk + 7).Nom = "Cb"
                lo_Components(kk + 8).Nom = "Gs"
                lo_Components(kk + 9).Nom = "R"
                lo_Components(kk + 10).Nom = "P"
                lo_Components(kk + 11).Nom = "Q"

                ' This preset needs twelve items in CB_Symbol. Items(8) to Items(11) are used by
                ' no other case.
                lo_Components(kk + 0).Symbole = CB_Symbol.Items(0)
                ' Twelve symbols, Items(0) to Items(11), are used here.
                lo_Components(kk + 1).Symbole = CB_Symbol.Items(1)
                lo_Components(kk + 2).Symbole = CB_Symbol.Items(2)
                lo_Components(kk + 3).Symbole = CB_Symbol.Items(3)
                lo_Components(kk + 4).Symbole = CB_Symbol.Items(4)
                lo_Components(kk + 5).Symbole = CB_Symbol.Items(5)
                lo_Components(kk + 6).Symbole = CB_Symbol.Items(6)
                lo_Components(kk + 7).Symbole = CB_Symbol.Items(7)
                lo_Components(kk + 8).Symbole = CB_Symbol.Items(8)
                lo_Components(kk + 9).Symbole = CB_Symbol.Items(9)
                lo_Components(kk + 10).Symbole = CB_Symbol.Items(10)
                lo_Components(kk + 11).Symbole = CB_Symbol.Items(11)


                ' This Cu uses (1,1,2) and (1,1,1), with signs that differ from the Cu of the
                ' rolled fcc and sheet sets.
                lo_Components(kk + 0).hkl(0) = 1
                lo_Components(kk + 0).hkl(1) = 1
                lo_Components(kk + 0).hkl(2) = 2
                lo_Components(kk + 0).uvw(0) = 1
                lo_Components(kk + 0).uvw(1) = 1
                lo_Components(kk + 0).uvw(2) = 1
                ' The angles here are rounded, 35 rather than 35.26, unlike the rolled fcc Cu.
                lo_Components(kk + 0).Euler(0) = 90
                lo_Components(kk + 0).Euler(1) = 35
                lo_Components(kk + 0).Euler(2) = 45

                ' S is stored with hkl (1,2,3) and uvw (6,3,4).
                lo_Components(kk + 1).hkl(0) = 1
                lo_Components(kk + 1).hkl(1) = 2
                lo_Components(kk + 1).hkl(2) = 3
                lo_Components(kk + 1).uvw(0) = 6
                lo_Components(kk + 1).uvw(1) = 3
                lo_Components(kk + 1).uvw(2) = 4
                ' S is (59, 34, 65), a single component, where the rolled fcc set splits S into
                ' S1, S2 and S3.
                lo_Components(kk + 1).Euler(0) = 59
                lo_Components(kk + 1).Euler(1) = 34
                lo_Components(kk + 1).Euler(2) = 65

                ' Bs is stored with hkl (0,1,1) and uvw (2,1,1).
                lo_Components(kk + 2).hkl(0) = 0
                lo_Components(kk + 2).hkl(1) = 1
                lo_Components(kk + 2).hkl(2) = 1
                lo_Components(kk + 2).uvw(0) = 2
                lo_Components(kk + 2).uvw(1) = 1
                lo_Components(kk + 2).uvw(2) = 1
                ' This Bs has the same angles as the rolled fcc Bs, (35.26, 45, 90), but its hkl
                ' and uvw are (0,1,1) and (2,1,1) rather than (-1,0,1) and (-1,-2,-1).
                lo_Components(kk + 2).Euler(0) = 35.26
                lo_Components(kk + 2).Euler(1) = 45
                lo_Components(kk + 2).Euler(2) = 90

                ' Di's hkl (4,4,11) and uvw (11,11,8) carry the same numbers as the rolled fcc D,
                ' with different signs.
                lo_Components(kk + 3).hkl(0) = 4
                lo_Components(kk + 3).hkl(1) = 4
                lo_Components(kk + 3).hkl(2) = 11
                lo_Components(kk + 3).uvw(0) = 11
                lo_Components(kk + 3).uvw(1) = 11
                lo_Components(kk + 3).uvw(2) = 8
                ' Di's second angle is a rounded 27, where the rolled fcc D uses 27.27.
                lo_Components(kk + 3).Euler(0) = 90
                lo_Components(kk + 3).Euler(1) = 27
                lo_Components(kk + 3).Euler(2) = 45

                ' Rc is stored with hkl (0,0,1) and uvw (1,1,0).
                lo_Components(kk + 4).hkl(0) = 0
                lo_Components(kk + 4).hkl(1) = 0
                lo_Components(kk + 4).hkl(2) = 1
                lo_Components(kk + 4).uvw(0) = 1
                lo_Components(kk + 4).uvw(1) = 1
                lo_Components(kk + 4).uvw(2) = 0
                ' Rc at (0, 0, 45) has the same angles as the Rc of the sheet anisotropy set.
                lo_Components(kk + 4).Euler(0) = 0
                lo_Components(kk + 4).Euler(1) = 0
                lo_Components(kk + 4).Euler(2) = 45

                ' E has hkl (1,1,1) and uvw (1,1,0).
                lo_Components(kk + 5).hkl(0) = 1
                lo_Components(kk + 5).hkl(1) = 1
                lo_Components(kk + 5).hkl(2) = 1
                lo_Components(kk + 5).uvw(0) = 1
                lo_Components(kk + 5).uvw(1) = 1
                lo_Components(kk + 5).uvw(2) = 0
                ' E and F share 54.7 and 45 for the last two angles. Their first angles are 60 and
                ' 90.
                lo_Components(kk + 5).Euler(0) = 60
                lo_Components(kk + 5).Euler(1) = 54.7
                lo_Components(kk + 5).Euler(2) = 45

                ' F has the same Miller indices as the rolled bcc g1, (1,1,1) and (1,1,2).
                lo_Components(kk + 6).hkl(0) = 1
                lo_Components(kk + 6).hkl(1) = 1
                lo_Components(kk + 6).hkl(2) = 1
                lo_Components(kk + 6).uvw(0) = 1
                lo_Components(kk + 6).uvw(1) = 1
                lo_Components(kk + 6).uvw(2) = 2
                ' F's second angle is 54.7 here, where the rolled bcc g1 stores 55.
                lo_Components(kk + 6).Euler(0) = 90
                lo_Components(kk + 6).Euler(1) = 54.7
                lo_Components(kk + 6).Euler(2) = 45

                ' Cb is stored with hkl (0,0,1) and uvw (1,0,0).
                lo_Components(kk + 7).hkl(0) = 0
                lo_Components(kk + 7).hkl(1) = 0
                lo_Components(kk + 7).hkl(2) = 1
                lo_Components(kk + 7).uvw(0) = 1
                lo_Components(kk + 7).uvw(1) = 0
                lo_Components(kk + 7).uvw(2) = 0
                ' This Cb's angles are all 0, while the rolled fcc Cb is stored as (0, 0, 90).
                lo_Components(kk + 7).Euler(0) = 0
                lo_Components(kk + 7).Euler(1) = 0
                lo_Components(kk + 7).Euler(2) = 0

                ' Gs is stored with hkl (1,1,0) and uvw (0,0,1).
                lo_Components(kk + 8).hkl(0) = 1
                lo_Components(kk + 8).hkl(1) = 1
                lo_Components(kk + 8).hkl(2) = 0
                lo_Components(kk + 8).uvw(0) = 0
                lo_Components(kk + 8).uvw(1) = 0
                lo_Components(kk + 8).uvw(2) = 1
                ' This Gs is (0, 45, 0), while the rolled fcc Gs is (0, 45, 90).
                lo_Components(kk + 8).Euler(0) = 0
                lo_Components(kk + 8).Euler(1) = 45
                lo_Components(kk + 8).Euler(2) = 0

                ' R is stored with hkl (1,2,4) and uvw (2,1,1).
                lo_Components(kk + 9).hkl(0) = 1
                lo_Components(kk + 9).hkl(1) = 2
                lo_Components(kk + 9).hkl(2) = 4
                lo_Components(kk + 9).uvw(0) = 2
                lo_Components(kk + 9).uvw(1) = 1
                lo_Components(kk + 9).uvw(2) = 1
                ' R's angles are (53, 36, 60).
                lo_Components(kk + 9).Euler(0) = 53
                lo_Components(kk + 9).Euler(1) = 36
                lo_Components(kk + 9).Euler(2) = 60


                ' P is stored with hkl (0,1,1) and uvw (1,1,2).
                lo_Components(kk + 10).hkl(0) = 0
                lo_Components(kk + 10).hkl(1) = 1
                lo_Components(kk + 10).hkl(2) = 1
                lo_Components(kk + 10).uvw(0) = 1
                lo_Components(kk + 10).uvw(1) = 1
                lo_Components(kk + 10).uvw(2) = 2
                ' P's angles are (65, 45, 0).
                lo_Components(kk + 10).Euler(0) = 65
                lo_Components(kk + 10).Euler(1) = 45
                lo_Components(kk + 10).Euler(2) = 0

                ' Q is stored with hkl (0,1,3) and uvw (2,3,1).
                lo_Components(kk + 11).hkl(0) = 0
                lo_Components(kk + 11).hkl(1) = 1
                lo_Components(kk + 11).hkl(2) = 3
                lo_Components(kk + 11).uvw(0) = 2
                lo_Components(kk + 11).uvw(1) = 3
                lo_Components(kk + 11).uvw(2) = 1
                ' Q is (58, 18, 0). Together with Cb, Gs and P, it is one of the four components
                ' here whose third angle is 0.
                lo_Components(kk + 11).Euler(0) = 58
                lo_Components(kk + 11).Euler(1) = 18
                lo_Components(kk + 11).Euler(2) = 0

                ' The set number 8 belongs to this preset alone.
                refsyslink(8)
            ' The sheet anisotropy set adds nine components and reads CB_Symbol.Items(8), so that
            ' combo must hold at least nine items.
            Case "Sheet anisotropy"
                ' As in Rolled fcc, the sample symmetry is forced to item 4 before the components
                ' copy it.
                CB_SampleSymIdeal.SelectedItem = CB_SampleSymIdeal.Items(4)
                ' kk is read after the forced symmetry change and equals the old count.
                kk = nbcomp
                ' Raised by nine to match the nine blocks, kk + 0 to kk + 8.
                nbcomp = nbcomp + 9
                Dim mm As Texture_Component
                For ii = kk To nbcomp - 1
                    mm = New Texture_Component
                    mm.Couleur = Btn_color.BackColor
                    mm.Fibre = False
                    mm.Miller_Fibre = False
                    mm.Num_Phase = NUDPhase.Value
                    mm.Spread = NUD_Spread.Value
                    mm.Checked = True
                    mm.Component_Sample_Symmetry = CB_SampleSymIdeal.SelectedItem
                    lo_Components.Add(mm)
                Next
                ' Cb, Gs, Cu and Bs repeat names from the rolled fcc set.
                lo_Components(kk + 0).Nom = "Cb"
                lo_Components(kk + 1).Nom = "Gs"
                lo_Components(kk + 2).Nom = "Cu"
                lo_Components(kk + 3).Nom = "Bs"
                lo_Components(kk + 4).Nom = "E"
                lo_Components(kk + 5).Nom = "F"
                lo_Components(kk + 6).Nom = "A"
                lo_Components(kk + 7).Nom = "A*"
                lo_Components(kk + 8).Nom = "Rc"

                ' Nine symbols, Items(0) to Items(8), are used.
                lo_Components(kk + 0).Symbole = CB_Symbol.Items(0)
                lo_Components(kk + 1).Symbole = CB_Symbol.Items(1)
                lo_Components(kk + 2).Symbole = CB_Symbol.Items(2)
                lo_Components(kk + 3).Symbole = CB_Symbol.Items(3)
                lo_Components(kk + 4).Symbole = CB_Symbol.Items(4)
                lo_Components(kk + 5).Symbole = CB_Symbol.Items(5)
                lo_Components(kk + 6).Symbole = CB_Symbol.Items(6)
                lo_Components(kk + 7).Symbole = CB_Symbol.Items(7)
                lo_Components(kk + 8).Symbole = CB_Symbol.Items(8)

                ' Cb is identical to the rolled fcc Cb in hkl, uvw and angles.
                lo_Components(kk + 0).hkl(0) = -1
                lo_Components(kk + 0).hkl(1) = 0
                lo_Components(kk + 0).hkl(2) = 0
                lo_Components(kk + 0).uvw(0) = 0
                lo_Components(kk + 0).uvw(1) = -1
                lo_Components(kk + 0).uvw(2) = 0
                ' Cb's angles are (0, 0, 90).
                lo_Components(kk + 0).Euler(0) = 0
                lo_Components(kk + 0).Euler(1) = 0
                lo_Components(kk + 0).Euler(2) = 90

                ' Gs is identical to the rolled fcc Gs.
                lo_Components(kk + 1).hkl(0) = -1
                lo_Components(kk + 1).hkl(1) = 0
                lo_Components(kk + 1).hkl(2) = 1
                lo_Components(kk + 1).uvw(0) = 0
                lo_Components(kk + 1).uvw(1) = -1
                lo_Components(kk + 1).uvw(2) = 0
                ' Gs's angles are (0, 45, 90).
                lo_Components(kk + 1).Euler(0) = 0
                lo_Components(kk + 1).Euler(1) = 45
                lo_Components(kk + 1).Euler(2) = 90

                ' Cu is identical to the rolled fcc Cu, (-1,1,2) and (-1,-1,1) at (90, 35.26, 45).
                lo_Components(kk + 2).hkl(0) = -1
                lo_Components(kk + 2).hkl(1) = 1
                lo_Components(kk + 2).hkl(2) = 2
                lo_Components(kk + 2).uvw(0) = -1
                lo_Components(kk + 2).uvw(1) = -1
                lo_Components(kk + 2).uvw(2) = 1
                ' Cu's angles are (90, 35.26, 45).
                lo_Components(kk + 2).Euler(0) = 90
                lo_Components(kk + 2).Euler(1) = 35.26
                lo_Components(kk + 2).Euler(2) = 45

                ' Bs is identical to the rolled fcc Bs.
                lo_Components(kk + 3).hkl(0) = -1
                lo_Components(kk + 3).hkl(1) = 0
                lo_Components(kk + 3).hkl(2) = 1
                lo_Components(kk + 3).uvw(0) = -1
                lo_Components(kk + 3).uvw(1) = -2
                lo_Components(kk + 3).uvw(2) = -1
                ' Bs's angles are (35.26, 45, 90).
                lo_Components(kk + 3).Euler(0) = 35.26
                lo_Components(kk + 3).Euler(1) = 45
                lo_Components(kk + 3).Euler(2) = 90

                ' E gets only Euler angles. Its hkl and uvw keep whatever values a new
                ' Texture_Component starts with.
                lo_Components(kk + 4).Euler(0) = 60
                lo_Components(kk + 4).Euler(1) = 54.7
                lo_Components(kk + 4).Euler(2) = 26.6

                ' F is identical to the sheared bcc F: (1,1,0), (0,0,1) and (180, 45, 0).
                lo_Components(kk + 5).hkl(0) = 1
                lo_Components(kk + 5).hkl(1) = 1
                lo_Components(kk + 5).hkl(2) = 0
                lo_Components(kk + 5).uvw(0) = 0
                lo_Components(kk + 5).uvw(1) = 0
                lo_Components(kk + 5).uvw(2) = 1
                ' F's angles are (180, 45, 0).
                lo_Components(kk + 5).Euler(0) = 180
                lo_Components(kk + 5).Euler(1) = 45
                lo_Components(kk + 5).Euler(2) = 0

                ' A is stored with hkl (1,-1,-1) and uvw (1,1,0).
                lo_Components(kk + 6).hkl(0) = 1
                lo_Components(kk + 6).hkl(1) = -1
                lo_Components(kk + 6).hkl(2) = -1
                lo_Components(kk + 6).uvw(0) = 1
                lo_Components(kk + 6).uvw(1) = 1
                lo_Components(kk + 6).uvw(2) = 0
                ' A and A* share the last two angles, 54.74 and 45. Their first angles are 90 and
                ' 60.
                lo_Components(kk + 6).Euler(0) = 90
                lo_Components(kk + 6).Euler(1) = 54.74
                lo_Components(kk + 6).Euler(2) = 45

                ' A* is stored with hkl (1,1,-1) and uvw (1,1,2).
                lo_Components(kk + 7).hkl(0) = 1
                lo_Components(kk + 7).hkl(1) = 1
                lo_Components(kk + 7).hkl(2) = -1
                lo_Components(kk + 7).uvw(0) = 1
                lo_Components(kk + 7).uvw(1) = 1
                lo_Components(kk + 7).uvw(2) = 2
                ' A* is stored at (60, 54.74, 45).
                lo_Components(kk + 7).Euler(0) = 60
                lo_Components(kk + 7).Euler(1) = 54.74
                lo_Components(kk + 7).Euler(2) = 45

                ' As with E, Rc gets only Euler angles; its hkl and uvw are left unset.
                lo_Components(kk + 8).Euler(0) = 0
                ' Rc's angles are (0, 0, 45).
                lo_Components(kk + 8).Euler(1) = 0
                lo_Components(kk + 8).Euler(2) = 45

                ' Sheet anisotropy passes 7 and the asymmetric rolling set passes 8, so the two do
                ' not share a value.
                refsyslink(7)
            ' Only this branch reads components from disk, and it makes no refsyslink call.
            Case "User Defined"
                ' The filter shows only .dat files in the dialog.
                OpenFileDialog_components_xray.Filter = "dat files (*.dat)|*.dat"
                ' The dialog opens in DirName_TORVATRO.
                OpenFileDialog_components_xray.InitialDirectory = DirName_TORVATRO
                ' Cancelling the dialog leaves lo_Components and nbcomp unchanged, and only the
                ' list refresh runs.
                If OpenFileDialog_components_xray.ShowDialog() = DialogResult.OK Then
                    ' kk is set only once the user has confirmed a file.
                    kk = nbcomp
                    ' Each component read from the file gets its own new instance, in the same way
                    ' as the presets.
                    Dim newcomp As Texture_Component
                    ' A reader is opened only when the chosen path exists.
                    Dim fetemp As System.IO.StreamReader

                    ' i only counts the components read from the file.
                    Dim i As Integer
                    ' nfile holds the component count taken from the second line of the file.
                    Dim nfile As Integer
                    ' fiche holds the path of the file that is read.
                    Dim fiche As String
                    FreeFile()
                    fiche = DirName_TORVATRO + "\components.dat"
                    ' The file read is the one picked in the dialog.
                    fiche = OpenFileDialog_components_xray.FileName
                    ' Dir gives a non-empty name only when the path matches an existing file. The
                    ' message branch handles the other case.
                    If Dir(fiche) <> "" Then
                        ' The reader is opened before the Try, so a failure to open it throws
                        ' without reaching the Finally.
                        fetemp = New IO.StreamReader(fiche)
                        ' With no Catch, an exception from ReadLine, the count conversion or
                        ' Read_text propagates out after the reader is closed. The list refresh at
                        ' the end is then skipped, while components already added stay in
                        ' lo_Components and in nbcomp.
                        Try
                        ' The first line is a title shown in TB_ref. If "New type" appears
                        ' anywhere in it, the format passed to Read_text switches from "jalrotec"
                        ' to "newtype".
                        Titre_compo = fetemp.ReadLine()
                        ' Titre_compo is not declared locally, so the title stays set after this
                        ' handler returns.
                        TB_ref.Text = Titre_compo
                        ' jalrotec is the format used when the title does not contain "New type".
                        Dim type As String = "jalrotec"
                        ' InStr returns a position from 1 upward for a match and 0 for none, so
                        ' the test is true when "New type" is found anywhere in the title.
                        If InStr(Titre_compo, "New type") > 0 Then
                            type = "newtype"
                        End If
                        ' TB_ref is made visible only on this file path.
                        TB_ref.Visible = True
                        ' The second line holds the component count as its first space-separated
                        ' token; for example, "9 comps" gives 9. The string is converted to
                        ' Integer implicitly, so a non-numeric token throws before any component
                        ' is read.
                        nfile = fetemp.ReadLine().Split(" "c)(0)
                        ' The file's count is read from kk on, so file components are appended
                        ' after the existing ones, the same way presets are.
                        ' Components are read one after another from the same reader. Their order
                        ' in the file becomes their order in lo_Components.
                        For i = kk To kk + nfile - 1
                            ' Each pass makes a new component for Read_text to fill.
                            newcomp = New Texture_Component
                            ' Read_text receives the same reader each time and continues from
                            ' where the previous call stopped. Each call must therefore consume
                            ' exactly one component's lines.
                            newcomp.Read_text(fetemp, type)
                            ' The component is appended only after Read_text returns, so one that
                            ' fails partway through is not added.
                            lo_Components.Add(newcomp)
                            ' nbcomp is raised one at a time, so after a failure partway through
                            ' the loop it still matches the number of components actually added.
                            ' For example, with kk at 5 and nfile at 3, i runs from 5 to 7.
                            nbcomp = nbcomp + 1
                        Next
                        Finally
                            ' Close runs whether the loop finishes or throws.
                            fetemp.Close()
                        End Try
                    Else
                        ' Shown when the chosen path matches no existing file. Nothing is read in
                        ' that case.
                        MsgBox("No components file available.")
                        ' Only this branch sets nbcomp from lo_Components.Count. The presets add a
                        ' fixed count instead.
                        nbcomp = lo_Components.Count
                    End If
                End If
        End Select

        ' Runs after every selection, including a cancelled dialog or an unmatched item, so the
        ' view always reflects lo_Components.
        actualise_liste_composante_new(ListView1)
    End Sub
End Class
