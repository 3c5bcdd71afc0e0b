' Turns a 3×3 property tensor typed into a grid of text boxes into a texture-weighted sample
' tensor, for thermal expansion, mechanical loss, thermal conductivity and electrical resistivity.
' Each routine reads its grid into the shared array Akb. It rotates that tensor by the matrix from
' EULERtrans at every Euler-angle cell of the nb_phi1 × nb_phi × nb_phi2 grid, weights each
' rotated copy by lo_ODF_Sections_properties.fgtdg at that cell, and adds it into its own result
' field. The nine rounded components go to labels, and a group box is shown. When the routine's
' every-direction box is checked, the tensor is also evaluated along a grid of directions into the
' shared laprp array, its range is stored in lemaxprop and leminprop, and Put_XIPF is called with
' a title. Akb, scrot, laprp and the range fields are shared, so each run overwrites what the
' previous routine left there.
Partial Public Class Properties_textures
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Computes the sample thermal expansion tensor into TE_Dir and shows it. The three routines
    ''' below repeat the same steps with their own boxes, labels and result field.
    ''' </summary>
    Private Sub vazycalculA()

        ' Lets the form process pending window messages, such as repaints, before the long
        ' summation holds the UI thread.
        Application.DoEvents()
        Call debut_PGB("Thermal Expansion Coefficients Calculation", 0, 0)

        ' ReDim without Preserve gives a fresh zero-filled 3×3 array, so the sums start from zero
        ' on every run instead of adding to the previous result.
        ReDim TE_Dir(2, 2)
        Dim decprop As Integer
        decprop = 2

        ' Val reads the leading number of the text and yields 0 for empty or non-numeric text, so
        ' a blank box acts as a zero component. It also always takes a period as the decimal
        ' separator, whatever the culture.
        Akb(0, 0) = Val(TB_Alpha00.Text)
        Akb(0, 1) = Val(TB_Alpha01.Text)
        Akb(0, 2) = Val(TB_Alpha02.Text)

        Akb(1, 0) = Val(TB_Alpha10.Text)
        Akb(1, 1) = Val(TB_Alpha11.Text)
        Akb(1, 2) = Val(TB_Alpha12.Text)

        Akb(2, 0) = Val(TB_Alpha20.Text)
        Akb(2, 1) = Val(TB_Alpha21.Text)
        Akb(2, 2) = Val(TB_Alpha22.Text)

        For U = 0 To 2
            active_PGB(U, 3, 0, 0)
            For V = 0 To 2

                ' Angles start at zero, e.g. i = 3 gives phi1 = 2 × pas_fi1rad. The rotation is
                ' rebuilt inside each of the nine (U, V) components, so the whole grid is walked
                ' nine times.
                For i = 1 To nb_phi1
                    For j = 1 To nb_phi
                        For k = 1 To nb_phi2
                            rphi1 = (i - 1) * pas_fi1rad
                            rphi0 = (j - 1) * pas_fi0rad
                            rphi2 = (k - 1) * pas_fi2rad

                            scrot = EULERtrans(rphi1, rphi0, rphi2)
                            For w = 0 To 2
                                For x = 0 To 2
                                    ' Component form of R·A·Rᵀ: entry (U, V) is the sum over w and
                                    ' x of R(U,w)·R(V,x)·A(w,x), scaled by the cell's ODF value.
                                    ' No division by a total weight happens here, so the result
                                    ' scales with the fgtdg values; if every fgtdg were 0, the
                                    ' tensor would stay all zeros.
                                    TE_Dir(U, V) = TE_Dir(U, V) + scrot(U, w) * scrot(V, x) * Akb(w, x) * lo_ODF_Sections_properties.fgtdg(i, j, k)
                                Next x
                            Next w
                        Next k
                    Next j
                Next i
            Next V
        Next U
        ' Math.Round uses round-half-to-even by default, and ToString formats with the current
        ' culture, so the separator shown can differ from the period Val expects in the input
        ' boxes.
        lbl_Alpha_00.Text = Math.Round(TE_Dir(0, 0), decprop).ToString
        lbl_Alpha_01.Text = Math.Round(TE_Dir(0, 1), decprop).ToString
        lbl_Alpha_02.Text = Math.Round(TE_Dir(0, 2), decprop).ToString

        lbl_Alpha_10.Text = Math.Round(TE_Dir(1, 0), decprop).ToString
        lbl_Alpha_11.Text = Math.Round(TE_Dir(1, 1), decprop).ToString
        lbl_Alpha_12.Text = Math.Round(TE_Dir(1, 2), decprop).ToString

        lbl_Alpha_20.Text = Math.Round(TE_Dir(2, 0), decprop).ToString
        lbl_Alpha_21.Text = Math.Round(TE_Dir(2, 1), decprop).ToString
        lbl_Alpha_22.Text = Math.Round(TE_Dir(2, 2), decprop).ToString

        GroupBoxAlpha.Visible = True

        ' Unchecked, the run ends after the tensor labels are filled.
        If CB_Every_Dir_TE.Checked = True Then

            ' These starting values are replaced by the measured range just before Put_XIPF is
            ' called.
            lemaxprop = 0.0
            leminprop = 1000000.0
            Dim CDR(2) As Single
            ' Cleared first because the loop below accumulates into laprp.
            For i = 0 To nbalpha
                For j = 0 To nbbeta
                    laprp(i, j) = 0.0
                Next j
            Next i

            For i = 0 To nbalpha
                For j = 0 To nbbeta
                    ' CDR is the unit vector with azimuth i·stepprop·rad and elevation
                    ' j·stepprop·rad. For i = 0 and j = 0 it is (1, 0, 0), so laprp(0, 0) equals
                    ' TE_Dir(0, 0).
                    CDR(0) = Math.Cos(i * stepprop * rad) * Math.Cos(j * stepprop * rad)
                    CDR(1) = Math.Sin(i * stepprop * rad) * Math.Cos(j * stepprop * rad)
                    CDR(2) = Math.Sin(j * stepprop * rad)
                    For U = 0 To 2
                        For V = 0 To 2
                            ' The quadratic form dᵀ·T·d gives the property along d. Only the
                            ' symmetric part of the tensor matters, since T(U,V) and T(V,U)
                            ' multiply the same product CDR(U)·CDR(V).
                            laprp(i, j) = laprp(i, j) + TE_Dir(U, V) * CDR(U) * CDR(V)
                        Next V
                    Next U
                Next j
            Next i
            Dim pilprop(,) As Single
            Dim valmaxprop As Single
            Dim valminprop As Single
            Dim titinvfipr As String

            ' One larger than needed in each dimension and filled from index 1, so row and column
            ' 0 stay zero.
            ReDim pilprop(nbbeta + 1, nbalpha + 1)
            valmaxprop = 0.0
            valminprop = 10000000.0
            For i = 1 To nbalpha + 1
                For j = 1 To nbbeta + 1
                    ' Transposes laprp and reverses the beta order. With nbbeta = 18, row j = 1
                    ' takes beta index 18 and row 19 takes beta index 0, so the highest elevation
                    ' comes first.
                    pilprop(j, i) = laprp(i - 1, nbbeta - j + 1)
                    ' Because the maximum starts at 0, a map whose values are all negative reports
                    ' 0 as its maximum.
                    If valmaxprop < pilprop(j, i) Then valmaxprop = pilprop(j, i)
                    If valminprop > pilprop(j, i) Then valminprop = pilprop(j, i)
                Next
            Next
            titinvfipr = "Thermal Expansion Coef."
            lemaxprop = valmaxprop
            leminprop = valminprop
            ' Only the title is passed. laprp and the range in lemaxprop and leminprop are what
            ' this routine leaves in shared fields before the call.
            Call Put_XIPF(titinvfipr)

        End If
        ' Paired with the debut_PGB call at the start, and reached whether or not the map was
        ' built.
        Call fin_PGB()

    End Sub
    ''' <summary>
    ''' Same steps for the mechanical-loss grid, accumulating into ML_Dir. Unlike the others, it
    ''' rounds the labels to five decimal places.
    ''' </summary>
    Private Sub vazycalculML()

        Application.DoEvents()
        Call debut_PGB("Mechanical Loss Coefficients", 0, 0)

        ReDim ML_Dir(2, 2)

        ' Overwrites Akb, so any tensor an earlier routine left there is gone from this point.
        Akb(0, 0) = Val(TB_ML00.Text)
        Akb(0, 1) = Val(TB_ML01.Text)
        Akb(0, 2) = Val(TB_ML02.Text)

        Akb(1, 0) = Val(TB_ML10.Text)
        Akb(1, 1) = Val(TB_ML11.Text)
        Akb(1, 2) = Val(TB_ML12.Text)

        Akb(2, 0) = Val(TB_ML20.Text)
        Akb(2, 1) = Val(TB_ML21.Text)
        Akb(2, 2) = Val(TB_ML22.Text)

        For U = 0 To 2
            active_PGB(U, 3, 0, 0)
            For V = 0 To 2

                For i = 1 To nb_phi1
                    For j = 1 To nb_phi
                        For k = 1 To nb_phi2
                            rphi1 = (i - 1) * pas_fi1rad
                            rphi0 = (j - 1) * pas_fi0rad
                            rphi2 = (k - 1) * pas_fi2rad

                            scrot = EULERtrans(rphi1, rphi0, rphi2)
                            For w = 0 To 2
                                For x = 0 To 2
                                    ' Same weighted rotation sum, applied to the mechanical-loss
                                    ' components.
                                    ML_Dir(U, V) = ML_Dir(U, V) + scrot(U, w) * scrot(V, x) * Akb(w, x) * lo_ODF_Sections_properties.fgtdg(i, j, k)
                                Next x
                            Next w
                        Next k
                    Next j
                Next i
            Next V
        Next U
        ' Five decimals: 0.0001234567 shows as 0.00012, where two digits would show 0.
        lbl_ML_00.Text = Math.Round(ML_Dir(0, 0), 5).ToString
        lbl_ML_01.Text = Math.Round(ML_Dir(0, 1), 5).ToString
        lbl_ML_02.Text = Math.Round(ML_Dir(0, 2), 5).ToString

        lbl_ML_10.Text = Math.Round(ML_Dir(1, 0), 5).ToString
        lbl_ML_11.Text = Math.Round(ML_Dir(1, 1), 5).ToString
        lbl_ML_12.Text = Math.Round(ML_Dir(1, 2), 5).ToString

        lbl_ML_20.Text = Math.Round(ML_Dir(2, 0), 5).ToString
        lbl_ML_21.Text = Math.Round(ML_Dir(2, 1), 5).ToString
        lbl_ML_22.Text = Math.Round(ML_Dir(2, 2), 5).ToString

        GroupBoxML.Visible = True

        If CB_Every_Dir_ML.Checked = True Then

            ' laprp is reused, so a map built by an earlier routine is replaced by this one.
            lemaxprop = 0.0
            leminprop = 1000000.0
            Dim CDR(2) As Single
            For i = 0 To nbalpha
                For j = 0 To nbbeta
                    laprp(i, j) = 0.0
                Next j
            Next i

            For i = 0 To nbalpha
                For j = 0 To nbbeta
                    CDR(0) = Math.Cos(i * stepprop * rad) * Math.Cos(j * stepprop * rad)
                    CDR(1) = Math.Sin(i * stepprop * rad) * Math.Cos(j * stepprop * rad)
                    CDR(2) = Math.Sin(j * stepprop * rad)
                    For U = 0 To 2
                        For V = 0 To 2
                            laprp(i, j) = laprp(i, j) + ML_Dir(U, V) * CDR(U) * CDR(V)
                        Next V
                    Next U
                Next j
            Next i
            Dim pilprop(,) As Single
            Dim valmaxprop As Single
            Dim valminprop As Single
            Dim titinvfipr As String

            ReDim pilprop(nbbeta + 1, nbalpha + 1)
            valmaxprop = 0.0
            valminprop = 10000000.0
            For i = 1 To nbalpha + 1
                For j = 1 To nbbeta + 1
                    ' This copy of the map is used here only to find its minimum and maximum.
                    pilprop(j, i) = laprp(i - 1, nbbeta - j + 1)
                    If valmaxprop < pilprop(j, i) Then valmaxprop = pilprop(j, i)
                    If valminprop > pilprop(j, i) Then valminprop = pilprop(j, i)
                Next
            Next
            titinvfipr = "Mechanical Loss Coefficient"
            lemaxprop = valmaxprop
            leminprop = valminprop
            ' From this call on, the range in lemaxprop and leminprop belongs to ML_Dir.
            Call Put_XIPF(titinvfipr)

        End If
        Call fin_PGB()

    End Sub
    ''' <summary>
    ''' Thermal conductivity version, writing TC_Dir and the TC labels with two decimals.
    ''' </summary>
    Private Sub vazycalculTC()

        Application.DoEvents()
        Call debut_PGB("Thermal Conductivity Calculation", 0, 0)

        ' Zeroed before accumulation, as in the other routines.
        ReDim TC_Dir(2, 2)
        Dim decprop As Integer
        decprop = 2

        Akb(0, 0) = Val(TB_TC00.Text)
        Akb(0, 1) = Val(TB_TC01.Text)
        Akb(0, 2) = Val(TB_TC02.Text)

        Akb(1, 0) = Val(TB_TC10.Text)
        Akb(1, 1) = Val(TB_TC11.Text)
        Akb(1, 2) = Val(TB_TC12.Text)

        Akb(2, 0) = Val(TB_TC20.Text)
        Akb(2, 1) = Val(TB_TC21.Text)
        Akb(2, 2) = Val(TB_TC22.Text)

        For U = 0 To 2
            active_PGB(U, 3, 0, 0)
            For V = 0 To 2

                For i = 1 To nb_phi1
                    For j = 1 To nb_phi
                        For k = 1 To nb_phi2
                            rphi1 = (i - 1) * pas_fi1rad
                            rphi0 = (j - 1) * pas_fi0rad
                            rphi2 = (k - 1) * pas_fi2rad

                            scrot = EULERtrans(rphi1, rphi0, rphi2)
                            For w = 0 To 2
                                For x = 0 To 2
                                    ' Each (U, V) entry collects nb_phi1·nb_phi·nb_phi2 weighted
                                    ' terms, and each term is itself a sum of nine products.
                                    TC_Dir(U, V) = TC_Dir(U, V) + scrot(U, w) * scrot(V, x) * Akb(w, x) * lo_ODF_Sections_properties.fgtdg(i, j, k)
                                Next x
                            Next w
                        Next k
                    Next j
                Next i
            Next V
        Next U
        lbl_TC_00.Text = Math.Round(TC_Dir(0, 0), decprop).ToString
        lbl_TC_01.Text = Math.Round(TC_Dir(0, 1), decprop).ToString
        lbl_TC_02.Text = Math.Round(TC_Dir(0, 2), decprop).ToString

        lbl_TC_10.Text = Math.Round(TC_Dir(1, 0), decprop).ToString
        lbl_TC_11.Text = Math.Round(TC_Dir(1, 1), decprop).ToString
        lbl_TC_12.Text = Math.Round(TC_Dir(1, 2), decprop).ToString

        lbl_TC_20.Text = Math.Round(TC_Dir(2, 0), decprop).ToString
        lbl_TC_21.Text = Math.Round(TC_Dir(2, 1), decprop).ToString
        lbl_TC_22.Text = Math.Round(TC_Dir(2, 2), decprop).ToString

        GroupBoxTC.Visible = True

        If CB_Every_Dir_TC.Checked = True Then

            lemaxprop = 0.0
            leminprop = 1000000.0
            Dim CDR(2) As Single
            For i = 0 To nbalpha
                For j = 0 To nbbeta
                    laprp(i, j) = 0.0
                Next j
            Next i

            For i = 0 To nbalpha
                For j = 0 To nbbeta
                    ' Same direction grid as the other maps, so maps of different properties match
                    ' point for point while nbalpha, nbbeta and stepprop are unchanged.
                    CDR(0) = Math.Cos(i * stepprop * rad) * Math.Cos(j * stepprop * rad)
                    CDR(1) = Math.Sin(i * stepprop * rad) * Math.Cos(j * stepprop * rad)
                    CDR(2) = Math.Sin(j * stepprop * rad)
                    For U = 0 To 2
                        For V = 0 To 2
                            laprp(i, j) = laprp(i, j) + TC_Dir(U, V) * CDR(U) * CDR(V)
                        Next V
                    Next U
                Next j
            Next i
            Dim pilprop(,) As Single
            Dim valmaxprop As Single
            Dim valminprop As Single
            Dim titinvfipr As String

            ReDim pilprop(nbbeta + 1, nbalpha + 1)
            valmaxprop = 0.0
            valminprop = 10000000.0
            For i = 1 To nbalpha + 1
                For j = 1 To nbbeta + 1
                    pilprop(j, i) = laprp(i - 1, nbbeta - j + 1)
                    If valmaxprop < pilprop(j, i) Then valmaxprop = pilprop(j, i)
                    If valminprop > pilprop(j, i) Then valminprop = pilprop(j, i)
                Next
            Next
            titinvfipr = "Thermal Conductivity"
            lemaxprop = valmaxprop
            leminprop = valminprop
            ' The stored range now describes the conductivity map.
            Call Put_XIPF(titinvfipr)

        End If
        Call fin_PGB()

    End Sub
    ''' <summary>
    ''' Electrical resistivity version, filling ER_Dir from the TB_ER boxes.
    ''' </summary>
    Private Sub vazycalculER()

        Application.DoEvents()
        Call debut_PGB("Electrical Resistivity Calculation", 0, 0)

        ReDim ER_Dir(2, 2)
        Dim decprop As Integer
        decprop = 2

        Akb(0, 0) = Val(TB_ER00.Text)
        Akb(0, 1) = Val(TB_ER01.Text)
        Akb(0, 2) = Val(TB_ER02.Text)

        Akb(1, 0) = Val(TB_ER10.Text)
        Akb(1, 1) = Val(TB_ER11.Text)
        Akb(1, 2) = Val(TB_ER12.Text)

        Akb(2, 0) = Val(TB_ER20.Text)
        Akb(2, 1) = Val(TB_ER21.Text)
        Akb(2, 2) = Val(TB_ER22.Text)

        For U = 0 To 2
            active_PGB(U, 3, 0, 0)
            For V = 0 To 2

                For i = 1 To nb_phi1
                    For j = 1 To nb_phi
                        For k = 1 To nb_phi2
                            rphi1 = (i - 1) * pas_fi1rad
                            rphi0 = (j - 1) * pas_fi0rad
                            rphi2 = (k - 1) * pas_fi2rad

                            scrot = EULERtrans(rphi1, rphi0, rphi2)
                            For w = 0 To 2
                                For x = 0 To 2
                                    ' Rotated resistivity tensor, weighted by the same ODF values
                                    ' as the other three properties.
                                    ER_Dir(U, V) = ER_Dir(U, V) + scrot(U, w) * scrot(V, x) * Akb(w, x) * lo_ODF_Sections_properties.fgtdg(i, j, k)
                                Next x
                            Next w
                        Next k
                    Next j
                Next i
            Next V
        Next U
        lbl_ER_00.Text = Math.Round(ER_Dir(0, 0), decprop).ToString
        lbl_ER_01.Text = Math.Round(ER_Dir(0, 1), decprop).ToString
        lbl_ER_02.Text = Math.Round(ER_Dir(0, 2), decprop).ToString

        lbl_ER_10.Text = Math.Round(ER_Dir(1, 0), decprop).ToString
        lbl_ER_11.Text = Math.Round(ER_Dir(1, 1), decprop).ToString
        lbl_ER_12.Text = Math.Round(ER_Dir(1, 2), decprop).ToString

        lbl_ER_20.Text = Math.Round(ER_Dir(2, 0), decprop).ToString
        lbl_ER_21.Text = Math.Round(ER_Dir(2, 1), decprop).ToString
        lbl_ER_22.Text = Math.Round(ER_Dir(2, 2), decprop).ToString

        GroupBoxER.Visible = True

        If CB_Every_Dir_ER.Checked = True Then

            lemaxprop = 0.0
            leminprop = 1000000.0
            Dim CDR(2) As Single
            For i = 0 To nbalpha
                For j = 0 To nbbeta
                    laprp(i, j) = 0.0
                Next j
            Next i

            For i = 0 To nbalpha
                For j = 0 To nbbeta
                    CDR(0) = Math.Cos(i * stepprop * rad) * Math.Cos(j * stepprop * rad)
                    CDR(1) = Math.Sin(i * stepprop * rad) * Math.Cos(j * stepprop * rad)
                    CDR(2) = Math.Sin(j * stepprop * rad)
                    For U = 0 To 2
                        For V = 0 To 2
                            ' Resistivity along each direction, taken from ER_Dir as just
                            ' computed.
                            laprp(i, j) = laprp(i, j) + ER_Dir(U, V) * CDR(U) * CDR(V)
                        Next V
                    Next U
                Next j
            Next i

            Dim pilprop(,) As Single
            Dim valmaxprop As Single
            Dim valminprop As Single
            Dim titinvfipr As String

            ReDim pilprop(nbbeta + 1, nbalpha + 1)
            valmaxprop = 0.0
            valminprop = 10000000.0
            For i = 1 To nbalpha + 1
                For j = 1 To nbbeta + 1
                    pilprop(j, i) = laprp(i - 1, nbbeta - j + 1)
                    If valmaxprop < pilprop(j, i) Then valmaxprop = pilprop(j, i)
                    If valminprop > pilprop(j, i) Then valminprop = pilprop(j, i)
                Next
            Next
            titinvfipr = "Electrical Resistivity"
            lemaxprop = valmaxprop
            leminprop = valminprop
            Call Put_XIPF(titinvfipr)

        End If
        ' Reached on both paths, as in the routines above.
        Call fin_PGB()

    End Sub

End Class
