' Handles the operators button by building a working copy of the current map's values, optionally
' smoothing it, and passing it on either to gradient-arrow drawing or to the operator computation.
' A map whose leMax equals leMin is refused with an info dialog. If GrSize is still Nothing, grain
' detection runs first, and then the user's map is restored and redrawn. Smoothing is a weighted
' 3x3 average repeated smooth_level times. For interior pixels it drops any neighbour that lies in
' another grain in igrain, or whose tthetaB/tthetaD values fall outside the angle window set on
' the form. The values end up in the form-level array lesdonnees_gradient, which both final calls
' receive.
Imports System.IO
Imports Accord.Imaging

Partial Public Class EBSD_Interface
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Reads currentmap, GrSize, igrain, tthetaB and tthetaD from the form, and writes
    ''' lesdonnees_gradient and, on the operators path, map_operators.
    ''' </summary>
    Private Sub btn_operators_Click(sender As Object, e As EventArgs) Handles btn_operators.Click

        ' A zero spread between leMax and leMin is treated as a map without usable values. All of
        ' the work sits in the Else branch, so after the dialog the handler ends whatever the user
        ' answers.
        If currentmap.leMax - currentmap.leMin = 0 Then
            Dim Result As DialogResult
            ' This MessageBox is built with a constructor and shown with ShowDialog, so it is the
            ' application's own dialog class and not the static WinForms one.
            Dim eBSD_Info0 As New MessageBox("The current map not allow to calculate gradient in it," & vbCrLf & "there is no value associated to the map (IPF map...)", False, False, "info")

            Result = eBSD_Info0.ShowDialog

            ' The Yes branch is empty and the No branch exits, so both answers lead to the end of
            ' the handler.
            If Result = System.Windows.Forms.DialogResult.Yes Then
            ElseIf Result = System.Windows.Forms.DialogResult.No Then
                Exit Sub
            End If
        Else
            ' Grain detection runs only when no grain sizes exist yet; the smoothing below then
            ' reads the grain labels in igrain.
            If GrSize Is Nothing Then
                ' The map being viewed is saved so that, whatever detection leaves as current, the
                ' same map is current and shown again afterwards.
                Dim lastmap As MAP = currentmap

                Dim grainDetection As New Grain_Detection

                ' N_Step_G and I_Step_G are set to 5 and 0 just for the detection call and are
                ' cleared to 0 right after it, so later code sees them zeroed.
                N_Step_G = 5
                I_Step_G = 0

                grainDetection.detectgr(False, True, False, True)

                N_Step_G = 0
                I_Step_G = 0

                ' Restoring before redraw matters: redrawing first would show whatever map
                ' detection left current.
                currentmap = lastmap
                redraw(currentmap)
            End If

            ' The NumericUpDown value is converted to Integer. A level of 0 skips smoothing, so
            ' the raw map values go straight to the gradient step.
            Dim smooth_level As Integer = NUD_operators_smooth_level.Value

            ' ReDim drops any previous contents and sizes the array to the map grid, indexed (x,
            ' y).
            ReDim lesdonnees_gradient(lo_EBSD.NbpixX - 1, lo_EBSD.NbpixY - 1)

            ' Copying keeps currentmap.lesdonneesdelamap untouched; smoothing works only on
            ' lesdonnees_gradient.
            For i = 0 To lo_EBSD.NbpixX - 1
                For j = 0 To lo_EBSD.NbpixY - 1
                    lesdonnees_gradient(i, j) = currentmap.lesdonneesdelamap(i, j)
                Next
            Next

            If smooth_level > 0 Then
                'Smooth the current map to calculate the gradient smoothly

                Dim key As Single = (1 / 2)
                ' Kernel weights: centre kz is 4; the side neighbours are 1 (kex above, kby left,
                ' kcy right, kcx below); the diagonals are 1/2 (key above left, kay above right,
                ' kdy below left, kdx below right). A full interior pixel therefore divides by 4 +
                ' 4 + 2 = 10.
                Dim kex As Single = 1
                Dim kay As Single = (1 / 2)
                Dim kby As Single = 1
                Dim kz As Single = 4
                Dim kcy As Single = 1
                Dim kdy As Single = (1 / 2)
                Dim kcx As Single = 1
                Dim kdx As Single = (1 / 2)

                Dim maskGauss(2, 2) As Single

                'Calculate the max angle to join
                Dim MaxAngle As Single = (NUD_MaxAngleGND.Value * Math.PI / 180)
                ' Both angle limits are converted from degrees to radians to compare with tthetaB
                ' and tthetaD. A link is kept only when its value lies strictly between MinAngle
                ' and MaxAngle; for example, with limits of 1 and 15 degrees, a 20 degree value
                ' drops the link.
                Dim MinAngle As Single = (NUD_MinAngleGND.Value * Math.PI / 180)

                Dim NbpixX As Integer
                Dim NbpixY As Integer

                NbpixX = lo_EBSD.NbpixX
                NbpixY = lo_EBSD.NbpixY

                Dim matrix(NbpixX, NbpixY) As Single

                Dim boul As Integer = 0

                ' Smoothing walks the map grid itself, whatever the display magnification, so each
                ' map pixel is visited once per pass. For example, a 100 by 80 map gives 8000
                ' visits.
                Dim nbpxM As Integer = (NbpixX)
                Dim nbpyM As Integer = (NbpixY)

                Dim edgecase As Boolean = False

                Dim ix As Integer
                Dim iy As Integer

                Dim PosCurrentPoint As Integer
                Dim PosDefX As Integer
                Dim PosDefY As Integer

                'these lines are for remenber the real data and for calculation
                Dim inputMap(lo_EBSD.nbpix - 1) As Single
                ' Both flat arrays hold one value per pixel at index y * NbpixX + x. The loops
                ' index them up to NbpixX * NbpixY - 1, so nbpix must be at least that product.
                Dim smoothedMap(lo_EBSD.nbpix - 1) As Single

                Dim P1X As Integer
                Dim P1Y As Integer
                Dim P2X As Integer
                Dim P2Y As Integer
                Dim P3X As Integer
                Dim P3Y As Integer
                Dim P4X As Integer
                Dim P4Y As Integer
                Dim P6X As Integer
                Dim P6Y As Integer
                Dim P7X As Integer
                Dim P7Y As Integer
                Dim P8X As Integer
                Dim P8Y As Integer
                Dim P9X As Integer
                Dim P9Y As Integer

                ' Sum of the weights actually used at the current pixel. Dividing by it keeps the
                ' result a weighted mean even when neighbours are dropped.
                Dim NbrDirecLink As Single

                'Take data from the currentmap but in matrix of the data file
                For PosCurrentPoint = 0 To lo_EBSD.NbpixX * lo_EBSD.NbpixY - 1
                    ' Int of the floating quotient gives the row and Mod gives the column; for
                    ' example, with NbpixX = 100, index 250 maps to y = 2, x = 50.
                    PosDefY = Int(PosCurrentPoint / lo_EBSD.NbpixX)
                    PosDefX = Int(PosCurrentPoint Mod lo_EBSD.NbpixX)
                    smoothedMap(PosCurrentPoint) = 0
                    smoothedMap(PosCurrentPoint) = lesdonnees_gradient(PosDefX, PosDefY)
                    ' Both arrays start as the original values: inputMap stays fixed, and
                    ' smoothedMap is overwritten pass by pass.
                    inputMap(PosCurrentPoint) = lesdonnees_gradient(PosDefX, PosDefY)
                Next

                ' Smoothing runs only when the level is below the smaller map side. For example,
                ' on a 100 by 80 map a level of 80 or more skips it and leaves the values
                ' unsmoothed. A map one pixel wide or tall is never smoothed, since no positive
                ' level is below 1.
                If smooth_level > 0 And smooth_level < Math.Min(lo_EBSD.NbpixX, lo_EBSD.NbpixY) Then
                    For iterations As Integer = 1 To smooth_level
                        For PosMagPoint As Integer = 0 To nbpyM * nbpxM - 1
                            'PosMagPoint = iy * nbpxM + ix
                            iy = Int(PosMagPoint / nbpxM)
                            ' Because nbpxM equals NbpixX, ix and iy are exactly the map column
                            ' and row, and PosCurrentPoint ends up equal to PosMagPoint.
                            ix = Int(PosMagPoint Mod nbpxM)

                            PosDefY = iy
                            PosDefX = ix
                            PosCurrentPoint = PosDefY * lo_EBSD.NbpixX + PosDefX

                            ' Flat offsets of the eight neighbours: P1X above, P2X below, P3X
                            ' left, P4X right, P6X above right, P7X above left, P8X below right,
                            ' P9X below left. They are only read in the branches where they stay
                            ' inside the grid.
                            P1X = PosCurrentPoint - lo_EBSD.NbpixX
                            P2X = PosCurrentPoint + lo_EBSD.NbpixX
                            P3X = PosCurrentPoint - 1
                            P4X = PosCurrentPoint + 1
                            P6X = PosCurrentPoint - lo_EBSD.NbpixX + 1
                            P7X = PosCurrentPoint - lo_EBSD.NbpixX - 1
                            P8X = PosCurrentPoint + lo_EBSD.NbpixX + 1
                            P9X = PosCurrentPoint + lo_EBSD.NbpixX - 1

                            ' On the first pass every visit reads inputMap. Later passes read and
                            ' write smoothedMap in place, so neighbours already updated in this
                            ' pass feed into it.
                            If iterations = 1 Then ' In first case smoothedMap have to smooth inputMap

                                ' Corners are tested before edges because a corner also matches
                                ' the plain edge tests. Edge and corner pixels use the fixed
                                ' weights with no grain or angle checks and omit neighbours off
                                ' the grid; a corner sums to 4 + 1 + 1 + 0.5 = 6.5.
                                If PosDefX = 0 And PosDefY = 0 Then 'top left pixel
                                    smoothedMap(PosCurrentPoint) = inputMap(PosCurrentPoint) * kz + inputMap(P4X) * kcy + inputMap(P2X) * kcx + inputMap(P8X) * kdx
                                    NbrDirecLink = kz + kcy + kcx + kdx
                                ElseIf PosDefX = lo_EBSD.NbpixX - 1 And PosDefY = 0 Then 'top right pixel
                                    smoothedMap(PosCurrentPoint) = inputMap(P3X) * kby + inputMap(PosCurrentPoint) * kz + inputMap(P9X) * kdy + inputMap(P2X) * kcx
                                    NbrDirecLink = kby + kz + kdy + kcx
                                ElseIf PosDefX = 0 And PosDefY = lo_EBSD.NbpixY - 1 Then 'bottom left pixel
                                    smoothedMap(PosCurrentPoint) = inputMap(P1X) * kex + inputMap(P6X) * kay + inputMap(PosCurrentPoint) * kz + inputMap(P4X) * kcy
                                    NbrDirecLink = kex + kay + kz + kcy
                                ElseIf PosDefX = lo_EBSD.NbpixX - 1 And PosDefY = lo_EBSD.NbpixY - 1 Then 'bottom right pixel
                                    smoothedMap(PosCurrentPoint) = inputMap(P7X) * key + inputMap(P1X) * kex + inputMap(P3X) * kby + inputMap(PosCurrentPoint) * kz
                                    NbrDirecLink = key + kex + kby + kz
                                ElseIf PosDefY = 0 Then
                                    smoothedMap(PosCurrentPoint) = inputMap(P3X) * kby + inputMap(PosCurrentPoint) * kz + inputMap(P4X) * kcy + inputMap(P9X) * kdy + inputMap(P2X) * kcx + inputMap(P8X) * kdx
                                    NbrDirecLink = kby + kz + kcy + kdy + kcx + kdx
                                ElseIf PosDefY = lo_EBSD.NbpixY - 1 Then
                                    smoothedMap(PosCurrentPoint) = inputMap(P7X) * key + inputMap(P1X) * kex + inputMap(P6X) * kay + inputMap(P3X) * kby + inputMap(PosCurrentPoint) * kz + inputMap(P4X) * kcy
                                    NbrDirecLink = key + kex + kay + kby + kz + kcy
                                ElseIf PosDefX = lo_EBSD.NbpixX - 1 Then
                                    smoothedMap(PosCurrentPoint) = inputMap(P7X) * key + inputMap(P1X) * kex + inputMap(P3X) * kby + inputMap(PosCurrentPoint) * kz + inputMap(P9X) * kdy + inputMap(P2X) * kcx
                                    NbrDirecLink = key + kex + kby + kz + kdy + kcx
                                ElseIf PosDefX = 0 Then
                                    smoothedMap(PosCurrentPoint) = inputMap(P1X) * kex + inputMap(P6X) * kay + inputMap(PosCurrentPoint) * kz + inputMap(P4X) * kcy + inputMap(P2X) * kcx + inputMap(P8X) * kdx
                                    NbrDirecLink = kex + kay + kz + kcy + kcx + kdx
                                Else
                                    ' Angle checks run only when tthetaB exists. tthetaB(x, y) is
                                    ' consulted for the link between rows y and y + 1 in column x,
                                    ' and tthetaD(x, y) for the link between columns x and x + 1
                                    ' in row y.
                                    If tthetaB IsNot Nothing Then
                                        ' A diagonal neighbour is dropped only when both links
                                        ' checked for it fall outside the angle window.
                                        If (tthetaB(PosDefX - 1, PosDefY - 1) <= MinAngle Or tthetaB(PosDefX - 1, PosDefY - 1) >= MaxAngle) And (tthetaD(PosDefX - 1, PosDefY - 1) <= MinAngle Or tthetaD(PosDefX - 1, PosDefY - 1) >= MaxAngle) Then
                                            key = 0
                                        End If
                                        ' A side neighbour is dropped as soon as its single link
                                        ' falls outside the window.
                                        If tthetaB(PosDefX, PosDefY - 1) <= MinAngle Or tthetaB(PosDefX, PosDefY - 1) >= MaxAngle Then
                                            kex = 0
                                        End If
                                        If (tthetaD(PosDefX, PosDefY - 1) <= MinAngle Or tthetaD(PosDefX, PosDefY - 1) >= MaxAngle) And (tthetaB(PosDefX + 1, PosDefY - 1) <= MinAngle Or tthetaB(PosDefX + 1, PosDefY - 1) >= MaxAngle) Then
                                            kay = 0
                                        End If
                                        If tthetaD(PosDefX - 1, PosDefY) <= MinAngle Or tthetaD(PosDefX - 1, PosDefY) >= MaxAngle Then
                                            kby = 0
                                        End If
                                        If tthetaD(PosDefX, PosDefY) <= MinAngle Or tthetaD(PosDefX, PosDefY) >= MaxAngle Then
                                            kcy = 0
                                        End If
                                        If (tthetaB(PosDefX - 1, PosDefY) <= MinAngle Or tthetaB(PosDefX - 1, PosDefY) >= MaxAngle) And (tthetaD(PosDefX - 1, PosDefY + 1) <= MinAngle Or tthetaD(PosDefX - 1, PosDefY + 1) >= MaxAngle) Then
                                            kdy = 0
                                        End If
                                        If tthetaB(PosDefX, PosDefY) <= MinAngle Or tthetaB(PosDefX, PosDefY) >= MaxAngle Then
                                            kcx = 0
                                        End If
                                        If (tthetaB(PosDefX + 1, PosDefY) <= MinAngle Or tthetaB(PosDefX + 1, PosDefY) >= MaxAngle) And (tthetaD(PosDefX, PosDefY + 1) <= MinAngle Or tthetaD(PosDefX, PosDefY + 1) >= MaxAngle) Then
                                            kdx = 0
                                        End If
                                    End If
                                    ' The grain test applies whether or not angle data exists.
                                    ' Only interior pixels reach it, so every x ± 1 and y ± 1
                                    ' index stays inside igrain.
                                    If igrain(PosDefX - 1, PosDefY - 1) <> igrain(PosDefX, PosDefY) Then
                                        key = 0
                                    End If
                                    If igrain(PosDefX, PosDefY - 1) <> igrain(PosDefX, PosDefY) Then
                                        kex = 0
                                    End If
                                    If igrain(PosDefX + 1, PosDefY - 1) <> igrain(PosDefX, PosDefY) Then
                                        kay = 0
                                    End If
                                    If igrain(PosDefX - 1, PosDefY) <> igrain(PosDefX, PosDefY) Then
                                        kby = 0
                                    End If
                                    If igrain(PosDefX + 1, PosDefY) <> igrain(PosDefX, PosDefY) Then
                                        kcy = 0
                                    End If
                                    If igrain(PosDefX - 1, PosDefY + 1) <> igrain(PosDefX, PosDefY) Then
                                        kdy = 0
                                    End If
                                    If igrain(PosDefX, PosDefY + 1) <> igrain(PosDefX, PosDefY) Then
                                        kcx = 0
                                    End If
                                    If igrain(PosDefX + 1, PosDefY + 1) <> igrain(PosDefX, PosDefY) Then
                                        kdx = 0
                                    End If
                                    ' Example: if only the right and lower-right neighbours lie in
                                    ' another grain, kcy and kdx are 0 and the sum of the other
                                    ' seven weighted values is divided by 10 - 1 - 0.5 = 8.5.
                                    smoothedMap(PosCurrentPoint) = inputMap(P7X) * key + inputMap(P1X) * kex + inputMap(P6X) * kay + inputMap(P3X) * kby + inputMap(PosCurrentPoint) * kz + inputMap(P4X) * kcy + inputMap(P9X) * kdy + inputMap(P2X) * kcx + inputMap(P8X) * kdx
                                    NbrDirecLink = key + kex + kay + kby + kz + kcy + kdy + kcx + kdx
                                End If
                            Else
                                ' Later passes run the same branches on smoothedMap. Since pixels
                                ' go row by row from the top left, the neighbours above and to the
                                ' left already hold this pass's values, while the others still
                                ' hold the previous pass's.
                                If PosDefX = 0 And PosDefY = 0 Then 'top left pixel
                                    smoothedMap(PosCurrentPoint) = smoothedMap(PosCurrentPoint) * kz + smoothedMap(P4X) * kcy + smoothedMap(P2X) * kcx + smoothedMap(P8X) * kdx
                                    NbrDirecLink = kz + kcy + kcx + kdx
                                ElseIf PosDefX = lo_EBSD.NbpixX - 1 And PosDefY = 0 Then 'top right pixel
                                    smoothedMap(PosCurrentPoint) = smoothedMap(P3X) * kby + smoothedMap(PosCurrentPoint) * kz + smoothedMap(P9X) * kdy + smoothedMap(P2X) * kcx
                                    NbrDirecLink = kby + kz + kdy + kcx
                                ElseIf PosDefX = 0 And PosDefY = lo_EBSD.NbpixY - 1 Then 'bottom left pixel
                                    smoothedMap(PosCurrentPoint) = smoothedMap(P1X) * kex + smoothedMap(P6X) * kay + smoothedMap(PosCurrentPoint) * kz + smoothedMap(P4X) * kcy
                                    NbrDirecLink = kex + kay + kz + kcy
                                ElseIf PosDefX = lo_EBSD.NbpixX - 1 And PosDefY = lo_EBSD.NbpixY - 1 Then 'bottom right pixel
                                    smoothedMap(PosCurrentPoint) = smoothedMap(P7X) * key + smoothedMap(P1X) * kex + smoothedMap(P3X) * kby + smoothedMap(PosCurrentPoint) * kz
                                    NbrDirecLink = key + kex + kby + kz
                                ElseIf PosDefY = 0 Then
                                    smoothedMap(PosCurrentPoint) = smoothedMap(P3X) * kby + smoothedMap(PosCurrentPoint) * kz + smoothedMap(P4X) * kcy + smoothedMap(P9X) * kdy + smoothedMap(P2X) * kcx + smoothedMap(P8X) * kdx
                                    NbrDirecLink = kby + kz + kcy + kdy + kcx + kdx
                                ElseIf PosDefY = lo_EBSD.NbpixY - 1 Then
                                    smoothedMap(PosCurrentPoint) = smoothedMap(P7X) * key + smoothedMap(P1X) * kex + smoothedMap(P6X) * kay + smoothedMap(P3X) * kby + smoothedMap(PosCurrentPoint) * kz + smoothedMap(P4X) * kcy
                                    NbrDirecLink = key + kex + kay + kby + kz + kcy
                                ElseIf PosDefX = lo_EBSD.NbpixX - 1 Then
                                    smoothedMap(PosCurrentPoint) = smoothedMap(P7X) * key + smoothedMap(P1X) * kex + smoothedMap(P3X) * kby + smoothedMap(PosCurrentPoint) * kz + smoothedMap(P9X) * kdy + smoothedMap(P2X) * kcx
                                    NbrDirecLink = key + kex + kby + kz + kdy + kcx
                                ElseIf PosDefX = 0 Then
                                    smoothedMap(PosCurrentPoint) = smoothedMap(P1X) * kex + smoothedMap(P6X) * kay + smoothedMap(PosCurrentPoint) * kz + smoothedMap(P4X) * kcy + smoothedMap(P2X) * kcx + smoothedMap(P8X) * kdx
                                    NbrDirecLink = kex + kay + kz + kcy + kcx + kdx
                                Else
                                    ' Same angle rules as the first pass, evaluated again at each
                                    ' pixel of each pass.
                                    If tthetaB IsNot Nothing Then
                                        If (tthetaB(PosDefX - 1, PosDefY - 1) <= MinAngle Or tthetaB(PosDefX - 1, PosDefY - 1) >= MaxAngle) And (tthetaD(PosDefX - 1, PosDefY - 1) <= MinAngle Or tthetaD(PosDefX - 1, PosDefY - 1) >= MaxAngle) Then
                                            key = 0
                                        End If
                                        If tthetaB(PosDefX, PosDefY - 1) <= MinAngle Or tthetaB(PosDefX, PosDefY - 1) >= MaxAngle Then
                                            kex = 0
                                        End If
                                        If (tthetaD(PosDefX, PosDefY - 1) <= MinAngle Or tthetaD(PosDefX, PosDefY - 1) >= MaxAngle) And (tthetaB(PosDefX + 1, PosDefY - 1) <= MinAngle Or tthetaB(PosDefX + 1, PosDefY - 1) >= MaxAngle) Then
                                            kay = 0
                                        End If
                                        If tthetaD(PosDefX - 1, PosDefY) <= MinAngle Or tthetaD(PosDefX - 1, PosDefY) >= MaxAngle Then
                                            kby = 0
                                        End If
                                        If tthetaD(PosDefX, PosDefY) <= MinAngle Or tthetaD(PosDefX, PosDefY) >= MaxAngle Then
                                            kcy = 0
                                        End If
                                        If (tthetaB(PosDefX - 1, PosDefY) <= MinAngle Or tthetaB(PosDefX - 1, PosDefY) >= MaxAngle) And (tthetaD(PosDefX - 1, PosDefY + 1) <= MinAngle Or tthetaD(PosDefX - 1, PosDefY + 1) >= MaxAngle) Then
                                            kdy = 0
                                        End If
                                        If tthetaB(PosDefX, PosDefY) <= MinAngle Or tthetaB(PosDefX, PosDefY) >= MaxAngle Then
                                            kcx = 0
                                        End If
                                        If (tthetaB(PosDefX + 1, PosDefY) <= MinAngle Or tthetaB(PosDefX + 1, PosDefY) >= MaxAngle) And (tthetaD(PosDefX, PosDefY + 1) <= MinAngle Or tthetaD(PosDefX, PosDefY + 1) >= MaxAngle) Then
                                            kdx = 0
                                        End If
                                    End If
                                    ' Same grain rule as the first pass; neighbours in another
                                    ' grain never contribute.
                                    If igrain(PosDefX - 1, PosDefY - 1) <> igrain(PosDefX, PosDefY) Then
                                        key = 0
                                    End If
                                    If igrain(PosDefX, PosDefY - 1) <> igrain(PosDefX, PosDefY) Then
                                        kex = 0
                                    End If
                                    If igrain(PosDefX + 1, PosDefY - 1) <> igrain(PosDefX, PosDefY) Then
                                        kay = 0
                                    End If
                                    If igrain(PosDefX - 1, PosDefY) <> igrain(PosDefX, PosDefY) Then
                                        kby = 0
                                    End If
                                    If igrain(PosDefX + 1, PosDefY) <> igrain(PosDefX, PosDefY) Then
                                        kcy = 0
                                    End If
                                    If igrain(PosDefX - 1, PosDefY + 1) <> igrain(PosDefX, PosDefY) Then
                                        kdy = 0
                                    End If
                                    If igrain(PosDefX, PosDefY + 1) <> igrain(PosDefX, PosDefY) Then
                                        kcx = 0
                                    End If
                                    If igrain(PosDefX + 1, PosDefY + 1) <> igrain(PosDefX, PosDefY) Then
                                        kdx = 0
                                    End If
                                    ' In place: the centre term reads the pixel's previous-pass
                                    ' value before this assignment replaces it.
                                    smoothedMap(PosCurrentPoint) = smoothedMap(P7X) * key + smoothedMap(P1X) * kex + smoothedMap(P6X) * kay + smoothedMap(P3X) * kby + smoothedMap(PosCurrentPoint) * kz + smoothedMap(P4X) * kcy + smoothedMap(P9X) * kdy + smoothedMap(P2X) * kcx + smoothedMap(P8X) * kdx
                                    NbrDirecLink = key + kex + kay + kby + kz + kcy + kdy + kcx + kdx
                                End If
                            End If

                            ' kz is never zeroed, so NbrDirecLink is at least 4 and the division
                            ' cannot be by zero.
                            smoothedMap(PosCurrentPoint) = smoothedMap(PosCurrentPoint) / NbrDirecLink

                            ' Weights are reset after every pixel because the zeroing above would
                            ' otherwise carry over to the following pixels.
                            key = (1 / 2)
                            kex = 1
                            kay = (1 / 2)
                            kby = 1
                            kz = 4
                            kcy = 1
                            kdy = (1 / 2)
                            kcx = 1
                            kdx = (1 / 2)
                        Next
                    Next
                End If

                'Put data in the "real" data matrix (lesdonnees_gradient) to calculate the gradient
                For i = 0 To lo_EBSD.NbpixX - 1
                    For j = 0 To lo_EBSD.NbpixY - 1
                        ' The same flat indexing as before, so each smoothed value returns to its
                        ' (x, y) cell.
                        PosCurrentPoint = j * lo_EBSD.NbpixX + i
                        lesdonnees_gradient(i, j) = smoothedMap(PosCurrentPoint)
                    Next
                Next
            End If

            ' With the arrows box checked, the values go to calculate_gradient with Nothing and
            ' two zeros for its other arguments. Otherwise they go to calculate_operators.
            If CB_draw_gradient_as_arrows.Checked Then
                calculate_gradient(lesdonnees_gradient, Nothing, 0, 0)
            Else
                ' map_operators is pointed at the current map before calculate_operators is called
                ' with the values taken from that map.
                map_operators = currentmap
                calculate_operators(lesdonnees_gradient)
            End If
        End If
    End Sub

End Class
