' Builds per-pixel Schmid factor maps for the EBSD phase chosen in NUDPhase, lists the slip
' systems that are symmetry equivalents of a family, and exports the Schmid chart as a PNG. Each
' map routine reads slip families from PRM_comp_hkl and PRM_comp_uvw (nbcomp of them). It applies
' every symmetry matrix of the phase and keeps, for each pixel, the largest factor in the shared
' arrays SCHMIDFAM, SCHMIDFcol and, for the tensor version, SFss. The shared counter countnbplan
' is reset and reused by both calculschmidallfamGENsav and TrouveEquivalent_SS, so their results
' must be read before the other runs. The map work is bracketed by debut_PGB, active_PGB and
' fin_PGB, and the export recolours Chart2 for a white background before capture.
Imports System.IO
Imports System.Security.Permissions
Imports System.Windows.Forms.DataVisualization.Charting

Partial Public Class Schmid_factor
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Computes a generalized Schmid factor |d·σ·n| per pixel, where σ is the user stress tensor
    ''' turned into the crystal frame. It also records which family and which numbered slip system
    ''' gave the maximum, and rebuilds the SSlist labels and sscolor colours that those numbers
    ''' point into.
    ''' </summary>
    Private Sub calculschmidallfamGENsav()


        Dim nbactivated As Integer
        Dim temx As Single
        Dim temy As Single
        Dim temz As Single
        Dim Produitscalaire As Single
        Dim ProduitscalaireGEN As Single
        Dim uxa As Single
        Dim vxa As Single
        Dim wxa As Single
        Dim uya As Single
        Dim vya As Single
        Dim wya As Single
        Dim dummy As Single
        ' Echan(i, j) is read from the control NUD_STij, so row i and column j follow the control
        ' names.
        Dim Echan(2, 2) As Single
        Dim Mateuler(,) As Single
        Echan(0, 0) = NUD_ST00.Value
        Echan(0, 1) = NUD_ST01.Value
        Echan(0, 2) = NUD_ST02.Value
        Echan(1, 0) = NUD_ST10.Value
        Echan(1, 1) = NUD_ST11.Value
        Echan(1, 2) = NUD_ST12.Value
        Echan(2, 0) = NUD_ST20.Value
        Echan(2, 1) = NUD_ST21.Value
        Echan(2, 2) = NUD_ST22.Value
        ' The tensor is scaled to unit Frobenius norm so factors do not depend on load magnitude.
        ' With only ST00 = 2, norme = 4, its root is 2, and Echan(0,0) becomes 1. An all-zero
        ' tensor gives 0/0, and every entry becomes NaN.
        Dim norme As Single = 0
        For i = 0 To 2
            For j = 0 To 2
                norme = norme + Echan(i, j) * Echan(i, j)
            Next
        Next

        For i = 0 To 2
            For j = 0 To 2
                Echan(i, j) = Echan(i, j) / Math.Sqrt(norme)
            Next
        Next
        Dim phaseactive As Integer
        Dim ssfamactive As Integer
        Dim mattemp(2, 2) As Single
        Dim Mateulerta(2, 2) As Single
        Dim echantemp(2, 2) As Single
        Dim retemp(2, 2) As Single
        ' The three maps are indexed (IX, IY) over the full EBSD grid and are recreated on every
        ' call, so earlier results are discarded.
        ReDim SCHMIDFAM(lo_EBSD.NbpixX - 1, lo_EBSD.NbpixY - 1)
        ReDim SCHMIDFcol(lo_EBSD.NbpixX - 1, lo_EBSD.NbpixY - 1)
        ReDim SFss(lo_EBSD.NbpixX - 1, lo_EBSD.NbpixY - 1)
        ' Phase numbers are 1-based while les_phases, LesSyms and LesMatSyms are 0-based, hence
        ' every "phaseactive - 1".
        phaseactive = NUDPhase.Value
        Dim crystallattice = lo_EBSD.les_phases(phaseactive - 1).SystemCrist
        debut_PGB("Calculating Schmid Factor")
        Dim IDEG As Integer

        For IY = 0 To lo_EBSD.NbpixY - 1
            active_PGB(IY, lo_EBSD.NbpixY)
            For IX = 0 To lo_EBSD.NbpixX - 1
                ' Only pixels of the selected phase are computed; a phase of 0 fails the first
                ' test, and every other pixel falls to the Else branch with sentinel values.
                If (lo_EBSD.Phase(IX, IY) > 0 And lo_EBSD.Phase(IX, IY) = phaseactive) Then
                    SCHMIDFAM(IX, IY) = 0.0
                    ' One equivalent slip system is produced per row of the phase's
                    ' symmetry-matrix table.
                    nbactivated = lo_EBSD.LesMatSyms(phaseactive - 1).Rows.Count
                    ' The counter restarts for each pixel but runs across all families. The labels
                    ' depend only on family and symmetry row, so every pixel rewrites the same
                    ' SSlist and sscolor entries.
                    countnbplan = 0
                    For L = 0 To nbcomp - 1

                        temx = PRM_comp_hkl(0, L)
                        temy = PRM_comp_hkl(1, L)
                        temz = PRM_comp_hkl(2, L)
                        uxa = PRM_comp_uvw(0, L)
                        uya = PRM_comp_uvw(1, L)
                        wxa = PRM_comp_uvw(2, L)

                        ' Hexagonal indices are turned into Cartesian vectors, with the formula
                        ' picked by the RB_x_in_a option and the z part scaled by c/a. Other
                        ' systems use the indices directly as components.
                        If lo_EBSD.LesSyms(phaseactive - 1) = "Hexagonal" Then
                            Dim utp As Single = 2 * uxa + uya
                            Dim vtp As Single = 2 * uya + uxa
                            Dim wtp As Single = wxa
                            If EBSD_Interface.RB_x_in_a.Checked = True Then

                                ' Example with [1 0 0] and the option checked: utp = 2, vtp = 1,
                                ' giving (3, 3.464, 0), which later normalises to about (0.655,
                                ' 0.756, 0).
                                uxa = 3 / 2 * utp
                                uya = (2 * vtp + utp) * Math.Sqrt(3) / 2

                                wxa = wtp * lo_EBSD.les_phases(phaseactive - 1).latt_c / lo_EBSD.les_phases(phaseactive - 1).latt_a
                            Else
                                uxa = (2 * utp + vtp) * Math.Sqrt(3) / 2
                                uya = 3 / 2 * vtp

                                wxa = wtp * lo_EBSD.les_phases(phaseactive - 1).latt_c / lo_EBSD.les_phases(phaseactive - 1).latt_a

                            End If

                            utp = temx
                            vtp = temy
                            wtp = temz
                            If EBSD_Interface.RB_x_in_a.Checked = True Then

                                ' Plane indices get their own conversion, since a plane normal and
                                ' a direction with the same indices are not parallel in a
                                ' hexagonal cell.
                                temx = utp - vtp / 2
                                temy = vtp * Math.Sqrt(3) / 2

                                temz = wtp * lo_EBSD.les_phases(phaseactive - 1).latt_c / lo_EBSD.les_phases(phaseactive - 1).latt_a

                            Else

                                temx = utp * Math.Sqrt(3) / 2
                                temy = vtp - utp / 2

                                temz = wtp * lo_EBSD.les_phases(phaseactive - 1).latt_c / lo_EBSD.les_phases(phaseactive - 1).latt_a

                            End If

                        End If

                        ' A zero vector gives NaN components; since SCHMIDFAM(IX, IY) < NaN is
                        ' False, such a family can never become the pixel maximum.
                        dummy = Math.Sqrt(temx * temx + temy * temy + temz * temz)
                        temx = temx / dummy
                        temy = temy / dummy
                        temz = temz / dummy

                        dummy = Math.Sqrt(uxa * uxa + uya * uya + wxa * wxa)
                        uxa = uxa / dummy
                        uya = uya / dummy
                        wxa = wxa / dummy

                        Dim nplan() As Single
                        Dim nplan_rot() As Single
                        ReDim nplan(2)
                        ReDim nplan_rot(2)
                        Dim ndir() As Single
                        Dim ndir_rot() As Single
                        ReDim ndir(2)
                        ReDim ndir_rot(2)

                        dummy = Math.Sqrt(temx * temx + temy * temy + temz * temz)
                        temx = temx / dummy
                        temy = temy / dummy
                        temz = temz / dummy
                        nplan(0) = temx
                        nplan(1) = temy
                        nplan(2) = temz

                        dummy = Math.Sqrt(uxa * uxa + uya * uya + wxa * wxa)
                        uxa = uxa / dummy
                        uya = uya / dummy
                        wxa = wxa / dummy
                        ndir(0) = uxa
                        ndir(1) = uya
                        ndir(2) = wxa

                        For NumSS = 0 To nbactivated - 1

                            ' countnbplan is raised before use, so slot 0 of SSlist and sscolor is
                            ' never filled. ListView1 must hold an item for every family index L.
                            countnbplan = countnbplan + 1
                            ReDim Preserve SSlist(countnbplan)
                            ReDim Preserve sscolor(countnbplan)
                            sscolor(countnbplan) = ListView1.Items(L).ForeColor
                            ' Row NumSS of the symmetry table is applied to both the plane normal
                            ' and the direction, so they stay paired as one slip system.
                            nplan_rot = MULTVECtable(nplan, lo_EBSD.LesMatSyms(phaseactive - 1), NumSS)
                            ndir_rot = MULTVECtable(ndir, lo_EBSD.LesMatSyms(phaseactive - 1), NumSS)

                            ' Each label divides the components by the largest absolute one and
                            ' rounds to one decimal. A normal of (0.577, 0.577, 0.577) therefore
                            ' prints as (1 1 1).
                            Dim max, maxdir As Single
                            max = Math.Max(Math.Abs(nplan_rot(0)), Math.Abs(nplan_rot(1)))
                            max = Math.Max(max, Math.Abs(nplan_rot(2)))
                            maxdir = Math.Max(Math.Abs(ndir_rot(0)), Math.Abs(ndir_rot(1)))
                            maxdir = Math.Max(maxdir, Math.Abs(ndir_rot(2)))
                            SSlist(countnbplan) = "(" & Math.Round(nplan_rot(0) / max, 1).ToString & " " & Math.Round(nplan_rot(1) / max, 1).ToString & " " & Math.Round(nplan_rot(2) / max, 1).ToString & ") " & "[" & Math.Round(ndir_rot(0) / maxdir, 1).ToString & " " & Math.Round(ndir_rot(1) / maxdir, 1).ToString & " " & Math.Round(ndir_rot(2) / maxdir, 1).ToString & "]"

                            'calculation general Schmid

                            Mateuler = EULER(lo_EBSD.Phi1(IX, IY), lo_EBSD.Phi0(IX, IY), lo_EBSD.Phi2(IX, IY))
                            ' The stress tensor is taken into the crystal frame as
                            ' EULER·Echan·EULERtrans for this pixel's three Euler angles.
                            Mateulerta = EULERtrans(lo_EBSD.Phi1(IX, IY), lo_EBSD.Phi0(IX, IY), lo_EBSD.Phi2(IX, IY))
                            retemp = MULTMAT(MULTMAT(Mateuler, Echan), Mateulerta)
                            Dim A, B As vecteur
                            ' A is the traction on the rotated plane. With retemp = diag(1,0,0), n
                            ' = (0.707, 0, 0.707) and d = (0.707, 0, -0.707), A = (0.707, 0, 0)
                            ' and the factor is 0.5.
                            A.X = retemp(0, 0) * nplan_rot(0) + retemp(0, 1) * nplan_rot(1) + retemp(0, 2) * nplan_rot(2)
                            A.Y = retemp(1, 0) * nplan_rot(0) + retemp(1, 1) * nplan_rot(1) + retemp(1, 2) * nplan_rot(2)
                            A.Z = retemp(2, 0) * nplan_rot(0) + retemp(2, 1) * nplan_rot(1) + retemp(2, 2) * nplan_rot(2)
                            ProduitscalaireGEN = Math.Abs(A.X * ndir_rot(0) + A.Y * ndir_rot(1) + A.Z * ndir_rot(2))

                            ' The comparison is strict, so on a tie the first slip system reached
                            ' keeps the pixel. SFss stores the same running number used to index
                            ' SSlist and sscolor.
                            If SCHMIDFAM(IX, IY) < ProduitscalaireGEN Then
                                SCHMIDFAM(IX, IY) = ProduitscalaireGEN
                                SCHMIDFcol(IX, IY) = L
                                SFss(IX, IY) = countnbplan
                            End If

                        Next
                    Next
                Else
                    ' Pixels outside the phase get factor 0, and 999 as family and slip-system
                    ' number, which marks them as not computed.
                    SCHMIDFAM(IX, IY) = 0
                    SCHMIDFcol(IX, IY) = 999
                    SFss(IX, IY) = 999
                End If ' autorise si la phase est differente de 0
            Next
        Next

        fin_PGB()
    End Sub
    ''' <summary>
    ''' Returns the distinct symmetry-equivalent slip systems of one family as an array of
    ''' slipsystem. Plane (hh kk ll) and direction (uu vv ww) of phase lp are rotated by each
    ''' symmetry matrix, duplicates are removed, and only plane–direction pairs with a zero dot
    ''' product are kept.
    ''' </summary>
    Private Function TrouveEquivalent_SS(ByVal lp As Integer, ByVal uu As Single, ByVal vv As Single, ByVal ww As Single, ByVal hh As Single, ByVal kk As Single, ByVal ll As Single) As Array


        Dim norme As Single
        Dim nbrot As Integer
        ' nbrot is the number of symmetry matrices, so both the plane list and the direction list
        ' start with nbrot entries.
        nbrot = lo_EBSD.LesMatSyms(lp - 1).Rows.Count
        Dim Schmidplannn(nbrot - 1) As vecteur
        Dim Schmiddirrr(nbrot - 1) As vecteur
        Dim LesSSs(nbrot - 1) As slipsystem
        Dim NumSS(nbcomp - 1) As Integer
        Dim NumPlans(nbcomp - 1) As Integer

        ' These are shared fields, so calling this function also overwrites the countnbplan used
        ' by the map routine.
        countnbplan = 0
        countnbdire = 0
        Dim plan_hkl(2) As Single, nplan_rot(2) As Single
        Dim dir_uvw(2) As Single, ndir_rot(2) As Single
        ' For hexagonal phases the plane normal comes from calculnormal, using index choice 1 when
        ' RB_x_in_a is checked and 2 otherwise. The direction is only normalised here.
        If lo_EBSD.LesSyms(lp - 1) = "Hexagonal" Then
            Dim a As Single = lo_EBSD.les_phases(lp - 1).latt_a
            Dim b As Single = lo_EBSD.les_phases(lp - 1).Latt_b
            Dim c As Single = lo_EBSD.les_phases(lp - 1).latt_c
            Dim al As Single = lo_EBSD.les_phases(lp - 1).latt_al * Math.PI / 180
            Dim be As Single = lo_EBSD.les_phases(lp - 1).latt_be * Math.PI / 180
            Dim ga As Single = lo_EBSD.les_phases(lp - 1).latt_ga * Math.PI / 180
            Dim dama, dumb As vecteur
            Dim index_choix As Integer = 2
            If EBSD_Interface.RB_x_in_a.Checked = True Then
                index_choix = 1
            End If

            dama = calculnormal(hh, kk, ll, lo_EBSD.les_phases(lp - 1), index_choix)
            plan_hkl(0) = dama.X
            plan_hkl(1) = dama.Y
            plan_hkl(2) = dama.Z


            norme = Math.Sqrt(uu * uu + vv * vv + ww * ww)
            uu = uu / norme
            vv = vv / norme
            ww = ww / norme
            dir_uvw(0) = uu
            dir_uvw(1) = vv
            dir_uvw(2) = ww

        Else
            'plans et directions

            norme = Math.Sqrt(hh * hh + kk * kk + ll * ll)
            hh = hh / norme
            kk = kk / norme
            ll = ll / norme
            plan_hkl(0) = hh
            plan_hkl(1) = kk
            plan_hkl(2) = ll

            norme = Math.Sqrt(uu * uu + vv * vv + ww * ww)
            uu = uu / norme
            vv = vv / norme
            ww = ww / norme
            dir_uvw(0) = uu
            dir_uvw(1) = vv
            dir_uvw(2) = ww
        End If

        Dim ncl_hkl(nbrot - 1) As vecteur
        Dim ncl_uvw(nbrot - 1) As vecteur
        ' Entry i of ncl_hkl and ncl_uvw is the family rotated by symmetry row i.
        For i = 0 To nbrot - 1
            nplan_rot = MULTVECtable(plan_hkl, lo_EBSD.LesMatSyms(lp - 1), i)
            ndir_rot = MULTVECtable(dir_uvw, lo_EBSD.LesMatSyms(lp - 1), i)
            ncl_hkl(i).X = nplan_rot(0)
            ncl_hkl(i).Y = nplan_rot(1)
            ncl_hkl(i).Z = nplan_rot(2)
            ncl_uvw(i).X = ndir_rot(0)
            ncl_uvw(i).Y = ndir_rot(1)
            ncl_uvw(i).Z = ndir_rot(2)

        Next
        ReDim Preserve Schmidplannn(nbrot - 1)
        ReDim Preserve Schmiddirrr(nbrot - 1)
        For iplan = 0 To nbrot - 1
            Schmidplannn(iplan) = ncl_hkl(iplan)
            Schmiddirrr(iplan) = ncl_uvw(iplan)
        Next

        'Liste de tous les plans differents
        For i = 0 To nbrot - 1
            Dim fin As Integer
            ' On the first pass all nbrot entries are scanned. Later passes scan only the entries
            ' still kept, up to index countnbplan.
            If i = 0 Then
                fin = nbrot
            Else
                fin = countnbplan + 1
            End If
            ' When i is the last kept entry there is nothing after it to compare, so the whole
            ' pass ends.
            If (i + 1 > fin - 1) Then GoTo slt2
            countnbplan = i
            For j = i + 1 To fin - 1
                Dim det As Single = (Schmidplannn(i).X * Schmidplannn(j).X + Schmidplannn(i).Y * Schmidplannn(j).Y + Schmidplannn(i).Z * Schmidplannn(j).Z)
                ' A later entry is kept, and moved down next to the earlier kept ones, only if
                ' |dot| rounded to two decimals is below 1. A dot of 0.996 rounds to 1.00 and is
                ' dropped as a duplicate, while 0.994 rounds to 0.99 and is kept. Opposite vectors
                ' count as the same because of Abs.
                If (1 - Math.Round(Math.Abs(det), 2) > 0) Then
                    countnbplan = countnbplan + 1
                    Schmidplannn(countnbplan) = Schmidplannn(j)
                End If
            Next
            ' Truncating after each pass keeps only the entries that differ from entry i, so
            ' entries 0 to i remain pairwise distinct.
            ReDim Preserve Schmidplannn(countnbplan)

        Next
slt2:

        'Liste de toutes les directions differentes
        For i = 0 To nbrot - 1
            Dim fin As Integer
            If i = 0 Then
                fin = nbrot
            Else
                fin = countnbdire + 1
            End If
            ' The directions are deduplicated by the same compaction rule as the planes.
            If (i + 1 > fin - 1) Then GoTo slt3
            countnbdire = i
            For j = i + 1 To fin - 1
                Dim det As Single = (Schmiddirrr(i).X * Schmiddirrr(j).X + Schmiddirrr(i).Y * Schmiddirrr(j).Y + Schmiddirrr(i).Z * Schmiddirrr(j).Z)
                If (1 - Math.Round(Math.Abs(det), 2) > 0) Then
                    countnbdire = countnbdire + 1
                    Schmiddirrr(countnbdire) = Schmiddirrr(j)
                End If
            Next
            ReDim Preserve Schmiddirrr(countnbdire)
        Next
slt3:

        ' After compaction, the two counters become plain list lengths for the pairing loops.
        countnbdire = Schmiddirrr.Length
        countnbplan = Schmidplannn.Length
        ' Compteur is the index of the last stored slip system, so -1 means none yet.
        Dim Compteur As Integer = -1
        Dim NbSS As Integer = 0
        For Y = 0 To countnbplan - 1
            For X = 0 To countnbdire - 1

                If lo_EBSD.LesSyms(lp - 1) = "Hexagonal" Then
                    Dim hh_hexa, kk_hexa, ll_hexa As Integer
                    Dim dummy As Single
                    Dim temy, temz, uxa, uya, wxa As Single
                    Dim uu_hexa(2) As Integer
                    Dim vv_hexa(2) As Integer

                    dummy = Schmiddirrr(X).X
                    temy = Schmiddirrr(X).Y
                    temz = Schmiddirrr(X).Z

                    ' The Cartesian direction is taken back to hexagonal axes, again split on
                    ' RB_x_in_a, with z kept as is.
                    If EBSD_Interface.RB_x_in_a.Checked = True Then
                        uxa = (2 * dummy - temy) / 3
                        uya = (2 * temy - dummy) / 3

                        wxa = temz
                    Else
                        uxa = Math.Sqrt(3) / 2 * (2 * dummy - temy) / 3 - 1 / 2 * (2 * temy - dummy) / 3
                        uya = -Math.Sqrt(3) / 2 * (2 * temy - dummy) / 3 - 1 / 2 * (2 * dummy - temy) / 3

                        wxa = temz
                    End If

                    ' Components are scaled by the largest absolute one and then converted to
                    ' Integer, which rounds half to even. With the option checked, (1, 0, 0) gives
                    ' (2/3, -1/3, 0), then (1, -0.5, 0), and is stored as (1, 0, 0).
                    dummy = Math.Max(Math.Abs(uxa), Math.Abs(uya))
                    dummy = Math.Max(dummy, Math.Abs(wxa))
                    uu_hexa(0) = uxa / dummy
                    uu_hexa(1) = uya / dummy
                    Dim vya As Integer = -uxa / dummy - uya / dummy
                    uu_hexa(2) = wxa / dummy

                    dummy = Schmidplannn(Y).X
                    temy = Schmidplannn(Y).Y
                    temz = Schmidplannn(Y).Z

                    ' The plane normal is converted to hexagonal indices by a fixed formula, then
                    ' scaled and rounded to Integer like the direction.
                    uxa = Math.Sqrt(3) * (dummy + temy)
                    uya = Math.Sqrt(3) * (-dummy + 2 * temy)
                    wxa = Math.Sqrt(3) * temz

                    dummy = Math.Max(Math.Abs(uxa), Math.Abs(uya))
                    dummy = Math.Max(dummy, Math.Abs(wxa))
                    vv_hexa(0) = uxa / dummy
                    vv_hexa(1) = uya / dummy
                    Dim wya As Integer = -uxa / dummy - uya / dummy
                    vv_hexa(2) = wxa / dummy

                    ' Perpendicularity is tested with the four-index dot product, where the third
                    ' index of each is -(first + second). The direction (1, -1, 0) against the
                    ' plane (1, 1, 0) gives 1 - 1 + 0 + 0·(-2) = 0 and is accepted.
                    If Math.Round(uu_hexa(0) * vv_hexa(0) + uu_hexa(1) * vv_hexa(1) + uu_hexa(2) * vv_hexa(2) + (-uu_hexa(0) - uu_hexa(1)) * (-vv_hexa(0) - vv_hexa(1)), 2) = 0 Then
                        Compteur = Compteur + 1
                        ReDim Preserve LesSSs(Compteur)
                        LesSSs(Compteur).h = vv_hexa(0)
                        LesSSs(Compteur).k = vv_hexa(1)
                        LesSSs(Compteur).l = vv_hexa(2)

                        LesSSs(Compteur).u = uu_hexa(0)
                        LesSSs(Compteur).v = uu_hexa(1)
                        LesSSs(Compteur).w = uu_hexa(2)

                    End If

                Else
                    ' For non-hexagonal phases the unit vectors are tested directly: a dot product
                    ' that rounds to 0.00 at two decimals counts as perpendicular.
                    If Math.Round(Schmiddirrr(X).X * Schmidplannn(Y).X + Schmiddirrr(X).Y * Schmidplannn(Y).Y + Schmiddirrr(X).Z * Schmidplannn(Y).Z, 2) = 0 Then
                        Compteur = Compteur + 1
                        ReDim Preserve LesSSs(Compteur)
                        LesSSs(Compteur).h = Schmidplannn(Y).X
                        LesSSs(Compteur).k = Schmidplannn(Y).Y
                        LesSSs(Compteur).l = Schmidplannn(Y).Z

                        LesSSs(Compteur).u = Schmiddirrr(X).X
                        LesSSs(Compteur).v = Schmiddirrr(X).Y
                        LesSSs(Compteur).w = Schmiddirrr(X).Z

                    End If

                End If
            Next
        Next

        ' If no pair passes, Compteur stays -1 and LesSSs is returned at its declared size of
        ' nbrot default-valued entries.
        Return LesSSs
    End Function

    ''' <summary>
    ''' Fills SCHMIDFAM and SCHMIDFcol with the classic product of two projections per pixel: onto
    ''' the plane normal and onto the slip direction. It does not use SFss or the stress tensor.
    ''' </summary>
    Private Sub calculschmidallfam()

        Dim nbactivated As Integer
        Dim temx As Single
        Dim temy As Single
        Dim temz As Single
        Dim Produitscalaire As Single
        Dim ProduitscalaireGEN As Single
        Dim uxa As Single
        Dim vxa As Single
        Dim wxa As Single
        Dim uya As Single
        Dim vya As Single
        Dim wya As Single
        Dim dummy As Single
        Dim echan(2, 2) As Single
        Dim centreporte As vecteur
        Dim xporte As Single
        Dim yporte As Single
        Dim zporte As Single
        Dim xnorm, Ynorm, Znorm As Single

        Dim phaseactive As Integer
        Dim ssfamactive As Integer
        ReDim SCHMIDFAM(lo_EBSD.NbpixX - 1, lo_EBSD.NbpixY - 1)
        ReDim SCHMIDFcol(lo_EBSD.NbpixX - 1, lo_EBSD.NbpixY - 1)

        phaseactive = NUDPhase.Value
        Dim crystallattice = lo_EBSD.les_phases(phaseactive - 1).SystemCrist
        debut_PGB("Calculating Schmid Factor")
        Dim IDEG As Integer

        For IY = 0 To lo_EBSD.NbpixY - 1
            active_PGB(IY, lo_EBSD.NbpixY)
            For IX = 0 To lo_EBSD.NbpixX - 1
                If (lo_EBSD.Phase(IX, IY) > 0 And lo_EBSD.Phase(IX, IY) = phaseactive) Then
                    SCHMIDFAM(IX, IY) = 0.0
                    For L = 0 To nbcomp - 1

                        temx = PRM_comp_hkl(0, L)
                        temy = PRM_comp_hkl(1, L)
                        temz = PRM_comp_hkl(2, L)

                        nbactivated = lo_EBSD.LesMatSyms(phaseactive - 1).Rows.Count

                        uxa = PRM_comp_uvw(0, L)
                        uya = PRM_comp_uvw(1, L)
                        wxa = PRM_comp_uvw(2, L)

                        ' This hexagonal conversion has no RB_x_in_a choice. The direction becomes
                        ' (1.5u, √3(u/2 + v), w·c/a) and the plane becomes (h, (h + 2k)/√3,
                        ' l/(c/a)). For example, (1 0 0) gives (1, 0.577, 0), which normalises to
                        ' (0.866, 0.5, 0).
                        If lo_EBSD.LesSyms(phaseactive - 1) = "Hexagonal" Then
                            Dim utp As Single = uxa
                            Dim vtp As Single = uya
                            Dim wtp As Single = wxa
                            uxa = 3 / 2 * utp
                            uya = utp / 2 + vtp
                            wxa = wtp
                            uya = uya * Math.Sqrt(3)
                            wxa = wxa * lo_EBSD.les_phases(phaseactive - 1).latt_c / lo_EBSD.les_phases(phaseactive - 1).latt_a

                            utp = temx
                            vtp = temy
                            wtp = temz
                            temx = utp
                            temy = utp + 2 * vtp
                            temz = wtp
                            temy = temy / Math.Sqrt(3)
                            temz = temz / (lo_EBSD.les_phases(phaseactive - 1).latt_c / lo_EBSD.les_phases(phaseactive - 1).latt_a)
                        End If
                        'produit scalaire entre le systeme de glissement analytique et generale
                        'normalisees 
                        dummy = Math.Sqrt(temx * temx + temy * temy + temz * temz)
                        temx = temx / dummy
                        temy = temy / dummy
                        temz = temz / dummy

                        dummy = Math.Sqrt(uxa * uxa + uya * uya + wxa * wxa)
                        uxa = uxa / dummy
                        uya = uya / dummy
                        wxa = wxa / dummy

                        Dim nplan() As Single
                        Dim nplan_rot() As Single
                        Dim burg() As Single
                        Dim Burg_rot() As Single

                        ReDim nplan(2)
                        ReDim nplan_rot(2)
                        ReDim burg(2)
                        ReDim Burg_rot(2)
                        dummy = Math.Sqrt(temx * temx + temy * temy + temz * temz)
                        temx = temx / dummy
                        temy = temy / dummy
                        temz = temz / dummy
                        nplan(0) = temx
                        nplan(1) = temy
                        nplan(2) = temz

                        dummy = Math.Sqrt(uxa * uxa + uya * uya + wxa * wxa)
                        uxa = uxa / dummy
                        uya = uya / dummy
                        wxa = wxa / dummy
                        burg(0) = uxa
                        burg(1) = uya
                        burg(2) = wxa

                        ' Each symmetry row yields one equivalent plane and direction pair, and
                        ' all of them compete for the pixel maximum.
                        For NumSS = 0 To nbactivated - 1
                            'rotation Miller indice
                            nplan_rot = MULTVECtable(nplan, lo_EBSD.LesMatSyms(phaseactive - 1), NumSS)
                            Burg_rot = MULTVECtable(burg, lo_EBSD.LesMatSyms(phaseactive - 1), NumSS)

                            ' rotation du plan 
                            Dim mateuler(,) As Single
                            ' The vector held in xnorm, Ynorm and Znorm is rotated by the pixel
                            ' orientation; RotVECT is evaluated once per component.
                            mateuler = EULER(lo_EBSD.Phi1(IX, IY), lo_EBSD.Phi0(IX, IY), lo_EBSD.Phi2(IX, IY))
                            centreporte.X = xnorm
                            centreporte.Y = Ynorm
                            centreporte.Z = Znorm
                            xporte = RotVECT(mateuler, centreporte).X
                            yporte = RotVECT(mateuler, centreporte).Y
                            zporte = RotVECT(mateuler, centreporte).Z

                            ' The factor is the absolute product of the two cosines. Projections
                            ' of 0.707 onto both the normal and the direction give 0.5, the
                            ' highest value such a product reaches for perpendicular unit vectors.
                            Produitscalaire = xporte * nplan_rot(0) + yporte * nplan_rot(1) + zporte * nplan_rot(2)
                            ProduitscalaireGEN = xporte * Burg_rot(0) + yporte * Burg_rot(1) + zporte * Burg_rot(2)

                            ' Only the winning family index is kept, not which symmetry row
                            ' produced it.
                            If SCHMIDFAM(IX, IY) < Math.Abs(Produitscalaire * ProduitscalaireGEN) Then
                                SCHMIDFAM(IX, IY) = Math.Abs(Produitscalaire * ProduitscalaireGEN)
                                SCHMIDFcol(IX, IY) = L

                            End If
                        Next
                    Next
                Else
                    ' The same sentinels as the tensor version are used here, but SFss is left
                    ' untouched.
                    SCHMIDFAM(IX, IY) = 0
                    SCHMIDFcol(IX, IY) = 999
                End If ' autorise si la phase est differente de 0
            Next
        Next

        fin_PGB()
    End Sub

    ''' <summary>
    ''' Any exception from the export is reported in a message, and the chart gets back its colours.
    ''' </summary>
    Private Sub Btn_instantplots_Click(sender As Object, e As EventArgs) Handles Btn_instantplots.Click
        Try
            save_as_png()
        Catch ex As Exception
            ' Only the chart background and the series label colour are reset here. Axis and grid
            ' colours set by save_as_png before the failure stay as set.
            Chart2.BackColor = Color.Transparent
            Chart2.Series(0).LabelForeColor = Color.FromArgb(255, (210), (219), (239))
            Dim msgBox As New MessageBox(ex.Message, False, False, "info")
            msgBox.ShowDialog()
        End Try

    End Sub

    Private Sub btn_colorbar_grainmap_Click(sender As Object, e As EventArgs) Handles btn_colorbar_Schmid.Click
        ' The current colour bar must be placed in lacolorbaractuelle before the modal dialog
        ' opens. lacolorbar is read back only after the dialog closes, and its horizontal image
        ' then becomes the button picture.
        lacolorbaractuelle = colorbar_schmid
        Colorbars.ShowDialog()
        colorbar_schmid = lacolorbar
        btn_colorbar_Schmid.BackgroundImage = colorbar_schmid.Image_Colorbar_H

    End Sub

    Private Sub btn_colorbar_Schmid_pd_Click(sender As Object, e As EventArgs) Handles btn_colorbar_Schmid_pd.Click
        ' This follows the same hand-off as the Schmid map colour bar, but for colorbar_schmid_pd.
        lacolorbaractuelle = colorbar_schmid_pd
        Colorbars.ShowDialog()
        colorbar_schmid_pd = lacolorbar
        btn_colorbar_Schmid_pd.BackgroundImage = colorbar_schmid_pd.Image_Colorbar_H

    End Sub

    Private Sub CB_custom_scale_schmid_CheckedChanged(sender As Object, e As EventArgs) Handles CB_custom_scale_schmid.CheckedChanged
        ' The custom-scale inputs in the panel can only be edited while the box is ticked.
        If CB_custom_scale_schmid.Checked = True Then

            Panel_custom_scale_schmid.Enabled = True
        Else
            Panel_custom_scale_schmid.Enabled = False
        End If

    End Sub

    Private Sub Savegraph_Click(sender As Object, e As EventArgs) Handles Savegraph.Click
        ' This is the same export as the instant-plots button, but without the exception handler,
        ' so a failure here is not caught in this method.
        save_as_png()


    End Sub

    ''' <summary>
    ''' Asks for a file name, recolours Chart2 for a white background, captures it to a bitmap, and
    ''' then reports success. Nothing is written if the dialog is cancelled.
    ''' </summary>
    Private Sub save_as_png()

        SaveFileDialog1.Filter = "Png files (*.png)|*.png"
        SaveFileDialog1.InitialDirectory = DirName_TORVATRO
        SaveFileDialog1.FileName = "Graph_Schmid.png"
        If SaveFileDialog1.ShowDialog() = DialogResult.OK Then
            Dim path As String = System.IO.Path.GetFullPath(SaveFileDialog1.FileName)
            ' The chart is drawn on screen with a transparent background, so it is switched to
            ' white and dark axes for the image.
            Chart2.BackColor = Color.White
            Dim colorAxis As Color = Color.FromArgb(255, 38, 46, 54)
            Dim ColorGrid As Color = Color.LightGray
            Chart2.ChartAreas(0).AxisX.LabelStyle.ForeColor = colorAxis ' changes Label color for X Axis
            Chart2.ChartAreas(0).AxisX.TitleForeColor = colorAxis ' changes Title color for X Axis
            Chart2.ChartAreas(0).AxisX.MajorGrid.LineColor = ColorGrid ' changes Major gridline color for X Axis
            Chart2.ChartAreas(0).AxisX.MajorTickMark.LineColor = colorAxis ' changes Major Tick marks line color for X Axis
            Chart2.ChartAreas(0).AxisX.MinorGrid.LineColor = ColorGrid ' changes Minor gridline color for X Axis
            Chart2.ChartAreas(0).AxisX.MajorTickMark.LineColor = colorAxis ' changes Major Tick marks line color for X Axis
            Chart2.ChartAreas(0).AxisX.LineColor = ColorGrid ' changes  color for X Axis

            Chart2.ChartAreas(0).AxisY.MajorGrid.LineColor = ColorGrid ' changes Major gridline color for Y Axis
            Chart2.ChartAreas(0).AxisY.MajorTickMark.LineColor = colorAxis ' changes Major Tick marks line color for Y Axis
            Chart2.ChartAreas(0).AxisY.MinorGrid.LineColor = ColorGrid ' changes Minor gridline color for Y Axis
            Chart2.ChartAreas(0).AxisY.MajorTickMark.LineColor = colorAxis ' changes Major Tick marks line color for Y Axis
            Chart2.ChartAreas(0).AxisY.LineColor = ColorGrid ' changes  color for Y Axis
            Chart2.ChartAreas(0).AxisY.LabelStyle.ForeColor = colorAxis ' changes Label color for Y Axis
            Chart2.ChartAreas(0).AxisY.TitleForeColor = colorAxis ' changes Title color for Y Axis

            Chart2.ChartAreas(0).BorderColor = colorAxis
            Chart2.ChartAreas(0).BackColor = Color.Transparent
            Chart2.Series(0).LabelForeColor = colorAxis ' changes Label color
            ' DoEvents lets the chart repaint with its new colours before DrawToBitmap reads it.
            Application.DoEvents()
            ' The bitmap matches the chart's on-screen size, and the Using block releases it once
            ' saved.
            Using bmp As New Bitmap(Chart2.Width, Chart2.Height, Imaging.PixelFormat.Format32bppArgb)
            Chart2.DrawToBitmap(bmp, New Rectangle(0, 0, Chart2.Width, Chart2.Height))
            bmp.Save(path)
            End Using
            ' After capture only the background goes back to transparent; the axis and label
            ' colours keep their export values.
            Chart2.BackColor = Color.Transparent

            Application.DoEvents()
            Dim Messagesup As String = "The graphic has been saved"
            Dim result As DialogResult
            Dim chk As Boolean = False
            Dim btn_act As Boolean = False
            Dim msgBox As New MessageBox(Messagesup, chk, btn_act, "info")
            result = msgBox.ShowDialog()
            If result = DialogResult.Yes Then
            ElseIf result = DialogResult.No Then
            Else
            End If

            ' The chart is redrawn through plotgraphSS after the confirmation dialog closes.
            plotgraphSS()
        End If
    End Sub

    Private Sub Panel1_MouseDown(sender As Object, e As MouseEventArgs) Handles Label4.MouseDown
        ' The cursor's offset from the form's top-left corner, in screen coordinates, is stored in
        ' the shared fields leX and leY when Label4 is pressed.
        leX = MousePosition.X - Me.Location.X
        leY = MousePosition.Y - Me.Location.Y
    End Sub
End Class
