' Smooths the orientation map held in lo_EBSD in place with a Kuwahara-style filter. For each
' indexed interior pixel it examines the four 3x3 windows that have that pixel at one corner. In
' each window, neighbours within the misorientation tolerance of the centre act as references, and
' the misorientations from each reference to the cells after it are summed, counted and their
' quaternions kept. The window with the lowest mean misorientation wins, and its quaternions are
' averaged into new Euler angles for the pixel. Pixels are overwritten as the scan goes, so
' windows of later pixels read values that have already been filtered.
Imports Accord.Imaging
Imports Accord.Imaging.Filters
Imports Accord.Math
Imports Accord
Imports System.Windows.Forms
Partial Public Class EBSD_Interface
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Reads Phase, Phi1, Phi0, Phi2 and LesMatSyms from lo_EBSD and writes only Phi1, Phi0 and
    ''' Phi2; the outermost two-pixel band and pixels of phase 0 are never changed.
    ''' </summary>
    Private Sub kuwahara_filtre()

        'filtre raffinant
        Dim Euls1(8) As Single
        ' Each EULER1D result fills nine Single values, indices 0 to 8: Euls1 for the centre,
        ' Euls2 for the reference cell and Euls3 for the compared cell.
        Dim Euls2(8) As Single
        Dim Euls3(8) As Single

        ' A window has 9 cells and reference x runs 0..7 against z = x+1..8, so at most 8+7+...+1
        ' = 36 pairs are computed, which is exactly indices 0 to 35.
        Dim deso_tempo(35) As Single 'on considère au maximum une fenetre de 3 pixels
        Dim indexdeso_tempo As Integer = -1

        Dim f As Integer
        Dim g As Integer

        ' Slot i of deso_moy and Nb_desomoy belongs to window i+1, which is also the value Choix
        ' takes when that window wins.
        Dim deso_moy(3) As Single 'on considère au maximum une fenetre de 3 pixels
        Dim Nb_desomoy(3) As Integer 'on considère au maximum une fenetre de 3 pixels

        Dim deso_centralmoy As Single
        Dim Choix As Integer

        ' One quaternion is stored per accepted pair, not per distinct cell, so the same cell can
        ' appear several times; 36 entries cover the worst case.
        Dim qua1(35) As Weldetec
        Dim qua2(35) As Weldetec
        Dim qua3(35) As Weldetec
        Dim qua4(35) As Weldetec

        ' Each of the 49 slots holds one row of the phase's symmetry table, spread over nine
        ' arrays by column; a phase whose table has more than 49 rows would not fit.
        Dim SystemI(48) As Double
        Dim SystemJ(48) As Double
        Dim SystemK(48) As Double
        Dim SystemL(48) As Double
        Dim SystemM(48) As Double
        Dim SystemN(48) As Double
        Dim SystemO(48) As Double
        Dim SystemP(48) As Double
        Dim SystemQ(48) As Double


        Dim Nbreflections As Integer


        ' The spinner value is taken as degrees and converted to radians, e.g. 5 gives 5 x pi /
        ' 180 = 0.0873, before being compared with each .deso value.
        Dim Deso_tol As Single = CSng(NUD_maxanglefiltre.Value * System.Math.PI / 180)


        ' debut_PGB opens the display here, active_PGB advances it once per column, and fin_PGB
        ' closes it after the scan.
        Public_Functions.debut_PGB("Applying Filtre")

        ' Bounds keep every window inside the map: with NbpixX = 10, x2 runs 2..7, so x2-2 reaches
        ' 0 and x2+2 reaches 9.
        For x2 = 2 To lo_EBSD.NbpixX - 3
            active_PGB(x2, lo_EBSD.NbpixX)
            For y2 = 2 To lo_EBSD.NbpixY - 3
                ' The starting value is replaced before any comparison, either by window 1's mean
                ' or by 1000.
                deso_centralmoy = 10000
                Choix = 0
                If lo_EBSD.Phase(x2, y2) <> 0 Then
                    ' Phase values start at 1 and LesMatSyms at 0, so phase 1 reads table 0; the
                    ' row count is passed on as the number of symmetry operators to use.
                    Nbreflections = lo_EBSD.LesMatSyms(lo_EBSD.Phase(x2, y2) - 1).Rows.Count

                    For k = 0 To Nbreflections - 1
                        SystemI(k) = CDbl(lo_EBSD.LesMatSyms(lo_EBSD.Phase(x2, y2) - 1).Rows(k).Item(0))
                        SystemJ(k) = CDbl(lo_EBSD.LesMatSyms(lo_EBSD.Phase(x2, y2) - 1).Rows(k).Item(1))
                        SystemK(k) = CDbl(lo_EBSD.LesMatSyms(lo_EBSD.Phase(x2, y2) - 1).Rows(k).Item(2))
                        SystemL(k) = CDbl(lo_EBSD.LesMatSyms(lo_EBSD.Phase(x2, y2) - 1).Rows(k).Item(3))
                        SystemM(k) = CDbl(lo_EBSD.LesMatSyms(lo_EBSD.Phase(x2, y2) - 1).Rows(k).Item(4))
                        SystemN(k) = CDbl(lo_EBSD.LesMatSyms(lo_EBSD.Phase(x2, y2) - 1).Rows(k).Item(5))
                        SystemO(k) = CDbl(lo_EBSD.LesMatSyms(lo_EBSD.Phase(x2, y2) - 1).Rows(k).Item(6))
                        SystemP(k) = CDbl(lo_EBSD.LesMatSyms(lo_EBSD.Phase(x2, y2) - 1).Rows(k).Item(7))
                        SystemQ(k) = CDbl(lo_EBSD.LesMatSyms(lo_EBSD.Phase(x2, y2) - 1).Rows(k).Item(8))
                    Next

                    ' The pair index restarts for each window, and the Nb_desomoy start of -1
                    ' makes the first accepted quaternion land at index 0.
                    indexdeso_tempo = -1

                    deso_moy(0) = 0
                    Nb_desomoy(0) = -1
                    ' Window 1 spans x2-2..x2 by y2-2..y2, so the centre pixel is cell 8 (f = 2, g
                    ' = 2) and is never a reference, only a compared cell.
                    For x = 0 To 7
                        ' f = x Mod 3 gives the column and g = Int(x / 3) the row inside the
                        ' window; for example x = 5 gives f = 2, g = 1.
                        f = Int(x Mod 3)
                        g = Int(x / 3)
                        Euls1 = Public_Functions.EULER1D(lo_EBSD.Phi1(x2, y2), lo_EBSD.Phi0(x2, y2), lo_EBSD.Phi2(x2, y2))
                        ' A cell of phase 0 is skipped as a reference, but as a compared cell it
                        ' is tested only after its misorientation is computed.
                        If lo_EBSD.Phase(f + x2 - 2, g + y2 - 2) <> 0 Then
                            Euls2 = Public_Functions.EULER1D(lo_EBSD.Phi1(f + x2 - 2, g + y2 - 2), lo_EBSD.Phi0(f + x2 - 2, g + y2 - 2), lo_EBSD.Phi2(f + x2 - 2, g + y2 - 2))
                            ' The test against the centre uses <=, while the later
                            ' reference-to-cell test uses the strict <.
                            If CSng(Public_Functions.DesoFromMatandAXes2(Euls1, Euls2,
                                                     SystemI, SystemJ, SystemK,
                                                     SystemL, SystemM, SystemN,
                                                     SystemO, SystemP, SystemQ,
                                                     Nbreflections, False).deso) <= Deso_tol Then
                                'pas la peine de calculer les autres moitiés puisque l'on utilise une matrice carrée orientée vers le haut gauche donc le bord haut gauche.tranchant
                                For z = x + 1 To 8
                                    f = Int(z Mod 3)
                                    g = Int(z / 3)
                                    Euls3 = Public_Functions.EULER1D(lo_EBSD.Phi1(f + x2 - 2, g + y2 - 2), lo_EBSD.Phi0(f + x2 - 2, g + y2 - 2), lo_EBSD.Phi2(f + x2 - 2, g + y2 - 2))
                                    ' f and g are overwritten here for z, which does not disturb
                                    ' the outer loop because it recomputes them from x on each
                                    ' pass.
                                    indexdeso_tempo += 1
                                    deso_tempo(indexdeso_tempo) = Public_Functions.DesoFromMatandAXes2(Euls2, Euls3,
                                                       SystemI, SystemJ, SystemK,
                                                       SystemL, SystemM, SystemN,
                                                       SystemO, SystemP, SystemQ,
                                                       Nbreflections, False).deso
                                    If deso_tempo(indexdeso_tempo) < Deso_tol AndAlso lo_EBSD.Phase(f + x2 - 2, g + y2 - 2) <> 0 Then
                                        Nb_desomoy(0) = Nb_desomoy(0) + 1
                                        deso_moy(0) = deso_moy(0) + deso_tempo(indexdeso_tempo)
                                        ' The quaternion kept is that of the compared cell z, not
                                        ' the reference x.
                                        qua1(Nb_desomoy(0)) = Public_Functions.EulToQuat(lo_EBSD.Phi1(f + x2 - 2, g + y2 - 2), lo_EBSD.Phi0(f + x2 - 2, g + y2 - 2), lo_EBSD.Phi2(f + x2 - 2, g + y2 - 2))
                                    End If
                                Next
                            End If
                        End If

                    Next

                    ' Nb_desomoy(0) is the index of the last stored quaternion, so > 0 needs at
                    ' least two accepted pairs, and the sum is divided by that index.
                    If Nb_desomoy(0) > 0 Then
                        deso_centralmoy = deso_moy(0) / Nb_desomoy(0)
                        Choix = 1
                    Else
                        ' Without two accepted pairs, window 1 is not chosen, and any later window
                        ' with two accepted pairs and a mean below 1000 can replace it.
                        deso_centralmoy = 1000
                    End If

                    indexdeso_tempo = -1
                    deso_moy(1) = 0
                    Nb_desomoy(1) = -1
                    ' Window 2 shifts two columns right, spanning x2..x2+2 by y2-2..y2; the centre
                    ' is cell 6 (f = 0, g = 2).
                    For x = 0 To 7
                        f = Int(x Mod 3)
                        g = Int(x / 3)
                        Euls1 = Public_Functions.EULER1D(lo_EBSD.Phi1(x2, y2), lo_EBSD.Phi0(x2, y2), lo_EBSD.Phi2(x2, y2))
                        If lo_EBSD.Phase(f + x2 - 2 + 2, g + y2 - 2) <> 0 Then
                            Euls2 = Public_Functions.EULER1D(lo_EBSD.Phi1(f + x2 - 2 + 2, g + y2 - 2), lo_EBSD.Phi0(f + x2 - 2 + 2, g + y2 - 2), lo_EBSD.Phi2(f + x2 - 2 + 2, g + y2 - 2))
                            If CSng(Public_Functions.DesoFromMatandAXes2(Euls1, Euls2,
                                                     SystemI, SystemJ, SystemK,
                                                     SystemL, SystemM, SystemN,
                                                     SystemO, SystemP, SystemQ,
                                                     Nbreflections, False).deso) <= Deso_tol Then
                                'pas la peine de calculer les autres moitiés puisque l'on utilise une matrice carrée orientée vers le haut gauche donc le bord haut gauche.tranchant
                                For z = x + 1 To 8

                                    f = Int(z Mod 3)
                                    g = Int(z / 3)
                                    Euls3 = Public_Functions.EULER1D(lo_EBSD.Phi1(f + x2 - 2 + 2, g + y2 - 2), lo_EBSD.Phi0(f + x2 - 2 + 2, g + y2 - 2), lo_EBSD.Phi2(f + x2 - 2 + 2, g + y2 - 2))
                                    indexdeso_tempo += 1
                                    deso_tempo(indexdeso_tempo) = Public_Functions.DesoFromMatandAXes2(Euls2, Euls3,
                                                       SystemI, SystemJ, SystemK,
                                                       SystemL, SystemM, SystemN,
                                                       SystemO, SystemP, SystemQ,
                                                       Nbreflections, False).deso
                                    ' Accepted pairs of window 2 feed slot 1 and qua2; the flow is
                                    ' otherwise the same as window 1.
                                    If deso_tempo(indexdeso_tempo) < Deso_tol AndAlso lo_EBSD.Phase(f + x2 - 2 + 2, g + y2 - 2) <> 0 Then
                                        Nb_desomoy(1) = Nb_desomoy(1) + 1
                                        deso_moy(1) = deso_moy(1) + deso_tempo(indexdeso_tempo)
                                        qua2(Nb_desomoy(1)) = Public_Functions.EulToQuat(lo_EBSD.Phi1(f + x2 - 2 + 2, g + y2 - 2), lo_EBSD.Phi0(f + x2 - 2 + 2, g + y2 - 2), lo_EBSD.Phi2(f + x2 - 2 + 2, g + y2 - 2))
                                    End If
                                Next
                            End If
                        End If
                    Next

                    ' Only a window whose count is above 0 can be taken. The strict > keeps the
                    ' earlier window on a tie.
                    If Nb_desomoy(1) > 0 AndAlso deso_centralmoy > deso_moy(1) / Nb_desomoy(1) Then
                        deso_centralmoy = deso_moy(1) / Nb_desomoy(1)
                        Choix = 2

                    End If

                    ' Window 3 spans x2-2..x2 by y2..y2+2, with the centre at cell 2 (f = 2, g =
                    ' 0).
                    indexdeso_tempo = -1
                    deso_moy(2) = 0
                    Nb_desomoy(2) = -1
                    For x = 0 To 7
                        f = Int(x Mod 3)
                        g = Int(x / 3)
                        Euls1 = Public_Functions.EULER1D(lo_EBSD.Phi1(x2, y2), lo_EBSD.Phi0(x2, y2), lo_EBSD.Phi2(x2, y2))
                        If lo_EBSD.Phase(f + x2 - 2, g + y2 - 2 + 2) <> 0 Then
                            Euls2 = Public_Functions.EULER1D(lo_EBSD.Phi1(f + x2 - 2, g + y2 - 2 + 2), lo_EBSD.Phi0(f + x2 - 2, g + y2 - 2 + 2), lo_EBSD.Phi2(f + x2 - 2, g + y2 - 2 + 2))
                            If CSng(Public_Functions.DesoFromMatandAXes2(Euls1, Euls2,
                                                     SystemI, SystemJ, SystemK,
                                                     SystemL, SystemM, SystemN,
                                                     SystemO, SystemP, SystemQ,
                                                     Nbreflections, False).deso) <= Deso_tol Then
                                'pas la peine de calculer les autres moitiés puisque l'on utilise une matrice carrée orientée vers le haut gauche donc le bord haut gauche.tranchant
                                For z = x + 1 To 8

                                    f = Int(z Mod 3)
                                    g = Int(z / 3)
                                    Euls3 = Public_Functions.EULER1D(lo_EBSD.Phi1(f + x2 - 2, g + y2 - 2 + 2), lo_EBSD.Phi0(f + x2 - 2, g + y2 - 2 + 2), lo_EBSD.Phi2(f + x2 - 2, g + y2 - 2 + 2))
                                    indexdeso_tempo += 1
                                    deso_tempo(indexdeso_tempo) = Public_Functions.DesoFromMatandAXes2(Euls2, Euls3,
                                                       SystemI, SystemJ, SystemK,
                                                       SystemL, SystemM, SystemN,
                                                       SystemO, SystemP, SystemQ,
                                                       Nbreflections, False).deso
                                    If deso_tempo(indexdeso_tempo) < Deso_tol AndAlso lo_EBSD.Phase(f + x2 - 2, g + y2 - 2 + 2) <> 0 Then
                                        Nb_desomoy(2) = Nb_desomoy(2) + 1
                                        deso_moy(2) = deso_moy(2) + deso_tempo(indexdeso_tempo)
                                        qua3(Nb_desomoy(2)) = Public_Functions.EulToQuat(lo_EBSD.Phi1(f + x2 - 2, g + y2 - 2 + 2), lo_EBSD.Phi0(f + x2 - 2, g + y2 - 2 + 2), lo_EBSD.Phi2(f + x2 - 2, g + y2 - 2 + 2))
                                    End If
                                Next
                            End If
                        End If
                    Next

                    If Nb_desomoy(2) > 0 AndAlso deso_centralmoy > deso_moy(2) / Nb_desomoy(2) Then
                        deso_centralmoy = deso_moy(2) / Nb_desomoy(2)
                        Choix = 3

                    End If

                    ' Window 4 spans x2..x2+2 by y2..y2+2; the centre is cell 0, so on x = 0 the
                    ' centre is compared with itself and always passes the <= test.
                    indexdeso_tempo = -1
                    deso_moy(3) = 0
                    Nb_desomoy(3) = -1
                    For x = 0 To 7
                        f = Int(x Mod 3)
                        g = Int(x / 3)
                        Euls1 = Public_Functions.EULER1D(lo_EBSD.Phi1(x2, y2), lo_EBSD.Phi0(x2, y2), lo_EBSD.Phi2(x2, y2))
                        If lo_EBSD.Phase(f + x2 - 2 + 2, g + y2 - 2 + 2) <> 0 Then
                            Euls2 = Public_Functions.EULER1D(lo_EBSD.Phi1(f + x2 - 2 + 2, g + y2 - 2 + 2), lo_EBSD.Phi0(f + x2 - 2 + 2, g + y2 - 2 + 2), lo_EBSD.Phi2(f + x2 - 2 + 2, g + y2 - 2 + 2))
                            If CSng(Public_Functions.DesoFromMatandAXes2(Euls1, Euls2,
                                                     SystemI, SystemJ, SystemK,
                                                     SystemL, SystemM, SystemN,
                                                     SystemO, SystemP, SystemQ,
                                                     Nbreflections, False).deso) <= Deso_tol Then
                                'pas la peine de calculer les autres moitiés puisque l'on utilise une matrice carrée orientée vers le haut gauche donc le bord haut gauche.tranchant
                                For z = x + 1 To 8

                                    f = Int(z Mod 3)
                                    g = Int(z / 3)
                                    Euls3 = Public_Functions.EULER1D(lo_EBSD.Phi1(f + x2 - 2 + 2, g + y2 - 2 + 2), lo_EBSD.Phi0(f + x2 - 2 + 2, g + y2 - 2 + 2), lo_EBSD.Phi2(f + x2 - 2 + 2, g + y2 - 2 + 2))
                                    indexdeso_tempo += 1
                                    deso_tempo(indexdeso_tempo) = Public_Functions.DesoFromMatandAXes2(Euls2, Euls3,
                                                       SystemI, SystemJ, SystemK,
                                                       SystemL, SystemM, SystemN,
                                                       SystemO, SystemP, SystemQ,
                                                       Nbreflections, False).deso
                                    If deso_tempo(indexdeso_tempo) < Deso_tol AndAlso lo_EBSD.Phase(f + x2 - 2 + 2, g + y2 - 2 + 2) <> 0 Then
                                        Nb_desomoy(3) = Nb_desomoy(3) + 1
                                        deso_moy(3) = deso_moy(3) + deso_tempo(indexdeso_tempo)
                                        qua4(Nb_desomoy(3)) = Public_Functions.EulToQuat(lo_EBSD.Phi1(f + x2 - 2 + 2, g + y2 - 2 + 2), lo_EBSD.Phi0(f + x2 - 2 + 2, g + y2 - 2 + 2), lo_EBSD.Phi2(f + x2 - 2 + 2, g + y2 - 2 + 2))
                                    End If
                                Next
                            End If
                        End If
                    Next

                    If Nb_desomoy(3) > 0 AndAlso deso_centralmoy > deso_moy(3) / Nb_desomoy(3) Then
                        deso_centralmoy = deso_moy(3) / Nb_desomoy(3)
                        Choix = 4
                    End If

                    ' Choix stays 0 when no window had two accepted pairs, and the pixel keeps its
                    ' angles.
                    If Choix > 0 Then

                        Dim quatmoy As TripletEuler
                        Select Case Choix
                            Case 1
                                ' The count passed is the last used index of the chosen array,
                                ' along with the centre pixel's phase.
                                quatmoy = Public_Functions.moyenneorientation(qua1, Nb_desomoy(0), lo_EBSD.Phase(x2, y2))
                            Case 2
                                quatmoy = Public_Functions.moyenneorientation(qua2, Nb_desomoy(1), lo_EBSD.Phase(x2, y2))
                            Case 3
                                quatmoy = Public_Functions.moyenneorientation(qua3, Nb_desomoy(2), lo_EBSD.Phase(x2, y2))
                            Case 4
                                quatmoy = Public_Functions.moyenneorientation(qua4, Nb_desomoy(3), lo_EBSD.Phase(x2, y2))

                        End Select

                        ' Writing straight into the arrays being read means the neighbours of the
                        ' following pixels, in the same column and the next columns, include this
                        ' filtered value.
                        lo_EBSD.Phi1(x2, y2) = quatmoy.fi1
                        lo_EBSD.Phi0(x2, y2) = quatmoy.fi
                        lo_EBSD.Phi2(x2, y2) = quatmoy.fi2

                    End If

                End If
            Next
        Next

        ' Closes the display opened by debut_PGB once every column has been processed.
        Public_Functions.fin_PGB()
    End Sub

End Class
