' Builds a piezoelectric property map from EBSD orientation data. The 3x6 coefficient matrix typed
' into the form is expanded into a 3x3x3 tensor, which is rotated into each pixel's frame using
' the matrix EULERtrans returns for that pixel's three angles. One chosen component per pixel is
' written into LA_PROP_MAP. A first pass sums the rotated tensor over all pixels and divides by
' lo_EBSD.nbpix to give the averaged tensor shown in the lbl_PE labels, and a second pass
' recomputes the tensor per pixel to fill the map. The finished map replaces any earlier PE map in
' listmap and becomes currentmap, while progress is reported over two steps through debut_PGB,
' active_PGB and fin_PGB with I_Step_G and N_Step_G as shared counters.
Partial Public Class properties_ebsd
    Inherits System.Windows.Forms.Form


    Sub vazycalculPE()
        ' this sub function  calculates the piezoelectric effect
        ' input : orientations of the EBSD map and the piezoelectric coefficients
        ' output : the map of the selected component and the averaged tensor in 2D form.
        Dim Nbdecimale As Integer = 2
        ' presence of the progress bar
        N_Step_G = 2
        ' Step 1 of 2 covers both tensor passes; step 2 begins when the map is drawn.
        I_Step_G = 0
        I_Step_G = I_Step_G + 1
        debut_PGB("Piezo Electric Tensor", I_Step_G, N_Step_G)

        ReDim PE_Dir(2, 5)
        Dim cptl As Integer, cptc As Integer
        '	piezoelectric coefficient  
        Dim array_piezo_coef(2, 5) As Single
        Dim piezo_coef_tens(2, 2, 2) As Single
        ' ReDim without Preserve gives a zero-filled array, so a pixel whose component selection
        ' matches no branch below stays at 0, and the += accumulation further down starts from 0.
        ReDim LA_PROP_MAP(lo_EBSD.NbpixX - 1, lo_EBSD.NbpixY - 1)


        ' Val reads the leading number of each box with a period as decimal separator regardless
        ' of culture; empty or non-numeric text gives 0, so a blank box counts as a zero
        ' coefficient.
        array_piezo_coef(0, 0) = Val(TB_PE00.Text)
        array_piezo_coef(0, 1) = Val(TB_PE01.Text)
        array_piezo_coef(0, 2) = Val(TB_PE02.Text)
        array_piezo_coef(1, 0) = Val(TB_PE10.Text)
        array_piezo_coef(1, 1) = Val(TB_PE11.Text)
        array_piezo_coef(1, 2) = Val(TB_PE12.Text)
        array_piezo_coef(2, 0) = Val(TB_PE20.Text)
        array_piezo_coef(2, 1) = Val(TB_PE21.Text)
        array_piezo_coef(2, 2) = Val(TB_PE22.Text)
        array_piezo_coef(0, 3) = Val(TB_PE03.Text)
        array_piezo_coef(0, 4) = Val(TB_PE04.Text)
        array_piezo_coef(0, 5) = Val(TB_PE05.Text)
        array_piezo_coef(1, 3) = Val(TB_PE13.Text)
        array_piezo_coef(1, 4) = Val(TB_PE14.Text)
        array_piezo_coef(1, 5) = Val(TB_PE15.Text)
        array_piezo_coef(2, 3) = Val(TB_PE23.Text)
        array_piezo_coef(2, 4) = Val(TB_PE24.Text)
        array_piezo_coef(2, 5) = Val(TB_PE25.Text)

        ' For columns below 3, row r and column c of the input grid go to tensor entry (c, r, r),
        ' so TB_PE12 (row 1, column 2) fills piezo_coef_tens(2, 1, 1).
        piezo_coef_tens(0, 0, 0) = array_piezo_coef(0, 0)
        piezo_coef_tens(1, 0, 0) = array_piezo_coef(0, 1)
        piezo_coef_tens(2, 0, 0) = array_piezo_coef(0, 2)
        piezo_coef_tens(0, 1, 1) = array_piezo_coef(1, 0)
        piezo_coef_tens(1, 1, 1) = array_piezo_coef(1, 1)
        piezo_coef_tens(2, 1, 1) = array_piezo_coef(1, 2)
        piezo_coef_tens(0, 2, 2) = array_piezo_coef(2, 0)
        piezo_coef_tens(1, 2, 2) = array_piezo_coef(2, 1)
        piezo_coef_tens(2, 2, 2) = array_piezo_coef(2, 2)

        ' For columns 3 to 5 the first index is c - 3 and the row picks the index pair: row 0
        ' gives (1, 2), row 1 gives (0, 2) and row 2 gives (0, 1), so TB_PE14 fills
        ' piezo_coef_tens(1, 0, 2).
        piezo_coef_tens(0, 1, 2) = array_piezo_coef(0, 3)
        piezo_coef_tens(1, 1, 2) = array_piezo_coef(0, 4)
        piezo_coef_tens(2, 1, 2) = array_piezo_coef(0, 5)

        piezo_coef_tens(0, 0, 2) = array_piezo_coef(1, 3)
        piezo_coef_tens(1, 0, 2) = array_piezo_coef(1, 4)
        piezo_coef_tens(2, 0, 2) = array_piezo_coef(1, 5)

        piezo_coef_tens(0, 0, 1) = array_piezo_coef(2, 3)
        piezo_coef_tens(1, 0, 1) = array_piezo_coef(2, 4)
        piezo_coef_tens(2, 0, 1) = array_piezo_coef(2, 5)

        ' The same values are written again with the last two indices swapped, so the tensor is
        ' symmetric in them and the rotation sums below see both off-diagonal halves.
        piezo_coef_tens(0, 2, 1) = array_piezo_coef(0, 3)
        piezo_coef_tens(1, 2, 1) = array_piezo_coef(0, 4)
        piezo_coef_tens(2, 2, 1) = array_piezo_coef(0, 5)

        piezo_coef_tens(0, 2, 0) = array_piezo_coef(1, 3)
        piezo_coef_tens(1, 2, 0) = array_piezo_coef(1, 4)
        piezo_coef_tens(2, 2, 0) = array_piezo_coef(1, 5)

        piezo_coef_tens(0, 1, 0) = array_piezo_coef(2, 3)
        piezo_coef_tens(1, 1, 0) = array_piezo_coef(2, 4)
        piezo_coef_tens(2, 1, 0) = array_piezo_coef(2, 5)

        '  Variable declaration
        Dim E(5, 5) As Single
        Dim d(5, 5) As Single
        Dim T(2, 5) As Single
        Dim Pe_prime(2, 5) As Single
        Dim compteur As Integer = 0
        Dim KL, IJ, i, j, k, l, m, n, p, q As Integer
        Dim PE_dual(2, 2, 2) As Single

        ' PE_dual starts at zero from its Dim and is never reset in this pass, so after the loops
        ' it holds the sum of the rotated tensor over every pixel.
        For j = 0 To lo_EBSD.NbpixY - 1
            compteur = compteur + 1
            active_PGB(j, lo_EBSD.NbpixY, I_Step_G, N_Step_G)
            For i = 0 To lo_EBSD.NbpixX - 1
                ' scrot is not declared in this method and is recomputed for each pixel again in
                ' the second pass.
                scrot = EULERtrans(lo_EBSD.Phi1(i, j), lo_EBSD.Phi0(i, j), lo_EBSD.Phi2(i, j))
                For kl = 0 To 2
                    For ij = 0 To 2
                        For m = 0 To 2
                            For n = 0 To 2
                                For p = 0 To 2
                                    For q = 0 To 2
                                        ' Each entry is rotated as a third-rank tensor, summing
                                        ' scrot(kl,n)·scrot(ij,p)·scrot(m,q)·coef(n,p,q) over n, p
                                        ' and q; with scrot equal to the identity matrix every
                                        ' entry stays equal to the input coefficient.
                                        PE_dual(kl, ij, m) = PE_dual(kl, ij, m) + scrot(kl, n) * scrot(ij, p) * scrot(m, q) * piezo_coef_tens(n, p, q)
                                    Next q
                                Next p
                            Next n
                        Next m
                    Next ij
                Next kl

            Next i
        Next j

        For kl = 0 To 2
            For ij = 0 To 2
                For m = 0 To 2
                    ' Turns the sum into the mean; because / on Single does not throw, a zero
                    ' nbpix gives NaN or infinity instead of an exception.
                    PE_dual(kl, ij, m) = PE_dual(kl, ij, m) / lo_EBSD.nbpix
                Next m
            Next ij
        Next kl
        ' Clone makes an independent copy; a plain assignment would share the array, and the
        ' per-pixel resets in the next loop would overwrite the average.
        Dim PE_moy As Single(,,) = CType(PE_dual.Clone(), Single(,,))


        ' Second pass: every PE_dual entry is set to 0 and summed again for each pixel, so the
        ' averaged tensor is kept in PE_moy and put back after this loop.
        For j = 0 To lo_EBSD.NbpixY - 1
            For i = 0 To lo_EBSD.NbpixX - 1
                'Matrice de passage
                scrot = EULERtrans(lo_EBSD.Phi1(i, j), lo_EBSD.Phi0(i, j), lo_EBSD.Phi2(i, j))     'matrice de passage de la normalisation à la position initiale
                For k = 0 To 2
                    For l = 0 To 2
                        For m = 0 To 2
                            ' Unlike the first pass, each entry is reset here, so PE_dual holds
                            ' only this pixel's rotated tensor.
                            PE_dual(k, l, m) = 0
                            For n = 0 To 2
                                For p = 0 To 2
                                    For q = 0 To 2
                                        PE_dual(k, l, m) = PE_dual(k, l, m) + scrot(k, n) * scrot(l, p) * scrot(m, q) * piezo_coef_tens(n, p, q)
                                    Next q
                                Next p
                            Next n

                            ' NUD_prop_PE1 - 1 picks the first tensor index and NUD_prop_PE2 - 1 a
                            ' Voigt column: 0, 1 and 2 mean (0,0), (1,1) and (2,2), while 3, 4 and
                            ' 5 mean (1,2), (0,2) and (0,1); for example PE1 = 2 and PE2 = 5 read
                            ' PE_dual(1, 0, 2). The chain runs inside the m loop for all 27
                            ' entries, and its last run at k = l = m = 2 sees a fully computed
                            ' tensor, so the pixel ends with the finished value.
                            If NUD_prop_PE1.Value - 1 = 0 And NUD_prop_PE2.Value - 1 = 0 Then LA_PROP_MAP(i, j) = PE_dual(0, 0, 0)
                            If NUD_prop_PE1.Value - 1 = 0 And NUD_prop_PE2.Value - 1 = 1 Then LA_PROP_MAP(i, j) = PE_dual(0, 1, 1)
                            If NUD_prop_PE1.Value - 1 = 0 And NUD_prop_PE2.Value - 1 = 2 Then LA_PROP_MAP(i, j) = PE_dual(0, 2, 2)
                            If NUD_prop_PE1.Value - 1 = 0 And NUD_prop_PE2.Value - 1 = 3 Then LA_PROP_MAP(i, j) = PE_dual(0, 1, 2)
                            If NUD_prop_PE1.Value - 1 = 0 And NUD_prop_PE2.Value - 1 = 4 Then LA_PROP_MAP(i, j) = PE_dual(0, 0, 2)
                            If NUD_prop_PE1.Value - 1 = 0 And NUD_prop_PE2.Value - 1 = 5 Then LA_PROP_MAP(i, j) = PE_dual(0, 0, 1)

                            If NUD_prop_PE1.Value - 1 = 1 And NUD_prop_PE2.Value - 1 = 0 Then LA_PROP_MAP(i, j) = PE_dual(1, 0, 0)
                            If NUD_prop_PE1.Value - 1 = 1 And NUD_prop_PE2.Value - 1 = 1 Then LA_PROP_MAP(i, j) = PE_dual(1, 1, 1)
                            If NUD_prop_PE1.Value - 1 = 1 And NUD_prop_PE2.Value - 1 = 2 Then LA_PROP_MAP(i, j) = PE_dual(1, 2, 2)
                            If NUD_prop_PE1.Value - 1 = 1 And NUD_prop_PE2.Value - 1 = 3 Then LA_PROP_MAP(i, j) = PE_dual(1, 1, 2)
                            If NUD_prop_PE1.Value - 1 = 1 And NUD_prop_PE2.Value - 1 = 4 Then LA_PROP_MAP(i, j) = PE_dual(1, 0, 2)
                            If NUD_prop_PE1.Value - 1 = 1 And NUD_prop_PE2.Value - 1 = 5 Then LA_PROP_MAP(i, j) = PE_dual(1, 0, 1)

                            If NUD_prop_PE1.Value - 1 = 2 And NUD_prop_PE2.Value - 1 = 0 Then LA_PROP_MAP(i, j) = PE_dual(2, 0, 0)
                            If NUD_prop_PE1.Value - 1 = 2 And NUD_prop_PE2.Value - 1 = 1 Then LA_PROP_MAP(i, j) = PE_dual(2, 1, 1)
                            If NUD_prop_PE1.Value - 1 = 2 And NUD_prop_PE2.Value - 1 = 2 Then LA_PROP_MAP(i, j) = PE_dual(2, 2, 2)
                            If NUD_prop_PE1.Value - 1 = 2 And NUD_prop_PE2.Value - 1 = 3 Then LA_PROP_MAP(i, j) = PE_dual(2, 1, 2)
                            If NUD_prop_PE1.Value - 1 = 2 And NUD_prop_PE2.Value - 1 = 4 Then LA_PROP_MAP(i, j) = PE_dual(2, 0, 2)
                            If NUD_prop_PE1.Value - 1 = 2 And NUD_prop_PE2.Value - 1 = 5 Then LA_PROP_MAP(i, j) = PE_dual(2, 0, 1)
                        Next
                    Next
                Next k
                ' NUD_prop_TE1 must be 1 to 3 and NUD_prop_TE2 must be 1 to 6, or the indexing of
                ' T, PE_Dir, d and scrot here throws IndexOutOfRangeException.
                T(NUD_prop_TE1.Value - 1, NUD_prop_TE2.Value - 1) = 0
                ' ICI ON EST OBLIGE DE METTRE CLASSIQUE CAR PRODUIT VECTORIEL
                For cptl = 0 To 5
                    T(NUD_prop_TE1.Value - 1, NUD_prop_TE2.Value - 1) = T(NUD_prop_TE1.Value - 1, NUD_prop_TE2.Value - 1) + array_piezo_coef(NUD_prop_TE1.Value - 1, cptl) * d(cptl, NUD_prop_TE2.Value - 1)
                Next cptl
                PE_Dir(NUD_prop_TE1.Value - 1, NUD_prop_TE2.Value - 1) = 0
                For cptc = 0 To 2
                    LA_PROP_MAP(i, j) = LA_PROP_MAP(i, j) + scrot(NUD_prop_TE1.Value - 1, cptc) * T(cptc, NUD_prop_TE2.Value - 1)
                Next cptc

            Next i
        Next j

        PE_dual = PE_moy
        ' Each label lbl_PE_rc shows the same entry that box TB_PErc filled, so the averaged
        ' tensor appears in the input layout. Math.Round uses banker's rounding, so 0.125 becomes
        ' 0.12 at two decimals.
        lbl_PE_00.Text = Math.Round(PE_dual(0, 0, 0), Nbdecimale).ToString
        lbl_PE_01.Text = Math.Round(PE_dual(1, 0, 0), Nbdecimale).ToString
        lbl_PE_02.Text = Math.Round(PE_dual(2, 0, 0), Nbdecimale).ToString
        lbl_PE_10.Text = Math.Round(PE_dual(0, 1, 1), Nbdecimale).ToString
        lbl_PE_11.Text = Math.Round(PE_dual(1, 1, 1), Nbdecimale).ToString
        lbl_PE_12.Text = Math.Round(PE_dual(2, 1, 1), Nbdecimale).ToString
        lbl_PE_20.Text = Math.Round(PE_dual(0, 2, 2), Nbdecimale).ToString
        lbl_PE_21.Text = Math.Round(PE_dual(1, 2, 2), Nbdecimale).ToString
        lbl_PE_22.Text = Math.Round(PE_dual(2, 2, 2), Nbdecimale).ToString

        lbl_PE_03.Text = Math.Round(PE_dual(0, 1, 2), Nbdecimale).ToString
        lbl_PE_04.Text = Math.Round(PE_dual(1, 1, 2), Nbdecimale).ToString
        lbl_PE_05.Text = Math.Round(PE_dual(2, 1, 2), Nbdecimale).ToString
        lbl_PE_13.Text = Math.Round(PE_dual(0, 0, 2), Nbdecimale).ToString
        lbl_PE_14.Text = Math.Round(PE_dual(1, 0, 2), Nbdecimale).ToString
        lbl_PE_15.Text = Math.Round(PE_dual(2, 0, 2), Nbdecimale).ToString
        lbl_PE_23.Text = Math.Round(PE_dual(0, 0, 1), Nbdecimale).ToString
        lbl_PE_24.Text = Math.Round(PE_dual(1, 0, 1), Nbdecimale).ToString
        lbl_PE_25.Text = Math.Round(PE_dual(2, 0, 1), Nbdecimale).ToString


        ' The averaged-tensor labels are made visible only after they have been filled.
        GroupBoxPE.Visible = True

        ' Advances the progress bar to step 2 of 2, drawing the map.
        I_Step_G = I_Step_G + 1
        ' Removing the previous PE map before adding the new one means repeated runs replace it in
        ' listmap instead of adding to it.
        listmap.Remove(map_prop_PE)
        map_prop_PE = New MAP
        ' The colour scale runs from the minimum to the maximum of LA_PROP_MAP. The file name
        ' uses at most the first 8 characters of FileSansExt.
        map_prop_PE.faitunecartoPROPERTIES(LA_PROP_MAP, colorbar_prop_ebsd.name, Color.Red, Minifromarray(LA_PROP_MAP), Maxifromarray(LA_PROP_MAP), lo_EBSD.ifois, CB_GB_PROP.Checked, DirName_TORVATRO + "\PIEZO_ELEC" + FileSansExt.Substring(0, Math.Min(8, FileSansExt.Length)) + ".png", True, I_Step_G, N_Step_G)
        ' The title is built from the two spin box values, so PE1 = 2 and PE2 = 5 give "Piezo
        ' Electric Map PE25".
        map_prop_PE.titre = "Piezo Electric Map PE" + NUD_prop_PE1.Value.ToString + NUD_prop_PE2.Value.ToString
        listmap.Add(map_prop_PE)
        EBSD_Interface.CreateMyListView()
        currentmap = map_prop_PE
        EBSD_Interface.redraw(currentmap)
        ' Both shared counters go back to 0 before fin_PGB, ready for whichever routine uses the
        ' progress bar next.
        I_Step_G = 0
        N_Step_G = 0
        fin_PGB()
    End Sub


End Class
