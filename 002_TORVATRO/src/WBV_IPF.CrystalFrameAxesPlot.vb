' Plots the crystal directions of the selected phase as dots in an inverse pole figure on
' graphic_IPF, then draws the outline of the standard triangle or sector and its corner labels.
' For each sampled index, the direction from AxeDesoX/Y/Z is normalised and reduced by the phase's
' symmetry operators through Public_Functions.projection_IPF_couleur_NEW. The returned rho and
' theta are then mapped to pixels by a formula chosen by point group. The outline pass reuses dx,
' dy and facteursi set during the point pass, so dots and outline share one origin. With flagwrite
' the angles also go to the text file name_write_txt, and with flagsave the outlines and labels
' are repeated in save colours.
Imports System.Console
Imports System.IO
Imports PureHDF
Imports PureHDF.Filters
Imports System.Runtime.InteropServices
Imports System.Drawing.Imaging

Partial Public Class WBV_IPF
    Inherits System.Windows.Forms.Form


#Region "TraceIPF"
    ''' <summary>
    ''' Draws into a square whose side is hauteur minus 20 pixels, placed against the right edge of
    ''' a largeur by hauteur area; the phase comes from PROJ_NUDPhase, which counts from 1.
    ''' </summary>
    Sub traceaxefdp(ByVal largeur As Single, ByVal hauteur As Single, ByVal leminangle As Single, ByVal lemaxangle As Single)

        Dim Area_img_temp As Rectangle
        Dim rho As Single
        Dim AreaPoint As Rectangle

        Dim col_point As Color
        Dim Point_color As SolidBrush
        Dim Phtemp As Integer
        Dim dx, dy As Single
        Dim Ecrivuuu As StreamWriter

        Dim name As String = "Arial"
        Dim font_size As Integer = Convert.ToInt32(NUD_font_size.Value)
        Dim police1 As Font = New Font(name, 10, FontStyle.Regular)

        Dim marge_gauche, marge, Largeur_img As Integer
        Dim demi_largeur, gauche_img, haut_img, bas_img, Milieu_Y As Integer
        ' Phtemp holds the phase number, counted from 1, only until the loop below reuses it as a
        ' counter from 0, which is why later lookups read PROJ_NUDPhase again and subtract 1.
        Phtemp = Convert.ToInt32(PROJ_NUDPhase.Value)
        Dim flag_map_projXperp As Boolean = False
        ' Without per-pixel map colours, dots fall back to the ColorDialog1 colour even when
        ' Current Map is chosen.
        If currentmap.lescouleurdelamap Is Nothing Then flag_map_projXperp = True
        '--Definition de la taille de l'image---
        marge = 10
        ' The square is right-aligned with a 10-pixel margin and centred vertically; e.g. largeur
        ' 500 and hauteur 400 give Largeur_img 380, demi_largeur 190, gauche_img 110, haut_img 10,
        ' bas_img 390 and Milieu_Y 200, so the square spans x 110 to 490.
        Largeur_img = hauteur - 2 * marge
        demi_largeur = Largeur_img / 2
        marge_gauche = largeur - demi_largeur - marge
        Milieu_Y = hauteur / 2
        gauche_img = marge_gauche - demi_largeur
        haut_img = Milieu_Y - demi_largeur
        bas_img = haut_img + Largeur_img
        Area_img_temp.X = gauche_img
        Area_img_temp.Y = haut_img
        Area_img_temp.Width = Largeur_img
        Area_img_temp.Height = Largeur_img
        '----------------------------------------------------


        '---définition des pinceaux--------
        Dim font1 As Font = New Font(name, font_size, FontStyle.Regular)
        Dim brush1 As SolidBrush = New SolidBrush(Color.GhostWhite)
        Dim brush2 As SolidBrush = New SolidBrush(Color.Black)


        Dim ini_pointsize As Integer
        Dim lag, lar, lre As Single
        Dim latt_al_rad, latt_be_rad, latt_ga_rad As Single
        Dim lessym As String

        Dim Matsym_inv(,), Matsym_tempo(,), MatChangBase(,), MatChangBase_inv(,) As Single
        Dim LaMat1(), LaMat2(), LaMat3(), LaMat4(), LaMat5(), LaMat6(), LaMat7(), LaMat8(), LaMat9() As Double
        Dim i, j As Integer

        Dim mc As Single

        Dim x, y, z As Single

        Dim iterx_nb, itery_nb As Integer
        Dim facteursi As Single
        Dim Matnorm() As Single
        Dim taille_angle_char As Single
        Dim rhotrans As Single
        Dim maxpointity As Int32
        Dim pointnb As Double

        Dim label_ipf As String
        Dim abss As Single
        Dim pointx, pointy As Single

        Dim label_caisse, labelphi1, labelphi2 As String
        Dim pointy_fin As Single
        Dim theta1, phi1, lemeilleur, lepire As Single
        Dim coeffy As Single
        Dim theta, rcubic As Single

        ' A phase of 0 plots no points and no outline.
        If Phtemp <> 0 Then

            x = 0.0
            y = 0.0
            z = 1.0

            ini_pointsize = Convert.ToInt32(NUD_pointsize.Value)

            Dim paralXo(,) As Single

            ReDim Matsym_tempo(2, 2), Matsym_inv(2, 2), MatChangBase(2, 2), MatChangBase_inv(2, 2)

            ' Angles are converted from degrees to radians; the index is the selector value minus
            ' 1.
            lag = lo_EBSD.les_phases(Phtemp - 1).latt_a
            lar = lo_EBSD.les_phases(Phtemp - 1).Latt_b
            lre = lo_EBSD.les_phases(Phtemp - 1).latt_c
            latt_al_rad = lo_EBSD.les_phases(Phtemp - 1).latt_al * Math.PI / 180
            latt_be_rad = lo_EBSD.les_phases(Phtemp - 1).latt_be * Math.PI / 180
            latt_ga_rad = lo_EBSD.les_phases(Phtemp - 1).latt_ga * Math.PI / 180
            lessym = lo_EBSD.LesSyms(Phtemp - 1)

            ReDim paralXo(lo_EBSD.NbpixX - 1, lo_EBSD.NbpixY - 1)
            ReDim Matnorm(lo_EBSD.nbpix - 1)

            Dim MAtsym1(,), MAtsym2(,) As Double
            Dim MAtsym3(,), MAtsym4(,), MAtsym5(,), MAtsym6(,), MAtsym7(,), MAtsym8(,), MAtsym9(,) As Double

            ' One array per element of a 3x3 symmetry matrix, with rows 0 to 48 for operators and
            ' one column per phase, so a phase's symmetry table may have at most 49 rows.
            ReDim MAtsym1(48, lo_EBSD.Nbphase - 1), MAtsym2(48, lo_EBSD.Nbphase - 1), MAtsym3(48, lo_EBSD.Nbphase - 1), MAtsym4(48, lo_EBSD.Nbphase - 1), MAtsym5(48, lo_EBSD.Nbphase - 1), MAtsym6(48, lo_EBSD.Nbphase - 1), MAtsym7(48, lo_EBSD.Nbphase - 1), MAtsym8(48, lo_EBSD.Nbphase - 1), MAtsym9(48, lo_EBSD.Nbphase - 1)

            ' Fills the columns of every phase, not only the selected one. Column k of each
            ' LesMatSyms row goes into MAtsym(k+1), so one row is one operator flattened into nine
            ' numbers. This loop leaves Phtemp equal to Nbphase.
            For Phtemp = 0 To lo_EBSD.Nbphase - 1

                For i = 0 To lo_EBSD.LesMatSyms(Phtemp).Rows.Count - 1
                    MAtsym1(i, Phtemp) = lo_EBSD.LesMatSyms(Phtemp).Rows(i).Item(0)
                    MAtsym2(i, Phtemp) = lo_EBSD.LesMatSyms(Phtemp).Rows(i).Item(1)
                    MAtsym3(i, Phtemp) = lo_EBSD.LesMatSyms(Phtemp).Rows(i).Item(2)
                    MAtsym4(i, Phtemp) = lo_EBSD.LesMatSyms(Phtemp).Rows(i).Item(3)
                    MAtsym5(i, Phtemp) = lo_EBSD.LesMatSyms(Phtemp).Rows(i).Item(4)
                    MAtsym6(i, Phtemp) = lo_EBSD.LesMatSyms(Phtemp).Rows(i).Item(5)
                    MAtsym7(i, Phtemp) = lo_EBSD.LesMatSyms(Phtemp).Rows(i).Item(6)
                    MAtsym8(i, Phtemp) = lo_EBSD.LesMatSyms(Phtemp).Rows(i).Item(7)
                    MAtsym9(i, Phtemp) = lo_EBSD.LesMatSyms(Phtemp).Rows(i).Item(8)
                Next
            Next

            ' Per-point working copies for the selected phase; indices 0 to 24 take at most 25
            ' symmetry rows.
            ReDim LaMat1(24), LaMat2(24), LaMat3(24), LaMat4(24), LaMat5(24), LaMat6(24), LaMat7(24), LaMat8(24), LaMat9(24)

            dx = 0
            dy = 0

            ' Sets the origin offsets dx and dy and the cubic radius factor facteursi before the
            ' point loop. Groups with empty cases keep dx and dy at 0 and facteursi at 0, and the
            ' outline code further down reuses these values.
            Select Case lo_EBSD.les_phases(Convert.ToInt32(PROJ_NUDPhase.Value - 1)).Groupe_Ponc2
                Case "1"
                Case "m"
                Case "-1"
                Case "2"
                Case "2/m"
                Case "222"
                Case "mm2"
                Case "mmm"
                Case "4"
                Case "-4"
                Case "4/m"
                Case "422"
                Case "4mm"
                Case "-42m"
                Case "4/mmm"
                Case "3"
                Case "-6"
                Case "-3"
                Case "6"
                Case "6/m"
                Case "32"
                Case "3m"
                Case "-6m2"
                Case "-3m", "622", "6mm", "6/mmm"

                    ' Shifts the sector left by a twentieth of the side and down by a fifth; e.g.
                    ' a side of 380 gives dx -19 and dy 76.
                    dx = -Largeur_img / 20
                    dy = Largeur_img / 5

                Case "23", "m3"

                    dx = Largeur_img / 12
                    dy = Largeur_img / 12

                    ' Cubic radii shrink to 0.8 for 23 and m3, whose outline below extends from
                    ' the horizontal edge up to a vertical one.
                    facteursi = 0.8

                Case "432", "-43m", "m3m"

                    dx = Largeur_img / 12
                    dy = Largeur_img / 12

                    facteursi = 1

            End Select


            ' The writer is created only when flagwrite is set; every later write and the final
            ' Close test the same flag.
            If flagwrite = True Then
                Ecrivuuu = New StreamWriter(name_write_txt)
                Ecrivuuu.WriteLine("Phi(angle from 100)  Khi(Angle from 001) in degres")
            End If


            ' Points are indexed 0 to lttheta.Length minus 2, and the AxeDeso arrays and
            ' couleurs_phase are read at the same index.
            maxpointity = (lttheta.Length - 2)

            ' The sampling stride is the square root of the one-in-N setting, at least 1, so N 16
            ' steps by 4 and N 1 or below visits every index; fractional strides such as 1.414 for
            ' N 2 are kept in the Double counter.
            Dim pas_indice As Double = Math.Max(1.0, Math.Sqrt(Convert.ToDouble(NUD_oneover.Value)))

            For pointnb = 0 To maxpointity Step pas_indice

                ' Column and row of the index in a grid NbpixX wide; e.g. NbpixX 100 and index 250
                ' give column 50 and row Int(2.5) = 2.
                iterx_nb = Int(pointnb Mod lo_EBSD.NbpixX)

                itery_nb = Int(pointnb / lo_EBSD.NbpixX)

                x = AxeDesoX(pointnb)
                y = AxeDesoY(pointnb)
                z = AxeDesoZ(pointnb)

                mc = Math.Sqrt(x * x + y * y + z * z)

                ' Zero-length axes are not plotted and only write a 0.00 0.00 line to the export
                ' file.
                If mc <> 0 Then
                    x = x / mc
                    y = y / mc
                    z = z / mc

                    ' Recopies the selected phase's operators into LaMat1 to LaMat9 for every
                    ' point, and the row count passed next limits the projection to those rows.
                    For j = 0 To lo_EBSD.LesMatSyms(Convert.ToInt32(PROJ_NUDPhase.Value - 1)).Rows.Count - 1
                        LaMat1(j) = MAtsym1(j, Convert.ToInt32(PROJ_NUDPhase.Value - 1))
                        LaMat2(j) = MAtsym2(j, Convert.ToInt32(PROJ_NUDPhase.Value - 1))
                        LaMat3(j) = MAtsym3(j, Convert.ToInt32(PROJ_NUDPhase.Value - 1))
                        LaMat4(j) = MAtsym4(j, Convert.ToInt32(PROJ_NUDPhase.Value - 1))
                        LaMat5(j) = MAtsym5(j, Convert.ToInt32(PROJ_NUDPhase.Value - 1))
                        LaMat6(j) = MAtsym6(j, Convert.ToInt32(PROJ_NUDPhase.Value - 1))
                        LaMat7(j) = MAtsym7(j, Convert.ToInt32(PROJ_NUDPhase.Value - 1))
                        LaMat8(j) = MAtsym8(j, Convert.ToInt32(PROJ_NUDPhase.Value - 1))
                        LaMat9(j) = MAtsym9(j, Convert.ToInt32(PROJ_NUDPhase.Value - 1))
                    Next

                    ' Takes the unit direction, the phase and its operators, and returns theta,
                    ' the angle around the projection axis, and rho, the radial distance that the
                    ' cases below scale by the square side.
                    Dim Res_IPF As Public_Functions.IPF_couleur_rhotheta = Public_Functions.projection_IPF_couleur_NEW(x, y, z, lo_EBSD.les_phases(Convert.ToInt32(PROJ_NUDPhase.Value - 1)), LaMat1, LaMat2, LaMat3, LaMat4, LaMat5, LaMat6, LaMat7, LaMat8, LaMat9, lo_EBSD.LesMatSyms(Convert.ToInt32(PROJ_NUDPhase.Value - 1)).Rows.Count)
                    theta = Res_IPF.theta
                    rho = Res_IPF.rho

                    'Téta est l'angle autour de l'axe de projection dans l'IPF

                    rhotrans = Math.Atan(1 / Math.Sqrt(1 + demi_largeur * demi_largeur))

                    ' abss is tan(45° minus rhotrans/2) times the side, close to the full side;
                    ' e.g. demi_largeur 190 gives rhotrans about 0.00526 rad and abss about 378
                    ' for a side of 380. It sets the vertical origin of the tetragonal and
                    ' hexagonal wedges.
                    abss = Math.Tan((Math.PI / 4) - (rhotrans / 2)) * Largeur_img

                    ' Second export column, atan(rho(|z|+1)/|z|) written in degrees after theta;
                    ' when z is 0 and rho is positive the quotient is infinite and the angle comes
                    ' out as 90°.
                    pointy_fin = Math.Atan(rho * (Math.Abs(z) + 1) / Math.Abs(z))

                    If flagwrite = True Then Ecrivuuu.WriteLine(Math.Round(theta * 180 / Math.PI, 2).ToString & " " & Math.Round(pointy_fin * 180 / Math.PI, 2).ToString)


                    label_ipf = lo_EBSD.les_phases(Convert.ToInt32(PROJ_NUDPhase.Value - 1)).Groupe_Ponc2
                    ' Maps (rho, theta) to pixels, subtracting for y because screen y grows
                    ' downward. Low-symmetry groups centre the plot in the square with a radius of
                    ' half the side. The others put the origin at the wedge corner and scale rho
                    ' by the full side, or by twice the side for cubic groups.
                    Select Case label_ipf
                        Case "1", "m"
                            ' E.g. side 380, gauche_img 110 and haut_img 10: rho 1 and theta 0
                            ' give (490, 200), the right edge at mid-height, and rho 0 gives the
                            ' centre (300, 200).
                            pointx = gauche_img + rho * Math.Cos(theta) * Largeur_img / 2 + Largeur_img / 2
                            pointy = haut_img - rho * Math.Sin(theta) * Largeur_img / 2 + Largeur_img / 2
                        Case "-1", "2", "2/m"
                            pointx = gauche_img + rho * Math.Cos(theta) * Largeur_img / 2 + Largeur_img / 2
                            pointy = haut_img - rho * Math.Sin(theta) * Largeur_img / 2 + Largeur_img / 2
                        Case "222", "mm2", "mmm"
                            ' The origin is the bottom-left corner (gauche_img, bas_img), so the
                            ' quarter-circle wedge rises up and to the right.
                            pointx = gauche_img + rho * Math.Cos(theta) * Largeur_img
                            pointy = haut_img - rho * Math.Sin(theta) * Largeur_img + Largeur_img
                        Case "4", "-4", "4/m"
                            pointx = gauche_img + rho * Math.Cos(theta) * Largeur_img
                            pointy = haut_img - rho * Math.Sin(theta) * Largeur_img + Largeur_img
                        Case "422", "4mm", "-42m", "4/mmm"
                            pointx = gauche_img + rho * Math.Cos(theta) * Largeur_img
                            ' The origin's y is haut_img plus abss·sin 45°, about 267 pixels below
                            ' the top for abss 378, matching the centre of the 45° pie drawn
                            ' later.
                            pointy = bas_img + abss * Math.Sin(Math.PI / 4) - rho * Math.Sin(theta) * Largeur_img - Largeur_img
                        Case "3", "-6"
                            pointx = gauche_img + rho * Math.Cos(theta) * Largeur_img / 2 + Largeur_img / 2
                            pointy = haut_img - rho * Math.Sin(theta) * Largeur_img / 2 + Largeur_img / 2
                        Case "-3", "6", "6/m"
                            pointx = gauche_img + rho * Math.Cos(theta) * Largeur_img
                            ' Same construction with sin 60°, about 327 pixels below haut_img for
                            ' abss 378.
                            pointy = bas_img + abss * Math.Sin(Math.PI / 3) - rho * Math.Sin(theta) * Largeur_img - Largeur_img
                        Case "32", "3m", "-6m2"
                            pointx = gauche_img + rho * Math.Cos(theta) * Largeur_img
                            pointy = bas_img + abss * Math.Sin(Math.PI / 3) - rho * Math.Sin(theta) * Largeur_img - Largeur_img
                        Case "-3m", "622", "6mm", "6/mmm"
                            dx = -Largeur_img / 20
                            dy = Largeur_img / 5
                            ' The origin is (gauche_img + dx, haut_img + side/2 + dy); for a side
                            ' of 380 that is 19 pixels left of the square and 266 below its top.
                            pointx = gauche_img + rho * Math.Cos(theta) * Largeur_img + dx
                            pointy = haut_img + Largeur_img / 2 - rho * Math.Sin(theta) * Largeur_img + dy
                        Case "23", "m3"
                            dx = Largeur_img / 12
                            dy = Largeur_img / 12

                            facteursi = 0.8
                            ' Cubic dots share the origin (gauche_img + dx, Milieu_Y +
                            ' demi_largeur/2 + dy) with the outline and scale rho by twice the
                            ' side; the 0.8 here matches the factor used in the outline radius.
                            rho = rho * facteursi
                            pointx = gauche_img + rho * Math.Cos(theta) * Largeur_img * 2 + dx
                            pointy = Milieu_Y + (demi_largeur / 2 - rho * Math.Sin(theta) * Largeur_img * 2) + dy
                        Case "432", "-43m", "m3m"
                            dx = Largeur_img / 12
                            dy = Largeur_img / 12

                            facteursi = 1
                            pointx = gauche_img + rho * Math.Cos(theta) * Largeur_img * 2 + dx
                            pointy = Milieu_Y + demi_largeur / 2 - rho * Math.Sin(theta) * Largeur_img * 2 + dy
                    End Select

                    ' A point at exactly (0, 0) is not drawn; this also covers the first point of
                    ' a group that no case matched, while pointx and pointy still hold their
                    ' initial zero.
                    If Not (pointx = 0 And pointy = 0) Then

                        ' For aiguillageaxe values other than WBV, col_point keeps the previous
                        ' point's colour, starting as an empty Color.
                        Select Case aiguillageaxe
                            Case "WBV"

                                If ComboBoxColoringProj.SelectedItem = "Current Map" And flag_map_projXperp = False Then

                                    col_point = Color.DodgerBlue
                                    ' The map pixel's colour at the same index replaces the
                                    ' DodgerBlue set just before.
                                    col_point = couleurs_phase(pointnb)

                                Else
                                    col_point = ColorDialog1.Color
                                End If

                        End Select


                        Point_color = New SolidBrush(col_point)

                        If IsNumeric(pointx) = False Or Single.IsInfinity(pointx) = True Or Single.IsNaN(pointx) = True Then lag = lag


                        ' The dot's box is centred on the point; Int floors the corner, and Abs
                        ' then folds any negative corner back to a positive coordinate.
                        AreaPoint.X = System.Math.Abs(Int(pointx - (NUD_pointsize.Value / 2)))
                        AreaPoint.Y = System.Math.Abs(Int(pointy - (NUD_pointsize.Value / 2)))
                        AreaPoint.Width = Convert.ToInt32(NUD_pointsize.Value)
                        AreaPoint.Height = Convert.ToInt32(NUD_pointsize.Value)

                        ' The ellipse is filled twice with the same brush, which is then released;
                        ' each point gets a new brush.
                        graphic_IPF.FillEllipse(Point_color, AreaPoint)
                        graphic_IPF.FillEllipse(Point_color, AreaPoint)
                        Point_color.Dispose()

                    End If
                Else
                    ' Keeps one export line per sampled index, even for zero-length axes.
                    If flagwrite = True Then Ecrivuuu.WriteLine("0.00 0.00")
                End If

            Next

        End If 'Fin si Ph<>0

        ' The writer exists only if the phase was non-zero and flagwrite was set; it is closed
        ' before the early exit below so the file is flushed.
        If flagwrite = True And Ecrivuuu IsNot Nothing Then Ecrivuuu.Close()
        ' Phase 0 draws no outline, so nothing after this line runs for it.
        If Convert.ToInt32(PROJ_NUDPhase.Value) = 0 Then Exit Sub

        Dim ech_string As String = Math.Round(leminangle, 1).ToString & "° - " & Math.Round(lemaxangle, 1).ToString & "°"


        '-----------------------------------------------------------------------------------------------------
        '------------------------------------------Draw Ipf Project_axe-----------------------------------------
        '-----------------------------------------------------------------------------------------------------

        marge = 10 ' la marge, largeur et hauteur et milieu sont redéfinis ici car le HCP dessine aussi des fan
        Largeur_img = hauteur - 2 * marge
        demi_largeur = Largeur_img / 2
        marge_gauche = largeur - demi_largeur - marge
        Milieu_Y = hauteur / 2
        gauche_img = marge_gauche - demi_largeur
        haut_img = Milieu_Y - demi_largeur
        bas_img = haut_img + Largeur_img
        Area_img_temp.X = gauche_img
        Area_img_temp.Y = haut_img
        Area_img_temp.Width = Largeur_img
        Area_img_temp.Height = Largeur_img

        ' lemeilleur is the wedge angle in degrees, and lepire picks the radius below: 180 gives a
        ' circle of half the side centred in the square, smaller values a radius of the full side
        ' around the wedge corner. label_caisse names the corner or centre, labelphi1 the end of
        ' the horizontal edge and labelphi2 the end of the other edge.
        Select Case lo_EBSD.les_phases(Convert.ToInt32(PROJ_NUDPhase.Value - 1)).Groupe_Ponc2
            Case "1", "m"

                lemeilleur = 360
                lepire = 180

                label_caisse = "001"
                labelphi1 = "100"
                labelphi2 = "010"
            Case "-1", "2", "2/m"

                lemeilleur = 180
                lepire = 180

                label_caisse = "001"
                labelphi1 = "100"
                labelphi2 = "010"
            Case "222", "mm2", "mmm"
                lemeilleur = 90
                lepire = 90

                label_caisse = "001"
                labelphi1 = "100"
                labelphi2 = "010"
            Case "4", "-4", "4/m"
                lemeilleur = 90
                lepire = 90

                label_caisse = "001"
                labelphi1 = "100"
                labelphi2 = "010"
            Case "422", "4mm", "-42m", "4/mmm"

                lemeilleur = 45
                lepire = 45

                label_caisse = "001"
                labelphi1 = "100"
                labelphi2 = "110"
            Case "3", "-6"

                lemeilleur = 180
                lepire = 180

                label_caisse = "001"
                labelphi1 = "100"
                labelphi2 = "110"
            Case "-3", "6", "6/m"
                lemeilleur = 60
                lepire = 60

                label_caisse = "001"
                labelphi1 = "100"
                labelphi2 = "110"
            Case "32", "3m", "-6m2"

                lemeilleur = 60
                lepire = 60

                label_caisse = "001"
                labelphi1 = "100"
                labelphi2 = "110"

            Case "-3m", "622", "6mm", "6/mmm"
                lemeilleur = 30
                lepire = 30

                label_caisse = "00.1"
                ' RB_x_in_a swaps which hexagonal direction labels the horizontal edge.
                If EBSD_Interface.RB_x_in_a.Checked = True Then
                    labelphi2 = "10.0"
                    labelphi1 = "2-1.0"
                Else
                    labelphi1 = "10.0"
                    labelphi2 = "2-1.0"
                End If

            Case "23", "m3"

                lemeilleur = 45
                lepire = 45

                label_caisse = "001"
                labelphi1 = "101"
                labelphi2 = "111"
            Case "432", "-43m", "m3m"
                lemeilleur = 45
                lepire = 45

                label_caisse = "001"
                labelphi1 = "101"
                labelphi2 = "111"
        End Select

        '---------------------------segments d'ipf---------

        Dim polygon(100) As Point
        Dim p As New Pen(Color.Black, 2)
        Dim pwhite As New Pen(Color.GhostWhite, 1)
        Dim penscale As New SolidBrush(Color.White)


        'dessine les secteurs dans toutes les phases cubiques
        If lo_EBSD.les_phases(Convert.ToInt32(PROJ_NUDPhase.Value - 1)).SystemCrist = "Cubic" Then


            ' Traces the curved edge of the cubic triangle in 101 steps with z from 0 to 1. phi1
            ' equals atan(z), running from 0° to 45°, and the radius is tan(45° minus theta1/2)
            ' times twice the side times facteursi.
            For indice As Integer = 0 To 100
                z = indice / 100
                ' E.g. side 380 and facteursi 1: z 0 gives theta1 45° and radius tan 22.5° × 760 ≈
                ' 315 on the horizontal; z 1 gives theta1 ≈ 35.26° and radius tan 27.37° × 760 ≈
                ' 393 at 45°.
                theta1 = Math.Atan(1.0 / Math.Sqrt(1 + z * z))
                rcubic = Math.Tan((Math.PI / 4) - (theta1 / 2)) * Largeur_img * 2 * facteursi

                phi1 = Math.Acos(1.0 / Math.Sqrt(1 + (z * z)))

                polygon(indice).X = gauche_img + (rcubic * Math.Cos(phi1)) + dx

                polygon(indice).Y = (Milieu_Y - (rcubic * Math.Sin(phi1))) + demi_largeur / 2 + dy

            Next

            ' The thin GhostWhite outline is always drawn; the 2-pixel black copies that follow
            ' are added only when flagsave is set.
            graphic_IPF.DrawLines(pwhite, polygon)

            ' The straight edge from the corner to the end of the curve is drawn only when
            ' facteursi is 1, the 432 family; 23 and m3 close their outline with a mirrored curve
            ' further down.
            If facteursi > 0.999999 Then
                graphic_IPF.DrawLine(pwhite, New Point(CInt(gauche_img + dx), CInt(Milieu_Y + demi_largeur / 2 + dy)), New Point(polygon(100).X, polygon(100).Y))

            End If

            ' Horizontal edge from the corner to the x of the curve's first point, at the corner's
            ' height.
            graphic_IPF.DrawLine(pwhite, New Point(CInt(gauche_img + dx), CInt(Milieu_Y + demi_largeur / 2 + dy)), New Point(polygon(0).X, CInt(Milieu_Y + demi_largeur / 2 + dy)))


            If flagsave = True Then


                graphic_IPF.DrawLines(p, polygon)

            End If

            If flagsave = True And facteursi > 0.999999 Then
                graphic_IPF.DrawLine(p, New Point(CInt(gauche_img + dx), CInt(Milieu_Y + demi_largeur / 2 + dy)), New Point(polygon(100).X, polygon(100).Y))

            End If


            If flagsave = True Then

                graphic_IPF.DrawLine(p, New Point(CInt(gauche_img + dx), CInt(Milieu_Y + demi_largeur / 2 + dy)), New Point(polygon(0).X, CInt(Milieu_Y + demi_largeur / 2 + dy)))

            End If
            ' Labels are white on screen; when saving they take the colour of btn_color_label.
            If flagsave = True Then penscale.Color = btn_color_label.BackColor

            ' The corner label sits 10 pixels left of and below the corner, the second label below
            ' the curve's start and the third up and to the right of its end.
            graphic_IPF.DrawString(label_caisse, New Font(Me.Font.FontFamily, font_size, FontStyle.Bold), penscale, New PointF(gauche_img + dx - 10, Milieu_Y + demi_largeur / 2 + dy + 10))
            graphic_IPF.DrawString(labelphi1, New Font(Me.Font.FontFamily, font_size, FontStyle.Bold), penscale, New PointF(polygon(0).X, Milieu_Y + demi_largeur / 2 + dy + 10))
            graphic_IPF.DrawString(labelphi2, New Font(Me.Font.FontFamily, font_size, FontStyle.Bold), penscale, New PointF(polygon(100).X + 10, polygon(100).Y - 10))


            ' For 23 and m3 a second curve mirrors the first about 45°: phi1 becomes 90° minus
            ' atan(z), so it runs from 90° down to 45° and meets the first curve at its end.
            If lo_EBSD.les_phases(Convert.ToInt32(PROJ_NUDPhase.Value - 1)).Groupe_Ponc2 = "23" Or lo_EBSD.les_phases(Convert.ToInt32(PROJ_NUDPhase.Value - 1)).Groupe_Ponc2 = "m3" Then

                For indice As Integer = 0 To 100
                    z = indice / 100
                    theta1 = Math.Atan(1 / Math.Sqrt(1 + z * z))
                    rcubic = Math.Tan((Math.PI / 4) - (theta1 / 2)) * Largeur_img * 2 * facteursi

                    phi1 = (Math.PI / 2) - Math.Acos(1 / (Math.Sqrt(1 + (z * z))))
                    polygon(indice).X = gauche_img + rcubic * Math.Cos(phi1) + dx
                    polygon(indice).Y = (Milieu_Y - rcubic * Math.Sin(phi1)) + demi_largeur / 2 + dy

                Next


                graphic_IPF.DrawLines(pwhite, polygon) ' segment triangle

                ' Closes the outline with a straight edge from the corner to the mirrored curve's
                ' start, which lies directly above the corner.
                graphic_IPF.DrawLine(pwhite, New Point(CInt(gauche_img + dx), CInt(Milieu_Y + demi_largeur / 2 + dy)), New Point(polygon(0).X, polygon(0).Y)) ' segment hypothenuse


                If flagsave = True Then

                    graphic_IPF.DrawLines(p, polygon)
                End If


                If flagsave = True Then 'dessin dans le fichier image sauvegardé

                    graphic_IPF.DrawLine(p, New Point(CInt(gauche_img + dx), CInt(Milieu_Y + demi_largeur / 2 + dy)), New Point(polygon(0).X, polygon(0).Y))
                End If


                ' Repeats the three labels, black when saving, with positions taken from the
                ' mirrored polygon, so the second label now lands beside the corner label.
                If flagsave = True Then penscale.Color = Color.Black
                graphic_IPF.DrawString(label_caisse, New Font(Me.Font.FontFamily, font_size, FontStyle.Bold), penscale, New PointF(gauche_img + dx - 10, Milieu_Y + demi_largeur / 2 + dy + 10))
                graphic_IPF.DrawString(labelphi1, New Font(Me.Font.FontFamily, font_size, FontStyle.Bold), penscale, New PointF(polygon(0).X, Milieu_Y + demi_largeur / 2 + dy + 10))
                graphic_IPF.DrawString(labelphi2, New Font(Me.Font.FontFamily, font_size, FontStyle.Bold), penscale, New PointF(polygon(100).X + 10, polygon(100).Y - 10))

            End If

            'dessine les secteurs dans la symétrie trigonale à 120°
        ElseIf lo_EBSD.les_phases(Convert.ToInt32(PROJ_NUDPhase.Value - 1)).Groupe_Ponc2 = "3" Or lo_EBSD.les_phases(Convert.ToInt32(PROJ_NUDPhase.Value - 1)).Groupe_Ponc2 = "-6" Then
            ' theta1 and rcubic repeat the rhotrans and abss calculation, so rcubic is close to
            ' the full side, e.g. 378 for a side of 380.
            theta1 = Math.Atan(1.0 / Math.Sqrt(1 + demi_largeur * demi_largeur))

            rcubic = Math.Tan((Math.PI / 4) - (theta1 / 2)) * Largeur_img

            ' With lepire 180, Int(lepire/180) is 1, so the rectangle is the square itself, offset
            ' by dx and dy, and the sin 180° term is close to zero.
            Area_img_temp.X = gauche_img - (Largeur_img * (1 - Int(lepire / 180))) + dx
            Area_img_temp.Y = haut_img + rcubic * Math.Sin(lemeilleur * Math.PI / 180) - (Largeur_img * (1 - Int(lepire / 180))) + dy


            Area_img_temp.Width = Largeur_img * (2 - Int(lepire / 180))
            Area_img_temp.Height = Largeur_img * (2 - Int(lepire / 180))

            ' GDI+ measures pie angles clockwise from the positive x axis, so a start of 240° and
            ' a sweep of 120° outline the upper 120° sector ending on the rightward horizontal
            ' radius.
            graphic_IPF.DrawPie(pwhite, Area_img_temp, 240, 120)
            If flagsave = True Then graphic_IPF.DrawPie(p, Area_img_temp, 240, 120)
            'dessine les secteurs dans toutes les autres symétries
        Else
            theta1 = Math.Atan(1.0 / Math.Sqrt(1 + demi_largeur * demi_largeur))
            rcubic = Math.Tan((Math.PI / 4) - (theta1 / 2)) * Largeur_img

            ' For lepire below 180, Int(lepire/180) is 0, giving a rectangle of twice the side
            ' centred at (gauche_img + dx, haut_img + rcubic·sin(lemeilleur) + dy), the same
            ' origin as the dots; e.g. lemeilleur 90 centres it near bas_img.
            Area_img_temp.X = gauche_img - (Largeur_img * (1 - Int(lepire / 180))) + dx
            Area_img_temp.Y = haut_img + rcubic * Math.Sin(lemeilleur * Math.PI / 180) - (Largeur_img * (1 - Int(lepire / 180))) + dy


            Area_img_temp.Width = Largeur_img * (2 - Int(lepire / 180))
            Area_img_temp.Height = Largeur_img * (2 - Int(lepire / 180))

            ' Starting at 360 − lemeilleur and sweeping lemeilleur draws the wedge from lemeilleur
            ' degrees above the horizontal down to the rightward radius; lemeilleur 360 gives a
            ' full circle.
            graphic_IPF.DrawPie(pwhite, Area_img_temp, 360 - lemeilleur, lemeilleur)
            If flagsave = True Then graphic_IPF.DrawPie(p, Area_img_temp, 360 - lemeilleur, lemeilleur)

            'dessine la légende
            taille_angle_char = (Area_img_temp.Width / 2) * Math.Sin(lemeilleur * Math.PI / 180)
            ' taille_angle_char and coeffy put labelphi2 at the end of the slanted radius; for a
            ' radius equal to the side, e.g. 380 at 45°, it lands about 269 pixels right of and
            ' above the centre, then is raised by 1.5 text heights.
            coeffy = Largeur_img - (Area_img_temp.Width / 2) * Math.Cos(lemeilleur * Math.PI / 180)
            Dim taille As SizeF

            taille = graphic_IPF.MeasureString(labelphi2, New Font(Me.Font.FontFamily, font_size, FontStyle.Bold))

            If flagsave = True Then penscale.Color = Color.Black

            ' label_caisse goes 10 pixels below the pie's centre and labelphi1 at the right end of
            ' its horizontal diameter; labels are black when saving and otherwise stay white.
            graphic_IPF.DrawString(label_caisse, New Font(Me.Font.FontFamily, font_size, FontStyle.Bold), penscale, New PointF(CSng(Area_img_temp.X + (Area_img_temp.Width / 2)), CSng(Area_img_temp.Y + (Area_img_temp.Height / 2) + 10)))
            graphic_IPF.DrawString(labelphi1, New Font(Me.Font.FontFamily, font_size, FontStyle.Bold), penscale, New PointF(CSng(Area_img_temp.X + Area_img_temp.Width), CSng(Area_img_temp.Y + (Area_img_temp.Height / 2) + 10)))
            graphic_IPF.DrawString(labelphi2, New Font(Me.Font.FontFamily, font_size, FontStyle.Bold), penscale, New PointF(CSng((Area_img_temp.X + Area_img_temp.Width) - (coeffy)), CSng(Area_img_temp.Y + (Area_img_temp.Height / 2) - (taille_angle_char) - (1.5 * taille.Height))))

        End If

    End Sub

#End Region

End Class 'Fin WBV_IPF
