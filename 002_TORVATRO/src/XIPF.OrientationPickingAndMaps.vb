' Lets the user pick an orientation on pole figures with two clicks, and recomputes pole-figure
' maps and harmonic coefficients from a weighted orientation set. Set_First_point stores the first
' clicked sample direction and the figure's Miller indices in class fields (r*_prem,
' ph3/pk3/pl3_prem) and draws the matching fibre on every figure. Set_Second_point stores the
' second click in the same way (r*_secd, *_secd), loads the phase's symmetry matrices into
' LesMatSyms and calls genere_orientation, which reads all of these fields, so the first click
' must be handled first. genere_orientation searches for a rotation that maps both crystal normals
' onto both sample directions. On success it replaces every figure's components with the resulting
' Euler orientation and adds it to lo_Components. Calcul_CLMN_MAPS_VB fills a Texturex_Fortran job
' from the ODF settings and the Euler and weight arrays, runs it, then copies the regular-grid
' pole figures and coefficient arrays back.
Imports System.Runtime.Serialization.Formatters.Binary
Imports System.IO.Compression
Imports NationalInstruments.DAQmx
Imports System.Runtime.InteropServices
Imports System
Imports System.Drawing

Partial Public Class XIPF

    ''' <summary>
    ''' Records the first click in figure La_fig, a 1-based index into Les_figure_pole.
    ''' premier_point_ok becomes True only if the click lies inside the figure and no exception
    ''' occurs; both flags are cleared first so that a failed click leaves no half-set state for the
    ''' second point.
    ''' </summary>
    Public Sub Set_First_point(ByVal La_fig As Integer, ByVal Coord_Marque As System.Drawing.PointF, ByRef premier_point_ok As Boolean)
        Try
            Dim the_pen As New System.Drawing.Pen(Brushes.Fuchsia)
            Dim chi As Single
            Dim phi As Single
            Dim theta As Single

            Dim La_section As System.Drawing.Rectangle
            Dim l_axe_x As Single
            Dim l_axe_y As Single
            Dim bet As Single

            premier_point_ok = False
            Oreintation_trouvee = False
            Prem_Point_clique.X = Coord_Marque.X
            Prem_Point_clique.Y = Coord_Marque.Y
            ' Get_Status_Info returns the click's angles in degrees. All three being negative is
            ' the outside-the-figure signal, and the method then leaves quietly with
            ' premier_point_ok False.
            Les_figure_pole(La_fig - 1).Get_Status_Info(Coord_Marque.X, Coord_Marque.Y, chi, theta, phi)
            If chi < 0 And theta < 0 And phi < 0 Then
                the_pen.Dispose()
                Exit Sub
            End If
            ' Marks the click with a 10×10 circle centred on it, its corner offset by 5 in each
            ' direction.
            La_section.X = Coord_Marque.X - 5
            La_section.Y = Coord_Marque.Y - 5
            La_section.Width = 10
            La_section.Height = 10
            Les_figure_pole(La_fig - 1).Le_graphics.DrawEllipse(the_pen, La_section)
            the_pen.Dispose()
            ' This figure's Miller indices are kept as the first pole, reading entries 0, 1 and 3;
            ' genere_orientation later turns them into a crystal normal through calculnormal.
            ph3_prem = Les_figure_pole(La_fig - 1).hkl(0)
            pk3_prem = Les_figure_pole(La_fig - 1).hkl(1)
            pl3_prem = Les_figure_pole(La_fig - 1).hkl(3)
            theta = theta * Math.PI / 180
            chi = chi * Math.PI / 180
            ' phi here is not the value from Get_Status_Info but chi shifted by π. For example,
            ' chi = 30° gives phi = −150°, which together with theta gives the fibre axis
            ' (−sinθcosχ, −sinθsinχ, cosθ).
            phi = chi - Math.PI

            ' Unit sample direction of the click, from polar angle theta and azimuth chi; it is
            ' stored as r1/r2/r3_prem and is the target for the first crystal normal in
            ' genere_orientation.
            l_axe_x = CSng(Math.Sin(theta) * Math.Cos(chi))
            l_axe_y = CSng(Math.Sin(theta) * Math.Sin(chi))
            bet = CSng(Math.Cos(theta))
            r1_prem = l_axe_x
            r2_prem = l_axe_y
            r3_prem = bet
            ' Every figure loses its existing components and gets one fibre component, so all
            ' figures show the orientations that put the first pole at the clicked direction.
            For Each lafig In Les_figure_pole
                lafig.Les_Composantes.Clear()
                Dim La_compo As New Texture_Component
                La_compo.Checked = True
                La_compo.Fibre = True
                La_compo.Miller_Fibre = True
                La_compo.Nom = "MARQUE"
                La_compo.pas_omega = 2
                La_compo.Couleur = Drawing.Color.GhostWhite
                La_compo.hkl(0) = Math.Sin(theta) * Math.Cos(phi)
                La_compo.hkl(1) = Math.Sin(theta) * Math.Sin(phi)
                La_compo.hkl(2) = Math.Cos(theta)
                La_compo.uvw(0) = ph3_prem
                La_compo.uvw(1) = pk3_prem
                La_compo.uvw(2) = pl3_prem
                lafig.Les_Composantes.Add(La_compo)
                lafig.Plot_Composantes = True
                lafig.Composantes_Taille = 2
                lafig.Affiche_Composantes_Points = True
            Next
            premier_point_ok = True

        Catch error1 As Exception
            ' Any exception, including an index outside Les_figure_pole, ends here with
            ' premier_point_ok still False.
            MsgBox("Please re-calulate")
        End Try
    End Sub

    ''' <summary>
    ''' Records the second click, computes its sample direction and crystal normal, and runs the
    ''' orientation search. ori_OK receives whether an orientation was found, except for a click
    ''' outside the figure, where it is left unassigned.
    ''' </summary>
    Public Sub Set_Second_point(ByVal La_fig As Integer, ByVal Coord_Marque As System.Drawing.PointF, ByRef ori_OK As Boolean)
        Dim alf As Single
        Dim bet As Single
        Dim gam As Single


        Dim chi As Single
        Dim phi As Single
        Dim theta As Single
        Dim l_axe_x As Single
        Dim l_axe_y As Single
        Dim l_axe_z As Single
        Dim the_pen As New System.Drawing.Pen(Brushes.Fuchsia)
        Dim La_section As System.Drawing.Rectangle
        ' The symmetry matrices of this figure's phase go into the shared LesMatSyms, which
        ' genere_orientation loops over.
        LesMatSyms = matrices_de_sym(Les_figure_pole(La_fig - 1).la_phase)

        Oreintation_trouvee = False
        Secon_Point_clique.X = Coord_Marque.X
        Secon_Point_clique.Y = Coord_Marque.Y
        La_section.X = Coord_Marque.X - 5
        La_section.Y = Coord_Marque.Y - 5
        La_section.Width = 10
        La_section.Height = 10
        ' Unlike the first point, the circle is drawn before the inside check, so an outside click
        ' is still marked.
        Les_figure_pole(La_fig - 1).Le_graphics.DrawEllipse(the_pen, La_section)
        the_pen.Dispose()
        Les_figure_pole(La_fig - 1).Get_Status_Info(Coord_Marque.X, Coord_Marque.Y, chi, theta, phi)
        If chi < 0 And theta < 0 And phi < 0 Then
            With Les_figure_pole(La_fig - 1).message
                .Texte = " Outside of the figure"
                .Position = Coord_Marque
                .Taille = Les_figure_pole(La_fig - 1).Ecriture_FontSize * 1.2
                .Couleur = Drawing.Color.Fuchsia
            End With
            Les_figure_pole(La_fig - 1).Affiche_Message = True
            Exit Sub
        End If
        theta = theta * Math.PI / 180
        chi = chi * Math.PI / 180

        ' Same spherical-to-Cartesian conversion as for the first point; this is the target
        ' direction for the second crystal normal.
        l_axe_x = CSng(Math.Sin(theta) * Math.Cos(chi))
        l_axe_y = CSng(Math.Sin(theta) * Math.Sin(chi))
        l_axe_z = CSng(Math.Cos(theta))
        r1_secd = l_axe_x
        r2_secd = l_axe_y
        r3_secd = l_axe_z

        ph3_secd = Les_figure_pole(La_fig - 1).hkl(0)
        pk3_secd = Les_figure_pole(La_fig - 1).hkl(1)
        pl3_secd = Les_figure_pole(La_fig - 1).hkl(3)

        ' calculnormal's last argument is 0 for the "X_in_A" convention and 1 otherwise. Its
        ' result overwrites the raw indices, so ph3/pk3/pl3_secd hold a Cartesian normal from here
        ' on, while the _prem fields still hold raw indices.
        Dim la As vecteur
        If Les_figure_pole(La_fig - 1).la_phase.hexa_conv = "X_in_A" Then
            la = calculnormal(ph3_secd, pk3_secd, pl3_secd, Les_figure_pole(La_fig - 1).la_phase, 0)
        Else
            la = calculnormal(ph3_secd, pk3_secd, pl3_secd, Les_figure_pole(La_fig - 1).la_phase, 1)
        End If

        ph3_secd = la.X
        pk3_secd = la.Y
        pl3_secd = la.Z


        ' alf, bet and gam are passed at their default of zero; genere_orientation overwrites its
        ' ph, pk and pl parameters with ph3/pk3/pl3_secd before using them.
        genere_orientation(La_fig, alf, bet, gam, r1_secd, r2_secd, r3_secd)


        ' The no-solution message appears only when Premier_Point is set; Oreintation_trouvee is
        ' set to True only by a successful search.
        If Not (Oreintation_trouvee) And Premier_Point Then
            With Les_figure_pole(La_fig - 1).message
                .Texte = " No solution"
                .Position = Coord_Marque
                .Taille = Les_figure_pole(La_fig - 1).Ecriture_FontSize * 1.2
                .Couleur = Drawing.Color.Fuchsia
            End With
            Les_figure_pole(La_fig - 1).Affiche_Message = True
        End If
        ori_OK = Oreintation_trouvee
    End Sub

    ''' <summary>
    ''' Searches for a rotation that brings the first crystal normal onto the first sample direction
    ''' and the second normal onto the second. It reads the _prem and _secd fields and LesMatSyms,
    ''' and sets Oreintation_trouvee on success.
    ''' </summary>
    Private Sub genere_orientation(ByVal La_fig As Integer, ByVal ph As Single, ByVal pk As Single, ByVal pl As Single, ByVal r1 As Single, ByVal r2 As Single, ByVal r3 As Single)
        Dim i As Integer
        Dim j As Integer
        Dim iom As Integer


        Dim Ma(2, 2) As Single
        Dim Mr(2, 2) As Single
        Dim MrMa(2, 2) As Single

        Dim r1_cal As Single
        Dim r2_cal As Single
        Dim r3_cal As Single
        Dim Mrs(2, 2) As Single
        Dim MiM(2, 2) As Single

        Dim theta As Single
        Dim omega As Single
        Dim Minimum As Single
        Dim euler_opt As TripletEuler

        Dim La_Composante As New Texture_Component

        Dim l_axe_x, l_axe_y, l_axe_z As Single

        Dim MatDG(2, 2) As Single
        Dim r1_prem_loc, r2_prem_loc, r3_prem_loc As Single

        Dim La_normee As vecteur
        If Les_figure_pole(La_fig - 1).la_phase.hexa_conv = "X_in_A" Then
            La_normee = calculnormal(ph3_prem, pk3_prem, pl3_prem, Les_figure_pole(La_fig - 1).la_phase, 0)
        Else
            La_normee = calculnormal(ph3_prem, pk3_prem, pl3_prem, Les_figure_pole(La_fig - 1).la_phase, 1)
        End If

        r1_prem_loc = La_normee.X
        r2_prem_loc = La_normee.Y
        r3_prem_loc = La_normee.Z

        ph = ph3_secd
        pk = pk3_secd
        pl = pl3_secd

        ' theta is the angle between the first crystal normal and the first sample direction. The
        ' dot product is clamped to [−1, 1] so that single-precision rounding cannot push Acos out
        ' of its domain.
        theta = Math.Acos(Math.Max(-1.0, Math.Min(1.0, r1_prem_loc * r1_prem + r2_prem_loc * r2_prem + r3_prem_loc * r3_prem)))
        ' The rotation axis is the cross product of the two vectors, which is perpendicular to
        ' both.
        l_axe_x = (r2_prem_loc * r3_prem - r3_prem_loc * r2_prem)
        l_axe_y = (r3_prem_loc * r1_prem - r1_prem_loc * r3_prem)
        l_axe_z = (r1_prem_loc * r2_prem - r2_prem_loc * r1_prem)


        ' When the two vectors are parallel the cross product is zero, so an axis perpendicular to
        ' the first pole's crystal normal is used instead.
        Dim norme As Single = CSng(Math.Sqrt(l_axe_x * l_axe_x + l_axe_y * l_axe_y + l_axe_z * l_axe_z))
        ' Any axis perpendicular to the normal serves here: (1,0,0) when the normal lies along z,
        ' otherwise (−y, x, 0), whose dot product with the normal is zero.
        If norme = 0 Then
            If r1_prem_loc = 0 And r2_prem_loc = 0 Then
                l_axe_x = 1
            Else
                l_axe_x = -r2_prem_loc
                l_axe_y = r1_prem_loc
            End If
            norme = CSng(Math.Sqrt(l_axe_x * l_axe_x + l_axe_y * l_axe_y + l_axe_z * l_axe_z))
        End If
        l_axe_x = l_axe_x / norme
        l_axe_y = l_axe_y / norme
        l_axe_z = l_axe_z / norme

        ' MatDG is the rotation by theta about that axis, with the angle passed in degrees.
        MatDG = Mat_Axe_Angle(l_axe_x, l_axe_y, l_axe_z, theta * 180 / Math.PI)

        'calcul du minimum apres rotations elementaires
        Minimum = 1000
        ' The outer loop runs over symmetry matrices and the inner loop over spins by omega about
        ' the first crystal normal. With a 2° step that is 180 trial rotations per symmetry
        ' matrix.
        For isym As Integer = 0 To LesMatSyms.Rows.Count - 1
            For iom = 0 To 360 / pas_omega - 1
                omega = iom * pas_omega
                Mrs = Mat_Axe_Angle(r1_prem_loc, r2_prem_loc, r3_prem_loc, omega)
                For i = 0 To 2
                    For j = 0 To 2
                        ' MrMa is Mrs times the transpose of MatDG: element (i,j) pairs row i of
                        ' Mrs with row j of MatDG.
                        MrMa(i, j) = Mrs(i, 0) * MatDG(j, 0) + Mrs(i, 1) * MatDG(j, 1) + Mrs(i, 2) * MatDG(j, 2)
                    Next
                Next
                MiM = MULTMATtable(MrMa, LesMatSyms, isym)
                ' The second crystal normal is combined with each column of MiM, which multiplies
                ' it by MiM's transpose, to give its predicted sample direction.
                r1_cal = MiM(0, 0) * ph + MiM(1, 0) * pk + MiM(2, 0) * pl
                r2_cal = MiM(0, 1) * ph + MiM(1, 1) * pk + MiM(2, 1) * pl
                r3_cal = MiM(0, 2) * ph + MiM(1, 2) * pk + MiM(2, 2) * pl
                ' The misfit is one minus the cosine between the predicted and clicked second
                ' directions; for example, a 1° miss gives about 0.00015.
                norme = Math.Abs(r1_cal * r1 + r2_cal * r2 + r3_cal * r3 - 1)
                ' Strict less-than keeps the first of equally good candidates, and Ma stores that
                ' candidate's matrix.
                If norme < Minimum Then
                    Minimum = norme
                    For i = 0 To 2
                        For j = 0 To 2
                            Ma(i, j) = MiM(i, j)
                        Next
                    Next
                End If
            Next
        Next


        ' A match is accepted when 1 − cos α < 0.0005, meaning the best predicted direction lies
        ' within about 1.8° of the second click (acos 0.9995 ≈ 0.0316 rad).
        If Minimum < 0.0005 Then
            Oreintation_trouvee = True
            euler_opt = MatToEul(matriceGTrans(Ma))
            ' variable pour isoler les composantes experimentales seulement  
            Dim Check_Not_All_Experimental As Boolean
            'affichage des resultats : angles d'Euler
            With Les_figure_pole(La_fig - 1).message
                ' The Euler angles are converted from radians to degrees, rounded to two decimals,
                ' written one per line and drawn at the second click.
                .Texte = Math.Round(euler_opt.fi1 * 180 / Math.PI, 2).ToString & "°" & Chr(13) & Chr(10) & Math.Round(euler_opt.fi * 180 / Math.PI, 2).ToString & "°" & Chr(13) & Chr(10) & Math.Round(euler_opt.fi2 * 180 / Math.PI, 2).ToString & "°"
                .Position = Secon_Point_clique
                .Taille = Les_figure_pole(La_fig - 1).Ecriture_FontSize * 1.2
                .Couleur = Color.DodgerBlue


            End With
            Les_figure_pole(La_fig - 1).Affiche_Message = True
            ' isolation des composantes experimentales seulement  
            Check_Not_All_Experimental = True
            ' The flag stays True only when no figure has PF_Type "EXP" or "MXP", and it only
            ' chooses which dialog text is shown.
            For iipf = 1 To Les_figure_pole.Count
                If Les_figure_pole(iipf - 1).PF_Type = "EXP" Or Les_figure_pole(iipf - 1).PF_Type = "MXP" Then
                    Check_Not_All_Experimental = False
                End If
            Next iipf

            ' affichage des composantes experimentales seulement  
            If Check_Not_All_Experimental Then
                Dim Message_User As New MessageBox("Orientation (Euler angles) : " & Chr(13) & Chr(10) & Math.Round(euler_opt.fi1 * 180 / Math.PI, 2).ToString & "°" & Chr(13) & Chr(10) & Math.Round(euler_opt.fi * 180 / Math.PI, 2).ToString & "°" & Chr(13) & Chr(10) & Math.Round(euler_opt.fi2 * 180 / Math.PI, 2).ToString & "°" & Chr(13) & Chr(10) & "The orientation has been added in the components window", False, False, "succes")
                Message_User.ShowDialog()

            Else
                ' affichage de toutes les composantes 
                Dim Message_User As New MessageBox("Orientation (Euler angles) : " & Chr(13) & Chr(10) & Math.Round(euler_opt.fi1 * 180 / Math.PI, 2).ToString & "°" & Chr(13) & Chr(10) & Math.Round(euler_opt.fi * 180 / Math.PI, 2).ToString & "°" & Chr(13) & Chr(10) & Math.Round(euler_opt.fi2 * 180 / Math.PI, 2).ToString & "°", False, False, "succes")
                Message_User.ShowDialog()
            End If
            ' A new component is built for each figure so that no two figures share one object;
            ' Clear also removes the first point's fibre marker.
            For Each lafig In Les_figure_pole
                lafig.Les_Composantes.Clear()

                La_Composante = New Texture_Component
                La_Composante.Checked = True
                La_Composante.Fibre = False
                La_Composante.Miller_Fibre = False
                La_Composante.Nom = "MARQ"
                La_Composante.pas_omega = 2
                La_Composante.Couleur = Drawing.Color.Fuchsia

                La_Composante.Euler(0) = euler_opt.fi1 * 180 / Math.PI
                La_Composante.Euler(1) = euler_opt.fi * 180 / Math.PI
                La_Composante.Euler(2) = euler_opt.fi2 * 180 / Math.PI

                lafig.Les_Composantes.Add(La_Composante)
                lafig.Plot_Composantes = True
                lafig.Composantes_Taille = 8
                lafig.Affiche_Composantes_Points = True

            Next

            ' A separate red component with a 5° spread and phase 1 is appended to lo_Components
            ' whichever dialog was shown; existing entries are not removed here.
            La_Composante = New Texture_Component
            La_Composante.Checked = True
            La_Composante.Fibre = False
            La_Composante.Miller_Fibre = False
            La_Composante.Nom = "MK"
            La_Composante.pas_omega = 2
            La_Composante.Couleur = Drawing.Color.Red

            La_Composante.Euler(0) = euler_opt.fi1 * 180 / Math.PI
            La_Composante.Euler(1) = euler_opt.fi * 180 / Math.PI
            La_Composante.Euler(2) = euler_opt.fi2 * 180 / Math.PI

            La_Composante.Spread = 5
            La_Composante.Num_Phase = 1

            lo_Components.Add(La_Composante)
        End If
    End Sub

    ''' <summary>
    ''' Builds a Texturex_Fortran job from l_ODF, the sample symmetry and the Euler_Phi1, Euler_Phi,
    ''' Euler_Phi2, Poids and current_Map_Value arrays, and runs Calcul_Texture. It then writes the
    ''' resulting pole figures into Les_figure_pole and the coefficients and indices into l_ODF.
    ''' </summary>
    Public Sub Calcul_CLMN_MAPS_VB(ByVal Nom_Repertoire_Exe As String, ByVal Nom_Repertoire_Data As String)

        Dim la_figure As Pole_Figure
        Dim Texture_Avec_Fortran As New Texturex_Fortran

        With Texture_Avec_Fortran
            .From_CLM = 1
            ' Boxing_Step receives Box_Size in both branches; only the Boxing flag depends on
            ' l_ODF.Boxing.
            If Me.l_ODF.Boxing Then
                .Boxing = 1
                .Boxing_Step = l_ODF.Box_Size
            Else
                .Boxing = 0
                .Boxing_Step = l_ODF.Box_Size
            End If

            .Angular_Step = 5
            .Gauss_Phi0 = Me.l_ODF.Gauss_Phi_0
            .Isotropic_part = Me.l_ODF.Isotropic_Part
            .Lmaxp = Me.l_ODF.lmaxpp
            .lmaxi = Me.l_ODF.lmaxi

            ' Only the listed spellings of the sample symmetry map to a four-letter code. Anything
            ' else, including other capitalisations, falls back to "TRIC".
            Select Case Me.Lo_Sample.Sample_Symmetry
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


            .Code_FDP_ODF = 7
            ' The job's arrays are 1-based: ReDim to N gives indices 0..N, slot 0 stays unused,
            ' and entry j takes source element j−1. The other four source arrays must have at
            ' least as many elements as Euler_Phi1.
            Dim Taille_Tableau As Integer = Euler_Phi1.Length
            ReDim .Phi1_Phase(Taille_Tableau)
            ReDim .Phi_Phase(Taille_Tableau)
            ReDim .Phi2_Phase(Taille_Tableau)
            ReDim .POIDS(Taille_Tableau)
            ReDim .FI0(Taille_Tableau)
            For j = 1 To Taille_Tableau
                .Phi1_Phase(j) = Euler_Phi1(j - 1)
                .Phi_Phase(j) = Euler_Phi(j - 1)
                .Phi2_Phase(j) = Euler_Phi2(j - 1)
                .POIDS(j) = Poids(j - 1)
                .FI0(j) = current_Map_Value(j - 1)
            Next j
            .la_Phase = Lo_Sample.la_Phase
        End With

        ' Lance le calcul par le programme

        Dim T As Integer = Texture_Avec_Fortran.Lmaxp

        Texture_Avec_Fortran.Calcul_Texture()
        Dim ifig As Integer = 0
        For Each la_figure In Me.Les_figure_pole
            ifig += 1
            ' The grid size comes from the job's steps; for example, 5° declination and azimuth
            ' steps give 18 rings and 72 cells. ifig is 1-based to match FDPMAX, FDPMIN and vfpp.
            la_figure.Nbe_Cour = 90 / Texture_Avec_Fortran.Pas_Decli_deg
            la_figure.Nbe_Cases = 360 / Texture_Avec_Fortran.Pas_Azimuth_deg
            la_figure.Intens_Max = Texture_Avec_Fortran.FDPMAX(ifig)
            la_figure.Intens_Min = Texture_Avec_Fortran.FDPMIN(ifig)
            ReDim la_figure.khi_reg(la_figure.Nbe_Cour, la_figure.Nbe_Cases)
            ReDim la_figure.Phi_reg(la_figure.Nbe_Cour, la_figure.Nbe_Cases)
            ReDim la_figure.intensite_reg(la_figure.Nbe_Cour, la_figure.Nbe_Cases)

            For i = 1 To la_figure.Nbe_Cour
                For j = 1 To la_figure.Nbe_Cases
                    ' vfpp is indexed azimuth first, so it is transposed into intensite_reg(ring,
                    ' cell).
                    la_figure.intensite_reg(i, j) = Texture_Avec_Fortran.vfpp(j, i, ifig)
                Next j
            Next i
            For i = 1 To la_figure.Nbe_Cour
                For j = 1 To la_figure.Nbe_Cases
                    ' The grid angles are cell centres built from the figure's own PasKhi and
                    ' PasPhi; for example, PasKhi = 5 gives 2.5, 7.5, 12.5 and so on.
                    la_figure.khi_reg(i, j) = la_figure.PasKhi / 2 + (i - 1) * la_figure.PasKhi
                    la_figure.Phi_reg(i, j) = la_figure.PasPhi / 2 + (j - 1) * la_figure.PasPhi
                Next j
            Next i
            ' Marks the figure as a recalculated regular-grid map, so the EXP/MXP test in
            ' genere_orientation no longer counts it as experimental.
            la_figure.PF_Type = "REC"
            la_figure.Experimental = False
            la_figure.Regular_Grid = True
            la_figure.Norme = 1
            la_figure.la_phase = Me.Lo_Sample.la_Phase

        Next la_figure

        ' retour du calcul vers le CLMN 
        With Texture_Avec_Fortran
            ' Flattens the 46×46×47 coefficient blocks with i1 varying fastest, so Ind = (i1−1) +
            ' 46(i2−1) + 2116(i3−1). CLMN_R and CLMN_I therefore need at least 99,452 elements,
            ' the last index being 99,451.
            Dim Ind As Integer = -1
            For i3 = 1 To 47
                For i2 = 1 To 46
                    For i1 = 1 To 46
                        Ind += 1
                        l_ODF.CLMN_R(Ind) = .Coef_C(i1, i2, i3)
                        l_ODF.CLMN_I(Ind) = .Coef_CI(i1, i2, i3)
                    Next i1
                Next i2
            Next i3
            l_ODF.Texture_Index = .TIndex
            l_ODF.Fdeg_Max = .fgt_Max
            l_ODF.Fdeg_Min = .fgt_Min
            l_ODF.la_phase = Texture_Avec_Fortran.la_Phase
        End With
    End Sub

End Class
