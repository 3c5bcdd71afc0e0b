' Builds EBSD property maps for three second-rank tensors: thermal conductivity, electrical
' resistivity and mechanical loss. Each method reads a 3x3 tensor from nine text boxes into the
' shared Akb array. It rotates that tensor at every pixel with the matrix EULERtrans builds from
' the pixel's three Euler angles, and keeps two results. The first is the rotated tensor averaged
' over the pixels, shown in nine labels; the second is one chosen component per pixel, stored in
' LA_PROP_MAP. That map is rendered to a PNG, takes the place of the previous map of the same kind
' in listmap, and becomes the current map, while I_Step_G and N_Step_G drive the progress bar
' between debut_PGB and fin_PGB and end at zero.
Partial Public Class properties_ebsd
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Both pixel passes read lo_EBSD.Phi1, Phi0 and Phi2 at every (i, j) up to NbpixX - 1 and
    ''' NbpixY - 1, so those arrays must be at least that large.
    ''' </summary>
    Public Sub vazycalculTC()
        N_Step_G = 2
        I_Step_G = 0
        ' A fresh zeroed array is needed because the pixel loop only adds to it; without it a
        ' second run would add onto the previous result. VB names are case-insensitive, so TC_DIR
        ' below is this same array.
        TC_Dir = New Single(2, 2) {}
        Dim round_to As Integer = 2
        ' ReDim without Preserve zeroes every cell, which the per-pixel sums further down rely on.
        ReDim LA_PROP_MAP(lo_EBSD.NbpixX - 1, lo_EBSD.NbpixY - 1)


        ' Val reads only leading numeric characters, with a period as the decimal separator, so an
        ' empty box gives 0 and "0,5" gives 0. Akb is shared by all three methods and holds
        ' whichever tensor was read last.
        Akb(0, 0) = Val(TB_TC00.Text)
        Akb(0, 1) = Val(TB_TC01.Text)
        Akb(0, 2) = Val(TB_TC02.Text)
        Akb(1, 0) = Val(TB_TC10.Text)
        Akb(1, 1) = Val(TB_TC11.Text)
        Akb(1, 2) = Val(TB_TC12.Text)
        Akb(2, 0) = Val(TB_TC20.Text)
        Akb(2, 1) = Val(TB_TC21.Text)
        Akb(2, 2) = Val(TB_TC22.Text)
        ' Step 1 of 2 covers the pixel loops; step 2 covers rendering the map.
        I_Step_G = I_Step_G + 1
        debut_PGB("Thermal Conductivity", I_Step_G, N_Step_G)


        For j = 0 To lo_EBSD.NbpixY - 1
            active_PGB(j, lo_EBSD.NbpixY, I_Step_G, N_Step_G)
            For i = 0 To lo_EBSD.NbpixX - 1
                ' Each pixel's rotation matrix is rebuilt here and again in the map pass below.
                scrot = EULERtrans(lo_EBSD.Phi1(i, j), lo_EBSD.Phi0(i, j), lo_EBSD.Phi2(i, j))
                For id1 = 0 To 2
                    For id2 = 0 To 2
                        For k = 0 To 2
                            For l = 0 To 2
                                ' Rotated component (id1, id2) is the sum over k and l of
                                ' a(id1,k)·a(id2,l)·A(k,l), and all nine components are summed
                                ' over every pixel.
                                TC_DIR(id1, id2) = TC_DIR(id1, id2) + scrot(id1, k) * scrot(id2, l) * Akb(k, l)
                            Next
                        Next
                    Next
                Next
            Next
        Next
        For i = 0 To 2
            For j = 0 To 2
                ' Dividing the pixel sums by nbpix turns them into a mean. For example, if scrot
                ' were the identity at every pixel, each sum would be nbpix·Akb and the mean would
                ' be Akb.
                TC_DIR(i, j) = TC_DIR(i, j) / lo_EBSD.nbpix
            Next
        Next


        'TRANSFORMATION DU TENSEUR EN MAP

        For j = 0 To lo_EBSD.NbpixY - 1
            For i = 0 To lo_EBSD.NbpixX - 1
                scrot = EULERtrans(lo_EBSD.Phi1(i, j), lo_EBSD.Phi0(i, j), lo_EBSD.Phi2(i, j))
                For k = 0 To 2
                    For l = 0 To 2
                        ' Only one component is mapped, with row and column taken from the two
                        ' NumericUpDown values minus one, so values 1 to 3 reach rows 0 to 2. For
                        ' example, TC1 = 1 and TC2 = 3 store component (0, 2), the sum of
                        ' a(0,k)·a(2,l)·A(k,l).
                        LA_PROP_MAP(i, j) = LA_PROP_MAP(i, j) + scrot(NUD_prop_TC1.Value - 1, k) * scrot(NUD_prop_TC2.Value - 1, l) * Akb(k, l)
                    Next
                Next
            Next
        Next

        ' The labels show the pixel-averaged tensor to two decimals, not the map values.
        lbl_TC_00.Text = Math.Round(TC_DIR(0, 0), round_to).ToString
        lbl_TC_01.Text = Math.Round(TC_DIR(0, 1), round_to).ToString
        lbl_TC_02.Text = Math.Round(TC_DIR(0, 2), round_to).ToString
        lbl_TC_10.Text = Math.Round(TC_DIR(1, 0), round_to).ToString
        lbl_TC_11.Text = Math.Round(TC_DIR(1, 1), round_to).ToString
        lbl_TC_12.Text = Math.Round(TC_DIR(1, 2), round_to).ToString
        lbl_TC_20.Text = Math.Round(TC_DIR(2, 0), round_to).ToString
        lbl_TC_21.Text = Math.Round(TC_DIR(2, 1), round_to).ToString
        lbl_TC_22.Text = Math.Round(TC_DIR(2, 2), round_to).ToString

        Me.GroupBoxTC.Visible = True
        I_Step_G = I_Step_G + 1
        ' Removing the old map before creating the new one keeps a single conductivity map in
        ' listmap across repeated runs.
        listmap.Remove(map_prop_TC)
        map_prop_TC = New MAP
        ' The PNG name is the property prefix followed by the first 8 characters of FileSansExt.
        ' For "sample01_scan" that gives "THERMAL_CONDUCTIVITYsample01.png". A name shorter than 8
        ' characters is used whole. The colour scale spans the map's own minimum and
        ' maximum.
        map_prop_TC.faitunecartoPROPERTIES(LA_PROP_MAP, colorbar_prop_ebsd.name, Color.Red, Minifromarray(LA_PROP_MAP), Maxifromarray(LA_PROP_MAP), lo_EBSD.ifois, CB_GB_PROP.Checked, DirName_TORVATRO + "\THERMAL_CONDUCTIVITY" + FileSansExt.Substring(0, Math.Min(8, FileSansExt.Length)) + ".png", True, I_Step_G, N_Step_G)
        ' The title ends with the two chosen indices, giving "TC13" for 1 and 3.
        map_prop_TC.titre = "Thermal Conductivity Map TC" + NUD_prop_TC1.Value.ToString + NUD_prop_TC2.Value.ToString
        map_prop_TC.COMMENTAIRE = "Thermal Conductivity tensor (TC) = aik.ajl x TCkl"
        listmap.Add(map_prop_TC)
        ' The list view is rebuilt after listmap changes, then the new map is made current and
        ' drawn.
        EBSD_Interface.CreateMyListView()
        currentmap = map_prop_TC
        EBSD_Interface.redraw(currentmap)
        ' The counters go back to zero before fin_PGB closes the progress bar.
        I_Step_G = 0
        N_Step_G = 0
        fin_PGB()
    End Sub

    Public Sub vazycalculER()
        N_Step_G = 2
        I_Step_G = 0
        ' Same zeroed start as TC_Dir, because the loop below only adds to it; ER_DIR refers to
        ' this array.
        ER_Dir = New Single(2, 2) {}
        Dim round_to As Integer = 2
        ReDim LA_PROP_MAP(lo_EBSD.NbpixX - 1, lo_EBSD.NbpixY - 1)

        ' Reading into Akb overwrites any tensor left there by the other two methods.
        Akb(0, 0) = Val(TB_ER00.Text)
        Akb(0, 1) = Val(TB_ER01.Text)
        Akb(0, 2) = Val(TB_ER02.Text)
        Akb(1, 0) = Val(TB_ER10.Text)
        Akb(1, 1) = Val(TB_ER11.Text)
        Akb(1, 2) = Val(TB_ER12.Text)
        Akb(2, 0) = Val(TB_ER20.Text)
        Akb(2, 1) = Val(TB_ER21.Text)
        Akb(2, 2) = Val(TB_ER22.Text)

        I_Step_G = I_Step_G + 1
        debut_PGB("Electrical Resistivity", I_Step_G, N_Step_G)

        For j = 0 To lo_EBSD.NbpixY - 1
            active_PGB(j, lo_EBSD.NbpixY, I_Step_G, N_Step_G)
            For i = 0 To lo_EBSD.NbpixX - 1
                scrot = EULERtrans(lo_EBSD.Phi1(i, j), lo_EBSD.Phi0(i, j), lo_EBSD.Phi2(i, j))
                For id1 = 0 To 2
                    For id2 = 0 To 2
                        For k = 0 To 2
                            For l = 0 To 2
                                ' Each of the nine resistivity components is the sum over k and l
                                ' of a(id1,k)·a(id2,l)·A(k,l), accumulated over all pixels.
                                ER_DIR(id1, id2) = ER_DIR(id1, id2) + scrot(id1, k) * scrot(id2, l) * Akb(k, l)
                            Next
                        Next
                    Next
                Next
            Next
        Next
        For i = 0 To 2
            For j = 0 To 2
                ' The sums become the mean over nbpix pixels, as for conductivity.
                ER_DIR(i, j) = ER_DIR(i, j) / lo_EBSD.nbpix
            Next
        Next

        'TRANSFORMATION DU TENSEUR EN MAP

        For j = 0 To lo_EBSD.NbpixY - 1
            For i = 0 To lo_EBSD.NbpixX - 1
                scrot = EULERtrans(lo_EBSD.Phi1(i, j), lo_EBSD.Phi0(i, j), lo_EBSD.Phi2(i, j))
                For k = 0 To 2
                    For l = 0 To 2
                        ' The mapped component is set by NUD_prop_ER1 and NUD_prop_ER2, each minus
                        ' one.
                        LA_PROP_MAP(i, j) = LA_PROP_MAP(i, j) + scrot(NUD_prop_ER1.Value - 1, k) * scrot(NUD_prop_ER2.Value - 1, l) * Akb(k, l)
                    Next
                Next
            Next
        Next

        ' Two decimals, as for conductivity.
        lbl_ER_00.Text = Math.Round(ER_Dir(0, 0), round_to).ToString
        lbl_ER_01.Text = Math.Round(ER_Dir(0, 1), round_to).ToString
        lbl_ER_02.Text = Math.Round(ER_Dir(0, 2), round_to).ToString
        lbl_ER_10.Text = Math.Round(ER_Dir(1, 0), round_to).ToString
        lbl_ER_11.Text = Math.Round(ER_Dir(1, 1), round_to).ToString
        lbl_ER_12.Text = Math.Round(ER_Dir(1, 2), round_to).ToString
        lbl_ER_20.Text = Math.Round(ER_Dir(2, 0), round_to).ToString
        lbl_ER_21.Text = Math.Round(ER_Dir(2, 1), round_to).ToString
        lbl_ER_22.Text = Math.Round(ER_Dir(2, 2), round_to).ToString

        Me.GroupBoxER.Visible = True
        I_Step_G = I_Step_G + 1
        ' Replaces the previous resistivity map in listmap, so repeated runs keep only one.
        listmap.Remove(map_prop_ER)
        map_prop_ER = New MAP
        ' This file name also takes at most the first 8 characters of FileSansExt.
        map_prop_ER.faitunecartoPROPERTIES(LA_PROP_MAP, colorbar_prop_ebsd.name, Color.Red, Minifromarray(LA_PROP_MAP), Maxifromarray(LA_PROP_MAP), lo_EBSD.ifois, CB_GB_PROP.Checked, DirName_TORVATRO + "\ELECTRICAL_RESISTIVITY" + FileSansExt.Substring(0, Math.Min(8, FileSansExt.Length)) + ".png", True, I_Step_G, N_Step_G)
        ' For indices 2 and 2 the title ends in "ER22".
        map_prop_ER.titre = "Electrical Resistivity Map ER" + NUD_prop_ER1.Value.ToString + NUD_prop_ER2.Value.ToString
        map_prop_ER.COMMENTAIRE = "Electrical Resistivity tensor (ER) = aik.ajl x ERkl"
        listmap.Add(map_prop_ER)
        EBSD_Interface.CreateMyListView()
        currentmap = map_prop_ER
        EBSD_Interface.redraw(currentmap)
        I_Step_G = 0
        N_Step_G = 0
        fin_PGB()
    End Sub

    ''' <summary>
    ''' Same two-pass procedure as the conductivity method, applied to the loss tensor boxes.
    ''' </summary>
    Public Sub vazycalculML()
        N_Step_G = 2
        I_Step_G = 0
        ' Step 1 starts here, before the tensor is read, unlike the other two methods; the
        ' progress shown is the same because nothing in between touches the counters.
        I_Step_G = I_Step_G + 1
        debut_PGB("Mechanical Loss Coefficients (tan delta)", I_Step_G, N_Step_G)
        ML_Dir = New Single(2, 2) {}

        ' Zeroed again so the per-pixel sums start from nothing.
        ReDim LA_PROP_MAP(lo_EBSD.NbpixX - 1, lo_EBSD.NbpixY - 1)

        Akb(0, 0) = Val(TB_ML00.Text)
        Akb(0, 1) = Val(TB_ML01.Text)
        Akb(0, 2) = Val(TB_ML02.Text)
        Akb(1, 0) = Val(TB_ML10.Text)
        Akb(1, 1) = Val(TB_ML11.Text)
        Akb(1, 2) = Val(TB_ML12.Text)
        Akb(2, 0) = Val(TB_ML20.Text)
        Akb(2, 1) = Val(TB_ML21.Text)
        Akb(2, 2) = Val(TB_ML22.Text)


        For j = 0 To lo_EBSD.NbpixY - 1
            active_PGB(j, lo_EBSD.NbpixY, I_Step_G, N_Step_G)
            For i = 0 To lo_EBSD.NbpixX - 1
                scrot = EULERtrans(lo_EBSD.Phi1(i, j), lo_EBSD.Phi0(i, j), lo_EBSD.Phi2(i, j))
                For id1 = 0 To 2
                    For id2 = 0 To 2
                        For k = 0 To 2
                            For l = 0 To 2
                                ML_DIR(id1, id2) = ML_DIR(id1, id2) + scrot(id1, k) * scrot(id2, l) * Akb(k, l)
                            Next
                        Next
                    Next
                Next
            Next
        Next
        For i = 0 To 2
            For j = 0 To 2
                ' The sums become the mean over nbpix pixels.
                ML_DIR(i, j) = ML_DIR(i, j) / lo_EBSD.nbpix
            Next
        Next
        'TRANSFORMATION DU TENSEUR EN MAP

        For j = 0 To lo_EBSD.NbpixY - 1
            For i = 0 To lo_EBSD.NbpixX - 1
                scrot = EULERtrans(lo_EBSD.Phi1(i, j), lo_EBSD.Phi0(i, j), lo_EBSD.Phi2(i, j))
                For k = 0 To 2
                    For l = 0 To 2
                        ' The mapped component comes from NUD_prop_ML1 and NUD_prop_ML2, each
                        ' minus one.
                        LA_PROP_MAP(i, j) = LA_PROP_MAP(i, j) + scrot(NUD_prop_ML1.Value - 1, k) * scrot(NUD_prop_ML2.Value - 1, l) * Akb(k, l)
                    Next
                Next
            Next
        Next

        ' Loss coefficients are shown to five decimals rather than two.
        lbl_ML_00.Text = Math.Round(ML_DIR(0, 0), 5).ToString
        lbl_ML_01.Text = Math.Round(ML_DIR(0, 1), 5).ToString
        lbl_ML_02.Text = Math.Round(ML_DIR(0, 2), 5).ToString
        lbl_ML_10.Text = Math.Round(ML_DIR(1, 0), 5).ToString
        lbl_ML_11.Text = Math.Round(ML_DIR(1, 1), 5).ToString
        lbl_ML_12.Text = Math.Round(ML_DIR(1, 2), 5).ToString
        lbl_ML_20.Text = Math.Round(ML_DIR(2, 0), 5).ToString
        lbl_ML_21.Text = Math.Round(ML_DIR(2, 1), 5).ToString
        lbl_ML_22.Text = Math.Round(ML_DIR(2, 2), 5).ToString
        Me.GroupBoxML.Visible = True
        I_Step_G = I_Step_G + 1


        ' Removing before replacing keeps one loss map in listmap.
        listmap.Remove(map_prop_ML)
        map_prop_ML = New MAP
        ' The PNG uses the MECH_LOS_COEFF prefix with the same name rule as the other two maps.
        map_prop_ML.faitunecartoPROPERTIES(LA_PROP_MAP, colorbar_prop_ebsd.name, Color.Red, Minifromarray(LA_PROP_MAP), Maxifromarray(LA_PROP_MAP), lo_EBSD.ifois, CB_GB_PROP.Checked, DirName_TORVATRO + "\MECH_LOS_COEFF" + FileSansExt.Substring(0, Math.Min(8, FileSansExt.Length)) + ".png", True, I_Step_G, N_Step_G)
        map_prop_ML.titre = "Mechanical Loss Coefficient Map ML" + NUD_prop_ML1.Value.ToString + NUD_prop_ML2.Value.ToString
        map_prop_ML.COMMENTAIRE = "Mechanical Loss Coefficient tensor (ML) = aik.ajl x MLkl"
        listmap.Add(map_prop_ML)
        EBSD_Interface.CreateMyListView()
        currentmap = map_prop_ML
        EBSD_Interface.redraw(currentmap)
        ' The counters are reset before the progress bar is closed.
        I_Step_G = 0
        N_Step_G = 0

        fin_PGB()
    End Sub

End Class
