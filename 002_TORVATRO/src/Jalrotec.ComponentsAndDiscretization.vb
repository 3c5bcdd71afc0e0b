' Loads texture components from a text file into the form's component list and shows them. It
' fills the lattice boxes and the pole-figure grid from XIPF data, and turns the ODF held in
' Lo_xipf_JALROTEC into a finite set of weighted orientations. vazydiscretise copies the chosen
' method and the ODF coefficients into a Texturex_Fortran object and runs Calcul_Texture. It then
' moves the result into an ORLI set in radians and writes it out through Save_un_dataset_h5, a
' semicolon-separated file, an optional vpsc texin.dat file and a Taywin file. The remaining
' helpers write checkbox states as "yes/no" lines and read the first token of a saved line back
' into controls, variables and colour bars.
Imports System.IO
Imports System.Math

Partial Public Class Jalrotec
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' File layout: a title line shown in lbl_components, a line whose first space-separated token
    ''' is the component count, then that many components read by Read_text. The list is replaced
    ''' and FILE_COMPO changes only after every component has been read.
    ''' </summary>
    Private Sub read_component_file(lefichier As String)

        Dim oneaxe As Texture_Component
        Dim texte As String
        Dim symbolestr() As String
        Dim Ncompos As Integer
        Dim lu As StreamReader

        ' The reader opens before the Try, so a missing file throws before anything changes; once
        ' it is open, the Finally closes it whether reading succeeds or fails.
        lu = New StreamReader(lefichier)
        Try
            lbl_components.Text = lu.ReadLine
            texte = lu.ReadLine()
            symbolestr = texte.Split(" ")
            ' The first token is converted to Integer implicitly, so a non-numeric count throws
            ' here and leaves the component list untouched; a count of 0 skips the loop and ends
            ' with an empty list.
            Ncompos = symbolestr(0)
            Dim lus As New List(Of Texture_Component)
            For i = 0 To Ncompos - 1
                oneaxe = New Texture_Component()
                oneaxe.Read_text(lu, "JALROTEC")
                lus.Add(oneaxe)
            Next i
            lo_Components_JALROTEC.Clear()
            For Each unaxe As Texture_Component In lus
                lo_Components_JALROTEC.Add(unaxe)
            Next
        Finally
            lu.Close()
        End Try
        ' This runs only when every read succeeded, because any exception from the Try block
        ' leaves the sub right after the Finally.
        FILE_COMPO = MOD_File_and_Directory.Extract_OpenDialogInfo_from_fullpath(lefichier, 4)

    End Sub

    ''' <summary>
    ''' Rebuilds the list in the same order as lo_Components_JALROTEC, so item i always belongs to
    ''' component i; that is what lets Items(i) receive the component colour right after it is
    ''' added.
    ''' </summary>
    Private Sub rempli_list_components()

        Dim one_item As String
        Dim La_Component_Lue As Texture_Component


        ListView_Components.Items.Clear()
        For i = 0 To lo_Components_JALROTEC.Count - 1
            La_Component_Lue = lo_Components_JALROTEC(i)
            ' Each line has the form "Name: [u v w](h k l) (e1, e2, e3) symbol spread°", built
            ' from the component's uvw, hkl and Euler arrays.
            one_item = La_Component_Lue.Nom & ": [" & La_Component_Lue.uvw(0) & " " & La_Component_Lue.uvw(1) & " " & La_Component_Lue.uvw(2) & "](" & La_Component_Lue.hkl(0) & " " & La_Component_Lue.hkl(1) & " " & La_Component_Lue.hkl(2) & ") (" & La_Component_Lue.Euler(0) & ", " & La_Component_Lue.Euler(1) & ", " & La_Component_Lue.Euler(2) & ") " & La_Component_Lue.Symbole & " " & La_Component_Lue.Spread & "° "
            ListView_Components.Items.Add(one_item)
            ListView_Components.Items(i).ForeColor = La_Component_Lue.Couleur
            La_Component_Lue = Nothing
        Next
    End Sub


    ''' <summary>
    ''' Copies the six lattice parameters of the sample phase into the text boxes with default
    ''' ToString, so the decimal separator follows the current culture.
    ''' </summary>
    Private Sub Rempli_Phase()

        Dim laphase As Structure_Phase
        laphase = Lo_xipf_JALROTEC.Lo_Sample.la_Phase
        TB_a.Text = laphase.latt_a.ToString
        TB_b.Text = laphase.Latt_b.ToString
        TB_c.Text = laphase.latt_c.ToString
        TB_al.Text = laphase.latt_al.ToString
        TB_be.Text = laphase.latt_be.ToString
        TB_ga.Text = laphase.latt_ga.ToString
        laphase = Nothing
    End Sub

    Private Sub Rempli_gridview_1(Lo_XIPF As XIPF)
        Dim i As Integer

        Dim NhklMulti As String
        Dim ordreMulti As String
        Dim FSMulti As String
        i = -1
        ' One grid row per pole figure, filled in list order; the row header shows a 1-based
        ' number.
        DataGridView1.RowCount = Lo_XIPF.Les_figure_pole.Count
        For Each lafig As Pole_Figure In Lo_XIPF.Les_figure_pole
            i = i + 1
            DataGridView1.Rows(i).HeaderCell.Value = (i + 1).ToString
            DataGridView1.Rows(i).Cells(4).Value = lafig.tet2
            DataGridView1.Rows(i).Cells(5).Value = lafig.tet
            ' A Defocalisation value of exactly 0 shows as "not done", and any other value shows
            ' as "done".
            If (lafig.Defocalisation = 0) Then DataGridView1.Rows(i).Cells(6).Value = "not done" Else DataGridView1.Rows(i).Cells(6).Value = "done"
            DataGridView1.Rows(i).Cells(7).Value = lafig.tet2bdf_inf
            DataGridView1.Rows(i).Cells(8).Value = lafig.tet2bdf_sup
            ' For "MXP" figures, columns 0 to 2 join columns 0, 1 and 3 of each hkl_multi row with
            ' " / ". For example, two rows whose first column holds 1 and 2 give "1 / 2" in cell
            ' 0.
            If lafig.PF_Type = "MXP" Then
                NhklMulti = ""
                ordreMulti = ""
                FSMulti = ""
                For ikl = 0 To lafig.hkl_multi_Nb - 1
                    NhklMulti = NhklMulti & lafig.hkl_multi(ikl, 0).ToString
                    ordreMulti = ordreMulti & lafig.hkl_multi(ikl, 1).ToString
                    FSMulti = FSMulti & lafig.hkl_multi(ikl, 3).ToString
                    If ikl <> lafig.hkl_multi_Nb - 1 Then
                        NhklMulti = NhklMulti + " / "
                        ordreMulti = ordreMulti + " / "
                        FSMulti = FSMulti + " / "
                    End If
                Next
                DataGridView1.Rows(i).Cells(0).Value = NhklMulti
                DataGridView1.Rows(i).Cells(1).Value = ordreMulti
                DataGridView1.Rows(i).Cells(2).Value = FSMulti
            Else
                ' Single figures fill the same three cells from hkl(0), hkl(1) and hkl(3).
                DataGridView1.Rows(i).Cells(0).Value = lafig.hkl(0)
                DataGridView1.Rows(i).Cells(1).Value = lafig.hkl(1)
                DataGridView1.Rows(i).Cells(2).Value = lafig.hkl(3)
            End If
            ' Shows both step values as one text, e.g. PasKhi 5 and PasPhi 5 give "5/5".
            DataGridView1.Rows(i).Cells(3).Value = lafig.PasKhi.ToString & "/" & lafig.PasPhi.ToString
        Next
    End Sub

    Private Sub vazydiscretise()
        Dim Odf_disc_type As Integer
        Dim Odf_disc_value As Integer
        Dim Odf_disc_Lambert As Single
        Dim la_Texture_Discretised As New Texturex_Fortran
        Dim longmotderriv() As Char
        Dim indice_coef As Long
        ' The buffer starts as 140 null characters; each method choice except the first replaces
        ' it with its description, and the null characters are dropped later when the header line
        ' is built.
        longmotderriv = New Char(139) {}


        ' The radio buttons are tested in turn, so if several were checked the last one would win;
        ' with none checked, Odf_disc_type stays 0.
        If RB_nbor.Checked Then
            Odf_disc_type = 1
            Odf_disc_value = NUD_NbOr.Value

        End If
        If RB_AngRes.Checked Then
            Odf_disc_type = 2
            Odf_disc_value = NUD_AngRes.Value
            longmotderriv = (PREFIXE & " discretized With Random Distribution - Minimum Disorientation Angle method").ToCharArray
        End If
        If RB_Regul.Checked Then
            Odf_disc_type = 3
            Odf_disc_value = NUD_Regul.Value
            longmotderriv = (PREFIXE & " discretized With Regular Grid - Angular Resolution method").ToCharArray
        End If
        If RB_PoidsCst.Checked Then
            Odf_disc_type = 4
            Odf_disc_value = NUD_PoidsCst.Value
            ' The constant-weight method also takes an orientation count, held as Single and
            ' passed through CInt into Nb_OI_Discret below.
            Odf_disc_Lambert = NUD_PC_nbor.Value
            longmotderriv = (PREFIXE & " discretized With Constant Weight - Angular Resolution method").ToCharArray
        End If
        If RB_random.Checked Then
            Odf_disc_type = 5
            Odf_disc_value = NUD_random.Value
            longmotderriv = (PREFIXE & " discretized With Random Distribution -  Number Of Orientations method").ToCharArray
        End If

        With la_Texture_Discretised
            .Ecriture_Log = 2
            .From_CLM = 21
            .Boxing_Step = 5.0
            .Angular_Step = 5.0
            .Gauss_Phi0 = Lo_xipf_JALROTEC.l_ODF.Gauss_Phi_0
            .Isotropic_part = Lo_xipf_JALROTEC.l_ODF.Isotropic_Part
            .Lmaxp = Lo_xipf_JALROTEC.l_ODF.lmaxpp
            .lmaxi = Lo_xipf_JALROTEC.l_ODF.lmaxi
            ' Maps the sample symmetry name to a four-letter code; any name not listed falls back
            ' to "TRIC", the same as triclinic.
            Select Case Lo_xipf_JALROTEC.l_ODF.Sample_Symetry
                Case "Triclinic", "TRICLINIC", "None", "NONE", "none"
                    .TSymE = "TRIC"
                Case "Monoclinic / X", "MONOCLINIC / X"
                    .TSymE = "MONX"
                Case "Monoclinic / Y", "MONOCLINIC / Y"
                    .TSymE = "MONY"
                Case "Monoclinic / Z", "MONOCLINIC / Z"
                    .TSymE = "MONZ"
                Case "Orthorhombic", "ORTHORHOMBIC"
                    .TSymE = "ORTH"
                Case "Axisymmetric / Z", "AXISYMMETRIC / Z"
                    .TSymE = "AXIZ"
                Case Else
                    .TSymE = "TRIC"
            End Select
            .Code_FDP_ODF = 4
            .Code_Discret = Odf_disc_type
            ' Methods 1 and 5 pass a count of orientations, methods 2 and 3 pass an angle in
            ' Omega_Discret, and method 4 passes both.
            Select Case .Code_Discret
                Case 1
                    .Nb_OI_Discret = Odf_disc_value
                Case 2
                    .Omega_Discret = Odf_disc_value
                Case 3
                    .Omega_Discret = Odf_disc_value
                Case 4
                    .Omega_Discret = Odf_disc_value
                    .Nb_OI_Discret = CInt(Odf_disc_Lambert)
                Case 5
                    .Nb_OI_Discret = Odf_disc_value
            End Select
            ' The flat CLMN_R and CLMN_I arrays are unpacked into 1-based 46×46×47 arrays, with n
            ' varying fastest, then m, then l. Entry (n, m, l) comes from index (l-1)*2116 +
            ' (m-1)*46 + (n-1); for example, (1, 1, 2) reads index 2116. The loops read 99452
            ' entries in all.
            indice_coef = -1
            For l = 1 To 47
                For m = 1 To 46
                    For n = 1 To 46
                        indice_coef = indice_coef + 1
                        .Coef_C(n, m, l) = Lo_xipf_JALROTEC.l_ODF.CLMN_R(indice_coef)
                        .Coef_CI(n, m, l) = Lo_xipf_JALROTEC.l_ODF.CLMN_I(indice_coef)
                    Next
                Next
            Next
            .la_Phase = Lo_xipf_JALROTEC.l_ODF.la_phase
        End With

        With la_Texture_Discretised
            ' The progress display opens before the calculation and is closed by fin_PGB after the
            ' Taywin file is written or when writing fails.
            Public_Functions.debut_PGB("ODF discretisation in progress", 0, 0)
            .Calcul_Texture()
        End With

        Dim MT_orli As New ORLI
        With MT_orli
            .laphase = New Structure_Phase
            .laphase = Lo_xipf_JALROTEC.l_ODF.la_phase
            ' The orientation count is read from the Texturex_Fortran object after Calcul_Texture
            ' rather than from the form value, and it sizes every ORLI array below.
            .nbpoint_orli = la_Texture_Discretised.Nb_OI_Discret
            ReDim .phi1(.nbpoint_orli - 1)
            ReDim .phi0(.nbpoint_orli - 1)
            ReDim .phi2(.nbpoint_orli - 1)
            ReDim .volfrac(.nbpoint_orli - 1)
            ReDim .C1(.nbpoint_orli - 1)
            ReDim .C2(.nbpoint_orli - 1)
            ReDim .C3(.nbpoint_orli - 1)
            ReDim .C4(.nbpoint_orli - 1)
            ReDim .C5(.nbpoint_orli - 1)
            For i = 0 To .nbpoint_orli - 1
                ' Rows of Composante_Fract_Vol are 1-based. Columns 1 to 3 are angles converted
                ' here from degrees to radians and back to degrees when the files are written,
                ' column 8 is the volume fraction, and C1 to C5 all take column 9.
                .phi1(i) = CSng(la_Texture_Discretised.Composante_Fract_Vol(i + 1, 1) * PI / 180)
                .phi0(i) = CSng(la_Texture_Discretised.Composante_Fract_Vol(i + 1, 2) * PI / 180)
                .phi2(i) = CSng(la_Texture_Discretised.Composante_Fract_Vol(i + 1, 3) * PI / 180)
                .volfrac(i) = CSng(la_Texture_Discretised.Composante_Fract_Vol(i + 1, 8))
                .C1(i) = CSng(la_Texture_Discretised.Composante_Fract_Vol(i + 1, 9))
                .C2(i) = CSng(la_Texture_Discretised.Composante_Fract_Vol(i + 1, 9))
                .C3(i) = CSng(la_Texture_Discretised.Composante_Fract_Vol(i + 1, 9))
                .C4(i) = CSng(la_Texture_Discretised.Composante_Fract_Vol(i + 1, 9))
                .C5(i) = CSng(la_Texture_Discretised.Composante_Fract_Vol(i + 1, 9))
            Next
        End With

        Try
            ' The ORLI set is saved first; a failure here or in any file write below jumps to the
            ' Catch, which closes the progress display and reports the message.
            Save_un_dataset_h5(MT_orli, False)

            Dim fichresuODF As New StreamWriter(FichPath_ODF_CSV)
            Dim motderriv As String
            motderriv = ""

            ' Resizing to 140 characters cuts longer descriptions at 140, and the loop keeps only
            ' characters with a nonzero code, so the null padding of the initial buffer never
            ' reaches the header.
            ReDim Preserve longmotderriv(139)
            For j = 0 To 139
                If Asc(Mid(longmotderriv(j), 1, 1)) > 0 Then
                    motderriv = motderriv + longmotderriv(j)
                End If
            Next
            fichresuODF.WriteLine("# " + Trim(motderriv))
            With MT_orli.laphase
                fichresuODF.WriteLine("# Phase (a,b,c,alpha,beta,gamma) : " + .latt_a.ToString + "; " + .Latt_b.ToString + "; " + .latt_c.ToString + "; " + .latt_al.ToString + "; " + .latt_be.ToString + "; " + .latt_ga.ToString)
            End With
            fichresuODF.WriteLine("# ")
            With MT_orli
                ' Writes "B " and the count, then one line per orientation: three angles in
                ' degrees and the volume fraction, each right-aligned in 8 characters with two
                ' decimals. For example, 0.5236 rad becomes "   30.00".
                fichresuODF.WriteLine("B " + .nbpoint_orli.ToString)
                For ic = 0 To .nbpoint_orli - 1
                    fichresuODF.WriteLine(RSet(Format(.phi1(ic) * 180 / PI, "####0.00"), 8) + " ; " + RSet(Format(.phi0(ic) * 180 / PI, "####0.00"), 8) + " ; " + RSet(Format(.phi2(ic) * 180 / PI, "####0.00"), 8) + " ; " + RSet(Format(.volfrac(ic), "####0.00"), 8))
                Next
            End With

            fichresuODF.Close()


            ' When CB_lankford is checked, the same data is written again to vpsc\texin.dat under
            ' mypath, with spaces in place of " ; ", after any old copy is deleted.
            If CB_lankford.Checked Then
                deletefichier(mypath & "\vpsc\texin.dat")
                fichresuODF = New StreamWriter(mypath & "\vpsc\texin.dat")

                motderriv = ""
                ReDim Preserve longmotderriv(139)
                For j = 0 To 139
                    If Asc(Mid(longmotderriv(j), 1, 1)) > 0 Then
                        motderriv = motderriv + longmotderriv(j)
                    End If
                Next
                fichresuODF.WriteLine("# " + Trim(motderriv))
                With MT_orli.laphase
                    fichresuODF.WriteLine("# Phase (a,b,c,alpha,beta,gamma) : " + .latt_a.ToString + "  " + .Latt_b.ToString + "  " + .latt_c.ToString + "  " + .latt_al.ToString + "  " + .latt_be.ToString + "  " + .latt_ga.ToString)
                End With
                fichresuODF.WriteLine("# ")
                With MT_orli
                    fichresuODF.WriteLine("B " + .nbpoint_orli.ToString)
                    For ic = 0 To .nbpoint_orli - 1
                        fichresuODF.WriteLine(RSet(Format(.phi1(ic) * 180 / PI, "####0.00"), 8) + "   " + RSet(Format(.phi0(ic) * 180 / PI, "####0.00"), 8) + "   " + RSet(Format(.phi2(ic) * 180 / PI, "####0.00"), 8) + "   " + RSet(Format(.volfrac(ic), "####0.00"), 8))
                    Next
                End With
                fichresuODF.Close()
            End If

            'maintenant on écrit le fichier pour taywin
            Dim lefichier_taywin = New StreamWriter(FichPath_ODF_TAY)
            With MT_orli
                ' Taywin layout: the count right-aligned in 5 characters on the first line. Each
                ' following line holds a 1-based index in 5 characters, then the volume fraction
                ' and the three angles in degrees, each in 13 characters with five decimals; the
                ' first index prints as "    1".
                lefichier_taywin.WriteLine(RSet(Format(.nbpoint_orli, "####0"), 5) + " ")
                For ioi = 0 To .nbpoint_orli - 1
                    lefichier_taywin.WriteLine(RSet(Format(ioi + 1, "####0"), 5) + RSet(Format(.volfrac(ioi), "####0.00000"), 13) + RSet(Format(.phi1(ioi) * 180 / PI, "####0.00000"), 13) + RSet(Format(.phi0(ioi) * 180 / PI, "####0.00000"), 13) + RSet(Format(.phi2(ioi) * 180 / PI, "####0.00000"), 13))
                Next
            End With
            lefichier_taywin.Close()
            ' fin_PGB is called on both the success path and the error path, so the display opened
            ' before the calculation is always closed once writing ends.
            fin_PGB()

        Catch ex As Exception
            fin_PGB()
            MsgBox("Error in writing the ODF discretisation file." & vbCrLf & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' The chosen section type disables its own maximum box, and the list runs from 0° up to that
    ''' box's value; if no type is selected, the maximum stays at 360.
    ''' </summary>
    Private Sub fais_liste_sections()
        Dim maxsection As Single
        Dim angstep As Single
        Dim AngSection As Integer
        Dim Isection As Integer
        maxsection = 360
        Select Case CStr(ComboBoxType_Sections.SelectedItem)
            Case "Phi"
                NUD_odfmaxphi1.Enabled = True
                NUD_odfmaxphi0.Enabled = False
                NUD_odfmaxphi2.Enabled = True
                maxsection = NUD_odfmaxphi0.Value
            Case "Phi1"
                NUD_odfmaxphi1.Enabled = False
                NUD_odfmaxphi0.Enabled = True
                NUD_odfmaxphi2.Enabled = True
                maxsection = NUD_odfmaxphi1.Value
            Case "Phi2"
                NUD_odfmaxphi1.Enabled = True
                NUD_odfmaxphi0.Enabled = True
                NUD_odfmaxphi2.Enabled = False
                maxsection = NUD_odfmaxphi2.Value
        End Select
        angstep = NUD_ODFangstep.Value
        ' Assigning the quotient to an Integer rounds it; for example, a maximum of 90 with a step
        ' of 5 gives 18, so 19 sections from 0° to 90° are listed.
        AngSection = maxsection / angstep
        btn_selectall.Text = "Unselect all"
        ListView_ODF_Sections.Clear()
        ListView_ODF_Sections.Columns.Add(0)
        For Isection = 1 To AngSection + 1
            ListView_ODF_Sections.Items.Add((NUD_ODFangstep.Value * (Isection - 1)).ToString("0.#") + "°")
        Next 'Isection
        ' The column is sized to fit the widest label, "360°", plus a 20-pixel margin.
        Using g As System.Drawing.Graphics = ListView_ODF_Sections.CreateGraphics()
            ListView_ODF_Sections.Columns(0).Width = 20 + CInt(g.MeasureString("360°", ListView_ODF_Sections.Font).Width)
        End Using
    End Sub

    ''' <summary>
    ''' Writes "yes" or "no" padded to 8 characters, then a quoted comment; read_CB reads such a
    ''' line back through its first space-separated token.
    ''' </summary>
    Private Function text_CB(laCB As CheckBox, commentaire As String)

        Dim ligneretour As String
        If laCB.Checked = True Then
            ligneretour = "yes     ' " & commentaire & " yes/no"
        Else
            ligneretour = "no      ' " & commentaire & " yes/no"
        End If
        Return ligneretour
    End Function

    Private Function text_Boolean(laCB As Boolean, ByRef commentaire As String) As String

        Dim ligneretour As String
        If laCB = True Then
            ligneretour = "yes     ' " & commentaire & " yes/no"
        Else
            ligneretour = "no      ' " & commentaire & " yes/no"
        End If
        Return ligneretour
    End Function

    ''' <summary>
    ''' Only "yes", "Yes" or "YES" checks the box, and any other token unchecks it; a blank line has
    ''' no token and throws when index 0 is read.
    ''' </summary>
    Private Sub read_CB(laCB As CheckBox, laligne As String)
        Dim symbolestr() As String
        Dim lavariable As String

        symbolestr = laligne.Split({" "c}, StringSplitOptions.RemoveEmptyEntries)
        lavariable = symbolestr(0)
        laCB.Checked = False
        If lavariable = "yes" Or lavariable = "Yes" Or lavariable = "YES" Then laCB.Checked = True
    End Sub

    Private Sub read_Boolean(ByRef laCB As Boolean, laligne As String)
        Dim symbolestr() As String
        Dim lavariable As String

        symbolestr = laligne.Split({" "c}, StringSplitOptions.RemoveEmptyEntries)
        lavariable = symbolestr(0)
        laCB = False
        If lavariable = "yes" Or lavariable = "Yes" Or lavariable = "YES" Then laCB = True
    End Sub

    ''' <summary>
    ''' The token is converted to Single and clamped into the control's range; for example, "150 '
    ''' comment" with a maximum of 100 sets the value to 100.
    ''' </summary>
    Private Sub read_NUD(leNUD As NumericUpDown, laligne As String)

        Dim symbolestr() As String
        Dim lavariable As Single

        symbolestr = laligne.Split({" "c}, StringSplitOptions.RemoveEmptyEntries)
        lavariable = symbolestr(0)
        leNUD.Value = Math.Max(Math.Min(lavariable, leNUD.Maximum), leNUD.Minimum)
    End Sub

    Private Sub read_Single(ByRef X_Dummy As Single, laligne As String)

        Dim symbolestr() As String

        symbolestr = laligne.Split({" "c}, StringSplitOptions.RemoveEmptyEntries)
        X_Dummy = symbolestr(0)
    End Sub

    Private Sub read_Integer(ByRef I_Dummy As Integer, laligne As String)

        Dim symbolestr() As String

        symbolestr = laligne.Split({" "c}, StringSplitOptions.RemoveEmptyEntries)
        ' Parsing goes through Single so that decimal text is accepted; CInt then rounds to even,
        ' so "2.6" gives 3 and "2.5" gives 2.
        I_Dummy = CInt(CSng(symbolestr(0)))
    End Sub

    Private Sub read_TB(laTB As TextBox, laligne As String)

        Dim symbolestr() As String

        symbolestr = laligne.Split({" "c}, StringSplitOptions.RemoveEmptyEntries)
        laTB.Text = symbolestr(0)
    End Sub

    ''' <summary>
    ''' Splits on semicolons rather than spaces, so item names may contain spaces; matching uses the
    ''' displayed text, and when nothing matches the selection stays unchanged.
    ''' </summary>
    Private Sub read_combobox(lecombo As ComboBox, laligne As String)

        Dim symbolestr() As String

        symbolestr = laligne.Split({";"c}, StringSplitOptions.RemoveEmptyEntries)
        For j = 0 To lecombo.Items.Count - 1
            If symbolestr(0) = lecombo.GetItemText(lecombo.Items(j)) Then
                lecombo.SelectedItem = lecombo.Items(j)
            End If
        Next j
    End Sub

    ''' <summary>
    ''' Rebuilds the colour bar named by the first token, using the colours and the sector option
    ''' currently set on the Colorbars form, then shows its horizontal image stretched on the
    ''' button.
    ''' </summary>
    Private Sub read_Colorbar(ByRef laColorBar As une_colorbar, ByRef lebtn As Button, ByRef laligne As String)
        Dim symbolestr() As String
        Dim kindofscale = "linear"

        symbolestr = laligne.Split({" "c}, StringSplitOptions.RemoveEmptyEntries)

        If Colorbars.CB_sector.Checked = True Then kindofscale = "sector"

        laColorBar = Get_Colorbars_Structure(300, 100, symbolestr(0), False, Colorbars.btn_color1.BackColor, Colorbars.btn_color2.BackColor, Colorbars.btn_monochrome.BackColor, kindofscale)
        laColorBar.name = symbolestr(0)
        lebtn.BackgroundImage = laColorBar.Image_Colorbar_H
        lebtn.BackgroundImageLayout = ImageLayout.Stretch

    End Sub

    ''' <summary>
    ''' Rebuilds the colour bar from the first token with the Colorbars form's current colours and
    ''' scale kind, like read_Colorbar, but updates no button.
    ''' </summary>
    Private Sub read_Colorbar_Screen(ByRef laColorBar As une_colorbar, ByRef laligne As String)
        Dim symbolestr() As String
        Dim kindofscale = "linear"

        symbolestr = laligne.Split({" "c}, StringSplitOptions.RemoveEmptyEntries)

        If Colorbars.CB_sector.Checked = True Then kindofscale = "sector"

        laColorBar.name = symbolestr(0)
        laColorBar = Get_Colorbars_Structure(300, 100, symbolestr(0), False, Colorbars.btn_color1.BackColor, Colorbars.btn_color2.BackColor, Colorbars.btn_monochrome.BackColor, kindofscale)

    End Sub
End Class
