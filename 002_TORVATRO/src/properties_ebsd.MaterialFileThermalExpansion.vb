' Loads per-material tensor properties from a text file into shared arrays, and computes and maps
' orientation-dependent properties for EBSD data when the property buttons are clicked.
' readpropini reads the file line by line and passes each line through Rempl using the shared Engt
' and Resu fields. It fills CC, ML, TE, TC, ER and PE, with the material number as the last index.
' The button handlers call the vazycalcul routines; vazycalculTE rotates the thermal expansion
' tensor typed into the form by each pixel's orientation matrix, averages the results over the map
' and maps one chosen component. The new map replaces the previous one in listmap and is redrawn
' through EBSD_Interface, with progress reported through debut_PGB, active_PGB and fin_PGB.
Partial Public Class properties_ebsd
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Parses the properties file into arrays indexed 0 to nbmat. nbmat starts at -1, so the first
    ''' header gets index 0, and it stays -1 if the file has no header. A header is any line whose
    ''' first token is not numeric: its first token becomes the name and its second the temperature,
    ''' and the next twelve lines are read as that material's data. Lines that start with a number
    ''' outside such a block are ignored.
    ''' </summary>
    Private Sub readpropini()
        ' The reader is opened before Try, so a failure to open the file is raised here and the
        ' Finally block is not reached.
        Dim fichent As New System.IO.StreamReader(mypath + "\INI_FILE_TORVATRO_properties.ini")
        Dim a As String
        Dim tabpp() As String
        Dim tab1(), tab2(), tab3(), tab4(), tab5(), tab6(), tabml(), tabte(), tabtc(), taber(), tabpe() As String
        Try

        'lecture du fichier phase (tout)
        nbmat = -1
        ' Reading stops at the "endoffile" line, at the end of the file or after 1000 lines,
        ' whichever comes first. Blank lines are skipped.
        For k = 1 To 1000
            a = fichent.ReadLine()
            If a Is Nothing OrElse a = "endoffile" Then
                Exit For
            End If
            If a.Length = 0 Then
                Continue For
            End If
            ' Only one trailing space is removed here; Rempl then collapses inner runs of spaces,
            ' so that Split on a single space gives one token per value.
            If Mid(a, a.Length, 1) = " " Then
                a = Mid(a, 1, a.Length - 1)
            End If
            Engt = a
            ' Rempl works through shared fields: the raw line goes in through Engt and the
            ' collapsed line comes back in Resu.
            Call Rempl()
            a = Resu
            tabpp = a.Split(" ")
            If IsNumeric(tabpp(0)) = False Then
                nbmat = nbmat + 1
                ' ReDim Preserve may only change the last dimension, which is why the material
                ' index is the last subscript of every array. Each array grows by one slot per
                ' header, and earlier materials keep their values.
                ReDim Preserve CC(2, 2, 2, 2, nbmat)
                ReDim Preserve ML(2, 2, nbmat)
                ReDim Preserve TE(2, 2, nbmat)
                ReDim Preserve TC(2, 2, nbmat)
                ReDim Preserve ER(2, 2, nbmat)
                ReDim Preserve PE(2, 5, nbmat)
                ReDim Preserve listmat(nbmat)
                ReDim Preserve temperature(nbmat)
                listmat(nbmat) = tabpp(0)
                temperature(nbmat) = tabpp(1)

                a = fichent.ReadLine()
                If Mid(a, a.Length, 1) = " " Then
                    a = Mid(a, 1, a.Length - 1)
                End If
                Engt = a
                Call Rempl()
                a = Resu
                tab1 = a.Split(" ")
                ' The six stiffness lines use the order 11, 22, 33, 23, 13, 12 both for the line
                ' (the first two subscripts) and for the position on the line (the last two
                ' subscripts); for example, the fourth value of this first line goes to
                ' CC(0,0,1,2).
                CC(0, 0, 0, 0, nbmat) = tab1(0)
                CC(0, 0, 1, 1, nbmat) = tab1(1)
                CC(0, 0, 2, 2, nbmat) = tab1(2)
                CC(0, 0, 1, 2, nbmat) = tab1(3)
                CC(0, 0, 0, 2, nbmat) = tab1(4)
                CC(0, 0, 0, 1, nbmat) = tab1(5)

                a = fichent.ReadLine()
                If Mid(a, a.Length, 1) = " " Then
                    a = Mid(a, 1, a.Length - 1)
                End If
                Engt = a
                Call Rempl()
                a = Resu
                tab2 = a.Split(" ")
                CC(1, 1, 0, 0, nbmat) = tab2(0)
                CC(1, 1, 1, 1, nbmat) = tab2(1)
                CC(1, 1, 2, 2, nbmat) = tab2(2)
                CC(1, 1, 1, 2, nbmat) = tab2(3)
                CC(1, 1, 0, 2, nbmat) = tab2(4)
                CC(1, 1, 0, 1, nbmat) = tab2(5)

                a = fichent.ReadLine()
                If Mid(a, a.Length, 1) = " " Then
                    a = Mid(a, 1, a.Length - 1)
                End If
                Engt = a
                Call Rempl()
                a = Resu
                tab3 = a.Split(" ")
                CC(2, 2, 0, 0, nbmat) = tab3(0)
                CC(2, 2, 1, 1, nbmat) = tab3(1)
                CC(2, 2, 2, 2, nbmat) = tab3(2)
                CC(2, 2, 1, 2, nbmat) = tab3(3)
                CC(2, 2, 0, 2, nbmat) = tab3(4)
                CC(2, 2, 0, 1, nbmat) = tab3(5)

                a = fichent.ReadLine()
                If Mid(a, a.Length, 1) = " " Then
                    a = Mid(a, 1, a.Length - 1)
                End If
                Engt = a
                Call Rempl()
                a = Resu
                tab4 = a.Split(" ")
                CC(1, 2, 0, 0, nbmat) = tab4(0)
                CC(1, 2, 1, 1, nbmat) = tab4(1)
                CC(1, 2, 2, 2, nbmat) = tab4(2)
                CC(1, 2, 1, 2, nbmat) = tab4(3)
                CC(1, 2, 0, 2, nbmat) = tab4(4)
                CC(1, 2, 0, 1, nbmat) = tab4(5)

                a = fichent.ReadLine()
                If Mid(a, a.Length, 1) = " " Then
                    a = Mid(a, 1, a.Length - 1)
                End If
                Engt = a
                Call Rempl()
                a = Resu
                tab5 = a.Split(" ")
                CC(0, 2, 0, 0, nbmat) = tab5(0)
                CC(0, 2, 1, 1, nbmat) = tab5(1)
                CC(0, 2, 2, 2, nbmat) = tab5(2)
                CC(0, 2, 1, 2, nbmat) = tab5(3)
                CC(0, 2, 0, 2, nbmat) = tab5(4)
                CC(0, 2, 0, 1, nbmat) = tab5(5)

                a = fichent.ReadLine()
                If Mid(a, a.Length, 1) = " " Then
                    a = Mid(a, 1, a.Length - 1)
                End If
                Engt = a
                Call Rempl()
                a = Resu
                tab6 = a.Split(" ")
                CC(0, 1, 0, 0, nbmat) = tab6(0)
                CC(0, 1, 1, 1, nbmat) = tab6(1)
                CC(0, 1, 2, 2, nbmat) = tab6(2)
                CC(0, 1, 1, 2, nbmat) = tab6(3)
                CC(0, 1, 0, 2, nbmat) = tab6(4)
                CC(0, 1, 0, 1, nbmat) = tab6(5)

                a = fichent.ReadLine()
                If Mid(a, a.Length, 1) = " " Then
                    a = Mid(a, 1, a.Length - 1)
                End If
                Engt = a
                Call Rempl()
                a = Resu
                tabml = a.Split(" ")
                ' ML, TE, TC and ER each take nine values from one line in row-major order, so the
                ' fourth value lands in row 1, column 0.
                ML(0, 0, nbmat) = tabml(0)
                ML(0, 1, nbmat) = tabml(1)
                ML(0, 2, nbmat) = tabml(2)
                ML(1, 0, nbmat) = tabml(3)
                ML(1, 1, nbmat) = tabml(4)
                ML(1, 2, nbmat) = tabml(5)
                ML(2, 0, nbmat) = tabml(6)
                ML(2, 1, nbmat) = tabml(7)
                ML(2, 2, nbmat) = tabml(8)

                a = fichent.ReadLine()
                If Mid(a, a.Length, 1) = " " Then
                    a = Mid(a, 1, a.Length - 1)
                End If
                Engt = a
                Call Rempl()
                a = Resu
                tabte = a.Split(" ")
                TE(0, 0, nbmat) = tabte(0)
                TE(0, 1, nbmat) = tabte(1)
                TE(0, 2, nbmat) = tabte(2)
                TE(1, 0, nbmat) = tabte(3)
                TE(1, 1, nbmat) = tabte(4)
                TE(1, 2, nbmat) = tabte(5)
                TE(2, 0, nbmat) = tabte(6)
                TE(2, 1, nbmat) = tabte(7)
                TE(2, 2, nbmat) = tabte(8)

                a = fichent.ReadLine()
                If Mid(a, a.Length, 1) = " " Then
                    a = Mid(a, 1, a.Length - 1)
                End If
                Engt = a
                Call Rempl()
                a = Resu
                tabtc = a.Split(" ")
                TC(0, 0, nbmat) = tabtc(0)
                TC(0, 1, nbmat) = tabtc(1)
                TC(0, 2, nbmat) = tabtc(2)
                TC(1, 0, nbmat) = tabtc(3)
                TC(1, 1, nbmat) = tabtc(4)
                TC(1, 2, nbmat) = tabtc(5)
                TC(2, 0, nbmat) = tabtc(6)
                TC(2, 1, nbmat) = tabtc(7)
                TC(2, 2, nbmat) = tabtc(8)

                a = fichent.ReadLine()
                If Mid(a, a.Length, 1) = " " Then
                    a = Mid(a, 1, a.Length - 1)
                End If
                Engt = a
                Call Rempl()
                a = Resu
                taber = a.Split(" ")
                ER(0, 0, nbmat) = taber(0)
                ER(0, 1, nbmat) = taber(1)
                ER(0, 2, nbmat) = taber(2)
                ER(1, 0, nbmat) = taber(3)
                ER(1, 1, nbmat) = taber(4)
                ER(1, 2, nbmat) = taber(5)
                ER(2, 0, nbmat) = taber(6)
                ER(2, 1, nbmat) = taber(7)
                ER(2, 2, nbmat) = taber(8)

                a = fichent.ReadLine()
                If Mid(a, a.Length, 1) = " " Then
                    a = Mid(a, 1, a.Length - 1)
                End If
                Engt = a
                Call Rempl()
                a = Resu
                tabpe = a.Split(" ")
                ' PE takes eighteen values. The first nine fill columns 0 to 2 row by row, and the
                ' next nine fill columns 3 to 5 row by row, so the tenth value goes to PE(0,3).
                PE(0, 0, nbmat) = tabpe(0)
                PE(0, 1, nbmat) = tabpe(1)
                PE(0, 2, nbmat) = tabpe(2)
                PE(1, 0, nbmat) = tabpe(3)
                PE(1, 1, nbmat) = tabpe(4)
                PE(1, 2, nbmat) = tabpe(5)
                PE(2, 0, nbmat) = tabpe(6)
                PE(2, 1, nbmat) = tabpe(7)
                PE(2, 2, nbmat) = tabpe(8)
                PE(0, 3, nbmat) = tabpe(9)
                PE(0, 4, nbmat) = tabpe(10)
                PE(0, 5, nbmat) = tabpe(11)
                PE(1, 3, nbmat) = tabpe(12)
                PE(1, 4, nbmat) = tabpe(13)
                PE(1, 5, nbmat) = tabpe(14)
                PE(2, 3, nbmat) = tabpe(15)
                PE(2, 4, nbmat) = tabpe(16)
                PE(2, 5, nbmat) = tabpe(17)

            End If
        Next
        Finally
        ' Closing in Finally releases the file even when a short or malformed block throws during
        ' parsing.
        fichent.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Copies Engt into Resu and drops any space that is followed by another space, so each run of
    ''' spaces shrinks to its last space; for example, "1  2   3" becomes "1 2 3". A run at the
    ''' start of the line still leaves one leading space.
    ''' </summary>
    Private Sub Rempl()
        Resu = ""
        For t = 1 To Len(Engt)
            ' At the last character, Mid returns an empty string for t + 1, so a single trailing
            ' space is kept.
            If Mid(Engt, t, 1) = " " And Mid(Engt, t, 1) = Mid(Engt, t + 1, 1) Then
                Aig_Trv = 0
            Else
                Resu += Mid(Engt, t, 1)
            End If
        Next
    End Sub

    Private Sub Btn_prop_TE_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_prop_TE.Click

        vazycalculTE()
    End Sub

    Private Sub Btn_prop_TC_Click(sender As Object, e As EventArgs) Handles Btn_prop_TC.Click

        ' Only this handler restores the default cursor after its calculation.
        vazycalculTC()
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub Btn_prop_ML_Click(sender As Object, e As EventArgs) Handles Btn_prop_ML.Click
        vazycalculML()
    End Sub

    Private Sub Btn_prop_ER_Click(sender As Object, e As EventArgs) Handles Btn_prop_ER.Click
        vazycalculER()
    End Sub

    Private Sub Btn_prop_PE_Click(sender As Object, e As EventArgs) Handles Btn_prop_PE.Click
        vazycalculPE()
    End Sub
    Private Sub Btn_prop_CE_Click(sender As Object, e As EventArgs) Handles Btn_prop_CE.Click
        vazycalculE()
        CB_SSSS.Visible = True
        write_output_file()
    End Sub

    ''' <summary>
    ''' For each pixel, computes the crystal tensor Akb rotated by the pixel's orientation matrix,
    ''' T'pq = a_pk a_ql A_kl. It averages these over the map for the 3x3 label grid and maps the
    ''' single component chosen by the two up-down controls. N_Step_G declares two progress steps;
    ''' I_Step_G is 1 during the averaging pass and 2 when the map is built.
    ''' </summary>
    Public Sub vazycalculTE()
        Dim prec As Integer

        N_Step_G = 2
        I_Step_G = 0

        ' ReDim without Preserve clears TE_Dir to zeros, which the += accumulation below relies
        ' on; without it, a second click would add onto the previous result.
        ReDim TE_Dir(2, 2)
        prec = 2


        ' The map is sized to the pixel grid and cleared for the same reason, since each pixel's
        ' value is built with +=.
        ReDim LA_PROP_MAP(lo_EBSD.NbpixX - 1, lo_EBSD.NbpixY - 1)

        ' Val reads the leading number in each text box and gives 0 for empty or non-numeric text,
        ' so a blank box counts as a zero component.
        Akb(0, 0) = Val(TB_Alpha00.Text)
        Akb(0, 1) = Val(TB_Alpha01.Text)
        Akb(0, 2) = Val(TB_Alpha02.Text)
        Akb(1, 0) = Val(TB_Alpha10.Text)
        Akb(1, 1) = Val(TB_Alpha11.Text)
        Akb(1, 2) = Val(TB_Alpha12.Text)
        Akb(2, 0) = Val(TB_Alpha20.Text)
        Akb(2, 1) = Val(TB_Alpha21.Text)
        Akb(2, 2) = Val(TB_Alpha22.Text)


        'beginning of progress bar

        I_Step_G += 1
        debut_PGB("Thermal Expansion Coefficient", I_Step_G, N_Step_G)
        For j = 0 To lo_EBSD.NbpixY - 1
            'for progress bar
            active_PGB(j, lo_EBSD.NbpixY, I_Step_G, N_Step_G)
            For i = 0 To lo_EBSD.NbpixX - 1

                ' EULERtrans builds the pixel's orientation matrix from its three Euler angles,
                ' passed in the order Phi1, Phi0, Phi2.
                scrot = EULERtrans(lo_EBSD.Phi1(i, j), lo_EBSD.Phi0(i, j), lo_EBSD.Phi2(i, j))

                For p = 0 To 2
                    For q = 0 To 2
                        For k = 0 To 2
                            For l = 0 To 2
                                ' Each pixel adds its rotated tensor to the running sum; for
                                ' example, the (0,0) entry gains the sum over k and l of
                                ' scrot(0,k)*scrot(0,l)*Akb(k,l).
                                TE_Dir(p, q) += scrot(p, k) * scrot(q, l) * Akb(k, l)
                            Next
                        Next
                    Next
                Next
            Next
        Next
        For p = 0 To 2
            For q = 0 To 2
                ' Dividing by nbpix turns the sum over all pixels into the mean tensor that is
                ' shown in the labels.
                TE_Dir(p, q) = TE_Dir(p, q) / lo_EBSD.nbpix
            Next
        Next
        ' The second pass recomputes each pixel's matrix rather than storing it from the first
        ' pass, and keeps only one component per pixel.
        For j = 0 To lo_EBSD.NbpixY - 1
            For i = 0 To lo_EBSD.NbpixX - 1
                scrot = EULERtrans(lo_EBSD.Phi1(i, j), lo_EBSD.Phi0(i, j), lo_EBSD.Phi2(i, j))
                For k = 0 To 2
                    For l = 0 To 2
                        ' The up-down values are 1-based: TE1 = 1 and TE2 = 3 select row 0 and
                        ' column 2, the same entry that lbl_Alpha_02 shows as an average.
                        LA_PROP_MAP(i, j) += scrot(NUD_prop_TE1.Value - 1, k) * scrot(NUD_prop_TE2.Value - 1, l) * Akb(k, l)
                    Next
                Next
            Next
        Next

        ' With prec = 2, a value of 0.123 is shown as 0.12.
        lbl_Alpha_00.Text = Math.Round(TE_Dir(0, 0), prec).ToString
        lbl_Alpha_01.Text = Math.Round(TE_Dir(0, 1), prec).ToString
        lbl_Alpha_02.Text = Math.Round(TE_Dir(0, 2), prec).ToString
        lbl_Alpha_10.Text = Math.Round(TE_Dir(1, 0), prec).ToString
        lbl_Alpha_11.Text = Math.Round(TE_Dir(1, 1), prec).ToString
        lbl_Alpha_12.Text = Math.Round(TE_Dir(1, 2), prec).ToString
        lbl_Alpha_20.Text = Math.Round(TE_Dir(2, 0), prec).ToString
        lbl_Alpha_21.Text = Math.Round(TE_Dir(2, 1), prec).ToString
        lbl_Alpha_22.Text = Math.Round(TE_Dir(2, 2), prec).ToString

        GroupBoxAlpha.Visible = True

        I_Step_G += 1

        ' The previous thermal expansion map is removed from listmap before the new one is built,
        ' so repeated clicks leave a single entry.
        listmap.Remove(map_prop_TE)
        map_prop_TE = New MAP
        ' The colour scale limits come from the map's own minimum and maximum. The image is saved
        ' as THERMAL_EXPANSION followed by the first eight characters of FileSansExt; for example,
        ' "sample_scan01" gives "THERMAL_EXPANSIONsample_s.png".
        map_prop_TE.faitunecartoPROPERTIES(LA_PROP_MAP, colorbar_prop_ebsd.name, Color.Red, Minifromarray(LA_PROP_MAP),
                    Maxifromarray(LA_PROP_MAP), lo_EBSD.ifois, CB_GB_PROP.Checked, DirName_TORVATRO + "\THERMAL_EXPANSION" +
                                           Strings.Left(FileSansExt, 8) + ".png", True, I_Step_G, N_Step_G)
        ' The chosen indices are appended without a separator, so TE1 = 1 and TE2 = 3 give the
        ' title suffix "TE13".
        map_prop_TE.titre = "Thermal Expansion Coefficient Map TE" + NUD_prop_TE1.Value.ToString + NUD_prop_TE2.Value.ToString
        map_prop_TE.COMMENTAIRE = "Thermal Expansion Coefficient tensor (TE) = aik.ajl x TEkl"
        listmap.Add(map_prop_TE)

        ' The list view is rebuilt so the new entry appears; then the new map is made current and
        ' drawn.
        EBSD_Interface.CreateMyListView()
        currentmap = map_prop_TE
        EBSD_Interface.redraw(currentmap)

        ' Both step counters are reset to zero before fin_PGB ends the progress display.
        I_Step_G = 0
        N_Step_G = 0
        'end of progress bar
        fin_PGB()
    End Sub
End Class
