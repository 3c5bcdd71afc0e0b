' Reads plain-text data files into the form's shared structures and controls. Trace_Energy_Map
' fills a 5-degree Euler-angle grid from a file, tracks its minimum and maximum, and then splits
' the grid into one section per phi2 value in the module-level L_Energy before showing
' Euler_Sections. writeorli reads orientations and volume fractions from temp.smt into lo_ORLI,
' converting degrees to radians. initctrl loads a default phase and builds the initial texture,
' then reads sc.ctl line by line into the controls, falling back once to sc_default.ctl on any
' exception. lispremierschiffres and lispremier are the shared tokenizers that this parsing
' depends on.
Imports System.IO
Imports System.Math
Imports System.Drawing.Imaging
Partial Public Class VPSC_Interface
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The grid is fixed: phi1 runs 0..360 and Phi and phi2 run 0..90, all in 5-degree steps. The
    ''' file must hold one line per grid point, in loop order, with the value as its second
    ''' space-separated token.
    ''' </summary>
    Private Sub Trace_Energy_Map(ByVal File_Name As String)
        Dim LxStep As Single
        Dim LxMax As Single
        Dim LyMax As Single
        Dim LzMax As Single
        Dim M As New System.IO.StreamReader(File_Name)
        Try
        LxMax = 360
        LyMax = 90
        LzMax = 90
        LxStep = 5
        ' Expected point count: (360/5+1)*(90/5+1)*(90/5+1) = 73*19*19 = 26353, which sizes Poids.
        Dim l_num As Integer = ((LxMax / LxStep + 1) * (LyMax / LxStep + 1) * (LzMax / LxStep + 1))
        L_Energy = New Euler_Section
        ' VB array bounds are upper bounds, so each axis has Nb+1 slots. Indices 1..Nb are filled
        ' and slot 0 stays unused.
        L_Energy.fgt = New Single(LxMax / LxStep + 1, LyMax / LxStep + 1, LzMax / LxStep + 1) {}
        L_Energy.Euler_Phi1 = New Single(LxMax / LxStep + 1) {}
        L_Energy.Euler_Phi = New Single(LyMax / LxStep + 1) {}
        L_Energy.Euler_Phi2 = New Single(LzMax / LxStep + 1) {}
        L_Energy.Poids = New Single(l_num - 1) {}
        L_Energy.Pas_Phi1 = LxStep
        L_Energy.Pas_Phi0 = LxStep
        L_Energy.Pas_Phi2 = LxStep
        ' Counts per axis: 73 for phi1, 19 for Phi and 19 for phi2.
        L_Energy.Nb_Phi1 = LxMax / LxStep + 1
        L_Energy.Nb_Phi0 = LyMax / LxStep + 1
        L_Energy.Nb_Phi2 = LzMax / LxStep + 1
        L_Energy.Phi1MinVal = 0
        L_Energy.Phi0MinVal = 0
        L_Energy.Phi2MinVal = 0
        L_Energy.Phi1MaxVal = LxMax
        L_Energy.Phi0MaxVal = LyMax
        L_Energy.Phi2MaxVal = LzMax
        L_Energy.Phi1_Limit = LxMax
        L_Energy.Phi0_Limit = LyMax
        L_Energy.Phi2_Limit = LzMax
        L_Energy.Lo_Sample.la_Phase.latt_a = 1
        L_Energy.Lo_Sample.la_Phase.Latt_b = 1
        L_Energy.Lo_Sample.la_Phase.latt_c = 1
        L_Energy.Lo_Sample.la_Phase.latt_al = 90
        L_Energy.Lo_Sample.la_Phase.latt_be = 90
        L_Energy.Lo_Sample.la_Phase.latt_ga = 90
        L_Energy.Lo_Sample.la_Phase.SystemCrist = "Cubic"
        L_Energy.Lo_Sample.Sample_Symmetry = "NONE"
        ' Starts at -1 so that the first increment writes Poids(0).
        Dim CompteurPtScan As Long = -1
        ' Sentinel extremes. The first value read inside (-2000, 2000) replaces both of them.
        Dim L_Val_Max As Single = -2000
        Dim L_Val_Min As Single = 2000
        Dim Mon_Test() As String
        '=============Lecture ================================
        Dim Une_Sect As Une_Euler_Section
        Dim i_ind As Single
        Dim j_ind As Single
        Dim k_ind As Single
        ' phi1 is outermost and phi2 innermost, so phi2 must vary fastest in the file. The index
        ' is Int(angle/5)+1; for example, 45 degrees maps to slot 10. Steps of 5 are exact in
        ' Single, so each loop hits its end value.
        For i_ind = 0 To LxMax Step LxStep
            L_Energy.Euler_Phi1(Int(i_ind / LxStep) + 1) = i_ind
            For j_ind = 0 To LyMax Step LxStep
                L_Energy.Euler_Phi(Int(j_ind / LxStep) + 1) = j_ind
                For k_ind = 0 To LzMax Step LxStep
                    L_Energy.Euler_Phi2(Int(k_ind / LxStep) + 1) = k_ind
                    ' Empty entries are dropped, so runs of spaces are harmless. Token 0 is
                    ' ignored. A file with too few lines makes ReadLine return Nothing, and the
                    ' Split call then throws; Finally still closes the reader.
                    Mon_Test = M.ReadLine.Split(New [Char]() {" "c}, StringSplitOptions.RemoveEmptyEntries)
                    L_Energy.fgt(Int(i_ind / LxStep) + 1, Int(j_ind / LxStep) + 1, Int(k_ind / LxStep) + 1) = CSng(Mon_Test(1))
                    CompteurPtScan = CompteurPtScan + 1
                    L_Energy.Poids(CompteurPtScan) = 1
                    If CDbl(Mon_Test(1)) > L_Val_Max Then L_Val_Max = CSng(Mon_Test(1))
                    If CDbl(Mon_Test(1)) < L_Val_Min Then L_Val_Min = CSng(Mon_Test(1))
                Next k_ind
            Next j_ind
        Next i_ind
        L_Energy.ODF_Max = L_Val_Max
        L_Energy.ODF_Min = L_Val_Min
        L_Energy.Type = 2
        '========================== Stockage dans la structure Mere ======
        ModulepublicDeclarations.L_Energy.Les_Sections.Clear()
        ' One section per phi2 slot (i = 1..19). Val_Ang0 = (i-1)*5, so i = 19 gives 90.
        For i = 1 To LzMax / LxStep + 1
            Une_Sect = New Une_Euler_Section
            With Une_Sect
                ReDim .F_de_G(LxMax / LxStep + 1, LyMax / LxStep + 1)
                For ii = 1 To LxMax / LxStep + 1
                    For jj = 1 To LyMax / LxStep + 1
                        ' Copies the phi1 by Phi slab at the fixed phi2 index i, so each section
                        ' is a 73 by 19 table with the same 1-based indexing as fgt.
                        .F_de_G(ii, jj) = L_Energy.fgt(ii, jj, (i))
                    Next
                Next
                .Pas_Ang0 = LxStep
                .Pas_Ang1 = LxStep
                .Pas_Ang2 = LxStep
                .Nb_Ang1 = LxMax / LxStep + 1
                .Nb_Ang2 = LyMax / LxStep + 1
                ' Ang0 here is phi2, while Ang1 and Ang2 are phi1 and Phi, which is why Ang0_Limit
                ' is LzMax.
                .Val_Ang0 = (i - 1) * LxStep
                .Ang0_Limit = LzMax
                .Ang1_Limit = LxMax
                .Ang2_Limit = LyMax
            End With

            ModulepublicDeclarations.L_Energy.Les_Sections.Add(Une_Sect)
        Next
        ModulepublicDeclarations.TORVATRO_TYPE = "GODF"
        M.Close()
        Euler_Sections.Show()
        ' Exit Sub inside Try still runs the Finally block.
        Exit Sub
        Finally
            M.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Skips three header lines. The fourth line's second token is the component count. Then that
    ''' many lines follow, each holding phi1, Phi, phi2 and a volume fraction.
    ''' </summary>
    Private Sub writeorli()
        Cursor = Cursors.WaitCursor
        Dim lire1 As String
        Dim lire2 As New System.IO.StreamReader(mypath & "\vpsc\temp.smt")
        Try
        Dim lire3 As String
        Dim lire7 As String
        For lii As Integer = 1 To 3
            lire1 = lire2.ReadLine()
        Next
        lire1 = lire2.ReadLine
        lire1 = Trim(lire1)
        ' Turns tabs and semicolons into spaces so that the collapse step below only has to handle
        ' spaces.
        For i As Integer = 1 To Len(lire1)
            If Mid(lire1, i, 1) = Chr(9) Then Mid(lire1, i, 1) = " "
            If Mid(lire1, i, 1) = ";" Then Mid(lire1, i, 1) = " "
            If Mid(lire1, i, 1) = ", " Then Mid(lire1, i, 1) = " "
        Next
        lire3 = lire1
        ' A space is copied only when the next character is not also a space. Mid past the end
        ' returns an empty string, so the last character is always kept. For example, "a   b"
        ' becomes "a b".
        For i As Integer = 1 To Len(lire3)
            If Mid(lire3, i, 1) = " " And Mid(lire3, i, 1) = Mid(lire3, i + 1, 1) Then
            Else
                lire7 = lire7 & Mid(lire3, i, 1)
            End If
        Next
        lire1 = lire7
        lire1 = Trim(lire1)
        Dim lire() As String
        lire = lire1.Split(Chr(32))
        ' The count is the second token, converted from String to Integer implicitly. A
        ' non-numeric token throws here.
        Dim nbcomp As Integer = lire(1)
        Dim vphi1(nbcomp - 1) As Single
        Dim vphi0(nbcomp - 1) As Single
        Dim vphi2(nbcomp - 1) As Single
        Dim volfrac(nbcomp - 1) As Single
        Dim C1(nbcomp - 1) As Single
        Dim C2(nbcomp - 1) As Single
        Dim C3(nbcomp - 1) As Single
        Dim C4(nbcomp - 1) As Single
        Dim C5(nbcomp - 1) As Single
        Dim trie As Single()
        For i As Integer = 0 To nbcomp - 1
            lire1 = lire2.ReadLine()
            trie = lispremierschiffres(lire1, 4)
            vphi1(i) = trie(0)
            vphi0(i) = trie(1)
            vphi2(i) = trie(2)
            volfrac(i) = trie(3)
            ' Negative angles are shifted into the positive range before conversion. For example,
            ' -90 becomes 270, which becomes 3π/2 ≈ 4.712 rad.
            If vphi1(i) < 0 Then vphi1(i) = vphi1(i) + 360
            If vphi0(i) < 0 Then vphi0(i) = vphi0(i) + 360
            If vphi2(i) < 0 Then vphi2(i) = vphi2(i) + 360
            vphi1(i) = (vphi1(i) / 180) * PI
            vphi0(i) = (vphi0(i) / 180) * PI
            vphi2(i) = (vphi2(i) / 180) * PI
        Next
        lire2.Close()
        Cursor = Cursors.Default
        ' lo_ORLI receives the angles already in radians.
        lo_ORLI.phi1 = vphi1
        lo_ORLI.phi0 = vphi0
        lo_ORLI.phi2 = vphi2
        lo_ORLI.volfrac = volfrac
        lo_ORLI.C1 = volfrac
        lo_ORLI.C2 = volfrac
        lo_ORLI.C3 = volfrac
        lo_ORLI.C4 = volfrac
        lo_ORLI.C5 = volfrac
        Dim init As Boolean = False
        init = RB_Init_Texture_random.Checked
        init = RB_Init_Texture_singleOR.Checked
        init = RB_Init_Texture_Laod.Checked
        Finally
            lire2.Close()
        End Try
    End Sub

    Private Sub Panel1_MouseDown(sender As Object, e As MouseEventArgs)
    End Sub

    Private Sub Panel1_MouseMove(sender As Object, e As MouseEventArgs)
    End Sub

    Private Sub Btn_Small_Exit_Click(sender As Object, e As EventArgs)
        Me.Close()
        MyBase.Dispose()
    End Sub

    Private Sub Btn_Small_mini_Click(sender As Object, e As EventArgs)
        Me.WindowState = FormWindowState.Minimized
    End Sub

    ''' <summary>
    ''' Normalizes the line the same way writeorli does, splits it on single spaces, and returns the
    ''' first lasize tokens as Single. Extra tokens are ignored. Too few tokens throw
    ''' IndexOutOfRangeException, and a non-numeric token throws on conversion. For example, "
    ''' 10&lt;TAB&gt;20;30   40" with lasize 3 gives {10, 20, 30}.
    ''' </summary>
    Private Function lispremierschiffres(sline As String, lasize As Integer) As Single()
        Dim tablereal(lasize - 1) As Single
        sline = Trim(sline)
        For i As Integer = 1 To Len(sline)
            If Mid(sline, i, 1) = Chr(9) Then Mid(sline, i, 1) = " "
            If Mid(sline, i, 1) = ";" Then Mid(sline, i, 1) = " "
            If Mid(sline, i, 1) = ", " Then Mid(sline, i, 1) = " "
        Next
        Dim supressblanc As String
        Dim supressblanc2 As String
        supressblanc = sline
        For i As Integer = 1 To Len(supressblanc)
            ' Collapses runs of spaces to one. Without this step, Split(" ") would yield empty
            ' tokens and shift the positions of the values.
            If Mid(supressblanc, i, 1) = " " And Mid(supressblanc, i, 1) = Mid(supressblanc, i + 1, 1) Then
            Else
                supressblanc2 = supressblanc2 & Mid(supressblanc, i, 1)
            End If
        Next
        sline = supressblanc2
        sline = Trim(sline)
        Dim tmpsline() As String
        tmpsline = sline.Split(Chr(32))
        For i As Integer = 0 To lasize - 1
            ' Implicit String to Single conversion follows the current culture's decimal
            ' separator.
            tablereal(i) = tmpsline(i)
        Next
        Return tablereal
    End Function

    ''' <summary>
    ''' Same normalization as lispremierschiffres, but it returns only the first token as Single. A
    ''' blank line leaves an empty token, whose conversion throws.
    ''' </summary>
    Private Function lispremier(sline As String) As Single
        sline = Trim(sline)
        For i As Integer = 1 To Len(sline)
            If Mid(sline, i, 1) = Chr(9) Then Mid(sline, i, 1) = " "
            If Mid(sline, i, 1) = ";" Then Mid(sline, i, 1) = " "
            If Mid(sline, i, 1) = ", " Then Mid(sline, i, 1) = " "
        Next
        Dim supressblanc As String
        Dim supressblanc2 As String
        supressblanc = sline
        For i As Integer = 1 To Len(supressblanc)
            If Mid(supressblanc, i, 1) = " " And Mid(supressblanc, i, 1) = Mid(supressblanc, i + 1, 1) Then
            Else
                supressblanc2 = supressblanc2 & Mid(supressblanc, i, 1)
            End If
        Next
        sline = supressblanc2
        sline = Trim(sline)
        Dim tmpsline() As String
        tmpsline = sline.Split(Chr(32))
        Return tmpsline(0)
    End Function
    ''' <summary>
    ''' Order matters here. The phase file first fills the lattice boxes, then the texture is
    ''' generated, and then the control file overwrites the boxes and the other controls with its
    ''' own values.
    ''' </summary>
    Private Sub initctrl()

        ' Only four hard-coded user-name pairs show the stability panel. The first pair is
        ' compared case-insensitively and the other three exactly.
        If (NomUTILISATEUR.ToLower = "alice" And NomUTILISATEUR2.ToLower = "martin") Or (NomUTILISATEUR = "Alice" And NomUTILISATEUR2 = "MARTIN") Or (NomUTILISATEUR = "Paul" And NomUTILISATEUR2 = "DURAND") Or (NomUTILISATEUR = "Louis" And NomUTILISATEUR2 = "MOREAU") Then
            Panel_vpsc_stability.Visible = True
        Else

            Panel_vpsc_stability.Visible = False
        End If

        la_phase_vpsc = New Structure_Phase
        la_phase_vpsc = Phases_IO.phase_from_fichier_xml(mypath & "\phases\TORVATRO_Fe_alpha.xml", 3)
        TB_a.Text = la_phase_vpsc.latt_a.ToString
        TB_b.Text = la_phase_vpsc.Latt_b.ToString
        TB_c.Text = la_phase_vpsc.latt_c.ToString
        TB_al.Text = la_phase_vpsc.latt_al.ToString
        TB_be.Text = la_phase_vpsc.latt_be.ToString
        TB_ga.Text = la_phase_vpsc.latt_ga.ToString
        lbl_phasename.Text = la_phase_vpsc.Nom.ToString

        actualise_list_fam(la_phase_vpsc.SystemCrist)
        Tab_Control_VPSC.Appearance = TabAppearance.FlatButtons
        ' FlatButtons with a fixed 1-pixel item height hides the tab headers, so pages are
        ' switched from code rather than by clicking tabs.
        Tab_Control_VPSC.ItemSize = New Size(0, 1)
        Tab_Control_VPSC.SizeMode = TabSizeMode.Fixed
        Btn_menu_PARAMETRES.ForeColor = Color.GreenYellow
        Public_Functions.color_bouton_menu(FlowLayoutPanel10, 0)

        Panel_texture_evol.BackColor = Color.FromArgb(255, 38, 46, 54)
        Panel_Lankford_results.BackColor = Color.FromArgb(255, 38, 46, 54)
        Panel_Yieldstress_results.BackColor = Color.FromArgb(255, 38, 46, 54)

        Panel_texture_evol.Visible = False
        Panel_Lankford_results.Visible = False
        Panel_Yieldstress_results.Visible = False

        'Creation de la texture initale aleatoire de demarrage
        If RB_Init_Texture_random.Checked = True Then
            genere_random_texture()
            draw_texture_init()
            Panel_texture_ini.Visible = True
        End If
        If RB_Init_Texture_singleOR.Checked = True Then
            genere_singleOR_texture()
            draw_texture_init()
            Panel_texture_ini.Visible = True
        End If

        'initialisation interface vpsc
        Dim Nom_fich_controle As String = mypath + "\vpsc\sc.ctl"
        ' Starts as Nothing so the Catch block can tell whether a reader was opened before closing
        ' it.
        Dim LECTURE_VPSC_INIT As System.IO.StreamReader = Nothing
        Dim lire1 As String
        Dim retourtrie As Single()
        ' At most two passes are made. Any exception, such as a missing file, a short line or a
        ' NumericUpDown value out of range, closes the reader and retries with sc_default.ctl. A
        ' failure on the default file exits silently, and controls set before the failure keep
        ' their values.
        Do
            Try
                LECTURE_VPSC_INIT = New System.IO.StreamReader(Nom_fich_controle)
                lire1 = LECTURE_VPSC_INIT.ReadLine
                ' The control file stores a value whose reciprocal is displayed; 0.5 shows as 2. A
                ' zero gives Infinity rather than an exception, because the division is
                ' floating-point.
                TB_SRS.Text = (1 / lispremier(lire1)).ToString
                lire1 = LECTURE_VPSC_INIT.ReadLine
                NUD_alfa.Value = lispremier(lire1)

                lire1 = LECTURE_VPSC_INIT.ReadLine
                CB_hardening.Checked = True
                ' Hardening flag: 0 disables all the hardening inputs; 1 selects the first type
                ' and enables all three parameters; 2 selects the second type and enables only h0.
                ' Any other value leaves the box checked and the enable states unchanged.
                If lispremier(lire1) = 0 Then
                    CB_hardening.Checked = False
                    NUD_Bronk_ap.Enabled = False
                    NUD_Bronk_Tausat.Enabled = False
                    NUD_Bronk_h0.Enabled = False
                    CB_HardeningTypes.Enabled = False
                Else
                    If lispremier(lire1) = 1 Then
                        CB_hardening.Checked = True
                        CB_HardeningTypes.Enabled = True
                        NUD_Bronk_ap.Enabled = True
                        NUD_Bronk_Tausat.Enabled = True
                        NUD_Bronk_h0.Enabled = True
                        CB_HardeningTypes.SelectedItem = CB_HardeningTypes.Items.Item(0)
                    End If
                    If lispremier(lire1) = 2 Then
                        CB_hardening.Checked = True
                        CB_HardeningTypes.Enabled = True
                        NUD_Bronk_ap.Enabled = False
                        NUD_Bronk_Tausat.Enabled = False
                        NUD_Bronk_h0.Enabled = True
                        CB_HardeningTypes.SelectedItem = CB_HardeningTypes.Items.Item(1)
                    End If
                End If

                ' This line and the next two are the three rows of a 3 by 3 tensor, laid out
                ' row-major as TB_shRC.
                lire1 = LECTURE_VPSC_INIT.ReadLine
                retourtrie = lispremierschiffres(lire1, 3)
                TB_sh00.Text = retourtrie(0)
                TB_sh01.Text = retourtrie(1)
                TB_sh02.Text = retourtrie(2)

                lire1 = LECTURE_VPSC_INIT.ReadLine
                retourtrie = lispremierschiffres(lire1, 3)
                TB_sh10.Text = retourtrie(0)
                TB_sh11.Text = retourtrie(1)
                TB_sh12.Text = retourtrie(2)

                lire1 = LECTURE_VPSC_INIT.ReadLine
                retourtrie = lispremierschiffres(lire1, 3)
                TB_sh20.Text = retourtrie(0)
                TB_sh21.Text = retourtrie(1)
                TB_sh22.Text = retourtrie(2)

                lire1 = LECTURE_VPSC_INIT.ReadLine
                ' 1 selects the constant option; any other value selects the velocity gradient.
                If lispremier(lire1) = 1 Then
                    RB_constantSP.Checked = True
                    RB_UseVelGrad.Checked = False
                Else
                    RB_constantSP.Checked = False
                    RB_UseVelGrad.Checked = True
                End If

                lire1 = LECTURE_VPSC_INIT.ReadLine
                TB_EqvM.Text = lispremier(lire1).ToString

                lire1 = LECTURE_VPSC_INIT.ReadLine
                NUD_nbincrem.Value = lispremier(lire1)

                ' Three rows of the velocity gradient, in the same row-major layout as the sh
                ' tensor.
                lire1 = LECTURE_VPSC_INIT.ReadLine
                retourtrie = lispremierschiffres(lire1, 3)
                TB_vel00.Text = retourtrie(0)
                TB_vel01.Text = retourtrie(1)
                TB_vel02.Text = retourtrie(2)

                lire1 = LECTURE_VPSC_INIT.ReadLine
                retourtrie = lispremierschiffres(lire1, 3)
                TB_vel10.Text = retourtrie(0)
                TB_vel11.Text = retourtrie(1)
                TB_vel12.Text = retourtrie(2)

                lire1 = LECTURE_VPSC_INIT.ReadLine
                retourtrie = lispremierschiffres(lire1, 3)
                TB_vel20.Text = retourtrie(0)
                TB_vel21.Text = retourtrie(1)
                TB_vel22.Text = retourtrie(2)
                ' The first of these two lines is discarded. The mode is read from the second.
                lire1 = LECTURE_VPSC_INIT.ReadLine
                lire1 = LECTURE_VPSC_INIT.ReadLine

                ' Mode 0, 1 or 2 picks texture simulation, yield surface or Lankford. Any other
                ' value leaves the radio buttons as they were.
                If lispremier(lire1) = 0 Then
                    RB_texture_simulation.Checked = True
                End If
                If lispremier(lire1) = 1 Then
                    RB_yield_surface.Checked = True
                End If


                If lispremier(lire1) = 2 Then
                    RB_lankford.Checked = True
                End If


                lire1 = LECTURE_VPSC_INIT.ReadLine
                ' 1 selects Taylor; any other value selects VPSC.
                If lispremier(lire1) = 1 Then
                    RB_Taylor.Checked = True
                Else
                    RB_VPSC.Checked = True
                End If

                ' Order in the file is Tausat, h0, ap. A NumericUpDown throws if a value is
                ' outside its Minimum/Maximum, which triggers the fallback.
                lire1 = LECTURE_VPSC_INIT.ReadLine
                retourtrie = lispremierschiffres(lire1, 3)
                NUD_Bronk_Tausat.Value = retourtrie(0)
                NUD_Bronk_h0.Value = retourtrie(1)
                NUD_Bronk_ap.Value = retourtrie(2)

                lire1 = LECTURE_VPSC_INIT.ReadLine
                If lispremier(lire1) = 0 Then
                    CB_cluster.Checked = False
                Else
                    CB_cluster.Checked = True
                End If

                lire1 = LECTURE_VPSC_INIT.ReadLine
                NUD_mu.Value = lispremier(lire1)

                lire1 = LECTURE_VPSC_INIT.ReadLine
                If lispremier(lire1) = 1 Then
                    RB_Shape_Ellip.Checked = True
                Else
                    RB_Shape_Spher.Checked = True
                End If

                ' Two lines are skipped. The third holds four integers, and its third value is the
                ' count used for the next two lines.
                lire1 = LECTURE_VPSC_INIT.ReadLine
                lire1 = LECTURE_VPSC_INIT.ReadLine
                lire1 = LECTURE_VPSC_INIT.ReadLine
                retourtrie = lispremierschiffres(lire1, 4)
                Dim lasizei As Integer = CInt(retourtrie(0))
                Dim lasizej As Integer = CInt(retourtrie(1))
                Dim lenb As Integer = CInt(retourtrie(2))
                Dim lasizek As Integer = CInt(retourtrie(3))

                ' nbcomp holds this count only while the next lines are parsed and is reset to 0
                ' below.
                nbcomp = lenb

                lire1 = LECTURE_VPSC_INIT.ReadLine
                retourtrie = lispremierschiffres(lire1, lenb)
                ' Both lines of lenb integers must be present and well formed to keep the
                ' following lines in position.
                Dim encore(lenb - 1) As Integer
                For i = 0 To lenb - 1
                    encore(i) = CInt(retourtrie(i))
                Next
                lire1 = LECTURE_VPSC_INIT.ReadLine
                retourtrie = lispremierschiffres(lire1, lenb)
                Dim encore2(lenb - 1) As Integer
                For i = 0 To lenb - 1
                    encore2(i) = CInt(retourtrie(i))
                Next
                'ancienne methode de lecture
                Dim titresurface() As String = LECTURE_VPSC_INIT.ReadLine.Split(New [Char]() {";"c, Chr(9), Chr(32), ":"c, "/"c, ","c}, StringSplitOptions.RemoveEmptyEntries)
                TB_a.Text = CDbl(titresurface(0))
                TB_b.Text = CDbl(titresurface(1))
                TB_c.Text = CDbl(titresurface(2))
                TB_al.Text = CDbl(titresurface(3))
                TB_be.Text = CDbl(titresurface(4))
                TB_ga.Text = CDbl(titresurface(5))

                la_phase_vpsc = New Structure_Phase
                ' The decision compares text, so gamma must render as exactly "120"; a parsed
                ' 120.0 does. Any other gamma loads the Fe alpha phase file.
                If TB_ga.Text = "120" Then
                    la_phase_vpsc = Phases_IO.phase_from_fichier_xml(mypath & "\phases\TORVATRO_Mg.xml", 3)
                Else
                    la_phase_vpsc = Phases_IO.phase_from_fichier_xml(mypath & "\phases\TORVATRO_Fe_alpha.xml", 3)

                End If

                actualise_list_fam(la_phase_vpsc.SystemCrist)

                ' Four values fill the q controls in file order.
                lire1 = LECTURE_VPSC_INIT.ReadLine
                retourtrie = lispremierschiffres(lire1, 4)
                Dim l_q1 As Single
                Dim l_q2 As Single
                Dim l_q3 As Single
                Dim l_q4 As Single
                l_q1 = retourtrie(0)
                l_q2 = retourtrie(1)
                l_q3 = retourtrie(2)
                l_q4 = retourtrie(3)
                nud_q1.Value = l_q1
                nud_q2.Value = l_q2
                nud_q3.Value = l_q3
                nud_q4.Value = l_q4
                nbcomp = 0

                LECTURE_VPSC_INIT.Close()
                LECTURE_VPSC_INIT.Dispose()
                lbl_systcrist.Text = "Cubic"
                ' The system label is inferred from the text only: a and c differing means
                ' Hexagonal. For example, a = 1 and c = 1.624 gives Hexagonal, while a = c gives
                ' Cubic.
                If (TB_a.Text <> TB_c.Text) Then lbl_systcrist.Text = "Hexagonal"
                If lbl_systcrist.Text = "Hexagonal" Then
                    ' Each system gets its own preset h, k, l values for the two exp control sets.
                    NUD_exp1_h.Value = 0
                    NUD_exp2_h.Value = 1
                    NUD_exp1_k.Value = 0
                    NUD_exp2_k.Value = 0
                    NUD_exp1_l.Value = 1
                    NUD_exp2_l.Value = 0
                Else
                    NUD_exp1_h.Value = 1
                    NUD_exp2_h.Value = 1
                    NUD_exp1_k.Value = 1
                    NUD_exp2_k.Value = 1
                    NUD_exp1_l.Value = 1
                    NUD_exp2_l.Value = 0
                End If
                update_panels()
            Catch ex2 As Exception
                If LECTURE_VPSC_INIT IsNot Nothing Then
                    LECTURE_VPSC_INIT.Close()
                    LECTURE_VPSC_INIT.Dispose()
                End If
                ' A failure while already reading the default file ends the loop.
                If Nom_fich_controle = mypath + "\vpsc\sc_default.ctl" Then Exit Do
                Nom_fich_controle = mypath + "\vpsc\sc_default.ctl"
                Continue Do
            End Try
            ' The success path leaves the loop after a single pass.
            Exit Do
        Loop

    End Sub
End Class
