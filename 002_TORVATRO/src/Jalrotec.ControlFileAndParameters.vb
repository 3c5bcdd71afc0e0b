' Writes the sc.ctl control file into the vpsc folder under mypath, in one of two layouts, and
' fills the form's pole-figure list and ODF settings from the current control values. Both writers
' take "lankford" or "yieldsurface". That value picks the increment count and the mode line, and
' sets the shared flag_lankford and flag_yield_surface flags. Both writers also refill the shared
' Taylorfact arrays according to the Taylor or self-consistent radio button.
' Read_Parametres_ANALYSE and Initialise_PF_REC first drop every figure typed "REC" before adding
' fresh ones, so repeated calls do not pile up copies. Read_Default_Parametres_POLE_FIGURES styles
' only the figures present when it runs.
Imports System.IO
Imports TORVATRO.ModulepublicDeclarations

Partial Public Class Jalrotec
    Inherits Form

    ''' <summary>
    ''' Writes sc.ctl line by line in a fixed order, mixing constant lines with values taken from
    ''' TB_SRS, NUD_nbincrem, RB_Taylor and the type argument. It also updates the shared mode flags
    ''' and Taylorfact arrays as side effects. Each line starts with its values and ends with
    ''' descriptive text, so the line order is part of the file's meaning and must stay in step with
    ''' whatever reads it.
    ''' </summary>
    Private Sub writeCTL(ByVal type As String)
        ' The writer creates or overwrites sc.ctl, and the vpsc folder must already exist. If an
        ' exception is thrown partway through, the Using block still closes the file, leaving it
        ' only partly written.
        Using sw As New StreamWriter(mypath & "\vpsc\sc.ctl")
        Dim nbincrem As Integer

        Dim rate_sensitivity As Single
        mvalue_user = TB_SRS.Text
        ' The file takes the inverse of the m value the user typed, e.g. "20" gives 0.05. Text
        ' that is not numeric makes CSng throw, and "0" gives a Single infinity rather than an
        ' exception.
        rate_sensitivity = 1 / CSng(TB_SRS.Text)


        sw.WriteLine(rate_sensitivity.ToString & "                             (RATE SENSITIVITY 1/m)")
        sw.WriteLine("0.7                             alfa parameter in interaction equation")
        sw.WriteLine("0                          type of hardening: 0: no hard., 1: Bronkhorst hard.  2: cell hardening")
        sw.WriteLine("1 0 0")
        sw.WriteLine("0 1 0")
        sw.WriteLine("0 0 1")
        sw.WriteLine("1                             ! 1: constant strain path given here below, 2: varying strain path from input file velgrad.dat")
        sw.WriteLine("0.05                            ! strain increment in the maximum velgrad component for constant strain path")
        ' For "lankford", the count covers 0 to 90 degrees inclusive, e.g. a step of 15 gives
        ' 90/15 + 1 = 7 increments. For "yieldsurface", 360/step has no extra point, e.g. a step
        ' of 10 gives 36. Any other type leaves nbincrem at 0, and a step of 0 throws on the
        ' Decimal division. CInt rounds a non-integer quotient to the nearest whole number.
        If type = "lankford" Then
            nbincrem = CInt(90 / NUD_nbincrem.Value) + 1
        End If
        If type = "yieldsurface" Then
            nbincrem = CInt(360 / NUD_nbincrem.Value)
        End If
        sw.WriteLine(nbincrem.ToString & "                             ! number of increments in constant strain path")
        sw.WriteLine("0 1 0")
        sw.WriteLine("0 0 0")
        sw.WriteLine("0 0 0")
        sw.WriteLine("0                           crystal symmetry 0:cubic,1:hexagonal,2:orthorombic  (ihcp) ")
        ' Only one of the two flags ends up True, matching the mode number written, and other code
        ' reads them afterwards. An unknown type writes no mode line and leaves both flags
        ' unchanged.
        If type = "yieldsurface" Then
            sw.WriteLine("1     !enter 0 for uniform strain path, enter 1 for pi-plane yield surface, enter 2 for lankford coefficient")
            flag_yield_surface = True
            flag_lankford = False
        End If
        If type = "lankford" Then
            sw.WriteLine("2     !enter 0 for uniform strain path, enter 1 for pi-plane yield surface, enter 2 for lankford coefficient")
            flag_lankford = True
            flag_yield_surface = False
        End If

        'write Taylorfact_mvalue
        Taylorfact_mvalue(0) = 0.05
        ' The seven entries here pair index by index with the seven Taylorfact_random entries set
        ' just below, and both arrays are reassigned on every call.
        Taylorfact_mvalue(1) = 0.1
        Taylorfact_mvalue(2) = 0.15
        Taylorfact_mvalue(3) = 0.2
        Taylorfact_mvalue(4) = 0.25
        Taylorfact_mvalue(5) = 0.3
        Taylorfact_mvalue(6) = 0.35

        ' The Taylor choice writes model 1 with the first set of Taylorfact_random values. The
        ' self-consistent choice writes model 2 with the second set. The same button also decides
        ' the ishape line further down.
        If RB_Taylor.Checked Then
            sw.WriteLine("1     1:taylor model, 2:self consistent model")

            Taylorfact_random(0) = 2.9198055
            Taylorfact_random(1) = 2.8529167
            Taylorfact_random(2) = 2.7697778
            Taylorfact_random(3) = 2.728889
            Taylorfact_random(4) = 2.666861
            Taylorfact_random(5) = 2.5572777
            Taylorfact_random(6) = 2.32125

        Else
            sw.WriteLine("2     1:taylor model, 2:self consistent model")

            Taylorfact_random(0) = 2.8681831
            Taylorfact_random(1) = 2.8007886
            Taylorfact_random(2) = 2.7412221
            Taylorfact_random(3) = 2.6724443
            Taylorfact_random(4) = 2.6067362
            Taylorfact_random(5) = 2.4915
            Taylorfact_random(6) = 2.2465138


        End If
        sw.WriteLine("165  180   2.25          Bronkhorst hardening parameters (TAUSAT,h0,ap) ")
        sw.WriteLine("0     0: cluster effects are not considered, 1: considered ")
        sw.WriteLine("300                             this is an sc iteration parameter (mu) change only in case there is no convergence")
        If RB_Taylor.Checked Then
            sw.WriteLine("0     shape parameter: 1:yes, 0:no.  1: sphere->ellipse,  0: sphere->sphere   (ishape) ")
        Else
            sw.WriteLine("1     shape parameter: 1:yes, 0:no.  1: sphere->ellipse,  0: sphere->sphere   (ishape) ")
        End If
        sw.WriteLine("0     initial grain shape parameter.  1: initial grain shape set, for each grain, 0: no such initial grain shape file (filename: shape)")
        sw.WriteLine(" slip systems:")
        ' The 12 declared here must match the twelve system lines written at the end.
        sw.WriteLine("12  0   1   0      : tot.nr.syst., tot.nr.tw.syst., nr.families.tot., nr.tw.fam.")
        sw.WriteLine("12     : nr.syst.in.fam(i)  ")
        sw.WriteLine("0      : amount of shear in family (i) for twinning  ")
        sw.WriteLine("1  1.5  2  1.5   q1,q2,q3,q4: hardening param. ")
        sw.WriteLine("12  1  1        total nr. of slips : initial reference strength [MPa]")
        ' Each system line holds two integer triples, and in every line they are orthogonal, e.g.
        ' (1,1,-1)·(0,1,1) = 0 + 1 - 1 = 0.
        sw.WriteLine("1 1 -1 0 1 1")
        sw.WriteLine("1 1 -1 1 0 1")
        sw.WriteLine("1 1 -1 1 -1 0")
        sw.WriteLine("1 -1 -1 0 1 -1")
        sw.WriteLine("1 -1 -1 1 0 1")
        sw.WriteLine("1 -1 -1 1 1 0")
        sw.WriteLine("1 -1 1 0 1 1")
        sw.WriteLine("1 -1 1 1 0 -1")
        sw.WriteLine("1 -1 1 1 1 0")
        sw.WriteLine("1 1 1 0 1 -1")
        sw.WriteLine("1 1 1 1 0 -1")
        sw.WriteLine("1 1 1 1 -1 0")
        sw.Close()
        sw.Dispose()
        End Using

    End Sub

    ''' <summary>
    ''' Produces the same output as writeCTL, with the same side effects, except for one extra "1 1
    ''' 1 90 90 90" line written after the twinning-shear line. Which writer is called therefore
    ''' decides the file layout.
    ''' </summary>
    Private Sub writeCTL_new(ByVal type As String)
        Using sw As New StreamWriter(mypath & "\vpsc\sc.ctl")
        Dim nbincrem As Integer

        Dim rate_sensitivity As Single
        mvalue_user = TB_SRS.Text
        rate_sensitivity = 1 / CSng(TB_SRS.Text)


        sw.WriteLine(rate_sensitivity.ToString & "                             (RATE SENSITIVITY 1/m)")
        sw.WriteLine("0.7                             alfa parameter in interaction equation")
        sw.WriteLine("0                          type of hardening: 0: no hard., 1: Bronkhorst hard.  2: cell hardening")
        sw.WriteLine("1 0 0")
        sw.WriteLine("0 1 0")
        sw.WriteLine("0 0 1")
        sw.WriteLine("1                             ! 1: constant strain path given here below, 2: varying strain path from input file velgrad.dat")
        sw.WriteLine("0.05                            ! strain increment in the maximum velgrad component for constant strain path")
        If type = "lankford" Then
            nbincrem = CInt(90 / NUD_nbincrem.Value) + 1
        End If
        If type = "yieldsurface" Then
            nbincrem = CInt(360 / NUD_nbincrem.Value)
        End If
        sw.WriteLine(nbincrem.ToString & "                             ! number of increments in constant strain path")
        sw.WriteLine("0 1 0")
        sw.WriteLine("0 0 0")
        sw.WriteLine("0 0 0")
        sw.WriteLine("0                           crystal symmetry 0:cubic,1:hexagonal,2:orthorombic  (ihcp) ")
        If type = "yieldsurface" Then
            sw.WriteLine("1     !enter 0 for uniform strain path, enter 1 for pi-plane yield surface, enter 2 for lankford coefficient")
            flag_yield_surface = True
            flag_lankford = False
        End If
        If type = "lankford" Then
            sw.WriteLine("2     !enter 0 for uniform strain path, enter 1 for pi-plane yield surface, enter 2 for lankford coefficient")
            flag_lankford = True
            flag_yield_surface = False
        End If

        'write Taylorfact_mvalue
        Taylorfact_mvalue(0) = 0.05
        Taylorfact_mvalue(1) = 0.1
        Taylorfact_mvalue(2) = 0.15
        Taylorfact_mvalue(3) = 0.2
        Taylorfact_mvalue(4) = 0.25
        Taylorfact_mvalue(5) = 0.3
        Taylorfact_mvalue(6) = 0.35

        If RB_Taylor.Checked Then
            sw.WriteLine("1     1:taylor model, 2:self consistent model")

            Taylorfact_random(0) = 2.9198055
            Taylorfact_random(1) = 2.8529167
            Taylorfact_random(2) = 2.7697778
            Taylorfact_random(3) = 2.728889
            Taylorfact_random(4) = 2.666861
            Taylorfact_random(5) = 2.5572777
            Taylorfact_random(6) = 2.32125

        Else
            sw.WriteLine("2     1:taylor model, 2:self consistent model")

            Taylorfact_random(0) = 2.8681831
            Taylorfact_random(1) = 2.8007886
            Taylorfact_random(2) = 2.7412221
            Taylorfact_random(3) = 2.6724443
            Taylorfact_random(4) = 2.6067362
            Taylorfact_random(5) = 2.4915
            Taylorfact_random(6) = 2.2465138
        End If
        sw.WriteLine("165  180   2.25          Bronkhorst hardening parameters (TAUSAT,h0,ap) ")
        sw.WriteLine("0     0: cluster effects are not considered, 1: considered ")
        sw.WriteLine("300                             this is an sc iteration parameter (mu) change only in case there is no convergence")
        If RB_Taylor.Checked Then
            sw.WriteLine("0     shape parameter: 1:yes, 0:no.  1: sphere->ellipse,  0: sphere->sphere   (ishape) ")
        Else
            sw.WriteLine("1     shape parameter: 1:yes, 0:no.  1: sphere->ellipse,  0: sphere->sphere   (ishape) ")
        End If
        sw.WriteLine("0     initial grain shape parameter.  1: initial grain shape set, for each grain, 0: no such initial grain shape file (filename: shape)")
        sw.WriteLine(" slip systems:")
        sw.WriteLine("12  0   1   0      : tot.nr.syst., tot.nr.tw.syst., nr.families.tot., nr.tw.fam.")
        sw.WriteLine("12     : nr.syst.in.fam(i)  ")
        sw.WriteLine("0      : amount of shear in family (i) for twinning  ")
        ' This is the only line absent from writeCTL's output. Everything after it is shifted down
        ' by one line relative to that layout.
        sw.WriteLine("1  1  1  90  90  90 ")
        sw.WriteLine("1  1.5  2  1.5   q1,q2,q3,q4: hardening param. ")
        sw.WriteLine("12  1  1        total nr. of slips : initial reference strength [MPa]")

        sw.WriteLine("1 1 -1 0 1 1")
        sw.WriteLine("1 1 -1 1 0 1")
        sw.WriteLine("1 1 -1 1 -1 0")
        sw.WriteLine("1 -1 -1 0 1 -1")
        sw.WriteLine("1 -1 -1 1 0 1")
        sw.WriteLine("1 -1 -1 1 1 0")
        sw.WriteLine("1 -1 1 0 1 1")
        sw.WriteLine("1 -1 1 1 0 -1")
        sw.WriteLine("1 -1 1 1 1 0")
        sw.WriteLine("1 1 1 0 1 -1")
        sw.WriteLine("1 1 1 1 0 -1")
        sw.WriteLine("1 1 1 1 -1 0")
        sw.Close()
        sw.Dispose()
        End Using

    End Sub

    ''' <summary>
    ''' Rebuilds the calculated ("REC") pole figures from the experimental ones and copies the ODF
    ''' ranks, isotropic part and sample symmetry from the form into Lo_xipf_JALROTEC.
    ''' </summary>
    Private Sub Read_Parametres_ANALYSE()

        ' Walking backwards means RemoveAt never shifts an index that has not yet been visited.
        For i = Lo_xipf_JALROTEC.Les_figure_pole.Count To 1 Step -1
            If Lo_xipf_JALROTEC.Les_figure_pole.Item(i - 1).PF_Type = "REC" Then
                Lo_xipf_JALROTEC.Les_figure_pole.RemoveAt(i - 1)
            End If
        Next

        With Lo_xipf_JALROTEC.l_ODF
            .Isotropic_Part = NUD_Isotropic_Part.Value
            .Lmaxp = NUD_rang1a.Value
            .lmaxpp = NUD_rang1b.Value
            .lmaxi = NUD_rang2.Value
            .Sample_Symetry = CB_SampleSym.SelectedItem
            .Nb_Fig_Exp = 0

            ' Counts the "EXP" figures and gives each one the form's maximum declination. Every
            ' remaining figure gets a first hkl weight of 1.
            For Each T In Lo_xipf_JALROTEC.Les_figure_pole
                If T.PF_Type = "EXP" Then
                    .Nb_Fig_Exp += 1
                    T.Max_Khi = NUD_MaxDecli.Value
                End If
                T.hkl_poids(0) = 1
            Next

            ' Copies hkl from list positions 0 to Nb_Fig_Exp - 1, so the experimental figures are
            ' expected to lead the list once the "REC" ones are gone. New figures are appended at
            ' the end, which leaves those positions untouched. For example, 3 "EXP" figures give a
            ' list of 3 "EXP" followed by 3 "REC".
            For i = 0 To .Nb_Fig_Exp - 1
                Dim La_Pole_Figure As New Pole_Figure
                With La_Pole_Figure
                    .hkl(0) = Lo_xipf_JALROTEC.Les_figure_pole.Item(i).hkl(0)
                    .hkl(1) = Lo_xipf_JALROTEC.Les_figure_pole.Item(i).hkl(1)
                    .hkl(3) = Lo_xipf_JALROTEC.Les_figure_pole.Item(i).hkl(3)
                    .PF_Type = "REC"
                    .PasKhi = 1
                    .PasPhi = 1
                    .Regular_Grid = True
                    ' Inside the inner With, a bare leading dot refers to La_Pole_Figure. The
                    ' ODF's lmaxpp therefore has to be reached through its full path.
                    .La_ODF.lmaxpp = Lo_xipf_JALROTEC.l_ODF.lmaxpp
                    .la_phase = Lo_xipf_JALROTEC.Lo_Sample.la_Phase
                    Lo_xipf_JALROTEC.Les_figure_pole.Add(La_Pole_Figure)
                End With
            Next
        End With

        Lo_xipf_JALROTEC.Lo_Sample.Sample_Symmetry = CB_SampleSym.SelectedItem

    End Sub
    ''' <summary>
    ''' Applies fixed display defaults and the form's contour-level settings to every figure
    ''' currently in Lo_xipf_JALROTEC's list.
    ''' </summary>
    Private Sub Read_Default_Parametres_POLE_FIGURES()
        For Each T In Lo_xipf_JALROTEC.Les_figure_pole
            With T
                .Repere_Pen = New Pen(Color.GhostWhite, 1)
                .Contour_Pen = New Pen(Color.Blue, 1)
                .Ecriture_Brush = New SolidBrush(Color.GhostWhite)
                .Wulf_axe.X = 0
                .Wulf_axe.Y = 0
                .Wulf_axe.Z = 0
                .Wulf_Rot = 0
                .Wulf_Pas = 10
                .Wulf_Brush = New SolidBrush(Color.GhostWhite)
                .Wulf_Trait = 1
                .Affiche_Wulf = True
                .Plot_Direct = False
                .Color_Fill = 1
                ' These module-level colour bars are shared by all figures. They are reassigned
                ' with the same values on each pass.
                ModulepublicDeclarations.colorbar_PoleFig = colorbar_PF_jalrotec_fill
                ModulepublicDeclarations.colorbar_PoleFig_Levels = colorbar_PF_jalrotec_isoline
                .Label_Axe_X = "DL"
                .Label_Axe_Y = "DT"
                .Affiche_Repere = True
                .Label_Ax_X_North = True
                .Label_Axe_Y_West = True
                .Affiche_Colorbar = True
                .Affiche_Axes = True
                .Affiche_Max_Min = True
                .Affiche_Stereo = True
                .Plot_Contour = True
                .Plot_Fill = False
                .Plot_Points = False
                ' NUD_nblevel must be at least 1. At 0 the arrays become empty and the assignment
                ' to index 0 below throws.
                Dim j As Integer = NUD_nblevel.Value
                ReDim .Levels(j - 1)
                ReDim .Couleurs(j - 1)
                .Nb_Niveaux = j
                ' The nested tests fill indices j-1 down to 0 from the matching TextBox and
                ' Button, e.g. j = 3 fails the third test and sets only indices 2, 1 and 0. Any
                ' value above 11 reaches index 11, so only twelve levels are ever taken from the
                ' controls.
                If NUD_nblevel.Value <> 1 Then
                    If NUD_nblevel.Value <> 2 Then
                        If NUD_nblevel.Value <> 3 Then
                            If NUD_nblevel.Value <> 4 Then
                                If NUD_nblevel.Value <> 5 Then
                                    If NUD_nblevel.Value <> 6 Then
                                        If NUD_nblevel.Value <> 7 Then
                                            If NUD_nblevel.Value <> 8 Then
                                                If NUD_nblevel.Value <> 9 Then
                                                    If NUD_nblevel.Value <> 10 Then
                                                        If NUD_nblevel.Value <> 11 Then
                                                            .Levels(11) = Me.TextBox12.Text
                                                            .Couleurs(11) = Me.Button12.BackColor
                                                        End If
                                                        .Levels(10) = Me.TextBox11.Text
                                                        .Couleurs(10) = Me.Button11.BackColor
                                                    End If
                                                    .Levels(9) = Me.TextBox10.Text
                                                    .Couleurs(9) = Me.Button10.BackColor
                                                End If
                                                .Levels(8) = Me.TextBox9.Text
                                                .Couleurs(8) = Me.Button9.BackColor
                                            End If
                                            .Levels(7) = Me.TextBox8.Text
                                            .Couleurs(7) = Me.Button8.BackColor
                                        End If
                                        .Levels(6) = Me.TextBox7.Text
                                        .Couleurs(6) = Me.Button7.BackColor
                                    End If
                                    .Levels(5) = Me.TextBox6.Text
                                    .Couleurs(5) = Me.Button6.BackColor
                                End If
                                .Levels(4) = Me.TextBox5.Text
                                .Couleurs(4) = Me.Button5.BackColor
                            End If
                            .Levels(3) = Me.TextBox4.Text
                            .Couleurs(3) = Me.Button4.BackColor
                        End If
                        .Levels(2) = Me.TextBox3.Text
                        .Couleurs(2) = Me.Button3.BackColor
                    End If
                    .Levels(1) = Me.TextBox2.Text
                    .Couleurs(1) = Me.Button2.BackColor
                End If
                .Levels(0) = Me.TextBox1.Text
                .Couleurs(0) = Me.Button1.BackColor

                ' This replaces the Levels array filled above with the one computed from the level
                ' count, intensity range and increment, while the colours in Couleurs are kept.
                ' CB_evol_Textures must have a selected item, or ToString throws.
                .Levels = Public_Functions.actualiselevel(NUD_nblevel.Value, .Intens_Max, .Intens_Min, Me.NUD_Increment.Value, Me.CB_evol_Textures.SelectedItem.ToString)

                .Epaisseur_traits = 2
                .Contour_Pen.Width = 2
                .Repere_Pen.Width = 2
                .Ecriture_FontSize = 12
                .Plot_Composantes = False
            End With
        Next
    End Sub

    ''' <summary>
    ''' Replaces the "REC" figures in the given XIPF with NUDNbPole.Value new ones, reading each
    ''' figure's hkl from the pole grid.
    ''' </summary>
    Private Sub Initialise_PF_REC(ByRef Lo_xipf As XIPF)
        Dim i As Integer

        ' Removes from the end for the same reason as in Read_Parametres_ANALYSE, so earlier
        ' indices stay valid.
        For i = Lo_xipf.Les_figure_pole.Count To 1 Step -1
            If Lo_xipf.Les_figure_pole.Item(i - 1).PF_Type = "REC" Then
                Lo_xipf.Les_figure_pole.RemoveAt(i - 1)
            End If
        Next
        ' Column i of the grid supplies figure i. Rows 0, 1 and 2 go to hkl(0), hkl(1) and hkl(3),
        ' so the grid needs at least three rows and NUDNbPole.Value columns.
        For i = 0 To NUDNbPole.Value - 1
            Dim La_POLE_REC As New Pole_Figure
            With La_POLE_REC
                .PasKhi = 1
                .PasPhi = 1
                .Max_Khi = 90
                .Regular_Grid = True
                .hkl(0) = DataGridView_PoleFig.Rows(0).Cells(i).Value
                .hkl(1) = DataGridView_PoleFig.Rows(1).Cells(i).Value
                .hkl(3) = DataGridView_PoleFig.Rows(2).Cells(i).Value

                .PF_Type = "REC"
                Lo_xipf.Les_figure_pole.Add(La_POLE_REC)
            End With
        Next

    End Sub
End Class
