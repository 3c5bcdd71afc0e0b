' Loads simulation output and a control file into this crystal-plasticity form, and plots maps.
' Trace_Energy_Map reads values on a fixed 5° grid over phi1 0–360, Phi 0–90 and phi2 0–90 into
' the shared L_Energy object. It then splits that grid into phi2 sections and shows
' Euler_Sections. writeorli turns the VPSC file temp.smt into a new ORLI held in lo_ORLI. initctrl
' fills the controls from sc_EBSD.ctl, which is read strictly line by line in a fixed order.
' lispremier and lispremierschiffres turn tabs, semicolons and commas into single spaces before
' they parse numbers.
Imports System.IO
Imports System.Runtime.InteropServices


Imports NationalInstruments
Imports Accord.Video.DirectShow
Imports Accord.Video
Imports System.Math

Imports System.Threading.Thread
Imports Accord.Math
Imports System.Runtime.Serialization.Formatters.Binary
Imports System.Drawing.Drawing2D


Partial Public Class Crystal_Plasticity_EBSD
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Picks the plot routine from type_donnees: "POS" uses the positive-only routine and "POSNEG"
    ''' the signed one. Both then set the unit and append the map to listmap. Any other value plots
    ''' nothing and leaves listmap unchanged.
    ''' </summary>
    Public Sub Map_Settings_and_Plot(ByVal la_map As MAP, ByVal le_prefixe As String,
                                         ByVal l_unite As String, ByVal la_colorbar As String, ByVal type_donnees As String,
                                         ByVal donnees() As Single, ByVal le_min As Single, ByVal le_max As Single)

        If type_donnees = "POS" Then
            la_map.plotlacarteDEFOMEG_cp(donnees, le_prefixe, le_min, le_max, la_colorbar, Color.Black, 1, True)
            la_map.unite = l_unite
            listmap.Add(la_map)
        End If
        If type_donnees = "POSNEG" Then
            la_map.plotlacarteDEFOMEG_cp_posneg(donnees, le_prefixe, le_min, le_max, la_colorbar, Color.Black, 1, True)
            la_map.unite = l_unite
            listmap.Add(la_map)
        End If
    End Sub


    ''' <summary>
    ''' The file must hold one line per grid point, with phi1 as the outer loop, Phi in the middle
    ''' and phi2 innermost. The value is the second whitespace token on each line. If lines run out,
    ''' ReadLine returns Nothing and Split throws. The Finally block still closes the file, but
    ''' Euler_Sections is then never shown.
    ''' </summary>
    Private Sub Trace_Energy_Map(ByVal File_Name As String)

        Dim mystream As New StreamReader(File_Name)
        Try
        Dim stringspli() As String

        Dim la_tot_Phi1_max As Single = 360
        Dim la_tot_Phi_max As Single = 90
        Dim la_tot_Phi2_max As Single = 90
        Dim pas_angle As Single = 5

        Dim Nb_point As Integer
        ' Worked count: (360/5+1)*(90/5+1)*(90/5+1) = 73*19*19 = 26353 points, and so 26353 lines
        ' are read.
        Nb_point = ((la_tot_Phi1_max / pas_angle) + 1) * ((la_tot_Phi_max / pas_angle) + 1) * ((la_tot_Phi2_max / pas_angle) + 1)

        L_Energy = New Euler_Section
        ' Each dimension gets an upper bound equal to its point count. Index 0 is never used, and
        ' indices 1..73, 1..19 and 1..19 match the Int(angle/step)+1 mapping used below.
        ReDim L_Energy.fgt((la_tot_Phi1_max / pas_angle) + 1, ((la_tot_Phi_max / pas_angle) + 1), ((la_tot_Phi2_max / pas_angle) + 1))
        ReDim L_Energy.Euler_Phi1((la_tot_Phi1_max / pas_angle) + 1)
        ReDim L_Energy.Euler_Phi((la_tot_Phi_max / pas_angle) + 1)
        ReDim L_Energy.Euler_Phi2((la_tot_Phi2_max / pas_angle) + 1)
        ' Poids is zero-based with 26353 slots. It is filled through Nb_point_ODF, which starts at
        ' -1 and is incremented before each use, so the first point lands at 0.
        ReDim L_Energy.Poids(Nb_point - 1)

        L_Energy.Pas_Phi1 = pas_angle
        L_Energy.Pas_Phi0 = pas_angle
        L_Energy.Pas_Phi2 = pas_angle
        L_Energy.Nb_Phi1 = (la_tot_Phi1_max / pas_angle) + 1
        L_Energy.Nb_Phi0 = (la_tot_Phi_max / pas_angle) + 1
        L_Energy.Nb_Phi2 = (la_tot_Phi2_max / pas_angle) + 1
        L_Energy.Phi1MinVal = 0
        L_Energy.Phi0MinVal = 0
        L_Energy.Phi2MinVal = 0
        L_Energy.Phi1MaxVal = la_tot_Phi1_max
        L_Energy.Phi0MaxVal = la_tot_Phi_max
        L_Energy.Phi2MaxVal = la_tot_Phi2_max
        L_Energy.Phi1_Limit = la_tot_Phi1_max
        L_Energy.Phi0_Limit = la_tot_Phi_max
        L_Energy.Phi2_Limit = la_tot_Phi2_max

        ' A unit cubic cell with no sample symmetry is always assigned here, whatever the file
        ' holds.
        L_Energy.Lo_Sample.la_Phase.latt_a = 1
        L_Energy.Lo_Sample.la_Phase.Latt_b = 1
        L_Energy.Lo_Sample.la_Phase.latt_c = 1
        L_Energy.Lo_Sample.la_Phase.latt_al = 90
        L_Energy.Lo_Sample.la_Phase.latt_be = 90
        L_Energy.Lo_Sample.la_Phase.latt_ga = 90
        L_Energy.Lo_Sample.la_Phase.SystemCrist = "Cubic"
        L_Energy.Lo_Sample.Sample_Symmetry = "NONE"

        ' These starting values are replaced by the first value only when that value lies between
        ' -2000 and 2000. Outside that range, the start value stays as the bound.
        Dim Max_ODF As Single = -2000
        Dim Min_ODF As Single = 2000

        Dim Nb_point_ODF As Long = -1

        Dim Une_Section As Une_Euler_Section

        Dim dval As Single
        Dim fval As Single

        dval = la_tot_Phi1_max
        fval = pas_angle

        ' The step 5 is exact in Single, so phi1 takes the 73 exact values 0, 5, …, 360. For
        ' example, 45° maps to index 10.
        For f1 As Single = 0 To dval Step fval
            L_Energy.Euler_Phi1(Int(f1 / pas_angle) + 1) = f1
            For f As Single = 0 To la_tot_Phi_max Step pas_angle
                L_Energy.Euler_Phi(Int(f / pas_angle) + 1) = f
                For f2 As Single = 0 To la_tot_Phi2_max Step pas_angle
                    L_Energy.Euler_Phi2(Int(f2 / pas_angle) + 1) = f2

                    ' RemoveEmptyEntries collapses runs of spaces, but tabs are not separators
                    ' here. Token 0 is skipped.
                    stringspli = mystream.ReadLine().Split(New [Char]() {" "c}, StringSplitOptions.RemoveEmptyEntries)


                    ' The token is converted implicitly to Single using the current culture, so
                    ' the decimal separator in the file must match that culture.
                    L_Energy.fgt(Int(f1 / pas_angle) + 1, Int(f / pas_angle) + 1, Int(f2 / pas_angle) + 1) = stringspli(1)
                    Nb_point_ODF += 1
                    L_Energy.Poids(Nb_point_ODF) = 1

                    If stringspli(1) > Max_ODF Then Max_ODF = stringspli(1)
                    If stringspli(1) < Min_ODF Then Min_ODF = stringspli(1)

                Next f2
            Next f
        Next f1

        L_Energy.ODF_Max = Max_ODF
        L_Energy.ODF_Min = Min_ODF

        L_Energy.Type = 2                 'Fonction a 3 Parametres
        ' Earlier sections are cleared so that loading again does not stack new sections on top of
        ' old ones.
        L_Energy.Les_Sections.Clear()

        dval = la_tot_Phi2_max
        fval = pas_angle

        ' f2 is a 1-based index from 1 to 19. Each section is a phi1 by Phi slice at phi2 =
        ' (f2-1)*5; for example, index 4 gives a section at 15°.
        For f2 As Single = 1 To (dval / fval) + 1
            Une_Section = New Une_Euler_Section()
            With Une_Section
                ' Sized 74 by 20 with row and column 0 unused, the same indexing as fgt.
                ReDim .F_de_G((la_tot_Phi1_max / pas_angle) + 1, ((la_tot_Phi_max / pas_angle) + 1))

                For f1 As Single = 1 To (la_tot_Phi1_max / pas_angle) + 1
                    For f As Single = 1 To (la_tot_Phi_max / pas_angle) + 1
                        .F_de_G(f1, f) = L_Energy.fgt(f1, f, f2)
                    Next f
                Next f1

                .Pas_Ang0 = pas_angle
                .Pas_Ang1 = pas_angle
                .Pas_Ang2 = pas_angle
                .Nb_Ang1 = (la_tot_Phi1_max / pas_angle) + 1
                ' Nb_Ang1 counts phi1 points (73) and Nb_Ang2 counts Phi points (19).
                .Nb_Ang2 = (la_tot_Phi_max / pas_angle) + 1
                .Val_Ang0 = (f2 - 1) * fval
                .Ang0_Limit = la_tot_Phi2_max
                .Ang1_Limit = la_tot_Phi1_max
                .Ang2_Limit = la_tot_Phi_max
            End With
            L_Energy.Les_Sections.Add(Une_Section)

        Next f2

        ' TORVATRO_TYPE is set only after the whole file has been read and sliced without error.
        TORVATRO_TYPE = "GODF"

        Finally
        mystream.Close()
        End Try

        ' Sits outside the Try, so it runs only when reading succeeded.
        Euler_Sections.Show()

    End Sub
    ''' <summary>
    ''' Reads mypath\vpsc\temp.smt. Three header lines are skipped, and the fourth line gives the
    ''' point count as its second token. Then one line per point gives phi1, Phi, phi2 and volume
    ''' fraction as its first four numbers. Angles in degrees become radians, and the result
    ''' replaces lo_ORLI.
    ''' </summary>
    Private Sub writeorli()

        Me.Cursor = Cursors.WaitCursor

        Dim phi1() As Single
        Dim phi0() As Single
        Dim phi2() As Single
        Dim volfrac() As Single
        Dim C1() As Single
        Dim C2() As Single
        Dim C3() As Single
        Dim C4() As Single
        Dim C5() As Single

        Dim le_premier_data As String

        Dim mystream As New StreamReader(mypath + "\vpsc\temp.smt")
        Try

        'lecture fichier generer par VPSC
        'lecture de l'entete et normalisation des separateurs pour prevoir les espaces ou tabulations
        Dim myi As Integer
        ' The first three lines are read and discarded.
        For myi = 1 To 3
            le_premier_data = mystream.ReadLine()
        Next


        'lecture a partir du premier data
        Dim data1, data2 As String
        Dim longueur As Integer
        Dim nb_points_orli As Integer

        le_premier_data = mystream.ReadLine()
        le_premier_data = Trim(le_premier_data)
        longueur = Len(le_premier_data)

        ' Mid used as a statement swaps each tab, semicolon or comma for a space in place, so a
        ' later Split on spaces works.
        For myi = 1 To longueur
            If Mid(le_premier_data, myi, 1) = Chr(9) Then Mid(le_premier_data, myi, 1) = " "
            If Mid(le_premier_data, myi, 1) = ";" Then Mid(le_premier_data, myi, 1) = " "
            If Mid(le_premier_data, myi, 1) = "," Then Mid(le_premier_data, myi, 1) = " "
        Next

        data2 = ""
        data1 = le_premier_data
        ' A space is kept only if the next character is not also a space. Mid past the end returns
        ' "", so the last character is kept, and "a   b" becomes "a b".
        For myi = 1 To Len(data1)
            If Not (Mid(data1, myi, 1) = " " And Mid(data1, myi, 1) = Mid(data1, myi + 1, 1)) Then
                data2 = data2 & Mid(data1, myi, 1)
            End If
        Next

        le_premier_data = data2
        le_premier_data = Trim(le_premier_data)

        ' For a line such as "x 500", this gives 500. A count of 0 makes ReDim(-1), which yields
        ' empty arrays, and the loop below then does nothing.
        nb_points_orli = le_premier_data.Split(" ")(1)

        ReDim phi1(nb_points_orli - 1)
        ReDim phi0(nb_points_orli - 1)
        ReDim phi2(nb_points_orli - 1)
        ReDim volfrac(nb_points_orli - 1)

        ReDim C1(nb_points_orli - 1)
        ReDim C2(nb_points_orli - 1)
        ReDim C3(nb_points_orli - 1)
        ReDim C4(nb_points_orli - 1)
        ReDim C5(nb_points_orli - 1)


        For myi = 0 To nb_points_orli - 1
            le_premier_data = mystream.ReadLine()

            Dim lestoiles() As Single
            lestoiles = lispremierschiffres(le_premier_data, 4)
            phi1(myi) = lestoiles(0)
            phi0(myi) = lestoiles(1)
            phi2(myi) = lestoiles(2)
            volfrac(myi) = lestoiles(3)

            ' Only one 360° shift is applied, so -30 becomes 330, but values below -360 stay
            ' negative. Then 330° becomes 330/180*π ≈ 5.7596 rad.
            If phi1(myi) < 0 Then phi1(myi) = phi1(myi) + 360
            If phi0(myi) < 0 Then phi0(myi) = phi0(myi) + 360
            If phi2(myi) < 0 Then phi2(myi) = phi2(myi) + 360

            phi1(myi) = phi1(myi) / 180 * Math.PI
            phi0(myi) = phi0(myi) / 180 * Math.PI
            phi2(myi) = phi2(myi) / 180 * Math.PI

        Next


        ' The Finally block closes the reader again. Closing a StreamReader that is already closed
        ' has no effect.
        mystream.Close()

        Me.Cursor = Cursors.Default

        Dim leorli As ORLI
        leorli = New ORLI

        leorli.nbpoint_orli = nb_points_orli

        ' These new arrays are replaced by the local arrays assigned below, so leorli ends up
        ' sharing the local arrays.
        ReDim leorli.phi1(nb_points_orli - 1)
        ReDim leorli.phi0(nb_points_orli - 1)
        ReDim leorli.phi2(nb_points_orli - 1)
        ReDim leorli.volfrac(nb_points_orli - 1)

        ReDim leorli.C1(nb_points_orli - 1)
        ReDim leorli.C2(nb_points_orli - 1)
        ReDim leorli.C3(nb_points_orli - 1)
        ReDim leorli.C4(nb_points_orli - 1)
        ReDim leorli.C5(nb_points_orli - 1)

        leorli.laphase = New Structure_Phase

        leorli.laphase.Nom = "Nom de la phase"
        leorli.laphase.Comment = "creer par TORVATRO software"
        leorli.laphase.latt_a = aa
        leorli.laphase.Latt_b = bb
        leorli.laphase.latt_c = cc
        leorli.laphase.latt_al = al
        leorli.laphase.latt_be = be
        leorli.laphase.latt_ga = ga

        ' The crystal system is chosen only by comparing aa with cc: equal gives Cubic, and
        ' anything else gives Hexagonal.
        If aa = cc Then
            leorli.laphase.Spatial_Grp = space_group_from_crystal_sym("Cubic")
        Else
            leorli.laphase.Spatial_Grp = space_group_from_crystal_sym("Hexagonal")
        End If


        leorli.phi1 = phi1
        leorli.phi0 = phi0
        leorli.phi2 = phi2
        leorli.volfrac = volfrac

        ' Arrays are reference types, so C1 to C5 and volfrac are all the same array, and a change
        ' to one element shows in all six.
        leorli.C1 = volfrac
        leorli.C2 = volfrac
        leorli.C3 = volfrac
        leorli.C4 = volfrac
        leorli.C5 = volfrac
        ' lo_ORLI is replaced only when every point line has parsed.
        lo_ORLI = leorli

        Finally
        mystream.Close()
        Me.Cursor = Cursors.Default
        End Try

    End Sub

    ''' <summary>
    ''' Records the offset of the cursor from the form's top-left corner in screen coordinates.
    ''' MouseMove subtracts it so the form keeps the same grab point while it moves.
    ''' </summary>
    Private Sub Panel1_MouseDown(sender As Object, e As MouseEventArgs)
        leX = Control.MousePosition.X - Me.Location.X
        leY = Control.MousePosition.Y - Me.Location.Y

    End Sub

    Private Sub Panel1_MouseMove(sender As Object, e As MouseEventArgs)
        ' Moves the form only while the left button is held.
        If e.Button = MouseButtons.Left Then
            newpoint = MousePosition
            newpoint.X -= leX
            newpoint.Y -= leY
            Me.Location = newpoint
        End If
    End Sub


    ''' <summary>
    ''' Closes the form, then disposes it.
    ''' </summary>
    Private Sub Btn_Small_Exit_Click(sender As Object, e As EventArgs)

        Me.Close()
        Me.Dispose()

    End Sub
    Private Sub Btn_Small_mini_Click(sender As Object, e As EventArgs)
        Me.WindowState = FormWindowState.Minimized

    End Sub
    ''' <summary>
    ''' Returns the first lasize numbers after the separators are normalized; for example, "1,
    ''' 2;\t3" with lasize 3 gives {1, 2, 3}. Extra tokens are ignored. Fewer than lasize tokens
    ''' make the tt(i) lookup throw IndexOutOfRangeException.
    ''' </summary>
    Private Function lispremierschiffres(ByVal sline As String, lasize As Integer) As Single()

        Dim les_int(lasize - 1) As Single
        Dim temp2, temp As String


        sline = Trim(sline)
        For i As Integer = 1 To Len(sline)
            If Mid(sline, i, 1) = Chr(9) Then Mid(sline, i, 1) = " "
            If Mid(sline, i, 1) = ";" Then Mid(sline, i, 1) = " "
            If Mid(sline, i, 1) = "," Then Mid(sline, i, 1) = " "
        Next

        temp2 = ""
        temp = sline
        For i As Integer = 1 To Len(temp)
            If Not (Mid(temp, i, 1) = " " And Mid(temp, i, 1) = Mid(temp, i + 1, 1)) Then
                temp2 = temp2 & Mid(temp, i, 1)
            End If
        Next

        sline = temp2
        sline = Trim(sline)


        Dim tt() As String
        tt = sline.Split(" ")
        For i As Integer = 0 To lasize - 1
            ' Each string token is converted implicitly to Single using the current culture.
            les_int(i) = tt(i)
        Next

        lispremierschiffres = les_int

    End Function
    ''' <summary>
    ''' Applies the same normalization as lispremierschiffres and returns only the first token as a
    ''' Single. A blank line gives "", which fails to convert and throws.
    ''' </summary>
    Private Function lispremier(ByVal sline As String) As Single
        Dim temp2, temp As String
        sline = Trim(sline)

        For i As Integer = 1 To Len(sline)
            If Mid(sline, i, 1) = Chr(9) Then Mid(sline, i, 1) = " "
            If Mid(sline, i, 1) = ";" Then Mid(sline, i, 1) = " "
            If Mid(sline, i, 1) = "," Then Mid(sline, i, 1) = " "
        Next


        temp2 = ""
        temp = sline
        For i As Integer = 1 To Len(temp)
            If Not (Mid(temp, i, 1) = " " And Mid(temp, i, 1) = Mid(temp, i + 1, 1)) Then
                temp2 = temp2 & Mid(temp, i, 1)
            End If
        Next

        sline = temp2
        sline = Trim(sline)
        lispremier = sline.Split(" ")(0)

    End Function

    ''' <summary>
    ''' Sets control defaults, sizes the phase selector from lo_EBSD.Nbphase, selects the symmetry
    ''' from the current phase and builds both colorbars. It then reads sc_EBSD.ctl. Each ReadLine
    ''' takes the next line, so adding or removing a line in the file, or a read in this code,
    ''' shifts every field after it.
    ''' </summary>
    Private Sub initctrl()

        RB_constantSP.Checked = True
        RB_On_Pixels.Checked = True
        RB_On_Grains.Visible = False

        NUD_cryst_plast_phase.Minimum = 1
        NUD_cryst_plast_phase.Maximum = lo_EBSD.Nbphase


        ' Setting Minimum to 1 keeps Value at 1 or above, so Value-1 is a valid zero-based phase
        ' index.
        Label_lasym.Text = lo_EBSD.les_phases(NUD_cryst_plast_phase.Value - 1).SystemCrist

        Dim sr As StreamReader
        Dim line As String
        Dim listodftextures() As Single

        Dim lasize As Integer
        Dim ressasz As Integer
        Dim lequel_out As Integer
        Dim iout4 As Integer
        Dim itsfits() As Integer
        Dim itsfies() As Integer

        Select Case Label_lasym.Text

            Case "Cubic"
                CB_symcrys.SelectedItem = CB_symcrys.Items(0)

            Case "Hexagonal"
                CB_symcrys.SelectedItem = CB_symcrys.Items(1)

            Case "Orthorhombic"
                CB_symcrys.SelectedItem = CB_symcrys.Items(2)
        End Select
        Call inti_combobox_SS(Label_lasym.Text)

        ' The slip and twin totals are zeroed after inti_combobox_SS has run.
        nb_tot_SS_and_TW = 0
        nb_tot_SS = 0
        nb_tot_TW = 0
        nb_tot_Fam_SS = 0
        nb_tot_Fam_TW = 0

        ' Both bars are 300 by 100. The "TORVATRO" bar serves positive-only maps and "ATEXPOSNEG"
        ' serves signed maps, matching the POS and POSNEG cases in Map_Settings_and_Plot.
        colorbar_CrystPlast = Get_Colorbars_Structure(300, 100, "TORVATRO", Colorbars.CB_colorbar_reverse.Checked, Colorbars.btn_color1.BackColor, Colorbars.btn_color2.BackColor, Colorbars.btn_monochrome.BackColor, "linear")
        btn_colorbar_CrystPlast.BackgroundImage = colorbar_CrystPlast.Image_Colorbar_H
        btn_colorbar_CrystPlast.BackgroundImageLayout = ImageLayout.Stretch

        colorbar_CrystPlastposneg = Get_Colorbars_Structure(300, 100, "ATEXPOSNEG", Colorbars.CB_colorbar_reverse.Checked, Colorbars.btn_color1.BackColor, Colorbars.btn_color2.BackColor, Colorbars.btn_monochrome.BackColor, "linear")
        btn_colorbar_CrystPlastposneg.BackgroundImage = colorbar_CrystPlastposneg.Image_Colorbar_H
        btn_colorbar_CrystPlastposneg.BackgroundImageLayout = ImageLayout.Stretch

        sr = New StreamReader(mypath + "\vpsc\sc_EBSD.ctl")
        Try

        '1er ligne :  fltau_0
        line = sr.ReadLine()
        ' The file stores the value's reciprocal, so 0.05 in the file shows as 20. A 0 gives
        ' Single division by zero, which shows as infinity.
        TB_SRS.Text = (1 / lispremier(line)).ToString
        '2eme ligne :  sheardevsat
        line = sr.ReadLine()
        ' NumericUpDown.Value throws ArgumentOutOfRangeException for values outside Minimum to
        ' Maximum. The same holds for every NUD set from the file below.
        NUD_alfa.Value = lispremier(line)
        '3eme ligne : Hardening (Fixed, Bronsenz/Kuczinsky, LorottoPirez ... )
        line = sr.ReadLine()
        CB_hardening.Checked = True
        ' Code 0 disables hardening and its inputs. Code 1 selects the first hardening type with
        ' all three inputs enabled. Code 2 selects the second type with only h0 enabled. Any other
        ' code leaves the checkbox checked and the enabled states unchanged.
        If lispremier(line) = 0 Then
            CB_hardening.Checked = False
            NUD_Bronk_ap.Enabled = False
            NUD_Bronk_Tausat.Enabled = False
            NUD_Bronk_h0.Enabled = False

            CB_HardeningTypes.Enabled = False
        Else
            If lispremier(line) = 1 Then
                CB_hardening.Checked = True
                CB_HardeningTypes.Enabled = True
                NUD_Bronk_ap.Enabled = True
                NUD_Bronk_Tausat.Enabled = True
                NUD_Bronk_h0.Enabled = True
                CB_HardeningTypes.SelectedItem = CB_HardeningTypes.Items(0)
            End If
            If lispremier(line) = 2 Then
                CB_hardening.Checked = True
                CB_HardeningTypes.Enabled = True
                NUD_Bronk_ap.Enabled = False
                NUD_Bronk_Tausat.Enabled = False
                NUD_Bronk_h0.Enabled = True
                CB_HardeningTypes.SelectedItem = CB_HardeningTypes.Items(1)
            End If
        End If
        '4eme ligne : mH(0,0) mH(0,1) mH(1,1)
        line = sr.ReadLine()
        listodftextures = lispremierschiffres(line, 3)
        ' Single values become text through implicit conversion, which uses the current culture's
        ' format.
        TB_sh00.Text = listodftextures(0)
        TB_sh01.Text = listodftextures(1)
        TB_sh02.Text = listodftextures(2)
        '5eme ligne : mH(0,0) mH(0,1) mH(1,1)
        line = sr.ReadLine()
        listodftextures = lispremierschiffres(line, 3)
        TB_sh10.Text = listodftextures(0)
        TB_sh11.Text = listodftextures(1)
        TB_sh12.Text = listodftextures(2)
        '6eme ligne : mH(0,0) mH(0,1) mH(1,1)
        line = sr.ReadLine()
        listodftextures = lispremierschiffres(line, 3)
        TB_sh20.Text = listodftextures(0)
        TB_sh21.Text = listodftextures(1)
        TB_sh22.Text = listodftextures(2)
        '7 eme ligne :   sspot     /* 1: constant sp, 0: use the applied velocity gradient */
        line = sr.ReadLine()
        ' 1 selects constant SP; any other value selects the velocity gradient.
        If lispremier(line) = 1 Then
            RB_constantSP.Checked = True
            RB_UseVelGrad.Checked = False
        Else
            RB_constantSP.Checked = False
            RB_UseVelGrad.Checked = True
        End If

        '8tieme  ligne :  EqvMisesVelocityGradien
        line = sr.ReadLine()
        TB_EqvM.Text = lispremier(line).ToString
        '9eme ligne :  nstp for triaxial imposed velocity gradient
        line = sr.ReadLine()
        NUD_nbincrem.Value = lispremier(line)
        '10eme ligne : indices of imposed velocity gradient
        line = sr.ReadLine()
        listodftextures = lispremierschiffres(line, 3)
        TB_vel00.Text = listodftextures(0)
        TB_vel01.Text = listodftextures(1)
        TB_vel02.Text = listodftextures(2)
        '11eme ligne 
        line = sr.ReadLine()
        listodftextures = lispremierschiffres(line, 3)
        TB_vel10.Text = listodftextures(0)
        TB_vel11.Text = listodftextures(1)
        TB_vel12.Text = listodftextures(2)
        '12 eme ligne 
        line = sr.ReadLine()
        listodftextures = lispremierschiffres(line, 3)
        TB_vel20.Text = listodftextures(0)
        TB_vel21.Text = listodftextures(1)
        TB_vel22.Text = listodftextures(2)
        '13 eme ligne symetrie
        line = sr.ReadLine()
        ' Only 0, 1 and 2 change the selection, and any other value keeps the one made from the
        ' phase. The selection made here also decides whether an extra line is skipped further
        ' down.
        If lispremier(line) = 0 Then
            CB_symcrys.SelectedItem = CB_symcrys.Items(0)
        End If
        If lispremier(line) = 1 Then
            CB_symcrys.SelectedItem = CB_symcrys.Items(1)
        End If
        If lispremier(line) = 2 Then
            CB_symcrys.SelectedItem = CB_symcrys.Items(2)
        End If
        '14eme ligne    FROM COMPACT IN VPSC
        line = sr.ReadLine()
        '15eme ligne imaterial ivpschk ivisctype   MStar
        line = sr.ReadLine()
        ' 1 selects Taylor; any other value selects VPSC.
        If lispremier(line) = 1 Then RB_Taylor.Checked = True Else RB_VPSC.Checked = True
        '16eme ligne 4 params
        '      fH(1)          fH(2)            fH(3)          fH(4)
        '0.05                       6             25            4
        line = sr.ReadLine()
        ' Only the first three of the four listed values are read, in the order Tausat, h0, ap.
        listodftextures = lispremierschiffres(line, 3)
        NUD_Bronk_Tausat.Value = listodftextures(0)
        NUD_Bronk_h0.Value = listodftextures(1)
        NUD_Bronk_ap.Value = listodftextures(2)
        '17eme ligne grain cluster
        line = sr.ReadLine()
        ' 0 unchecks clustering; any other value checks it.
        If lispremier(line) = 0 Then CB_cluster.Checked = False Else CB_cluster.Checked = True
        '18eme ligne cluster_mu
        line = sr.ReadLine()
        NUD_mu.Value = lispremier(line)
        '19eme ligne grain shape
        line = sr.ReadLine()
        ' 1 selects ellipsoidal grains; any other value selects spherical grains.
        If lispremier(line) = 1 Then RB_Shape_Ellip.Checked = True Else RB_Shape_Spher.Checked = True
        '20 ligne int sectype
        line = sr.ReadLine()
        '21 si 1  int ioptout(seconde ligne)
        line = sr.ReadLine()
        '22 si 2   enter 9 date lines
        line = sr.ReadLine()
        '23eme ligne contient le nombredes systemes de glissement ( ou cristallites) et Resasz
        line = sr.ReadLine()
        ' Four numbers are read. The third, lasize, sets how many numbers are read from each of
        ' the next two lines.
        listodftextures = lispremierschiffres(line, 4)
        ressasz = listodftextures(0)
        lequel_out = listodftextures(1)
        lasize = listodftextures(2)
        iout4 = listodftextures(3)

        '24eme ligne itsfits   /*input np-list of slip/twin systems       */
        line = sr.ReadLine()
        listodftextures = lispremierschiffres(line, lasize)

        ' Single values become Integer through implicit conversion, which rounds to the nearest
        ' whole number.
        ReDim itsfits(lasize - 1)
        For i As Integer = 0 To lasize - 1
            itsfits(i) = listodftextures(i)
        Next

        '25eme ligne                   /*input np-list of deformation mode     */
        line = sr.ReadLine()
        listodftextures = lispremierschiffres(line, lasize)

        ReDim itsfies(lasize - 1)
        For i As Integer = 0 To lasize - 1
            itsfies(i) = listodftextures(i)
        Next

        ' When item 1 or item 2 is selected, one more line is skipped before the seed line, so the
        ' file layout depends on the symmetry chosen above. Item 0 has no extra line.
        If CB_symcrys.SelectedItem = CB_symcrys.Items(1) Then
            '?????instructions supplémentaires
            line = sr.ReadLine()
        End If
        If CB_symcrys.SelectedItem = CB_symcrys.Items(2) Then
            '?????instructions supplémentaires
            line = sr.ReadLine()
        End If

        'ligne suivante :  seed for random number generator
        line = sr.ReadLine()

        Dim q1 As Single
        Dim q2 As Single
        Dim q3 As Single
        Dim q4 As Single

        ' The first four numbers of this line fill q1 to q4 and the four NUD controls.
        listodftextures = lispremierschiffres(line, 4)
        q1 = listodftextures(0)
        q2 = listodftextures(1)
        q3 = listodftextures(2)
        q4 = listodftextures(3)

        nud_q1.Value = q1
        nud_q2.Value = q2
        nud_q3.Value = q3
        nud_q4.Value = q4

        Finally
        ' Closes and then disposes the reader, even when a read or a control assignment above has
        ' thrown.
        sr.Close()
        sr.Dispose()
        End Try

    End Sub

End Class
