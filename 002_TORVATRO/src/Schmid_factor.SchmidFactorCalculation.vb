' Computes, for one selected phase of an EBSD map, a Schmid-type value for every slip system at
' every pixel, and keeps per pixel the largest value together with the family and system that gave
' it. For each pixel of that phase, the Euler angles and the normalized 3×3 matrix typed into the
' NUD_ST controls are combined into Matcoord. Each slip-system normal is mapped through Matcoord,
' dotted with its slip direction, and the absolute result is scaled by PRM_comp_misor of its
' family. calculschmidallfamGEN first expands the families in PRM_comp_hkl and PRM_comp_uvw into
' toutlesSS, nbSSpFam and totSS, then fills the maps. genere_SS reads those shared fields as
' already filled, adds Eachmap and the fallback values, and can write one text row per pixel.
Partial Public Class Schmid_factor
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Fills SCHMIDFAM, SCHMIDFcol, SFss, SCHMID_DIR, SCHMID_PLA and Eachmap from the slip systems
    ''' already stored in toutlesSS, nbSSpFam and totSS. When CB_result_file is checked, it also
    ''' writes TORVATRO_OUT_Schmid.txt: a header row, then one row per pixel with one column per
    ''' slip system.
    ''' </summary>
    Private Sub genere_SS()
        Dim matrot(2, 2) As Single
        matrot(0, 0) = NUD_ST00.Value
        matrot(0, 1) = NUD_ST01.Value
        matrot(0, 2) = NUD_ST02.Value

        matrot(1, 0) = NUD_ST10.Value
        matrot(1, 1) = NUD_ST11.Value
        matrot(1, 2) = NUD_ST12.Value

        matrot(2, 0) = NUD_ST20.Value
        matrot(2, 1) = NUD_ST21.Value
        matrot(2, 2) = NUD_ST22.Value

        ' Divides the matrix by its Frobenius norm, the square root of the sum of all nine squared
        ' entries. For the identity matrix the sum is 3, so each diagonal entry becomes 1/√3 ≈
        ' 0.577. If all nine entries are zero, the divisions give NaN.
        Dim sommecarres As Single = 0
        For i = 0 To 2
            For j = 0 To 2
                sommecarres = sommecarres + matrot(i, j) * matrot(i, j)
            Next
        Next

        For i = 0 To 2
            For j = 0 To 2
                matrot(i, j) = matrot(i, j) / Math.Sqrt(sommecarres)
            Next
        Next


        Dim MATROTimat(2, 2), Matcoord(2, 2), sch_dir(2, 2), sch_pla(2, 2) As Single
        ' ReDim without Preserve zeroes these per-pixel arrays, so each call starts the running
        ' maxima further down at 0.
        ReDim SCHMIDFAM(lo_EBSD.NbpixX - 1, lo_EBSD.NbpixY - 1)
        ReDim SCHMIDFcol(lo_EBSD.NbpixX - 1, lo_EBSD.NbpixY - 1)
        ReDim SFss(lo_EBSD.NbpixX - 1, lo_EBSD.NbpixY - 1)
        ReDim SCHMID_DIR(lo_EBSD.NbpixX - 1, lo_EBSD.NbpixY - 1)
        ReDim SCHMID_PLA(lo_EBSD.NbpixX - 1, lo_EBSD.NbpixY - 1)

        ' Phase numbers are 1-based: Ph - 1 indexes les_phases and LesSyms, while pixel values in
        ' lo_EBSD.Phase are compared with Ph itself.
        Dim Ph As Integer = NUDPhase.Value
        Dim systemcrystal As String = lo_EBSD.les_phases(Ph - 1).SystemCrist

        Dim SCHMID_Fichier As System.IO.StreamWriter = Nothing
        If CB_result_file.Checked = True Then
            ' The writer exists only when the checkbox is set; every later write is guarded by the
            ' same checkbox, and the Finally block disposes it.
            SCHMID_Fichier = New System.IO.StreamWriter(DirName_TORVATRO & "\TORVATRO_OUT_Schmid.txt")
        End If
        Try

        ' Resized to totSS so that SSlist and sscolor have one slot per slip system; with totSS =
        ' 0 both become empty arrays.
        ReDim Preserve SSlist(totSS - 1)
        ReDim Preserve SSlist(totSS - 1)
        ReDim Preserve sscolor(totSS - 1)
        Dim ligne As String
        ligne = ""

        If CB_result_file.Checked = True Then
            If igrain IsNot Nothing Then
                ' The header starts with the same leading columns that each pixel row writes
                ' below, so the columns line up.
                ligne = "X Y Grain "
            Else
                ligne = "X Y "
            End If
            Dim cpt As Integer = 0
            For icomp = 0 To nbcomp - 1
                ' iSS runs over the global system range of family icomp, and cpt accumulates the
                ' earlier family sizes. With nbSSpFam = {3, 6}, family 0 covers 0..2 and family 1
                ' covers 3..8.
                For iSS = cpt To cpt + nbSSpFam(icomp) - 1
                    If lo_EBSD.LesSyms(Ph - 1) = "Hexagonal" Or lo_EBSD.LesSyms(Ph - 1) = "HEXAGONAL" Then
                        ' Hexagonal labels put a dot before the third index, for example
                        ' "(1-1.0)[11.0]" for h=1, k=-1, l=0, u=1, v=1, w=0. Indices are joined
                        ' with no separator.
                        SSlist(iSS) = "(" & toutlesSS_non_normalises(iSS).h.ToString & toutlesSS_non_normalises(iSS).k.ToString & "." & toutlesSS_non_normalises(iSS).l.ToString & ")" & "[" & toutlesSS_non_normalises(iSS).u.ToString & toutlesSS_non_normalises(iSS).v.ToString & "." & toutlesSS_non_normalises(iSS).w.ToString & "]"
                    Else
                        SSlist(iSS) = "(" & toutlesSS_non_normalises(iSS).h.ToString & toutlesSS_non_normalises(iSS).k.ToString & toutlesSS_non_normalises(iSS).l.ToString & ")" & "[" & toutlesSS_non_normalises(iSS).u.ToString & toutlesSS_non_normalises(iSS).v.ToString & toutlesSS_non_normalises(iSS).w.ToString & "]"
                    End If

                    ligne = ligne & " " & SSlist(iSS)
                Next
                cpt = cpt + nbSSpFam(icomp)
            Next

            SCHMID_Fichier.WriteLine(ligne)

        End If
        Dim nbsups As Integer
        nbsups = 0
        ' One extra progress step is counted when more than one family is present.
        If nbcomp > 1 Then nbsups = 1

        If CB_schmid_export_all_map.Checked = True Then
            ' The total step count for the progress gauge includes one step per slip system only
            ' when every map is exported. For example, 12 systems in 2 families give 12 + 4 + 1 =
            ' 17. This computation is step 1.
            N_Step_G = totSS + 4 + nbsups
            I_Step_G = 1
        Else
            N_Step_G = 4 + nbsups
            I_Step_G = 1
        End If


        Dim pixelmap As Integer
        ' Eachmap has one row per pixel in row-major order, matching pixelmap below. Pixels of
        ' other phases keep the zero left by ReDim.
        ReDim Eachmap(lo_EBSD.nbpix - 1, totSS - 1)
        ligne = ""

        Call debut_PGB("Calculating Schmid Factor", I_Step_G, N_Step_G)

        For j = 0 To lo_EBSD.NbpixY - 1
            Call active_PGB(j, lo_EBSD.NbpixY, I_Step_G, N_Step_G)
            For i = 0 To lo_EBSD.NbpixX - 1
                ' Flattens the pixel index. With NbpixX = 100, pixel (3, 2) maps to 2·100 + 3 =
                ' 203.
                pixelmap = j * lo_EBSD.NbpixX + i
                ligne = ""
                If igrain IsNot Nothing Then
                    ligne = i.ToString & " " & j.ToString & " " & igrain(i, j).ToString
                Else
                    ligne = i.ToString & " " & j.ToString
                End If
                If i = 0 And j = 27 Then

                    SCHMIDFAM(i, j) = Nothing
                End If

                ' Phase 0 is excluded, so unindexed pixels and pixels of other phases both fall
                ' into the Else branch.
                If lo_EBSD.Phase(i, j) > 0 And lo_EBSD.Phase(i, j) = Ph Then  'pour la phase en cours

                    ' Resetting to 0 lets the <= test below accept the first system even when its
                    ' value is 0.
                    SCHMIDFAM(i, j) = Nothing
                    Dim matriceorientation(,) As Single = EULER(lo_EBSD.Phi1(i, j), lo_EBSD.Phi0(i, j), lo_EBSD.Phi2(i, j)) 'passage du repère TEM au repère orientation
                    MATROTimat = EULERtrans(lo_EBSD.Phi1(i, j), lo_EBSD.Phi0(i, j), lo_EBSD.Phi2(i, j)) ' passage du repère orientation vers EBSD
                    ' The pixel orientation matrix, the normalized sample matrix and the second
                    ' Euler matrix are multiplied in this order. Changing the order changes
                    ' Matcoord.
                    Matcoord = MULTMAT(MULTMAT(matriceorientation, matrot), MATROTimat) 'rmqe on repart dans le repère initial XYZ de l'EBSD TSL

                    ' index_sigeq is a global system counter across all families. It rises by one
                    ' per system, so at the start of each family it equals the sum of the earlier
                    ' family sizes and matches iSS.
                    Dim index_sigeq As Integer = 0
                    For ifam = 0 To nbcomp - 1
                        For iSS = index_sigeq To index_sigeq + nbSSpFam(ifam) - 1

                            Dim normdes_plans(2), sensdirect(2) As Single
                            normdes_plans(0) = toutlesSS(iSS).h
                            normdes_plans(1) = toutlesSS(iSS).k
                            normdes_plans(2) = toutlesSS(iSS).l
                            sensdirect(0) = toutlesSS(iSS).u
                            sensdirect(1) = toutlesSS(iSS).v
                            sensdirect(2) = toutlesSS(iSS).w
                            ' The family color is read from ListView1 by family index, so the list
                            ' needs at least nbcomp items.
                            sscolor(index_sigeq) = ListView1.Items(ifam).ForeColor
                            Dim miller_norm(2) As Integer
                            ' A zero normal is kept as zero Miller indices instead of being passed
                            ' to Vect_to_Miller.
                            If (normdes_plans(0) = 0 And normdes_plans(1) = 0 And normdes_plans(2) = 0) Then
                                miller_norm(0) = 0
                                miller_norm(1) = 0
                                miller_norm(2) = 0
                            Else
                                miller_norm = (Vect_to_Miller(normdes_plans))

                            End If
                            Dim miller_dir(2) As Integer
                            If (sensdirect(0) = 0 And sensdirect(1) = 0 And sensdirect(2) = 0) Then
                                miller_dir(0) = 0
                                miller_dir(1) = 0
                                miller_dir(2) = 0
                            Else

                                miller_dir = Vect_to_Miller(sensdirect)
                            End If

                            If lo_EBSD.LesSyms(Ph - 1) = "Hexagonal" Or lo_EBSD.LesSyms(Ph - 1) = "HEXAGONAL" Then
                                Dim h1, k1, l1 As Single
                                Dim X, Y, Z As Single
                                h1 = miller_norm(0) : k1 = miller_norm(1) : l1 = miller_norm(2)
                                If EBSD_Interface.RB_x_in_a.Checked = True Then
                                    ' Converts the Integer plane indices for the hexagonal frame;
                                    ' the two branches follow the RB_x_in_a axis choice. For h=1,
                                    ' k=0, l=0 with x along a: X = 2/3, Y = -1/3, Z = 0.
                                    X = (2 * h1 - k1) / 3
                                    Y = (2 * k1 - h1) / 3
                                    Z = l1
                                Else
                                    X = (Math.Sqrt(3) / 2) * (2 * h1 - k1) / 3 - (0.5) * (2 * k1 - h1) / 3
                                    Y = -(Math.Sqrt(3) / 2) * (2 * k1 - h1) / 3 - (0.5) * (2 * h1 - k1) / 3
                                    Z = l1
                                End If

                                Dim mmi As Single
                                ' Scales by the largest absolute component, with 1 used when all
                                ' three are zero to avoid division by zero. In the example mmi =
                                ' 2/3, giving 1 and -0.5 before they are stored in the Integer
                                ' array.
                                mmi = Math.Max(Math.Abs(X), Math.Abs(Y))
                                mmi = Math.Max(mmi, Math.Abs(Z))
                                If mmi = 0 Then mmi = 1
                                miller_norm(0) = X / mmi
                                miller_norm(1) = Y / mmi
                                miller_norm(2) = -X / mmi - Y / mmi
                                miller_norm(2) = Z / mmi


                                SSlist(iSS) = "(" & toutlesSS_non_normalises(iSS).h.ToString & toutlesSS_non_normalises(iSS).k.ToString & "." & toutlesSS_non_normalises(iSS).l.ToString & ")" & "[" & toutlesSS_non_normalises(iSS).u.ToString & toutlesSS_non_normalises(iSS).v.ToString & "." & toutlesSS_non_normalises(iSS).w.ToString & "]"
                            Else
                                SSlist(iSS) = "(" & toutlesSS_non_normalises(iSS).h.ToString & toutlesSS_non_normalises(iSS).k.ToString & toutlesSS_non_normalises(iSS).l.ToString & ")" & "[" & toutlesSS_non_normalises(iSS).u.ToString & toutlesSS_non_normalises(iSS).v.ToString & toutlesSS_non_normalises(iSS).w.ToString & "]"
                            End If

                            If lo_EBSD.LesSyms(Ph - 1) = "Hexagonal" Or lo_EBSD.LesSyms(Ph - 1) = "HEXAGONAL" Then

                                Dim h1, k1, l1 As Single
                                ' Maps hexagonal plane indices to a Cartesian normal. With x along
                                ' a it is (h, (h+2k)/√3, l·a/c), using the phase lattice
                                ' constants. For (1,0,0) this gives (1, 0.577, 0), which
                                ' normalizes to (0.866, 0.5, 0).
                                h1 = normdes_plans(0) : k1 = normdes_plans(1) : l1 = normdes_plans(2)
                                If EBSD_Interface.RB_x_in_a.Checked = True Then
                                    normdes_plans(0) = h1
                                    normdes_plans(1) = (h1 + 2 * k1) / Math.Sqrt(3)
                                    normdes_plans(2) = l1 * lo_EBSD.les_phases(Ph - 1).latt_a / lo_EBSD.les_phases(Ph - 1).latt_c
                                Else
                                    normdes_plans(0) = (2 * h1 + k1) / Math.Sqrt(3)
                                    normdes_plans(1) = k1
                                    normdes_plans(2) = l1 * lo_EBSD.les_phases(Ph - 1).latt_a / lo_EBSD.les_phases(Ph - 1).latt_c
                                End If


                                Dim norm As Single
                                norm = Math.Sqrt(normdes_plans(0) * normdes_plans(0) + normdes_plans(1) * normdes_plans(1) + normdes_plans(2) * normdes_plans(2))
                                If norm = 0 Then norm = 1
                                normdes_plans(0) = normdes_plans(0) / norm
                                normdes_plans(1) = normdes_plans(1) / norm
                                normdes_plans(2) = normdes_plans(2) / norm

                                'changement pour le sens de glissement
                                Dim u, v, w As Single
                                u = sensdirect(0) : v = sensdirect(1) : w = sensdirect(2)
                                If EBSD_Interface.RB_x_in_a.Checked = True Then
                                    ' Maps hexagonal direction indices to Cartesian. With x along
                                    ' a it is (1.5u, (2v+u)·√3/2, w·c/a). For [1,0,0] this gives
                                    ' (1.5, 0.866, 0), with norm √3, which normalizes to (0.866,
                                    ' 0.5, 0).
                                    sensdirect(0) = 1.5 * u
                                    sensdirect(1) = (2 * v + u) * Math.Sqrt(3) / 2
                                    sensdirect(2) = w * lo_EBSD.les_phases(Ph - 1).latt_c / lo_EBSD.les_phases(Ph - 1).latt_a
                                Else
                                    sensdirect(0) = (2 * u + v) * Math.Sqrt(3) / 2
                                    sensdirect(1) = 1.5 * v
                                    sensdirect(2) = w * lo_EBSD.les_phases(Ph - 1).latt_c / lo_EBSD.les_phases(Ph - 1).latt_a


                                End If

                                norm = Math.Sqrt(sensdirect(0) * sensdirect(0) + sensdirect(1) * sensdirect(1) + sensdirect(2) * sensdirect(2))
                                ' A zero vector keeps norm 1, so it stays zero instead of becoming
                                ' NaN; the zero tests further down rely on that.
                                If norm = 0 Then norm = 1
                                sensdirect(0) = sensdirect(0) / norm
                                sensdirect(1) = sensdirect(1) / norm
                                sensdirect(2) = sensdirect(2) / norm

                            ElseIf Not (normdes_plans(0) = 0 And normdes_plans(1) = 0 And normdes_plans(2) = 0) Then

                                ' For the other crystal systems, only a nonzero plane normal is
                                ' converted, through calculnormal with the phase data. The slip
                                ' direction is used as stored.
                                Dim SC As vecteur = calculnormal(normdes_plans(0), normdes_plans(1), normdes_plans(2), lo_EBSD.les_phases(Ph - 1), 0)
                                normdes_plans(0) = SC.X : normdes_plans(1) = SC.Y : normdes_plans(2) = SC.Z
                            End If

                            Dim normdes_plans_ech As vecteur
                            ' Each component is a row of Matcoord dotted with the normal, which is
                            ' Matcoord times the normal.
                            normdes_plans_ech.X = Matcoord(0, 0) * normdes_plans(0) + Matcoord(0, 1) * normdes_plans(1) + Matcoord(0, 2) * normdes_plans(2)
                            normdes_plans_ech.Y = Matcoord(1, 0) * normdes_plans(0) + Matcoord(1, 1) * normdes_plans(1) + Matcoord(1, 2) * normdes_plans(2)
                            normdes_plans_ech.Z = Matcoord(2, 0) * normdes_plans(0) + Matcoord(2, 1) * normdes_plans(1) + Matcoord(2, 2) * normdes_plans(2)


                            ' Only the normal passes through Matcoord; the direction enters as
                            ' stored. The absolute value makes opposite senses of a system count
                            ' the same before the family weight is applied.
                            Dim produitscalaire As Single = Math.Abs(normdes_plans_ech.X * sensdirect(0) + normdes_plans_ech.Y * sensdirect(1) + normdes_plans_ech.Z * sensdirect(2))
                            produitscalaire = PRM_comp_misor(ifam) * produitscalaire

                            ligne = ligne & " " & produitscalaire.ToString

                            Dim normS As Single
                            normS = Math.Sqrt(sensdirect(0) * sensdirect(0) + sensdirect(1) * sensdirect(1) + sensdirect(2) * sensdirect(2))
                            Dim normC As Single
                            normC = Math.Sqrt(Matcoord(0, 0) * Matcoord(0, 0) + Matcoord(1, 1) * Matcoord(1, 1) + Matcoord(2, 2) * Matcoord(2, 2))
                            Dim schmidF As Single
                            ' Cosine between the slip direction and the vector made of Matcoord's
                            ' three diagonal entries. A zero direction gives 0/0, so the result is
                            ' NaN.
                            schmidF = (sensdirect(0) * Matcoord(0, 0) + sensdirect(1) * Matcoord(1, 1) + sensdirect(2) * Matcoord(2, 2)) / normS / normC

                            Dim normN As Single
                            normN = Math.Sqrt(normdes_plans(0) * normdes_plans(0) + normdes_plans(1) * normdes_plans(1) + normdes_plans(2) * normdes_plans(2))


                            Dim schmidFP As Single

                            schmidFP = (normdes_plans(0) * Matcoord(0, 0) + normdes_plans(1) * Matcoord(1, 1) + normdes_plans(2) * Matcoord(2, 2)) / normN / normC

                            ' Keeps the signed value with the largest magnitude: a stored 0.3 is
                            ' replaced by -0.4. Any comparison with NaN is false, so NaN never
                            ' replaces the stored value.
                            If Math.Abs(SCHMID_DIR(i, j)) < Math.Abs(schmidF) Then SCHMID_DIR(i, j) = schmidF
                            If Math.Abs(SCHMID_PLA(i, j)) < Math.Abs(schmidFP) Then SCHMID_PLA(i, j) = schmidFP


                            ' When the normal or the direction is zero, the reported value falls
                            ' back to the running maximum magnitude of SCHMID_DIR or SCHMID_PLA.
                            ' This fallback is not scaled by the family weight, and the direction
                            ' test wins when both vectors are zero.
                            If (normdes_plans(0) = 0 And normdes_plans(1) = 0 And normdes_plans(2) = 0) Then produitscalaire = Math.Abs(SCHMID_DIR(i, j))
                            If (sensdirect(0) = 0 And sensdirect(1) = 0 And sensdirect(2) = 0) Then
                                produitscalaire = Math.Abs(SCHMID_PLA(i, j))
                            End If


                            Eachmap(pixelmap, iSS) = produitscalaire

                            ' With <= on ties, the later system wins: two systems at 0.45 leave
                            ' SFss pointing to the second. SFss is 1-based, while SCHMIDFcol holds
                            ' the 0-based family.
                            If SCHMIDFAM(i, j) <= produitscalaire Then
                                SCHMIDFAM(i, j) = produitscalaire
                                SCHMIDFcol(i, j) = ifam
                                SFss(i, j) = index_sigeq + 1
                            End If

                            index_sigeq = index_sigeq + 1

                        Next
                    Next
                Else
                    'pour les pixels des autres phases
                    Dim index_sigeq As Integer = 0
                    For ifam = 0 To nbcomp - 1
                        For iSS = index_sigeq To index_sigeq + nbSSpFam(ifam) - 1

                            ' Writes one zero per slip system, so every file row has the same
                            ' number of columns as the header.
                            ligne = ligne & " " & CDbl(0).ToString
                        Next
                    Next
                    SCHMID_DIR(i, j) = Nothing
                    SCHMID_DIR(i, j) = Nothing
                    SCHMIDFAM(i, j) = Nothing
                    ' 999 marks pixels with no result in the family and system maps.
                    SCHMIDFcol(i, j) = 999
                    SFss(i, j) = 999

                End If


                If CB_result_file.Checked = True Then SCHMID_Fichier.WriteLine(ligne)

            Next
        Next
        ' Ends the progress display only when this was the last counted step or no step count is
        ' set; otherwise the gauge stays open for the following steps.
        If (N_Step_G = I_Step_G Or N_Step_G = Nothing) Then Call fin_PGB()


        If CB_result_file.Checked = True Then

            ' The file is closed before the message is shown, so it is complete when the user is
            ' told it was saved.
            SCHMID_Fichier.Close()

            Dim msg As String = "The file: TORVATRO_OUT_Schmid.txt has been saved in your working directory."
            Dim jj As New MessageBox(msg, True, True, "succes")
            Dim ip As DialogResult = jj.ShowDialog()
        End If
        Finally
            ' Runs even if an exception escapes the loop, so the file handle is released on every
            ' path.
            If SCHMID_Fichier IsNot Nothing Then SCHMID_Fichier.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Builds the slip-system table from the user's families, then fills the same per-pixel maps as
    ''' genere_SS. It writes no file, does not fill Eachmap and has no zero-vector fallback.
    ''' </summary>
    Private Sub calculschmidallfamGEN()
        Dim matrot(2, 2) As Single ' contiendra la matrice de rotation 
        matrot(0, 0) = NUD_ST00.Value
        matrot(0, 1) = NUD_ST01.Value
        matrot(0, 2) = NUD_ST02.Value

        matrot(1, 0) = NUD_ST10.Value
        matrot(1, 1) = NUD_ST11.Value
        matrot(1, 2) = NUD_ST12.Value

        matrot(2, 0) = NUD_ST20.Value ' CE NE DOIT PAS ETRE "-"!!!!!!!! COMPRIS???????
        matrot(2, 1) = NUD_ST21.Value
        matrot(2, 2) = NUD_ST22.Value

        Dim sommecarres As Single = 0

        For i = 0 To 2
            For j = 0 To 2
                sommecarres = sommecarres + matrot(i, j) * matrot(i, j)

            Next
        Next
        For i = 0 To 2
            For j = 0 To 2
                matrot(i, j) = matrot(i, j) / Math.Sqrt(sommecarres)

            Next
        Next
        Dim r1, r2, r3, f1, f2, f3, norm As Single
        Dim MATROTimat(2, 2), Matcoord(2, 2), sch_dir(2, 2), sch_pla(2, 2) As Single
        ReDim SCHMIDFAM(lo_EBSD.NbpixX - 1, lo_EBSD.NbpixY - 1)
        ReDim SCHMIDFcol(lo_EBSD.NbpixX - 1, lo_EBSD.NbpixY - 1)
        ReDim SFss(lo_EBSD.NbpixX - 1, lo_EBSD.NbpixY - 1)
        ReDim SCHMID_DIR(lo_EBSD.NbpixX - 1, lo_EBSD.NbpixY - 1)
        ReDim SCHMID_PLA(lo_EBSD.NbpixX - 1, lo_EBSD.NbpixY - 1)

        Dim Ph As Integer = NUDPhase.Value
        Dim systemcrystal As String = lo_EBSD.les_phases(Ph - 1).SystemCrist


        ' totSS is reset and then used as the running offset where each family's equivalent
        ' systems are appended into toutlesSS.
        ReDim nbSSpFam(nbcomp - 1)
        totSS = 0

        For icomp = 0 To nbcomp - 1

            ' Column icomp of PRM_comp_hkl gives the plane (r) and of PRM_comp_uvw the direction
            ' (f) of one family.
            r1 = PRM_comp_hkl(0, icomp) : r2 = PRM_comp_hkl(1, icomp) : r3 = PRM_comp_hkl(2, icomp) 'On récupère les données de la boîte de dialogue
            f1 = PRM_comp_uvw(0, icomp) : f2 = PRM_comp_uvw(1, icomp) : f3 = PRM_comp_uvw(2, icomp)

            ' Only the exact spelling "Hexagonal" selects this conversion here.
            If lo_EBSD.LesSyms(Ph - 1) = "Hexagonal" Then
                '''on passe en indice de Miller!!!
                Dim h1, k1, l1 As Single
                ' Converts the direction first to intermediate indices h1 = 2f1+f2, k1 = 2f2+f1,
                ' then to Cartesian. For f = (1,0,0) with x along a: h1 = 2, k1 = 1, giving (3,
                ' 3.464, 0), which normalizes to (0.655, 0.756, 0).
                h1 = 2 * f1 + f2 : k1 = 2 * f2 + f1 : l1 = f3
                If EBSD_Interface.RB_x_in_a.Checked = True Then
                    f1 = 1.5 * h1
                    f2 = (2 * k1 + h1) * Math.Sqrt(3) / 2
                    f3 = l1 * lo_EBSD.les_phases(Ph - 1).latt_c / lo_EBSD.les_phases(Ph - 1).latt_a
                Else
                    f1 = (2 * h1 + k1) * Math.Sqrt(3) / 2
                    f2 = 1.5 * k1
                    f3 = l1 * lo_EBSD.les_phases(Ph - 1).latt_c / lo_EBSD.les_phases(Ph - 1).latt_a
                End If
                h1 = r1 : k1 = r2 : l1 = r3
                If EBSD_Interface.RB_x_in_a.Checked = True Then
                    ' Plane indices to Cartesian with x along a: (h - k/2, k·√3/2, l·a/c). For
                    ' (1,0,0) this stays (1,0,0).
                    r1 = h1 - k1 / 2
                    r2 = k1 * Math.Sqrt(3) / 2
                    r3 = l1 * lo_EBSD.les_phases(Ph - 1).latt_a / lo_EBSD.les_phases(Ph - 1).latt_c
                Else
                    r1 = h1 * Math.Sqrt(3) / 2
                    r2 = k1 - h1 / 2
                    r3 = l1 * lo_EBSD.les_phases(Ph - 1).latt_a / lo_EBSD.les_phases(Ph - 1).latt_c
                End If
            End If

            '''calcul de la norme
            norm = Math.Sqrt(r1 * r1 + r2 * r2 + r3 * r3)
            ' Unit-length vectors are passed to TrouveEquivalent_SS. A zero plane or direction
            ' gives norm 0 and NaN components.
            r1 = r1 / norm
            r2 = r2 / norm
            r3 = r3 / norm
            norm = Math.Sqrt(f1 * f1 + f2 * f2 + f3 * f3)
            f1 = f1 / norm
            f2 = f2 / norm
            f3 = f3 / norm
            '''''''se trouvent les systemes 
            Dim sscourant As slipsystem() = TrouveEquivalent_SS(Ph, f1, f2, f3, r1, r2, r3)
            nbSSpFam(icomp) = sscourant.Length
            For ii = 0 To nbSSpFam(icomp) - 1
                toutlesSS(ii + totSS) = sscourant(ii)
            Next
            totSS = totSS + nbSSpFam(icomp)
        Next


        ' SSlist and sscolor get one slot per system, matching the totSS just computed.
        ReDim Preserve SSlist(totSS - 1)
        ReDim Preserve SSlist(totSS - 1)
        ReDim Preserve sscolor(totSS - 1)
        Call debut_PGB("Calculating Schmid Factor", 0, 0)
        For j = 0 To lo_EBSD.NbpixY - 1
            Call active_PGB(j, lo_EBSD.NbpixY, 0, 0) 'il n'y a pas de step gauge pour les calculs géométriques, enfin pas encore. A voir avec la CT-image par exemple
            For i = 0 To lo_EBSD.NbpixX - 1

                If i = 0 And j = 27 Then

                    SCHMIDFAM(i, j) = Nothing
                End If

                If lo_EBSD.Phase(i, j) > 0 And lo_EBSD.Phase(i, j) = Ph Then  'pour la phase en cours

                    SCHMIDFAM(i, j) = Nothing
                    Dim matriceorientation(,) As Single = EULER(lo_EBSD.Phi1(i, j), lo_EBSD.Phi0(i, j), lo_EBSD.Phi2(i, j)) 'passage du repère TEM au repère orientation
                    MATROTimat = EULERtrans(lo_EBSD.Phi1(i, j), lo_EBSD.Phi0(i, j), lo_EBSD.Phi2(i, j)) ' passage du repère orientation vers EBSD
                    Matcoord = MULTMAT(MULTMAT(matriceorientation, matrot), MATROTimat) 'rmqe on repart dans le repère initial XYZ de l'EBSD TSL

                    Dim index_sigeq As Integer = 0
                    For ifam = 0 To nbcomp - 1
                        For iSS = index_sigeq To index_sigeq + nbSSpFam(ifam) - 1

                            Dim normdes_plans(2), sensdirect(2) As Single
                            normdes_plans(0) = toutlesSS(iSS).h
                            normdes_plans(1) = toutlesSS(iSS).k
                            normdes_plans(2) = toutlesSS(iSS).l
                            sensdirect(0) = toutlesSS(iSS).u
                            sensdirect(1) = toutlesSS(iSS).v
                            sensdirect(2) = toutlesSS(iSS).w
                            sscolor(index_sigeq) = ListView1.Items(ifam).ForeColor
                            Dim miller_norm(2) As Integer
                            ' Here Vect_to_Miller is called without the zero-vector guard used in
                            ' genere_SS.
                            miller_norm = (Vect_to_Miller(normdes_plans))

                            Dim miller_dir(2) As Integer
                            miller_dir = Vect_to_Miller(sensdirect)


                            If lo_EBSD.LesSyms(Ph - 1) = "Hexagonal" Then
                                Dim h1, k1, l1 As Single
                                Dim X, Y, Z As Single
                                h1 = miller_norm(0) : k1 = miller_norm(1) : l1 = miller_norm(2)
                                If EBSD_Interface.RB_x_in_a.Checked = True Then
                                    X = (2 * h1 - k1) / 3
                                    Y = (2 * k1 - h1) / 3
                                    Z = l1
                                Else
                                    X = (Math.Sqrt(3) / 2) * (2 * h1 - k1) / 3 - (0.5) * (2 * k1 - h1) / 3
                                    Y = -(Math.Sqrt(3) / 2) * (2 * k1 - h1) / 3 - (0.5) * (2 * h1 - k1) / 3
                                    Z = l1
                                End If

                                Dim mmi As Single
                                mmi = Math.Max(Math.Abs(X), Math.Abs(Y))
                                mmi = Math.Max(mmi, Math.Abs(Z))
                                ' Same hexagonal scaling as in genere_SS, but with no fallback
                                ' when mmi is 0.
                                miller_norm(0) = X / mmi
                                miller_norm(1) = Y / mmi
                                miller_norm(2) = -X / mmi - Y / mmi
                                miller_norm(2) = Z / mmi


                                ' Labels here come from the computed Miller integers, separated by
                                ' spaces, with a " . " before the third index in the hexagonal
                                ' case.
                                SSlist(iSS) = "(" & miller_norm(0).ToString & " " & miller_norm(1).ToString & " . " & miller_norm(2).ToString & ") " & "[" & miller_dir(0).ToString & " " & miller_dir(1).ToString & " . " & miller_dir(2).ToString & "]"
                            Else
                                SSlist(iSS) = "(" & miller_norm(0).ToString & " " & miller_norm(1).ToString & " " & miller_norm(2).ToString & ") " & "[" & miller_dir(0).ToString & " " & miller_dir(1).ToString & " " & miller_dir(2).ToString & "]"
                            End If

                            Dim normdes_plans_ech As vecteur
                            normdes_plans_ech.X = Matcoord(0, 0) * normdes_plans(0) + Matcoord(0, 1) * normdes_plans(1) + Matcoord(0, 2) * normdes_plans(2)
                            normdes_plans_ech.Y = Matcoord(1, 0) * normdes_plans(0) + Matcoord(1, 1) * normdes_plans(1) + Matcoord(1, 2) * normdes_plans(2)
                            normdes_plans_ech.Z = Matcoord(2, 0) * normdes_plans(0) + Matcoord(2, 1) * normdes_plans(1) + Matcoord(2, 2) * normdes_plans(2)


                            ' Same weighted absolute dot product as in genere_SS, between the
                            ' mapped normal and the stored direction.
                            Dim produitscalaire As Single = Math.Abs(normdes_plans_ech.X * sensdirect(0) + normdes_plans_ech.Y * sensdirect(1) + normdes_plans_ech.Z * sensdirect(2))
                            produitscalaire = PRM_comp_misor(ifam) * produitscalaire

                            Dim normS As Single
                            normS = Math.Sqrt(sensdirect(0) * sensdirect(0) + sensdirect(1) * sensdirect(1) + sensdirect(2) * sensdirect(2))
                            Dim normC As Single
                            normC = Math.Sqrt(Matcoord(0, 0) * Matcoord(0, 0) + Matcoord(1, 1) * Matcoord(1, 1) + Matcoord(2, 2) * Matcoord(2, 2))
                            Dim schmidF As Single
                            schmidF = (sensdirect(0) * Matcoord(0, 0) + sensdirect(1) * Matcoord(1, 1) + sensdirect(2) * Matcoord(2, 2)) / normS / normC

                            Dim normN As Single
                            normN = Math.Sqrt(normdes_plans(0) * normdes_plans(0) + normdes_plans(1) * normdes_plans(1) + normdes_plans(2) * normdes_plans(2))


                            Dim schmidFP As Single

                            schmidFP = (normdes_plans(0) * Matcoord(0, 0) + normdes_plans(1) * Matcoord(1, 1) + normdes_plans(2) * Matcoord(2, 2)) / normN / normC

                            If Math.Abs(SCHMID_DIR(i, j)) < Math.Abs(schmidF) Then SCHMID_DIR(i, j) = schmidF
                            If Math.Abs(SCHMID_PLA(i, j)) < Math.Abs(schmidFP) Then SCHMID_PLA(i, j) = schmidFP

                            ' Same tie rule as in genere_SS: on equal values the later system is
                            ' kept, and SFss is 1-based.
                            If SCHMIDFAM(i, j) <= produitscalaire Then
                                SCHMIDFAM(i, j) = produitscalaire
                                SCHMIDFcol(i, j) = ifam
                                SFss(i, j) = index_sigeq + 1
                            End If

                            index_sigeq = index_sigeq + 1

                        Next
                    Next
                Else
                    SCHMID_DIR(i, j) = Nothing
                    SCHMID_DIR(i, j) = Nothing
                    ' Pixels outside the phase get value 0 and the 999 marker in the family and
                    ' system maps.
                    SCHMIDFAM(i, j) = Nothing
                    SCHMIDFcol(i, j) = 999
                    SFss(i, j) = 999
                End If
            Next
        Next
        ' Unlike genere_SS, the progress display is closed at the end without any test.
        Call fin_PGB()

    End Sub
End Class
