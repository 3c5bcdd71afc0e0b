' Appends a chosen set of texture components to the form's parallel component arrays and lists
' each new row in ListView_compo_ebsd. The selection handler reads the combo box text and grows
' the PRM_comp_* arrays that set needs to the new nbcomp. It fills the new rows either from
' built-in constants plus the form's controls, or from a .dat file read through Texture_Component
' objects. One shared listing loop then runs over the rows from n to nbcomp - 1. The arrays share
' the component index in their last dimension and nbcomp is their common count, so they must grow
' before any row is written; fibre rows get their Euler angles only in that final loop, from their
' min and max bounds.
Imports System.IO

Partial Public Class Components_EBSD
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs whenever the combo box index changes, including changes made in code. Each run appends
    ''' and never replaces. Choosing the same set again after another one adds a second copy of its
    ''' rows with the same names, because nothing here checks for existing components. Per-component
    ''' data lives in the PRM_comp_* arrays and nbcomp. The list view receives one new item per
    ''' appended row, in the same order.
    ''' </summary>
    Private Sub CB_Components_SelectedIndexChanged_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CB_Components.SelectedIndexChanged

        ' n starts at the current count so that the listing loop after the Select runs from nbcomp
        ' to nbcomp - 1 and adds nothing when no case matches, or when the file dialog is
        ' cancelled.
        Dim n As Integer = nbcomp
        ' This is read once for every case, but only the ECAE sets use it, adding it to phi1 or to
        ' the phi1 bounds. With rotpole 45, A1 gets phi1 = 35.26 + 45 = 80.26.
        Dim rotpole As Single = CSng(NUD_rot_ECAE.Value)


        ' The case strings must match the combo box item text exactly, including case and spacing.
        Select Case CStr(CB_Components.SelectedItem)

            Case Is = "Sheared fcc"
                ' n must be taken before nbcomp grows. The new components occupy n to nbcomp - 1,
                ' and the listing loop after the Select uses the same n to list only them.
                n = nbcomp

                ' VB array bounds are inclusive, so every ReDim below uses nbcomp - 1. Starting
                ' from 0 components, nbcomp becomes 7 and each array gets indices 0 to 6; with 7
                ' already present it becomes 14 and the new rows are 7 to 13.
                nbcomp = nbcomp + 7
                ' ReDim Preserve can only change the last dimension of a multi-dimensional array.
                ' That is why the 2-D arrays keep the three index or angle values in the first
                ' dimension and the component index in the last.
                ReDim Preserve PRM_comp_color(nbcomp - 1)
                ReDim Preserve PRM_comp_name(nbcomp - 1)
                ReDim Preserve PRM_comp_uvw(2, nbcomp - 1)
                ReDim Preserve PRM_comp_hkl(2, nbcomp - 1)
                ReDim Preserve PRM_comp_eul(2, nbcomp - 1)
                ' New PRM_comp_fibre elements start False, so these rows are listed by indices and
                ' angles. The fibre branch of the listing loop, which reads PRM_comp_min and
                ' PRM_comp_max, is not taken for them, and this set does not grow those arrays.
                ReDim Preserve PRM_comp_fibre(nbcomp - 1)
                ' PRM_comp_milfibre is grown in every built-in set but never written here, so its
                ' new rows keep the default value of its element type.
                ReDim Preserve PRM_comp_phase(nbcomp - 1)
                ReDim Preserve prm_comp_check(nbcomp - 1)
                ReDim Preserve PRM_comp_misor(nbcomp - 1)
                ReDim Preserve PRM_comp_milfibre(nbcomp - 1)
                ReDim Preserve PRM_comp_sample_sim(nbcomp - 1)

                ' Update new comp
                For indic = n To nbcomp - 1
                    ' Colour, phase, spread and sample symmetry come from the form's controls as
                    ' they are when the set is added. They are the same for every component in the
                    ' set, and changing the controls later does not alter rows already added.
                    PRM_comp_color(indic) = Btn_color.BackColor
                    ' CInt rounds a fractional Decimal to the nearest integer, sending halves to
                    ' the even neighbour, so a phase value of 2.5 would be stored as 2.
                    PRM_comp_phase(indic) = CInt(NUDPhase.Value)
                    PRM_comp_misor(indic) = CSng(NUD_Spread.Value)
                    ' The check flag is set for every new row, which agrees with the list item
                    ' being checked in the listing loop.
                    prm_comp_check(indic) = True
                    ' CB_SampleSymIdeal must have a selection before a set is chosen. ToString on
                    ' a missing SelectedItem throws here, after the arrays have already been
                    ' grown.
                    PRM_comp_sample_sim(indic) = CB_SampleSymIdeal.SelectedItem.ToString

                Next

                ' Names, indices and angles are written at fixed offsets from n. Each offset must
                ' stay below the count added to nbcomp for this set, or the write goes past the
                ' grown arrays and throws.
                PRM_comp_name(n + 0) = "A1"
                PRM_comp_name(n + 1) = "A2"
                PRM_comp_name(n + 2) = "Ab"
                PRM_comp_name(n + 3) = "A"
                PRM_comp_name(n + 4) = "C"
                PRM_comp_name(n + 5) = "Bb"
                PRM_comp_name(n + 6) = "B"

                ' For each component, slots 0 to 2 of PRM_comp_hkl hold the plane indices and
                ' slots 0 to 2 of PRM_comp_uvw the direction indices. PRM_comp_eul holds phi1, Phi
                ' and phi2 in degrees. The listing loop prints uvw in square brackets before hkl
                ' in round brackets.
                PRM_comp_hkl(0, n + 0) = -1
                PRM_comp_hkl(1, n + 0) = -1
                PRM_comp_hkl(2, n + 0) = +1
                PRM_comp_uvw(0, n + 0) = 1
                PRM_comp_uvw(1, n + 0) = 1
                PRM_comp_uvw(2, n + 0) = 2
                ' A1 and A2 share Phi = 45 and phi2 = 0, and their phi1 values sum to 180 (35.26 +
                ' 144.74).
                PRM_comp_eul(0, n + 0) = 35.26
                PRM_comp_eul(1, n + 0) = 45
                PRM_comp_eul(2, n + 0) = 0

                PRM_comp_hkl(0, n + 1) = +1
                PRM_comp_hkl(1, n + 1) = +1
                PRM_comp_hkl(2, n + 1) = -1
                PRM_comp_uvw(0, n + 1) = 1
                PRM_comp_uvw(1, n + 1) = 1
                PRM_comp_uvw(2, n + 1) = 2
                PRM_comp_eul(0, n + 1) = 144.74
                PRM_comp_eul(1, n + 1) = 45
                PRM_comp_eul(2, n + 1) = 0

                PRM_comp_hkl(0, n + 2) = -1
                PRM_comp_hkl(1, n + 2) = +1
                PRM_comp_hkl(2, n + 2) = +1
                PRM_comp_uvw(0, n + 2) = -1
                PRM_comp_uvw(1, n + 2) = -1
                PRM_comp_uvw(2, n + 2) = 0
                PRM_comp_eul(0, n + 2) = 180
                PRM_comp_eul(1, n + 2) = 35.26
                PRM_comp_eul(2, n + 2) = 45

                PRM_comp_hkl(0, n + 3) = +1
                PRM_comp_hkl(1, n + 3) = -1
                PRM_comp_hkl(2, n + 3) = -1
                PRM_comp_uvw(0, n + 3) = 1
                PRM_comp_uvw(1, n + 3) = 1
                PRM_comp_uvw(2, n + 3) = 0
                ' A and Ab share Phi = 35.26 and phi2 = 45 and differ only by 180 in phi1.
                PRM_comp_eul(0, n + 3) = 0
                PRM_comp_eul(1, n + 3) = 35.26
                PRM_comp_eul(2, n + 3) = 45

                PRM_comp_hkl(0, n + 4) = +1
                PRM_comp_hkl(1, n + 4) = +0
                PRM_comp_hkl(2, n + 4) = +0
                PRM_comp_uvw(0, n + 4) = 1
                PRM_comp_uvw(1, n + 4) = 1
                PRM_comp_uvw(2, n + 4) = 0
                ' C sits midway between A1 and A2 in phi1: (35.26 + 144.74) / 2 = 90, with the
                ' same Phi = 45 and phi2 = 0.
                PRM_comp_eul(0, n + 4) = 90
                PRM_comp_eul(1, n + 4) = 45
                PRM_comp_eul(2, n + 4) = 0

                PRM_comp_hkl(0, n + 5) = +1
                PRM_comp_hkl(1, n + 5) = -1
                PRM_comp_hkl(2, n + 5) = -2
                PRM_comp_uvw(0, n + 5) = -1
                PRM_comp_uvw(1, n + 5) = -1
                PRM_comp_uvw(2, n + 5) = 0
                ' Bb and B share Phi = 54.74 and phi2 = 45 and differ only by 180 in phi1, the
                ' same pairing as Ab and A.
                PRM_comp_eul(0, n + 5) = 180
                PRM_comp_eul(1, n + 5) = 54.74
                PRM_comp_eul(2, n + 5) = 45

                PRM_comp_hkl(0, n + 6) = -1
                PRM_comp_hkl(1, n + 6) = +1
                PRM_comp_hkl(2, n + 6) = +2
                PRM_comp_uvw(0, n + 6) = 1
                PRM_comp_uvw(1, n + 6) = 1
                PRM_comp_uvw(2, n + 6) = 0
                PRM_comp_eul(0, n + 6) = 0
                PRM_comp_eul(1, n + 6) = 54.74
                PRM_comp_eul(2, n + 6) = 45

                ' The sheared and ECAE sets of the same structure pass the same value here: 1 for
                ' fcc, 2 for bcc, 3 for hcp. The rolled sets use 4 to 6.
                refsyslink(1)

            ' Adds eight bcc components. It grows PRM_comp_max and PRM_comp_min as well, although
            ' no row of this set is marked as a fibre and no value is written to those new rows
            ' here.
            Case Is = "Sheared bcc"

                n = nbcomp

                ' With 7 components already present, the new rows are 7 to 14 and nbcomp becomes
                ' 15.
                nbcomp = nbcomp + 8
                ReDim Preserve PRM_comp_color(nbcomp - 1)
                ReDim Preserve PRM_comp_name(nbcomp - 1)

                ReDim Preserve PRM_comp_uvw(2, nbcomp - 1)
                ReDim Preserve PRM_comp_hkl(2, nbcomp - 1)
                ReDim Preserve PRM_comp_eul(2, nbcomp - 1)
                ' ReDim Preserve keeps the existing min and max bounds of earlier rows, including
                ' any fibre rows added before, so their display in a later listing is not
                ' disturbed.
                ReDim Preserve PRM_comp_max(2, nbcomp - 1)
                ReDim Preserve PRM_comp_min(2, nbcomp - 1)


                ReDim Preserve PRM_comp_fibre(nbcomp - 1)
                ReDim Preserve PRM_comp_phase(nbcomp - 1)
                ReDim Preserve prm_comp_check(nbcomp - 1)
                ReDim Preserve PRM_comp_misor(nbcomp - 1)
                ReDim Preserve PRM_comp_milfibre(nbcomp - 1)
                ReDim Preserve PRM_comp_sample_sim(nbcomp - 1)
                'Update new comp
                For indic = n To nbcomp - 1
                    PRM_comp_color(indic) = Btn_color.BackColor
                    PRM_comp_phase(indic) = CInt(NUDPhase.Value)
                    PRM_comp_misor(indic) = CSng(NUD_Spread.Value)
                    prm_comp_check(indic) = True
                    PRM_comp_sample_sim(indic) = CB_SampleSymIdeal.SelectedItem.ToString
                Next
                PRM_comp_name(n + 0) = "D1"
                PRM_comp_name(n + 1) = "D2"
                PRM_comp_name(n + 2) = "E1"
                PRM_comp_name(n + 3) = "E2"
                PRM_comp_name(n + 4) = "F"
                PRM_comp_name(n + 5) = "J1"
                PRM_comp_name(n + 6) = "J2"
                PRM_comp_name(n + 7) = "T"
                PRM_comp_hkl(0, n + 0) = +1
                PRM_comp_hkl(1, n + 0) = +1
                PRM_comp_hkl(2, n + 0) = -2
                PRM_comp_uvw(0, n + 0) = 1
                PRM_comp_uvw(1, n + 0) = 1
                PRM_comp_uvw(2, n + 0) = 1
                ' D1 and D2 pair the same way: 125.26 + 54.74 = 180, with Phi = 45 and phi2 = 0
                ' for both.
                PRM_comp_eul(0, n + 0) = 125.26
                PRM_comp_eul(1, n + 0) = 45
                PRM_comp_eul(2, n + 0) = 0

                PRM_comp_hkl(0, n + 1) = -1
                PRM_comp_hkl(1, n + 1) = -1
                PRM_comp_hkl(2, n + 1) = +2
                PRM_comp_uvw(0, n + 1) = 1
                PRM_comp_uvw(1, n + 1) = 1
                PRM_comp_uvw(2, n + 1) = 1
                PRM_comp_eul(0, n + 1) = 54.74
                PRM_comp_eul(1, n + 1) = 45
                PRM_comp_eul(2, n + 1) = 0

                PRM_comp_hkl(0, n + 2) = +0
                PRM_comp_hkl(1, n + 2) = +1
                PRM_comp_hkl(2, n + 2) = -1
                PRM_comp_uvw(0, n + 2) = 1
                PRM_comp_uvw(1, n + 2) = 1
                PRM_comp_uvw(2, n + 2) = 1
                ' E1 and E2 differ only in phi1, 270 against 90, with Phi = 35.26 and phi2 = 45.
                PRM_comp_eul(0, n + 2) = 270
                PRM_comp_eul(1, n + 2) = 35.26
                PRM_comp_eul(2, n + 2) = 45

                PRM_comp_hkl(0, n + 3) = +0
                PRM_comp_hkl(1, n + 3) = -1
                PRM_comp_hkl(2, n + 3) = +1
                PRM_comp_uvw(0, n + 3) = 1
                PRM_comp_uvw(1, n + 3) = 1
                PRM_comp_uvw(2, n + 3) = 1
                PRM_comp_eul(0, n + 3) = 90
                PRM_comp_eul(1, n + 3) = 35.26
                PRM_comp_eul(2, n + 3) = 45

                PRM_comp_hkl(0, n + 4) = +1
                PRM_comp_hkl(1, n + 4) = +1
                PRM_comp_hkl(2, n + 4) = +0
                PRM_comp_uvw(0, n + 4) = 0
                PRM_comp_uvw(1, n + 4) = 0
                PRM_comp_uvw(2, n + 4) = 1
                ' F keeps Phi = 45 and phi2 = 0 like D1 and D2, but with phi1 = 180.
                PRM_comp_eul(0, n + 4) = 180
                PRM_comp_eul(1, n + 4) = 45
                PRM_comp_eul(2, n + 4) = 0

                PRM_comp_hkl(0, n + 5) = +0
                PRM_comp_hkl(1, n + 5) = -1
                PRM_comp_hkl(2, n + 5) = +1
                PRM_comp_uvw(0, n + 5) = -2
                PRM_comp_uvw(1, n + 5) = 1
                PRM_comp_uvw(2, n + 5) = 1
                ' J1 and J2 pair like E1 and E2: phi1 270 against 90, with Phi = 54.74 and phi2 =
                ' 45 for both.
                PRM_comp_eul(0, n + 5) = 270
                PRM_comp_eul(1, n + 5) = 54.74
                PRM_comp_eul(2, n + 5) = 45

                PRM_comp_hkl(0, n + 6) = +1
                PRM_comp_hkl(1, n + 6) = -1
                PRM_comp_hkl(2, n + 6) = +0
                PRM_comp_uvw(0, n + 6) = -1
                PRM_comp_uvw(1, n + 6) = -1
                PRM_comp_uvw(2, n + 6) = 2
                PRM_comp_eul(0, n + 6) = 90
                PRM_comp_eul(1, n + 6) = 54.74
                PRM_comp_eul(2, n + 6) = 45


                ' T's indices and angles are stored as written, not reduced or normalised. The
                ' listing shows it as "T: [9 -10 10](15 5 36) (46.5, 55.3, 17.1)" followed by
                ' spread, phase and sample symmetry.
                PRM_comp_hkl(0, n + 7) = +15
                PRM_comp_hkl(1, n + 7) = +5
                PRM_comp_hkl(2, n + 7) = +36
                PRM_comp_uvw(0, n + 7) = +9
                PRM_comp_uvw(1, n + 7) = -10
                PRM_comp_uvw(2, n + 7) = +10
                PRM_comp_eul(0, n + 7) = +46.5
                PRM_comp_eul(1, n + 7) = +55.3
                PRM_comp_eul(2, n + 7) = +17.1

                refsyslink(2)

            ' Adds six hcp fibre components. Only their min and max bounds are filled, and
            ' PRM_comp_hkl and PRM_comp_uvw are grown but left unwritten for these rows.
            Case Is = "Sheared hcp"

                n = nbcomp

                nbcomp = nbcomp + 6
                ReDim Preserve PRM_comp_color(nbcomp - 1)
                ReDim Preserve PRM_comp_name(nbcomp - 1)
                ReDim Preserve PRM_comp_uvw(2, nbcomp - 1)
                ReDim Preserve PRM_comp_hkl(2, nbcomp - 1)
                ReDim Preserve PRM_comp_eul(2, nbcomp - 1)
                ' The min and max arrays must reach the new rows here, because the listing loop
                ' reads them for every fibre row.
                ReDim Preserve PRM_comp_max(2, nbcomp - 1)
                ReDim Preserve PRM_comp_min(2, nbcomp - 1)

                ReDim Preserve PRM_comp_fibre(nbcomp - 1)
                ReDim Preserve PRM_comp_phase(nbcomp - 1)
                ReDim Preserve prm_comp_check(nbcomp - 1)
                ReDim Preserve PRM_comp_misor(nbcomp - 1)
                ReDim Preserve PRM_comp_milfibre(nbcomp - 1)
                ReDim Preserve PRM_comp_sample_sim(nbcomp - 1)

                ' Only the hcp sets grow PRM_comp_eulmax. They are the only built-in sets marked
                ' as fibres, and the listing loop writes their max bounds there.
                ReDim Preserve PRM_comp_eulmax(2, nbcomp - 1)

                'Update new comp
                For indic = n To nbcomp - 1
                    PRM_comp_color(indic) = Btn_color.BackColor
                    ' Every hcp component is a fibre, so its Euler angles are never set directly
                    ' here. They are filled from the min and max bounds below when the rows are
                    ' listed.
                    PRM_comp_fibre(indic) = True
                    PRM_comp_phase(indic) = CInt(NUDPhase.Value)
                    PRM_comp_misor(indic) = CSng(NUD_Spread.Value)
                    prm_comp_check(indic) = True
                    PRM_comp_sample_sim(indic) = CB_SampleSymIdeal.SelectedItem.ToString
                Next


                ' Names are set after the loop just as in the other sets; the fibre flag set in
                ' the loop, not the name, decides how the row is listed.
                PRM_comp_name(n + 0) = "Bf"
                PRM_comp_name(n + 1) = "Pf"
                PRM_comp_name(n + 2) = "Y1"
                PRM_comp_name(n + 3) = "Y2"
                PRM_comp_name(n + 4) = "C1"
                PRM_comp_name(n + 5) = "C2"

                ' Each hcp fibre fixes two angles (min = max) and spans the third. Bf fixes phi1 =
                ' 0 and Phi = 90 and lets phi2 run from 0 to 180.
                PRM_comp_min(0, n + 0) = 0 'phi1 min
                PRM_comp_max(0, n + 0) = 0 'phi1max 
                PRM_comp_min(1, n + 0) = 90 'phi min  
                PRM_comp_max(1, n + 0) = 90 'phi max 
                PRM_comp_min(2, n + 0) = 0 'phi2 min
                PRM_comp_max(2, n + 0) = 180 'phi2 max 

                PRM_comp_min(0, n + 1) = 0 'phi1 min
                PRM_comp_max(0, n + 1) = 0 'phi1 max
                ' Pf is the only fibre here that spans Phi, from 0 to 180, with phi2 held at 30.
                PRM_comp_min(1, n + 1) = 0
                PRM_comp_max(1, n + 1) = 180
                PRM_comp_min(2, n + 1) = 30 'pi/6
                PRM_comp_max(2, n + 1) = 30

                ' Y1 fixes phi1 = 0 and Phi = 30 and lets phi2 run from 0 to 180, so it is listed
                ' as "Y1:  (0-0, 30-30, 0-180)".
                PRM_comp_min(0, n + 2) = 0 'phi1min
                PRM_comp_max(0, n + 2) = 0 'phi1max
                PRM_comp_min(1, n + 2) = 30 ' pi/6
                PRM_comp_max(1, n + 2) = 30 ' pi/6
                PRM_comp_min(2, n + 2) = 0
                PRM_comp_max(2, n + 2) = 180


                PRM_comp_min(0, n + 3) = 0 'phi1min
                PRM_comp_max(0, n + 3) = 0
                ' Y2 mirrors Y1 with Phi = -30 instead of 30. The value is stored as it is, not
                ' shifted into a positive range.
                PRM_comp_min(1, n + 3) = -30 'phi
                PRM_comp_max(1, n + 3) = -30 'phi
                PRM_comp_min(2, n + 3) = 0 'phi 2 min
                PRM_comp_max(2, n + 3) = 180 'phi2  max

                ' C1 and C2 differ from Bf only in phi1, 60 and 120 instead of 0.
                PRM_comp_min(0, n + 4) = 60 'phi1 min
                PRM_comp_max(0, n + 4) = 60 'phi1max
                PRM_comp_min(1, n + 4) = 90
                PRM_comp_max(1, n + 4) = 90
                PRM_comp_min(2, n + 4) = 0
                PRM_comp_max(2, n + 4) = 180

                ' C2 continues the C1 step of 60 in phi1: Bf at 0, C1 at 60, C2 at 120, all with
                ' Phi = 90 and phi2 spanning 0 to 180.
                PRM_comp_min(0, n + 5) = 120
                PRM_comp_max(0, n + 5) = 120
                PRM_comp_min(1, n + 5) = 90
                PRM_comp_max(1, n + 5) = 90
                PRM_comp_min(2, n + 5) = 0
                PRM_comp_max(2, n + 5) = 180

                ' refsyslink is called once all rows of the set are filled and before the listing
                ' loop adds them to the list view.
                refsyslink(3)

            ' Adds eight fcc components with fixed indices and angles. Like the sheared fcc set,
            ' it grows neither PRM_comp_min nor PRM_comp_max, because none of its rows is a fibre.
            Case Is = "Rolled fcc"

                ' Item 4 must be forced before the loop below so that every rolled component
                ' records that sample symmetry. The combo box must hold at least five items or
                ' Items(4) throws.
                CB_SampleSymIdeal.SelectedItem = CB_SampleSymIdeal.Items(4)

                n = nbcomp

                ' The set adds eight rows, so the offsets below run from n + 0 to n + 7.
                nbcomp = nbcomp + 8
                ReDim Preserve PRM_comp_color(nbcomp - 1)
                ReDim Preserve PRM_comp_name(nbcomp - 1)
                ReDim Preserve PRM_comp_uvw(2, nbcomp - 1)
                ReDim Preserve PRM_comp_hkl(2, nbcomp - 1)
                ReDim Preserve PRM_comp_eul(2, nbcomp - 1)

                ReDim Preserve PRM_comp_fibre(nbcomp - 1)
                ReDim Preserve PRM_comp_phase(nbcomp - 1)
                ReDim Preserve prm_comp_check(nbcomp - 1)
                ReDim Preserve PRM_comp_misor(nbcomp - 1)
                ReDim Preserve PRM_comp_milfibre(nbcomp - 1)
                ReDim Preserve PRM_comp_sample_sim(nbcomp - 1)

                'Update new comp
                For indic = n To nbcomp - 1
                    PRM_comp_color(indic) = Btn_color.BackColor
                    PRM_comp_phase(indic) = CInt(NUDPhase.Value)
                    PRM_comp_misor(indic) = CSng(NUD_Spread.Value)
                    prm_comp_check(indic) = True
                    PRM_comp_sample_sim(indic) = CB_SampleSymIdeal.SelectedItem.ToString
                Next

                PRM_comp_name(n + 0) = "Cb"
                PRM_comp_name(n + 1) = "Gs"
                PRM_comp_name(n + 2) = "Bs"
                PRM_comp_name(n + 3) = "S1"
                PRM_comp_name(n + 4) = "S2"
                PRM_comp_name(n + 5) = "S3"
                PRM_comp_name(n + 6) = "Cu"
                PRM_comp_name(n + 7) = "Ty"

                PRM_comp_hkl(0, n + 0) = -1
                PRM_comp_hkl(1, n + 0) = +0
                PRM_comp_hkl(2, n + 0) = +0
                PRM_comp_uvw(0, n + 0) = 0
                PRM_comp_uvw(1, n + 0) = -1
                PRM_comp_uvw(2, n + 0) = 0
                PRM_comp_eul(0, n + 0) = 0
                PRM_comp_eul(1, n + 0) = 0
                PRM_comp_eul(2, n + 0) = 90

                PRM_comp_hkl(0, n + 1) = -1
                PRM_comp_hkl(1, n + 1) = +0
                PRM_comp_hkl(2, n + 1) = +1
                PRM_comp_uvw(0, n + 1) = 0
                PRM_comp_uvw(1, n + 1) = -1
                PRM_comp_uvw(2, n + 1) = 0
                ' Gs differs from Cb only in Phi, 45 instead of 0; both keep phi1 = 0 and phi2 =
                ' 90.
                PRM_comp_eul(0, n + 1) = 0
                PRM_comp_eul(1, n + 1) = 45
                PRM_comp_eul(2, n + 1) = 90

                PRM_comp_hkl(0, n + 2) = -1
                PRM_comp_hkl(1, n + 2) = +0
                PRM_comp_hkl(2, n + 2) = +1
                PRM_comp_uvw(0, n + 2) = -1
                PRM_comp_uvw(1, n + 2) = -2
                PRM_comp_uvw(2, n + 2) = -1
                ' Bs differs from Gs only in phi1, 35.26 instead of 0.
                PRM_comp_eul(0, n + 2) = 35.26
                PRM_comp_eul(1, n + 2) = 45
                PRM_comp_eul(2, n + 2) = 90

                PRM_comp_hkl(0, n + 3) = -2
                PRM_comp_hkl(1, n + 3) = +1
                PRM_comp_hkl(2, n + 3) = +4
                PRM_comp_uvw(0, n + 3) = -1
                PRM_comp_uvw(1, n + 3) = -2
                PRM_comp_uvw(2, n + 3) = +1
                PRM_comp_eul(0, n + 3) = 56.79
                PRM_comp_eul(1, n + 3) = 29.21
                PRM_comp_eul(2, n + 3) = 63.43


                PRM_comp_hkl(0, n + 4) = +1
                PRM_comp_hkl(1, n + 4) = +2
                PRM_comp_hkl(2, n + 4) = +3
                PRM_comp_uvw(0, n + 4) = +4
                PRM_comp_uvw(1, n + 4) = +1
                PRM_comp_uvw(2, n + 4) = -2
                ' S2 keeps a negative phi1 of -46.91 as it is. It is not shifted into 0 to 360, so
                ' the list shows "-46.91".
                PRM_comp_eul(0, n + 4) = -46.91
                PRM_comp_eul(1, n + 4) = 36.7
                PRM_comp_eul(2, n + 4) = 26.57


                PRM_comp_hkl(0, n + 5) = -2
                PRM_comp_hkl(1, n + 5) = +1
                PRM_comp_hkl(2, n + 5) = +3
                PRM_comp_uvw(0, n + 5) = -3
                PRM_comp_uvw(1, n + 5) = -6
                PRM_comp_uvw(2, n + 5) = +4
                PRM_comp_eul(0, n + 5) = 58.98
                PRM_comp_eul(1, n + 5) = 36.7
                PRM_comp_eul(2, n + 5) = 63.43

                PRM_comp_hkl(0, n + 6) = -1
                PRM_comp_hkl(1, n + 6) = +1
                PRM_comp_hkl(2, n + 6) = +2
                PRM_comp_uvw(0, n + 6) = -1
                PRM_comp_uvw(1, n + 6) = -1
                PRM_comp_uvw(2, n + 6) = +1
                PRM_comp_eul(0, n + 6) = 90
                PRM_comp_eul(1, n + 6) = 35.26
                PRM_comp_eul(2, n + 6) = +45

                PRM_comp_hkl(0, n + 7) = -4
                PRM_comp_hkl(1, n + 7) = +4
                PRM_comp_hkl(2, n + 7) = +11
                PRM_comp_uvw(0, n + 7) = -11
                PRM_comp_uvw(1, n + 7) = -11
                PRM_comp_uvw(2, n + 7) = +8
                PRM_comp_eul(0, n + 7) = 90
                PRM_comp_eul(1, n + 7) = 27.27
                PRM_comp_eul(2, n + 7) = 45

                refsyslink(4)

            ' Adds six bcc components with fixed indices and angles, again with the sample
            ' symmetry forced to item 4 first.
            Case Is = "Rolled bcc"

                ' The forced selection remains after this handler returns. A sheared or ECAE set
                ' chosen afterwards therefore also records item 4 unless the user picks another
                ' sample symmetry first.
                CB_SampleSymIdeal.SelectedItem = CB_SampleSymIdeal.Items(4)

                n = nbcomp

                nbcomp = nbcomp + 6

                ReDim Preserve PRM_comp_color(nbcomp - 1)
                ReDim Preserve PRM_comp_name(nbcomp - 1)
                ReDim Preserve PRM_comp_uvw(2, nbcomp - 1)
                ReDim Preserve PRM_comp_hkl(2, nbcomp - 1)
                ReDim Preserve PRM_comp_eul(2, nbcomp - 1)

                ReDim Preserve PRM_comp_fibre(nbcomp - 1)
                ReDim Preserve PRM_comp_phase(nbcomp - 1)
                ReDim Preserve prm_comp_check(nbcomp - 1)
                ReDim Preserve PRM_comp_misor(nbcomp - 1)
                ' These arrays are independent of each other, so the order of the two ReDims here
                ' does not matter; each only has to reach nbcomp - 1 before the loop writes to it.
                ReDim Preserve PRM_comp_sample_sim(nbcomp - 1)
                ReDim Preserve PRM_comp_milfibre(nbcomp - 1)
                'Update new comp
                For indic = n To nbcomp - 1
                    PRM_comp_color(indic) = Btn_color.BackColor
                    PRM_comp_phase(indic) = CInt(NUDPhase.Value)
                    PRM_comp_misor(indic) = CSng(NUD_Spread.Value)
                    prm_comp_check(indic) = True
                    PRM_comp_sample_sim(indic) = CB_SampleSymIdeal.SelectedItem.ToString
                Next

                PRM_comp_name(n + 0) = "a1"
                PRM_comp_name(n + 1) = "a2"
                PRM_comp_name(n + 2) = "a3"
                PRM_comp_name(n + 3) = "g1"
                PRM_comp_name(n + 4) = "g2"
                PRM_comp_name(n + 5) = "z"

                PRM_comp_hkl(0, n + 0) = +0
                PRM_comp_hkl(1, n + 0) = +0
                PRM_comp_hkl(2, n + 0) = +1
                PRM_comp_uvw(0, n + 0) = 1
                PRM_comp_uvw(1, n + 0) = 1
                PRM_comp_uvw(2, n + 0) = 0
                PRM_comp_eul(0, n + 0) = 45
                PRM_comp_eul(1, n + 0) = 0
                PRM_comp_eul(2, n + 0) = 0

                PRM_comp_hkl(0, n + 1) = +2
                PRM_comp_hkl(1, n + 1) = +1
                PRM_comp_hkl(2, n + 1) = +1
                PRM_comp_uvw(0, n + 1) = 0
                PRM_comp_uvw(1, n + 1) = 1
                PRM_comp_uvw(2, n + 1) = 1
                PRM_comp_eul(0, n + 1) = 51
                PRM_comp_eul(1, n + 1) = 66
                PRM_comp_eul(2, n + 1) = 63

                PRM_comp_hkl(0, n + 2) = +1
                PRM_comp_hkl(1, n + 2) = +1
                PRM_comp_hkl(2, n + 2) = +1
                PRM_comp_uvw(0, n + 2) = 0
                PRM_comp_uvw(1, n + 2) = 1
                PRM_comp_uvw(2, n + 2) = 1
                ' a3 and g1 share Phi = 55 and phi2 = 45 and differ only in phi1, 60 against 90.
                PRM_comp_eul(0, n + 2) = 60
                PRM_comp_eul(1, n + 2) = 55
                PRM_comp_eul(2, n + 2) = 45

                PRM_comp_hkl(0, n + 3) = +1
                PRM_comp_hkl(1, n + 3) = +1
                PRM_comp_hkl(2, n + 3) = +1
                PRM_comp_uvw(0, n + 3) = +1
                PRM_comp_uvw(1, n + 3) = +1
                PRM_comp_uvw(2, n + 3) = +2
                PRM_comp_eul(0, n + 3) = +90
                PRM_comp_eul(1, n + 3) = +55
                PRM_comp_eul(2, n + 3) = +45

                PRM_comp_hkl(0, n + 4) = +11
                PRM_comp_hkl(1, n + 4) = +11
                PRM_comp_hkl(2, n + 4) = +8
                PRM_comp_uvw(0, n + 4) = +4
                PRM_comp_uvw(1, n + 4) = +4
                PRM_comp_uvw(2, n + 4) = +11
                ' g2 keeps phi1 = 90 and phi2 = 45 like g1 and raises Phi from 55 to 63.
                PRM_comp_eul(0, n + 4) = +90
                PRM_comp_eul(1, n + 4) = +63
                PRM_comp_eul(2, n + 4) = +45

                PRM_comp_hkl(0, n + 5) = +1
                PRM_comp_hkl(1, n + 5) = +1
                PRM_comp_hkl(2, n + 5) = +0
                PRM_comp_uvw(0, n + 5) = +1
                PRM_comp_uvw(1, n + 5) = +1
                PRM_comp_uvw(2, n + 5) = +0
                PRM_comp_eul(0, n + 5) = +0
                PRM_comp_eul(1, n + 5) = +90
                PRM_comp_eul(2, n + 5) = +45


                refsyslink(5)

            ' Adds two hcp components. Unlike the sheared and ECAE hcp sets, they are not fibres:
            ' each has explicit indices and one Euler triple, and no min or max arrays are grown.
            Case Is = "Rolled hcp"

                CB_SampleSymIdeal.SelectedItem = CB_SampleSymIdeal.Items(4)

                n = nbcomp

                ' With 10 components present, H1 goes to index 10, H2 to index 11, and nbcomp
                ' becomes 12.
                nbcomp = nbcomp + 2

                ReDim Preserve PRM_comp_color(nbcomp - 1)
                ReDim Preserve PRM_comp_name(nbcomp - 1)
                ReDim Preserve PRM_comp_uvw(2, nbcomp - 1)
                ReDim Preserve PRM_comp_hkl(2, nbcomp - 1)
                ReDim Preserve PRM_comp_eul(2, nbcomp - 1)

                ReDim Preserve PRM_comp_fibre(nbcomp - 1)
                ReDim Preserve PRM_comp_phase(nbcomp - 1)
                ReDim Preserve prm_comp_check(nbcomp - 1)
                ReDim Preserve PRM_comp_misor(nbcomp - 1)
                ReDim Preserve PRM_comp_milfibre(nbcomp - 1)
                ReDim Preserve PRM_comp_sample_sim(nbcomp - 1)
                'Update new comp
                For indic = n To nbcomp - 1
                    PRM_comp_color(indic) = Btn_color.BackColor
                    PRM_comp_phase(indic) = CInt(NUDPhase.Value)
                    PRM_comp_misor(indic) = CSng(NUD_Spread.Value)
                    prm_comp_check(indic) = True
                    PRM_comp_sample_sim(indic) = CB_SampleSymIdeal.SelectedItem.ToString
                Next

                PRM_comp_name(n + 0) = "H1"
                PRM_comp_name(n + 1) = "H2"


                ' H1 and H2 share Phi = 114; their phi1 (0 and 180) and phi2 (300 and 120) each
                ' differ by 180.
                PRM_comp_hkl(0, n + 0) = +59
                PRM_comp_hkl(1, n + 0) = +1
                PRM_comp_hkl(2, n + 0) = +75
                PRM_comp_uvw(0, n + 0) = -78
                PRM_comp_uvw(1, n + 0) = -2
                PRM_comp_uvw(2, n + 0) = +62
                PRM_comp_eul(0, n + 0) = 0
                PRM_comp_eul(1, n + 0) = 114
                PRM_comp_eul(2, n + 0) = 300

                PRM_comp_hkl(0, n + 1) = +28
                PRM_comp_hkl(1, n + 1) = +41
                PRM_comp_hkl(2, n + 1) = -63
                PRM_comp_uvw(0, n + 1) = +46
                PRM_comp_uvw(1, n + 1) = +64
                PRM_comp_uvw(2, n + 1) = 62
                PRM_comp_eul(0, n + 1) = 180
                PRM_comp_eul(1, n + 1) = 114
                PRM_comp_eul(2, n + 1) = 120

                refsyslink(6)

            ' Adds the seven sheared fcc components again, with phi1 offset by rotpole. It gets
            ' the same names, indices, Phi and phi2 as that set.
            Case Is = "ECAE fcc"

                n = nbcomp

                ' Names repeat those of the sheared fcc set, so choosing both sets gives two rows
                ' called A1 that differ only in phi1 when rotpole is not 0.
                nbcomp = nbcomp + 7
                ReDim Preserve PRM_comp_color(nbcomp - 1)
                ReDim Preserve PRM_comp_name(nbcomp - 1)
                ReDim Preserve PRM_comp_uvw(2, nbcomp - 1)
                ReDim Preserve PRM_comp_hkl(2, nbcomp - 1)
                ReDim Preserve PRM_comp_eul(2, nbcomp - 1)

                ReDim Preserve PRM_comp_fibre(nbcomp - 1)
                ReDim Preserve PRM_comp_phase(nbcomp - 1)
                ReDim Preserve prm_comp_check(nbcomp - 1)
                ReDim Preserve PRM_comp_misor(nbcomp - 1)
                ReDim Preserve PRM_comp_milfibre(nbcomp - 1)
                ReDim Preserve PRM_comp_sample_sim(nbcomp - 1)
                'Update new comp
                For indic = n To nbcomp - 1
                    PRM_comp_color(indic) = Btn_color.BackColor
                    PRM_comp_phase(indic) = CInt(NUDPhase.Value)
                    PRM_comp_misor(indic) = CSng(NUD_Spread.Value)
                    prm_comp_check(indic) = True
                    PRM_comp_sample_sim(indic) = CB_SampleSymIdeal.SelectedItem.ToString
                Next


                PRM_comp_name(n + 0) = "A1"
                PRM_comp_name(n + 1) = "A2"
                PRM_comp_name(n + 2) = "Ab"
                PRM_comp_name(n + 3) = "A"
                PRM_comp_name(n + 4) = "C"
                PRM_comp_name(n + 5) = "Bb"
                PRM_comp_name(n + 6) = "B"

                PRM_comp_hkl(0, n + 0) = -1
                PRM_comp_hkl(1, n + 0) = -1
                PRM_comp_hkl(2, n + 0) = +1
                PRM_comp_uvw(0, n + 0) = 1
                PRM_comp_uvw(1, n + 0) = 1
                PRM_comp_uvw(2, n + 0) = 2
                ' ECAE fcc repeats the sheared fcc set with only phi1 shifted by rotpole; Phi and
                ' phi2 stay as in the sheared case. phi1 is not reduced modulo 360, so 180 +
                ' rotpole can exceed 360.
                PRM_comp_eul(0, n + 0) = 35.26 + rotpole
                PRM_comp_eul(1, n + 0) = 45
                PRM_comp_eul(2, n + 0) = 0

                PRM_comp_hkl(0, n + 1) = +1
                PRM_comp_hkl(1, n + 1) = +1
                PRM_comp_hkl(2, n + 1) = -1
                PRM_comp_uvw(0, n + 1) = 1
                PRM_comp_uvw(1, n + 1) = 1
                PRM_comp_uvw(2, n + 1) = 2
                PRM_comp_eul(0, n + 1) = 144.74 + rotpole
                PRM_comp_eul(1, n + 1) = 45
                PRM_comp_eul(2, n + 1) = 0

                PRM_comp_hkl(0, n + 2) = -1
                PRM_comp_hkl(1, n + 2) = +1
                PRM_comp_hkl(2, n + 2) = +1
                PRM_comp_uvw(0, n + 2) = -1
                PRM_comp_uvw(1, n + 2) = -1
                PRM_comp_uvw(2, n + 2) = 0
                PRM_comp_eul(0, n + 2) = 180 + rotpole
                PRM_comp_eul(1, n + 2) = 35.26
                PRM_comp_eul(2, n + 2) = 45

                PRM_comp_hkl(0, n + 3) = +1
                PRM_comp_hkl(1, n + 3) = -1
                PRM_comp_hkl(2, n + 3) = -1
                PRM_comp_uvw(0, n + 3) = 1
                PRM_comp_uvw(1, n + 3) = 1
                PRM_comp_uvw(2, n + 3) = 0
                PRM_comp_eul(0, n + 3) = 0 + rotpole
                PRM_comp_eul(1, n + 3) = 35.26
                PRM_comp_eul(2, n + 3) = 45

                PRM_comp_hkl(0, n + 4) = +1
                PRM_comp_hkl(1, n + 4) = +0
                PRM_comp_hkl(2, n + 4) = +0
                PRM_comp_uvw(0, n + 4) = 1
                PRM_comp_uvw(1, n + 4) = 1
                PRM_comp_uvw(2, n + 4) = 0
                PRM_comp_eul(0, n + 4) = 90 + rotpole
                PRM_comp_eul(1, n + 4) = 45
                PRM_comp_eul(2, n + 4) = 0

                PRM_comp_hkl(0, n + 5) = +1
                PRM_comp_hkl(1, n + 5) = -1
                PRM_comp_hkl(2, n + 5) = -2
                PRM_comp_uvw(0, n + 5) = -1
                PRM_comp_uvw(1, n + 5) = -1
                PRM_comp_uvw(2, n + 5) = 0
                PRM_comp_eul(0, n + 5) = 180 + rotpole
                PRM_comp_eul(1, n + 5) = 54.74
                PRM_comp_eul(2, n + 5) = 45

                PRM_comp_hkl(0, n + 6) = -1
                PRM_comp_hkl(1, n + 6) = +1
                PRM_comp_hkl(2, n + 6) = +2
                PRM_comp_uvw(0, n + 6) = 1
                PRM_comp_uvw(1, n + 6) = 1
                PRM_comp_uvw(2, n + 6) = 0
                PRM_comp_eul(0, n + 6) = 0 + rotpole
                PRM_comp_eul(1, n + 6) = 54.74
                PRM_comp_eul(2, n + 6) = 45

                refsyslink(1)

            ' Adds the eight sheared bcc components with phi1 offset by rotpole, including T,
            ' whose phi1 becomes 46.5 + rotpole.
            Case Is = "ECAE bcc"

                n = nbcomp

                nbcomp = nbcomp + 8
                ReDim Preserve PRM_comp_color(nbcomp - 1)
                ReDim Preserve PRM_comp_name(nbcomp - 1)
                ReDim Preserve PRM_comp_uvw(2, nbcomp - 1)
                ReDim Preserve PRM_comp_hkl(2, nbcomp - 1)
                ReDim Preserve PRM_comp_eul(2, nbcomp - 1)
                ReDim Preserve PRM_comp_max(2, nbcomp - 1)
                ReDim Preserve PRM_comp_min(2, nbcomp - 1)

                ReDim Preserve PRM_comp_fibre(nbcomp - 1)
                ReDim Preserve PRM_comp_phase(nbcomp - 1)
                ReDim Preserve prm_comp_check(nbcomp - 1)
                ReDim Preserve PRM_comp_misor(nbcomp - 1)
                ReDim Preserve PRM_comp_milfibre(nbcomp - 1)
                ReDim Preserve PRM_comp_sample_sim(nbcomp - 1)
                'Update new comp
                For indic = n To nbcomp - 1
                    PRM_comp_color(indic) = Btn_color.BackColor
                    PRM_comp_phase(indic) = CInt(NUDPhase.Value)
                    PRM_comp_misor(indic) = CSng(NUD_Spread.Value)
                    prm_comp_check(indic) = True
                    PRM_comp_sample_sim(indic) = CB_SampleSymIdeal.SelectedItem.ToString
                Next
                PRM_comp_name(n + 0) = "D1"
                PRM_comp_name(n + 1) = "D2"
                PRM_comp_name(n + 2) = "E1"
                PRM_comp_name(n + 3) = "E2"
                PRM_comp_name(n + 4) = "F"
                PRM_comp_name(n + 5) = "J1"
                PRM_comp_name(n + 6) = "J2"
                PRM_comp_name(n + 7) = "T"
                PRM_comp_hkl(0, n + 0) = +1
                PRM_comp_hkl(1, n + 0) = +1
                PRM_comp_hkl(2, n + 0) = -2
                PRM_comp_uvw(0, n + 0) = 1
                PRM_comp_uvw(1, n + 0) = 1
                PRM_comp_uvw(2, n + 0) = 1
                PRM_comp_eul(0, n + 0) = 125.26 + rotpole
                PRM_comp_eul(1, n + 0) = 45
                PRM_comp_eul(2, n + 0) = 0

                PRM_comp_hkl(0, n + 1) = -1
                PRM_comp_hkl(1, n + 1) = -1
                PRM_comp_hkl(2, n + 1) = +2
                PRM_comp_uvw(0, n + 1) = 1
                PRM_comp_uvw(1, n + 1) = 1
                PRM_comp_uvw(2, n + 1) = 1
                PRM_comp_eul(0, n + 1) = 54.74 + rotpole
                PRM_comp_eul(1, n + 1) = 45
                PRM_comp_eul(2, n + 1) = 0

                PRM_comp_hkl(0, n + 2) = +0
                PRM_comp_hkl(1, n + 2) = +1
                PRM_comp_hkl(2, n + 2) = -1
                PRM_comp_uvw(0, n + 2) = 1
                PRM_comp_uvw(1, n + 2) = 1
                PRM_comp_uvw(2, n + 2) = 1
                ' As in the fcc case, phi1 is not wrapped. With rotpole 100, E1 and J1 get phi1 =
                ' 370 and are listed that way.
                PRM_comp_eul(0, n + 2) = 270 + rotpole
                PRM_comp_eul(1, n + 2) = 35.26
                PRM_comp_eul(2, n + 2) = 45

                PRM_comp_hkl(0, n + 3) = +0
                PRM_comp_hkl(1, n + 3) = -1
                PRM_comp_hkl(2, n + 3) = +1
                PRM_comp_uvw(0, n + 3) = 1
                PRM_comp_uvw(1, n + 3) = 1
                PRM_comp_uvw(2, n + 3) = 1
                PRM_comp_eul(0, n + 3) = 90 + rotpole
                PRM_comp_eul(1, n + 3) = 35.26
                PRM_comp_eul(2, n + 3) = 45

                PRM_comp_hkl(0, n + 4) = +1
                PRM_comp_hkl(1, n + 4) = +1
                PRM_comp_hkl(2, n + 4) = +0
                PRM_comp_uvw(0, n + 4) = 0
                PRM_comp_uvw(1, n + 4) = 0
                PRM_comp_uvw(2, n + 4) = 1
                PRM_comp_eul(0, n + 4) = 180 + rotpole
                PRM_comp_eul(1, n + 4) = 45
                PRM_comp_eul(2, n + 4) = 0

                PRM_comp_hkl(0, n + 5) = +0
                PRM_comp_hkl(1, n + 5) = -1
                PRM_comp_hkl(2, n + 5) = +1
                PRM_comp_uvw(0, n + 5) = -2
                PRM_comp_uvw(1, n + 5) = 1
                PRM_comp_uvw(2, n + 5) = 1
                PRM_comp_eul(0, n + 5) = 270 + rotpole
                PRM_comp_eul(1, n + 5) = 54.74
                PRM_comp_eul(2, n + 5) = 45

                PRM_comp_hkl(0, n + 6) = +1
                PRM_comp_hkl(1, n + 6) = -1
                PRM_comp_hkl(2, n + 6) = +0
                PRM_comp_uvw(0, n + 6) = -1
                PRM_comp_uvw(1, n + 6) = -1
                PRM_comp_uvw(2, n + 6) = 2
                PRM_comp_eul(0, n + 6) = 90 + rotpole
                PRM_comp_eul(1, n + 6) = 54.74
                PRM_comp_eul(2, n + 6) = 45


                PRM_comp_hkl(0, n + 7) = +15
                PRM_comp_hkl(1, n + 7) = +5
                PRM_comp_hkl(2, n + 7) = +36
                PRM_comp_uvw(0, n + 7) = +9
                PRM_comp_uvw(1, n + 7) = -10
                PRM_comp_uvw(2, n + 7) = +10
                PRM_comp_eul(0, n + 7) = +46.5 + rotpole
                PRM_comp_eul(1, n + 7) = +55.3
                PRM_comp_eul(2, n + 7) = +17.1

                refsyslink(2)

            ' Adds the six hcp fibres of the sheared set with their phi1 bounds offset by rotpole.
            ' Like that set, it is the only kind of set that also grows PRM_comp_eulmax.
            Case Is = "ECAE hcp"

                n = nbcomp

                nbcomp = nbcomp + 6
                ReDim Preserve PRM_comp_color(nbcomp - 1)
                ReDim Preserve PRM_comp_name(nbcomp - 1)
                ReDim Preserve PRM_comp_uvw(2, nbcomp - 1)
                ReDim Preserve PRM_comp_hkl(2, nbcomp - 1)
                ReDim Preserve PRM_comp_eul(2, nbcomp - 1)
                ReDim Preserve PRM_comp_max(2, nbcomp - 1)
                ReDim Preserve PRM_comp_min(2, nbcomp - 1)

                ReDim Preserve PRM_comp_fibre(nbcomp - 1)
                ReDim Preserve PRM_comp_phase(nbcomp - 1)
                ReDim Preserve prm_comp_check(nbcomp - 1)
                ReDim Preserve PRM_comp_misor(nbcomp - 1)
                ReDim Preserve PRM_comp_milfibre(nbcomp - 1)
                ReDim Preserve PRM_comp_sample_sim(nbcomp - 1)

                ReDim Preserve PRM_comp_eulmax(2, nbcomp - 1)

                'Update new comp
                For indic = n To nbcomp - 1
                    PRM_comp_color(indic) = Btn_color.BackColor
                    PRM_comp_phase(indic) = CInt(NUDPhase.Value)
                    PRM_comp_misor(indic) = CSng(NUD_Spread.Value)
                    prm_comp_check(indic) = True
                    PRM_comp_sample_sim(indic) = CB_SampleSymIdeal.SelectedItem.ToString
                    ' The fibre flag is set after the sample symmetry here, so if
                    ' CB_SampleSymIdeal has no selection, the ToString call above throws before
                    ' the flag of that row is set.
                    PRM_comp_fibre(indic) = True
                Next

                PRM_comp_name(n + 0) = "Bf"
                PRM_comp_name(n + 1) = "Pf"
                PRM_comp_name(n + 2) = "Y1"
                PRM_comp_name(n + 3) = "Y2"
                PRM_comp_name(n + 4) = "C1"
                PRM_comp_name(n + 5) = "C2"

                ' Only the phi1 bounds take rotpole. With rotpole 90, C2 is fixed at phi1 = 120 +
                ' 90 = 210 while Phi stays 90 and phi2 still spans 0 to 180.
                PRM_comp_min(0, n + 0) = 0 + rotpole 'phi1 min
                PRM_comp_max(0, n + 0) = 0 + rotpole 'phi1max 
                PRM_comp_min(1, n + 0) = 90 'phi min  
                PRM_comp_max(1, n + 0) = 90 'phi max 
                PRM_comp_min(2, n + 0) = 0 'phi2 min
                PRM_comp_max(2, n + 0) = 180 'phi2 max 

                PRM_comp_min(0, n + 1) = 0 + rotpole 'phi1 min
                PRM_comp_max(0, n + 1) = 0 + rotpole 'phi1 max
                PRM_comp_min(1, n + 1) = 0
                PRM_comp_max(1, n + 1) = 180
                PRM_comp_min(2, n + 1) = 30 'pi/6
                PRM_comp_max(2, n + 1) = 30

                PRM_comp_min(0, n + 2) = 0 + rotpole 'phi1min
                PRM_comp_max(0, n + 2) = 0 + rotpole 'phi1max
                PRM_comp_min(1, n + 2) = 30 ' pi/6
                PRM_comp_max(1, n + 2) = 30 ' pi/6
                PRM_comp_min(2, n + 2) = 0
                PRM_comp_max(2, n + 2) = 180


                PRM_comp_min(0, n + 3) = 0 + rotpole 'phi1min
                PRM_comp_max(0, n + 3) = 0 + rotpole
                PRM_comp_min(1, n + 3) = -30 'phi
                PRM_comp_max(1, n + 3) = -30 'phi
                PRM_comp_min(2, n + 3) = 0 'phi 2 min
                PRM_comp_max(2, n + 3) = 180 'phi2  max

                PRM_comp_min(0, n + 4) = 60 + rotpole 'phi1 min
                PRM_comp_max(0, n + 4) = 60 + rotpole 'phi1max
                PRM_comp_min(1, n + 4) = 90
                PRM_comp_max(1, n + 4) = 90
                PRM_comp_min(2, n + 4) = 0
                PRM_comp_max(2, n + 4) = 180

                PRM_comp_min(0, n + 5) = 120 + rotpole
                PRM_comp_max(0, n + 5) = 120 + rotpole
                PRM_comp_min(1, n + 5) = 90
                PRM_comp_max(1, n + 5) = 90
                PRM_comp_min(2, n + 5) = 0
                PRM_comp_max(2, n + 5) = 180

                refsyslink(3)

            ' Appends components read from a .dat file chosen by the user. Colour, phase, spread
            ' and sample symmetry come from the file for each component.
            Case Is = "User Defined" 'Load personnalised components file

                ' Only files ending in .dat are offered in the dialog, and it opens in
                ' DirName_TORVATRO.
                OpenFileDialog_components_ebsd.Filter = "dat files (*.dat)|*.dat"
                OpenFileDialog_components_ebsd.InitialDirectory = DirName_TORVATRO


                ' If the dialog is cancelled, nothing is read and n still equals nbcomp, so the
                ' listing loop adds no rows.
                If OpenFileDialog_components_ebsd.ShowDialog() = DialogResult.OK Then

                    n = nbcomp

                    FreeFile()
                    Dim src As String
                    src = DirName_TORVATRO & "\components.dat"
                    src = OpenFileDialog_components_ebsd.FileName

                    ' With an empty path, nbcomp is set to 0 while n keeps the old count. The
                    ' listing loop then runs from n to -1 and adds nothing, and the arrays keep
                    ' their old length.
                    If src = "" Then
                        MsgBox("No components file available.")
                        nbcomp = 0
                    Else
                        Dim lecture_fichier As StreamReader
                        ' The reader is opened before the Try, so the Finally block closes it on
                        ' every path once it exists. That includes a throw from CInt or Read_text,
                        ' after which the exception leaves the handler.
                        lecture_fichier = New StreamReader(src)
                        Try

                        ' The first line of the file is skipped. The first space-separated field
                        ' of the second line is the number of components, and CInt throws if that
                        ' field is not a number.
                        lecture_fichier.ReadLine()

                        ' If the file has only one line, ReadLine returns Nothing and the Split
                        ' call throws. A line that starts with a space yields an empty first
                        ' field, which CInt also rejects.
                        nbcomp = CInt(lecture_fichier.ReadLine().Split(" "c)(0))  ' max value of the loop
                        ' The count is added to n so that loaded components are appended after the
                        ' existing ones. With 7 components present and a count of 3, nbcomp
                        ' becomes 10 and the file fills indices 7 to 9.
                        nbcomp = nbcomp + n

                        For indic1 = n To nbcomp - 1

                            Dim compo As Texture_Component = New Texture_Component
                            ' Each pass reads the next component from the shared reader, so the
                            ' file must hold at least as many components as the count on its
                            ' second line.
                            compo.Read_text(lecture_fichier, "newtype")

                            ' The arrays here grow by one element per component after it is read,
                            ' instead of once up front as in the built-in sets.
                            ReDim Preserve PRM_comp_color(indic1)
                            ReDim Preserve PRM_comp_name(indic1)
                            ReDim Preserve PRM_comp_uvw(2, indic1)
                            ReDim Preserve PRM_comp_hkl(2, indic1)
                            ReDim Preserve PRM_comp_eul(2, indic1)
                            ReDim Preserve PRM_comp_phase(indic1)
                            ReDim Preserve prm_comp_check(indic1)
                            ReDim Preserve PRM_comp_misor(indic1)
                            ReDim Preserve PRM_comp_fibre(indic1)
                            ReDim Preserve PRM_comp_milfibre(indic1)
                            ReDim Preserve PRM_comp_sample_sim(indic1)
                            ReDim Preserve PRM_comp_min(2, indic1)
                            ReDim Preserve PRM_comp_max(2, indic1)
                            ReDim Preserve PRM_comp_eulmax(2, indic1)

                            ' Unlike the built-in sets, colour, phase, spread, check state and
                            ' sample symmetry come from the file, not from the form's controls.
                            PRM_comp_color(indic1) = compo.Couleur
                            PRM_comp_phase(indic1) = compo.Num_Phase
                            PRM_comp_misor(indic1) = compo.Spread
                            prm_comp_check(indic1) = compo.Checked
                            PRM_comp_name(indic1) = compo.Nom
                            PRM_comp_hkl(0, indic1) = compo.hkl(0)
                            PRM_comp_hkl(1, indic1) = compo.hkl(1)
                            PRM_comp_hkl(2, indic1) = compo.hkl(2)
                            PRM_comp_uvw(0, indic1) = compo.uvw(0)
                            PRM_comp_uvw(1, indic1) = compo.uvw(1)
                            PRM_comp_uvw(2, indic1) = compo.uvw(2)
                            PRM_comp_eul(0, indic1) = compo.Euler(0)
                            PRM_comp_eul(1, indic1) = compo.Euler(1)
                            PRM_comp_eul(2, indic1) = compo.Euler(2)
                            ' The Fibre flag read from the file decides whether the listing loop
                            ' overwrites this row's Euler angles with its min bounds.
                            PRM_comp_fibre(indic1) = compo.Fibre
                            PRM_comp_milfibre(indic1) = compo.Miller_Fibre
                            PRM_comp_sample_sim(indic1) = compo.Component_Sample_Symmetry
                            PRM_comp_min(0, indic1) = compo.min(0)
                            PRM_comp_min(1, indic1) = compo.min(1)
                            PRM_comp_min(2, indic1) = compo.min(2)
                            PRM_comp_max(0, indic1) = compo.max(0)
                            PRM_comp_max(1, indic1) = compo.max(1)
                            PRM_comp_max(2, indic1) = compo.max(2)


                        Next
                        Finally
                            ' Closing here releases the file whether the loop finished or threw.
                            lecture_fichier.Close()
                        End Try
                    End If
                End If

        End Select


        ' This runs over the newly added rows only. For A1 with spread 5 and phase 1 the text is
        ' "A1: [1 1 2](-1 -1 1) (35.26, 45, 0) 5 Ph. 1 " followed by the sample symmetry. Angles
        ' are rounded to two decimals for display only; the stored values are not changed.
        For indic = n To nbcomp - 1

            ' ToString uses the current culture, so under a culture with a comma decimal separator
            ' 35.26 is shown as "35,26". lastring is overwritten below for fibre rows.
            lastring = PRM_comp_name(indic).ToString() & ": " & "[" & PRM_comp_uvw(0, indic).ToString() & " " & PRM_comp_uvw(1, indic).ToString() & " " & PRM_comp_uvw(2, indic).ToString() & "](" & PRM_comp_hkl(0, indic).ToString() & " " & PRM_comp_hkl(1, indic).ToString() & " " & PRM_comp_hkl(2, indic).ToString() & ") (" & Math.Round(PRM_comp_eul(0, indic), 2).ToString() & ", " & Math.Round(PRM_comp_eul(1, indic), 2).ToString() & ", " & Math.Round(PRM_comp_eul(2, indic), 2).ToString() & ") " & PRM_comp_misor(indic).ToString & " Ph. " & PRM_comp_phase(indic).ToString() & " " & PRM_comp_sample_sim(indic)
            ' Fibre rows have no single orientation. Their min bounds are copied into PRM_comp_eul
            ' and their max bounds into PRM_comp_eulmax, and the text shows ranges instead of
            ' indices. For Bf this gives "Bf:  (0-0, 90-90, 0-180)" followed by spread, phase and
            ' sample symmetry. PRM_comp_min, PRM_comp_max and PRM_comp_eulmax must therefore reach
            ' indic whenever PRM_comp_fibre(indic) is True.
            If PRM_comp_fibre(indic) = True Then

                PRM_comp_eul(0, indic) = PRM_comp_min(0, indic)
                PRM_comp_eulmax(0, indic) = PRM_comp_max(0, indic)
                PRM_comp_eul(1, indic) = PRM_comp_min(1, indic)
                PRM_comp_eulmax(1, indic) = PRM_comp_max(1, indic)
                PRM_comp_eul(2, indic) = PRM_comp_min(2, indic)
                PRM_comp_eulmax(2, indic) = PRM_comp_max(2, indic)
                ' Ranges are joined with a hyphen, so a negative bound shows two hyphens in a row.
                ' Y2 is listed as "Y2:  (0-0, -30--30, 0-180)".
                lastring = PRM_comp_name(indic).ToString() & ":  (" & Math.Round(PRM_comp_min(0, indic), 2).ToString & "-" & Math.Round(PRM_comp_max(0, indic), 2).ToString() & ", " & Math.Round(PRM_comp_min(1, indic), 2).ToString & "-" & Math.Round(PRM_comp_max(1, indic), 2).ToString() & ", " & Math.Round(PRM_comp_min(2, indic), 2).ToString & "-" & Math.Round(PRM_comp_max(2, indic), 2).ToString() & ") " & PRM_comp_misor(indic).ToString() & " Ph. " & PRM_comp_phase(indic).ToString() & " " & PRM_comp_sample_sim(indic)

            End If

            ' Items.Add returns the new item, but it is reached below by its index instead.
            ListView_compo_ebsd.Items.Add(lastring)
            ' Items(indic) assumes the list view holds exactly one item per component, in array
            ' order, so an item's index equals its component index. Adding or removing list rows
            ' elsewhere without keeping that order would put colours and check marks on the wrong
            ' rows.
            ListView_compo_ebsd.Items(indic).ForeColor = PRM_comp_color(indic)
            ' Every new row is shown checked, even a loaded component whose Checked value from the
            ' file was False and was stored in prm_comp_check.
            ListView_compo_ebsd.Items(indic).Checked = True
            ' The component is built from the array values after the fibre copy. For fibre rows,
            ' Euler therefore receives the min bounds even though Fibre is set to False here.
            Dim copy_component As New Texture_Component With {.Couleur = PRM_comp_color(indic),
            .Nom = PRM_comp_name(indic),
            .Symbole = "•", .Fibre = False, .Num_Phase = PRM_comp_phase(indic), .Checked = True,
            .Spread = PRM_comp_misor(indic), .Miller_Fibre = False}
            copy_component.uvw(0) = PRM_comp_uvw(0, indic)
            copy_component.uvw(1) = PRM_comp_uvw(1, indic)
            copy_component.uvw(2) = PRM_comp_uvw(2, indic)
            copy_component.hkl(0) = PRM_comp_hkl(0, indic)
            copy_component.hkl(1) = PRM_comp_hkl(1, indic)
            copy_component.hkl(2) = PRM_comp_hkl(2, indic)


            copy_component.Euler(0) = PRM_comp_eul(0, indic)
            copy_component.Euler(1) = PRM_comp_eul(1, indic)
            copy_component.Euler(2) = PRM_comp_eul(2, indic)

            ' The sample symmetry comes from the combo box's current selection, not from
            ' PRM_comp_sample_sim. For loaded components, which took theirs from the file, the two
            ' can differ. Unlike ToString above, this assignment does not throw when nothing is
            ' selected.
            copy_component.Component_Sample_Symmetry = CB_SampleSymIdeal.SelectedItem
        Next

    End Sub
End Class
