' Builds the list of reflecting plane families of a crystal phase for indexation. It enumerates
' non-negative Miller triples, drops those that the lattice centering forbids, computes each
' d-spacing from the cell and keeps those above a d cut. Structure-factor intensities come from
' Cromer-Mann coefficients read from an ini file and from Wyckoff orbits built with the
' space-group equivalent positions in Le_Wyck. Each pass compacts La_Phase.famille and the Reflect
' rows in place, with nb as the write cursor and F1 as the live count, so the two stay aligned by
' index until the sort. The survivors are normalized, thresholded, sorted by decreasing intensity,
' thinned of equal intensities and collinear directions, and finally given an equivalence code and
' symmetry matrices.
Imports System.IO
Partial Module Indexation_Module
#Region "CODE FONCTIONS CREATION ET COMPARAISON FICHIERS d'Indexation"

    ''' <summary>
    ''' virecolineaire picks the collinearity rule used near the end: False drops any later family
    ''' parallel to an earlier one, True also requires the two index vectors to have the same
    ''' length.
    ''' </summary>
    Public Sub Generation_Plans_Phase_2(ByVal La_Phase As Structure_Phase, ByVal indice_max As Integer, Optional ByVal virecolineaire As Boolean = False)
        Const Pi As Double = Math.PI
        Dim i As Long, j As Long, k As Long, l As Long
        Dim nb As Integer
        Dim Struct_Fact_Temp(50, 8) As Single
        Dim a As Double, b_alpha As Double, c As Double, d_alpha As Double
        Dim e As Double, f_alpha As Double
        Dim Arg As Double
        Dim Epsi_DHKL As Single
        Dim Threshold As Single
        Dim piHKL As Integer
        Dim Lestemp() As String
        Dim OrbTemp() As Single
        Dim OrbSpe(,) As Single
        Dim Atom_Scatt(210) As String
        Dim Fact_Scatt(210, 8) As Single
        Dim FFact(17) As Single
        Dim Nb_Atom_Scatt As Integer
        Dim amin As Double, bmin As Double, cmin As Double, almin As Double, bemin As Double, gamin As Double
        Dim Reflect(,) As Integer
        Dim goodreflect(,) As Integer
        Dim Vec_Index() As plan_hkl
        Dim Simple_A As Double, Simple_B As Double, Simple_C As Double
        Dim Simple_Al As Double, Simple_Be As Double, Simple_Ga As Double
        Dim Acos As Double, bsin As Double
        Dim tel As Long
        Dim Creux As Double
        Dim Creux_vect As vecteur
        Dim F1 As Integer
        Dim t_WyckV_x As Single
        Dim t_WyckV_y As Single
        Dim OR1 As Single
        Dim wyckOr1 As Single
        Dim wyckOr2 As Single
        Dim tt As Double
        Epsi_DHKL = 0.01
        Threshold = 0.05
        ' The argument is overwritten here, so the value passed by the caller has no effect and
        ' the phase's own max_indices_reflecteurs sets the index range.
        indice_max = La_Phase.max_indices_reflecteurs
        ' 4n³+6n²+3n equals ((2n+1)³-1)/2; for n = 2 that is 62, so Reflect has rows 0..62, while
        ' goodreflect has rows 0..27 for the 26 triples actually generated.
        ReDim Reflect(4 * indice_max ^ 3 + 6 * indice_max ^ 2 + 3 * indice_max, 3)
        ReDim goodreflect(Math.Pow(indice_max + 1, 3), 3)
        ReDim Vec_Index(4 * indice_max ^ 3 + 6 * indice_max ^ 2 + 3 * indice_max)

        'lecture des facteurs de diffusion atomique
        Dim fic As StreamReader
        ' Each data line holds an element symbol followed by nine numbers; the first line is a
        ' header.
        fic = New StreamReader(mypath + "\INI_FILE_TORVATRO_atom_scat_2.ini")
        ' Try/Finally without Catch closes the reader even when a line fails to parse, and the
        ' exception then leaves the Sub because the catch-all Try starts further down.
        Try
        Lestemp = fic.ReadLine.Split(New Char() {","c, ";"c, " "c, ControlChars.Tab}, StringSplitOptions.RemoveEmptyEntries)
        ' A missing header only triggers a message box; reading continues with the next line.
        If Not InStr(Lestemp(0), "Element") > 0 Then
            MsgBox("Pb lecture fichier Atom Scat Fact")
        End If
        nb = 0
        Do While fic.EndOfStream = False
            Lestemp = fic.ReadLine.Split(New Char() {","c, ";"c, " "c, ControlChars.Tab}, StringSplitOptions.RemoveEmptyEntries)
            ' Separators are comma, semicolon, space and tab with empty pieces removed, so a blank
            ' line gives zero tokens and is skipped.
            If Lestemp.Length = 0 Then Continue Do

            Atom_Scatt(nb) = Lestemp(0)
            For j = 1 To 9
                ' Columns 1..8 become coefficients 0..7, read below as four (a, b) pairs, and
                ' column 9 becomes coefficient 8, the constant term; the string-to-Single
                ' conversion is implicit and follows the current culture.
                Fact_Scatt(nb, j - 1) = Lestemp(j)
            Next
            nb += 1
        Loop
        Finally
            fic.Close()
        End Try
        Nb_Atom_Scatt = nb

        Try
            Dim WyckV_x(,) As Object
            Dim WyckV_y(,) As Object
            Dim WyckV_z(,) As Object

            nb = -1
            ' h runs outermost and l innermost, so the list starts (0,0,1), (0,0,2)…; every
            ' component is 0 or positive, and (0,0,0) is skipped, which leaves (n+1)³-1 triples.
            For i = 0 To indice_max
                For j = 0 To indice_max
                    For k = 0 To indice_max
                        If i = 0 And j = 0 And k = 0 Then Continue For

                        nb += 1

                        goodreflect(nb, 1) = CInt(i)
                        goodreflect(nb, 2) = CInt(j)
                        goodreflect(nb, 3) = CInt(k)
                    Next k
                Next j
            Next i
            F1 = nb + 1
            ' The loop copies F1+1 rows; the last one is an unfilled zero row of goodreflect, and
            ' the filters below stop at F1-1, so they never read it.
            For i = 0 To F1
                Reflect(i, 1) = goodreflect(i, 1)
                Reflect(i, 2) = goodreflect(i, 2)
                Reflect(i, 3) = goodreflect(i, 3)
            Next
            nb = -1

            ' Each case rewrites Reflect from the top with nb as the cursor; because nb never
            ' passes i, no row is overwritten before it has been read.
            Select Case La_Phase.Motif
                ' P and R keep every triple; the copy onto itself only advances nb to F1-1.
                Case "P"  '-------------------- Code " Primitif " 02/2017

                    For i = 0 To F1 - 1
                        nb = nb + 1
                        Reflect(nb, 1) = Reflect(i, 1) : Reflect(nb, 2) = Reflect(i, 2) : Reflect(nb, 3) = Reflect(i, 3)
                    Next

                Case "R"  '--------------- Code " Diffraction Rhomboedrale " 03/2017
                    For i = 0 To F1 - 1
                        nb = nb + 1
                        Reflect(nb, 1) = Reflect(i, 1) : Reflect(nb, 2) = Reflect(i, 2) : Reflect(nb, 3) = Reflect(i, 3)
                    Next

                Case "A"  '----------------- Code " collage face 23/01/2017
                    For i = 0 To F1 - 1
                        If CInt((Reflect(i, 2) + Reflect(i, 3)) / 2) * 2 = Reflect(i, 2) + Reflect(i, 3) Then
                            nb = nb + 1
                            Reflect(nb, 1) = Reflect(i, 1)
                            Reflect(nb, 2) = Reflect(i, 2)
                            Reflect(nb, 3) = Reflect(i, 3)
                        End If
                    Next
                Case "B" '------------------ Code " collage face 23/01/2017
                    For i = 0 To F1 - 1
                        If CInt((Reflect(i, 1) + Reflect(i, 3)) / 2) * 2 = Reflect(i, 1) + Reflect(i, 3) Then
                            nb = nb + 1
                            Reflect(nb, 1) = Reflect(i, 1)
                            Reflect(nb, 2) = Reflect(i, 2)
                            Reflect(nb, 3) = Reflect(i, 3)
                        End If
                    Next
                Case "C"   '---------------- Code " collage face 23/01/2017
                    For i = 0 To F1 - 1
                        If CInt((Reflect(i, 1) + Reflect(i, 2)) / 2) * 2 = Reflect(i, 1) + Reflect(i, 2) Then
                            nb = nb + 1
                            Reflect(nb, 1) = Reflect(i, 1)
                            Reflect(nb, 2) = Reflect(i, 2)
                            Reflect(nb, 3) = Reflect(i, 3)
                        End If
                    Next
                Case "I" '---------------- Code " centration cubique " 23/01/2017
                    For i = 0 To F1 - 1
                        If CInt((Reflect(i, 1) + Reflect(i, 2) + Reflect(i, 3)) / 2) * 2 = Reflect(i, 1) + Reflect(i, 2) + Reflect(i, 3) Then
                            nb = nb + 1
                            Reflect(nb, 1) = Reflect(i, 1)
                            Reflect(nb, 2) = Reflect(i, 2)
                            Reflect(nb, 3) = Reflect(i, 3)
                        End If
                    Next
                ' F keeps triples whose components are all even or all odd: (1,1,1) and (2,0,0)
                ' pass, while (1,0,0) and (1,1,0) are dropped.
                Case "F" '---------------- Code " centration face " 23/01/2017
                    For i = 0 To F1 - 1
                        If CInt(Reflect(i, 1) / 2) * 2 = Reflect(i, 1) And CInt(Reflect(i, 2) / 2) * 2 = Reflect(i, 2) And CInt(Reflect(i, 3) / 2) * 2 = Reflect(i, 3) Or
                            Not (CInt(Reflect(i, 1) / 2) * 2 = Reflect(i, 1)) And Not (CInt(Reflect(i, 2) / 2) * 2 = Reflect(i, 2)) And
                            Not (CInt(Reflect(i, 3) / 2) * 2 = Reflect(i, 3)) Then
                            nb = nb + 1
                            Reflect(nb, 1) = Reflect(i, 1)
                            Reflect(nb, 2) = Reflect(i, 2)
                            Reflect(nb, 3) = Reflect(i, 3)
                        End If
                    Next
                ' An unrecognized Motif leaves nb at -1, so F1 becomes 0 and no reflection
                ' survives.
                Case Else
            End Select
            F1 = nb + 1
            ' The fresh array starts with every d_hkl at zero, and that value stays for any
            ' reflection skipped by the d(hkl) checks below.
            ReDim La_Phase.famille(F1 - 1) 'la numérotation des tableaux commence à 0 donc les tableaux créés contiendront F1 éléments.
            If La_Phase.SystemCrist = "Trigonal" Then ' Rhomboedral
                amin = La_Phase.latt_a
                bmin = La_Phase.Latt_b
                cmin = La_Phase.latt_c
                almin = (La_Phase.latt_al * Pi / 180)
                bemin = (La_Phase.latt_be * Pi / 180)
                gamin = (La_Phase.latt_ga * Pi / 180)


                '=====================================
                Acos = 2 * Math.Acos(0.5 / Math.Cos(almin / 2))
                bsin = 1 / amin / Math.Sin(almin) / Math.Sin(Acos)
                Simple_B = bmin * bmin
                Simple_C = cmin * cmin

                Arg = Math.Sin(gamin)

                Arg = Math.Sin(gamin)
                Arg = Math.Cos(gamin)

                For i = 0 To F1 - 1
                    a = Reflect(i, 1)
                    b_alpha = Reflect(i, 2)
                    c = Reflect(i, 3)

                    ' Creux is 1/d² in the units of latt_a, built from the symmetric form
                    ' h²+k²+l²+2(kl+lh+hk)cos(angle) scaled by bsin².
                    Creux = ((a * a + b_alpha * b_alpha + c * c + 2 * (b_alpha * c + c * a + a * b_alpha) * Math.Cos(Acos)) _
                          * bsin * bsin)
                    ' A near-zero value is reported and skipped, so that reflection keeps d_hkl =
                    ' 0 and the d cut below removes it whenever the threshold is not negative.
                    If Math.Abs(Creux) < 1E-12 Then
                        MsgBox(" Pb dans calcul de d(hkl)")
                        Continue For

                    End If
                    La_Phase.famille(i).d_hkl = 10.0 / Math.Sqrt(Creux)
                Next
            Else

                amin = La_Phase.latt_a
                bmin = La_Phase.Latt_b
                cmin = La_Phase.latt_c
                almin = (La_Phase.latt_al * Pi / 180)
                bemin = (La_Phase.latt_be * Pi / 180)

                gamin = (La_Phase.latt_ga * Pi / 180)


                Simple_A = amin * amin
                Simple_B = bmin * bmin


                Simple_C = cmin * cmin



                '=====================================
                'calcul de d(hkl)
                Simple_Al = Math.Cos(almin)
                Simple_Be = Math.Cos(bemin)
                Simple_Ga = Math.Cos(gamin)

                Dim Simple_Asin = Math.Sin(almin)
                Dim Simple_Besin = Math.Sin(bemin)
                Dim Simple_Gasin = Math.Sin(gamin)

                Dim Simple_Alcarre = Simple_Al * Simple_Al
                Dim Simple_Becarre = Simple_Be * Simple_Be
                Dim Simple_Gacarre = Simple_Ga * Simple_Ga

                Dim Simple_Asincarre = Simple_Asin * Simple_Asin
                Dim Simple_Besincarre = Simple_Besin * Simple_Besin
                Dim Simple_Gasincarre = Simple_Gasin * Simple_Gasin

                For i = 0 To F1 - 1
                    a = Reflect(i, 1)
                    b_alpha = Reflect(i, 2)
                    c = Reflect(i, 3)

                    ' This is the squared volume factor 1-cos²α-cos²β-cos²γ+2cosαcosβcosγ, which
                    ' is the same for every reflection and equals 1 for a rectangular cell.
                    Creux = 1 - Simple_Alcarre - Simple_Becarre - Simple_Gacarre + 2 * Simple_Al * Simple_Be * Simple_Ga

                    d_alpha = a * a / Simple_A * Simple_Asincarre + b_alpha * b_alpha / Simple_B * Simple_Besincarre _
                               + c * c / Simple_C * Simple_Gasincarre

                    e = 2 * b_alpha * c / bmin / cmin * (Simple_Al - Simple_Be * Simple_Ga)
                    f_alpha = 2 * c * a / cmin / amin * (Simple_Be - Simple_Al * Simple_Ga)
                    Dim Zero_pile As Double = 2 * b_alpha * a / amin / bmin * (Simple_Ga - Simple_Al * Simple_Be)
                    ' Creux becomes d² as that factor over the triclinic quadratic form; for a
                    ' cubic cell with a = 0.4 and (1,0,0), the form is 1/0.16 = 6.25 and Creux =
                    ' 0.16.
                    Creux = Creux / (d_alpha - e - f_alpha - Zero_pile)
                    If Creux < 1E-12 Then
                        MsgBox(" Pb dans calcul de d(hkl)")
                        Continue For

                    End If

                    ' Continuing the example, sqrt(0.16) = 0.4 times 10 gives d_hkl = 4; the
                    ' factor 10 matches the nm-to-ångström conversion applied to the threshold
                    ' below.
                    La_Phase.famille(i).d_hkl = 10.0 * Math.Sqrt(Creux)


                Next

            End If

            ' Overwrites the initial 0.01 so that the cut uses the phase's seuil_dhkl in the same
            ' units as d_hkl.
            Epsi_DHKL = La_Phase.seuil_dhkl * 10    'passage nm en angstrom
            nb = -1
            For i = 0 To F1 - 1
                ' Only reflections with d strictly above the cut are kept, compacted to the front,
                ' and h, k and l are copied into famille here for the first time.
                If La_Phase.famille(i).d_hkl > Epsi_DHKL Then
                    nb += 1
                    La_Phase.famille(nb).d_hkl = La_Phase.famille(i).d_hkl
                    Reflect(nb, 1) = Reflect(i, 1)
                    Reflect(nb, 2) = Reflect(i, 2)
                    Reflect(nb, 3) = Reflect(i, 3)
                    ' copie des indices de color 
                    La_Phase.famille(nb).h = Reflect(i, 1)
                    La_Phase.famille(nb).k = Reflect(i, 2)
                    La_Phase.famille(nb).l = Reflect(i, 3)
                End If
            Next
            F1 = nb + 1
            'calcul de la multiplicite des plans
            Threshold = La_Phase.seuil_fact_struct
            For i = 0 To La_Phase.NbAtome - 1
                ' If the element name is absent from the table, k ends at Nb_Atom_Scatt, a row
                ' never filled, so that atom gets all-zero coefficients as long as the table holds
                ' fewer than 211 entries.
                For k = 0 To Nb_Atom_Scatt - 1
                    If La_Phase.NomAtome(i) = Atom_Scatt(k) Then Exit For
                Next
                For l = 0 To 8
                    ' Struct_Fact_Temp has rows 0..50, which bounds the number of atoms this copy
                    ' can hold.
                    Struct_Fact_Temp(i, l) = Fact_Scatt(k, l)
                Next
            Next
            ReDim OrbTemp(3)
            ReDim OrbSpe(3, 3)

            ReDim WyckV_x(La_Phase.NbAtome - 1, 198)
            ReDim WyckV_y(La_Phase.NbAtome - 1, 198)
            ReDim WyckV_z(La_Phase.NbAtome - 1, 198)
            With La_Phase

                ' https://www.3dcrystal.com/download_files/demopageImages/wyck32.gif
                For j = 0 To .NbAtome - 1
                    ' Int rounds down, so each coordinate is brought into [0,1); for example -0.25
                    ' becomes 0.75.
                    OrbTemp(0) = .Coord_X(j) - Int(.Coord_X(j))  'calcul des coord ds la maille prim
                    OrbTemp(1) = .Coord_Y(j) - Int(.Coord_Y(j))
                    OrbTemp(2) = .Coord_Z(j) - Int(.Coord_Z(j))
                    ' The fourth component is set to 1, the homogeneous term of the four-element
                    ' vector multiplied by the 4×4 array OrbSpe.
                    OrbTemp(3) = 1
                    piHKL = -1
                    ' Le_Wyck is indexed by space-group number minus one.
                    For i = 0 To Le_Wyck(.Spatial_Grp - 1).Nb_Wyck - 1
                        ' The match key is the multiplicity followed by the letter, such as "4a",
                        ' compared as text against each Wyckoff site of the group.
                        If (.wyckoff_multi(j).ToString + .wyckoff_letter(j)) = (Le_Wyck(.Spatial_Grp - 1).Multi(i).ToString + Le_Wyck(.Spatial_Grp - 1).letter(i)) Then
                            piHKL = i
                            Exit For
                        End If
                    Next
                    ' An unmatched site shows a message and leaves the routine before any
                    ' structure factor is computed.
                    If piHKL < 0 Then
                        MsgBox("Wyckoff notation not found!")
                        Exit Sub
                    End If
                    .wyckoff_multi(j) = Le_Wyck(.Spatial_Grp - 1).Multi(piHKL)
                    '
                    WyckV_x(j, 0) = OrbTemp(0)  'coord ds la maille prim
                    WyckV_y(j, 0) = OrbTemp(1)
                    WyckV_z(j, 0) = OrbTemp(2)


                    ' Slot 0 holds the atom itself, and each further equivalent position i of the
                    ' site fills slot i; the arrays hold 199 slots per atom.
                    For i = 1 To Le_Wyck(.Spatial_Grp - 1).Multi(piHKL) - 1
                        OrbSpe = Phases_IO.Decortique_sym((Le_Wyck(.Spatial_Grp - 1).Equi(piHKL).Txt(i)))
                        Creux_vect.x = CSng(MatrixVECT_Sng(OrbSpe, OrbTemp)(0))
                        Creux_vect.y = CSng(MatrixVECT_Sng(OrbSpe, OrbTemp)(1))
                        Creux_vect.z = CSng(MatrixVECT_Sng(OrbSpe, OrbTemp)(2))

                        ' Positions are wrapped into [0,1) the same way as the starting
                        ' coordinates.
                        WyckV_x(j, i) = Creux_vect.x - Int(Creux_vect.x)
                        WyckV_y(j, i) = Creux_vect.y - Int(Creux_vect.y)
                        WyckV_z(j, i) = Creux_vect.z - Int(Creux_vect.z)
                    Next
                Next
            End With

            ' nbysm, which this routine reads in the intensity loop but never sets itself, is
            ' expected to be filled on famille by this call.
            Multiplicite_plans(La_Phase)


            For tel = 0 To F1 - 1

                ' tt = 1/d², the variable of the scattering-factor exponentials.
                tt = (1.0 / La_Phase.famille(tel).d_hkl)
                tt = tt * tt
                Dim F_h As Single = Reflect(tel, 1)
                Dim F_k As Single = Reflect(tel, 2)
                Dim F_l As Single = Reflect(tel, 3)
                'Coefficients de diffusion atomique
                Const PI2 As Double = (2 * Math.PI)
                t_WyckV_x = 0
                t_WyckV_y = 0


                For i = 0 To La_Phase.NbAtome - 1

                    ' Scattering factor f = c + Σ aᵢ·exp(-bᵢ·tt) over the four coefficient pairs
                    ' read from the ini file.
                    Dim exp_facteurs As Single = Struct_Fact_Temp(i, 8) +
                        Struct_Fact_Temp(i, 0) * Math.Exp(-Struct_Fact_Temp(i, 1) * tt) +
                        Struct_Fact_Temp(i, 2) * Math.Exp(-Struct_Fact_Temp(i, 3) * tt) +
                        Struct_Fact_Temp(i, 4) * Math.Exp(-Struct_Fact_Temp(i, 5) * tt) +
                        Struct_Fact_Temp(i, 6) * Math.Exp(-Struct_Fact_Temp(i, 7) * tt)
                    wyckOr1 = 0
                    wyckOr2 = 0
                    ' Only the first wyckoff_multi(i) slots are summed, so each atom contributes
                    ' its full orbit of equivalent positions.
                    For j = 0 To La_Phase.wyckoff_multi(i) - 1

                        wyckOr1 += Math.Cos(PI2 * (F_h * WyckV_x(i, j) + F_k * WyckV_y(i, j) + F_l * WyckV_z(i, j)))
                        wyckOr2 += (Math.Sin(PI2 * (F_h * WyckV_x(i, j) + F_k * WyckV_y(i, j) + F_l * WyckV_z(i, j))))

                    Next

                    ' The real and imaginary parts accumulate f × occupancy × Σcos and Σsin of
                    ' 2π(hx+ky+lz) over all atoms.
                    t_WyckV_x = t_WyckV_x + exp_facteurs * La_Phase.Occupancy(i) * wyckOr1
                    t_WyckV_y = t_WyckV_y + exp_facteurs * La_Phase.Occupancy(i) * wyckOr2

                Next
                ' The intensity is |F|², the sum of the squared real and imaginary parts.
                Dim t_WyckV As Single = t_WyckV_x * t_WyckV_x + t_WyckV_y * t_WyckV_y

                ' The voltage factor is the same for every reflection, so the normalization below
                ' cancels it; with a voltage of 200 it is (1.391)² ≈ 1.94.
                La_Phase.famille(tel).Struct_Fact = t_WyckV * ((1.956934 * param_scan.Microscope_Accelerating_voltage / 1000 + 1) ^ 2)
                ' Multiplying by nbysm weights each family by that per-family count before
                ' normalization.
                La_Phase.famille(tel).Struct_Fact *= La_Phase.famille(tel).nbysm
            Next
            'normalize Fact_Struct
            OR1 = La_Phase.famille(0).Struct_Fact
            For tel = 0 To F1 - 1
                OR1 = Math.Max(La_Phase.famille(tel).Struct_Fact, OR1)
            Next
            For tel = 0 To F1 - 1
                La_Phase.famille(tel).Struct_Fact = La_Phase.famille(tel).Struct_Fact / OR1
            Next
            'filtrage par structure factors
            nb = -1
            For tel = 0 To F1 - 1
                ' The threshold is compared with the normalized value, so seuil_fact_struct works
                ' as a fraction of the strongest family.
                If La_Phase.famille(tel).Struct_Fact > Threshold Then
                    nb += 1
                    La_Phase.famille(nb).d_hkl = La_Phase.famille(tel).d_hkl
                    La_Phase.famille(nb).h = Reflect(tel, 1)
                    La_Phase.famille(nb).k = Reflect(tel, 2)
                    La_Phase.famille(nb).l = Reflect(tel, 3)
                    Reflect(nb, 1) = Reflect(tel, 1)
                    Reflect(nb, 2) = Reflect(tel, 2)
                    Reflect(nb, 3) = Reflect(tel, 3)
                    La_Phase.famille(nb).Struct_Fact = La_Phase.famille(tel).Struct_Fact
                    La_Phase.famille(nb).nbysm = La_Phase.famille(tel).nbysm

                End If
            Next
            F1 = nb + 1

            'sorting
            For j = 0 To F1 - 1
                For i = 0 To F1 - 2 - j
                    If La_Phase.famille(i).Struct_Fact < La_Phase.famille(i + 1).Struct_Fact Then
                        ' c is a Double reused as the swap temporary for the real-valued fields,
                        ' and nb is reused for nbysm.
                        c = La_Phase.famille(i).Struct_Fact
                        La_Phase.famille(i).Struct_Fact = La_Phase.famille(i + 1).Struct_Fact
                        La_Phase.famille(i + 1).Struct_Fact = c

                        c = La_Phase.famille(i).h
                        La_Phase.famille(i).h = La_Phase.famille(i + 1).h
                        La_Phase.famille(i + 1).h = c

                        c = La_Phase.famille(i).k
                        La_Phase.famille(i).k = La_Phase.famille(i + 1).k
                        La_Phase.famille(i + 1).k = c

                        c = La_Phase.famille(i).l
                        La_Phase.famille(i).l = La_Phase.famille(i + 1).l
                        La_Phase.famille(i + 1).l = c

                        c = La_Phase.famille(i).d_hkl
                        La_Phase.famille(i).d_hkl = La_Phase.famille(i + 1).d_hkl
                        La_Phase.famille(i + 1).d_hkl = c

                        nb = La_Phase.famille(i).nbysm
                        La_Phase.famille(i).nbysm = La_Phase.famille(i + 1).nbysm
                        La_Phase.famille(i + 1).nbysm = nb
                    End If
                Next

            Next
            nb = -1
            ' A family is kept only when its value differs by more than 1e-6 from the next one, so
            ' each run of equal values keeps its last member: 1.0, 0.8, 0.8, 0.5 keeps entries 0
            ' and 2, and entry 3 is appended below.
            For tel = 0 To F1 - 1 - 1
                If Math.Abs(La_Phase.famille(tel).Struct_Fact - (La_Phase.famille(tel + 1).Struct_Fact)) > 0.000001 Then
                    nb += 1
                    La_Phase.famille(nb).d_hkl = La_Phase.famille(tel).d_hkl
                    La_Phase.famille(nb).h = La_Phase.famille(tel).h
                    La_Phase.famille(nb).k = La_Phase.famille(tel).k
                    La_Phase.famille(nb).l = La_Phase.famille(tel).l
                    La_Phase.famille(nb).Struct_Fact = La_Phase.famille(tel).Struct_Fact
                    La_Phase.famille(nb).nbysm = La_Phase.famille(tel).nbysm
                End If
            Next
            ' The last entry has no successor to compare with and is always appended; if F1 is 0
            ' here, F1-1 is negative and the resulting exception goes to the empty Catch.
            nb += 1
            La_Phase.famille(nb).d_hkl = La_Phase.famille(F1 - 1).d_hkl
            La_Phase.famille(nb).h = La_Phase.famille(F1 - 1).h
            La_Phase.famille(nb).k = La_Phase.famille(F1 - 1).k
            La_Phase.famille(nb).l = La_Phase.famille(F1 - 1).l
            La_Phase.famille(nb).Struct_Fact = La_Phase.famille(F1 - 1).Struct_Fact
            La_Phase.famille(nb).nbysm = La_Phase.famille(F1 - 1).nbysm
            F1 = nb + 1
            La_Phase.Nb_Famille = F1
            ' ReDim Preserve trims famille to the survivors and keeps their values.
            ReDim Preserve La_Phase.famille(F1 - 1)

            Dim Vecteur_1 As VecteurIndexation
            Dim Vecteur_2 As VecteurIndexation
            Dim Dot_Prod As Single
            ' Declared without a type, the array holds Objects that start as Nothing, and Nothing
            ' = 0 is True, so unmarked entries pass the test below.
            Dim liste_dots(F1 - 1)
            For i = 0 To F1 - 1
                Vecteur_1.x = La_Phase.famille(i).h
                Vecteur_1.y = La_Phase.famille(i).k
                Vecteur_1.z = La_Phase.famille(i).l
                ' Only the later index j is marked, so of two collinear families the one ranked
                ' higher by intensity, which comes first, is kept.
                For j = i + 1 To F1 - 1
                    Vecteur_2.x = La_Phase.famille(j).h
                    Vecteur_2.y = La_Phase.famille(j).k
                    Vecteur_2.z = La_Phase.famille(j).l
                    ' A value within 0.001 of 1 is treated as two parallel index directions.
                    Dot_Prod = Math.Abs(Prod_Scal_Norm(Vecteur_1, Vecteur_2))
                    If virecolineaire Then
                        ' With virecolineaire the lengths must also agree within 1e-5, so (1,0,0)
                        ' and (2,0,0) both stay, while without it (2,0,0) is dropped after
                        ' (1,0,0).
                        If Math.Abs(Dot_Prod - 1) < 0.001 And Math.Abs(Norm_vect(Vecteur_1) - Norm_vect(Vecteur_2)) < 0.00001 Then
                            liste_dots(j) = 1
                        End If
                    Else
                        If Math.Abs(Dot_Prod - 1) < 0.001 Then
                            liste_dots(j) = 1
                        End If
                    End If
                Next
            Next
            nb = -1
            For i = 0 To F1 - 1
                ' The surviving families are compacted to the front in their sorted order.
                If liste_dots(i) = 0 Then
                    nb += 1
                    La_Phase.famille(nb).d_hkl = La_Phase.famille(i).d_hkl
                    La_Phase.famille(nb).h = La_Phase.famille(i).h
                    La_Phase.famille(nb).k = La_Phase.famille(i).k
                    La_Phase.famille(nb).l = La_Phase.famille(i).l
                    La_Phase.famille(nb).Struct_Fact = La_Phase.famille(i).Struct_Fact
                    La_Phase.famille(nb).nbysm = La_Phase.famille(i).nbysm
                End If
            Next
            F1 = nb + 1
            La_Phase.Nb_Famille = F1

            ReDim Preserve La_Phase.famille(F1 - 1)
            Dim aff As String = ""
            For tel = 0 To F1 - 1
                ' Each family gets its equivalence code first, because the symmetry matrices are
                ' loaded from that code together with the crystal system.
                La_Phase.famille(tel).equi_code = Find_Equi_Code(La_Phase.famille(tel))
                La_Phase.famille(tel).LesMatSyms = SymMatLoadIndexation(La_Phase.SystemCrist, La_Phase.famille(tel).equi_code, 0)

                aff += "Famille " & tel.ToString & "/" & (F1 - 1).ToString & " equi_code : " & La_Phase.famille(tel).equi_code.ToString & " NBysm : " & La_Phase.famille(tel).nbysm.ToString & vbCr
            Next
        Catch ex As Exception


        End Try
    End Sub
#End Region
End Module
