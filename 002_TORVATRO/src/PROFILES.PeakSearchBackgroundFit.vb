' Draws the scan positions of the loaded profile set on a polar map. It also finds up to ten peaks
' in the summed pattern to fill the peak-window controls, and turns the user's background zones
' into data indices before fitting one scan's background. Every method works on the shared lo_PROF
' object and the form's controls, and PRF_Profile picks the current scan by its 1-based number.
' The fit and drawing code read the same NUD_scale_WRP, BIN_range and BIN_WRP state. Smaller
' helpers set the chart marker style, compute the overall intensity range across all scans and
' enable PB_play only for valid Miller indices.
Imports System.Char
Imports Accord.Math
Imports System.Drawing.Imaging
Imports System.Windows.Forms.DataVisualization.Charting
Imports Accord.MachineLearning.DecisionTrees
Imports Accord.Math.Optimization
Imports NationalInstruments
Imports System.Math
Imports HDF5
Imports PureHDF
Imports lumenera
Imports Accord.Math.Distances

Partial Public Class PROFILES
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Plots one filled disk per drawn scan on myGraphics, centred on the picture box. Each scan's
    ''' khi and an azimuth spread evenly over 360° by scan index go to Calcul_Diff_Vect_Pulstec. The
    ''' CXpoint and CYpoint read after that call give the radial angle and the polar angle in
    ''' radians. The distance from the centre is Rayon·tan(CXpoint/2), so a CXpoint of π/2 gives
    ''' tan(π/4) = 1, which is the full Rayon.
    ''' </summary>
    Private Sub Trace_FDP_Panalytical()
        Dim Pcn_FDP As New Pen(Color.GhostWhite, 1)
        Dim CX As Integer
        Dim CY As Integer
        Dim Rayon As Single

        Dim Largeur_Pic As Integer
        Dim Hauteur_Pic As Integer
        Dim CYpoint As Single
        Dim CXpoint As Single

        Dim R_deg As Single = 0
        Dim angle_centre As Single 'objectif 120° =(180-60)/2

        ' The same NUD_scale_WRP value also sets the top of the colour scale in fit mode below.
        angle_centre = (180 - NUD_scale_WRP.Value) / 2

        CX = PictureBox_prof.Width / 2
        CY = PictureBox_prof.Height / 2

        Largeur_Pic = PictureBox_prof.Width
        Hauteur_Pic = PictureBox_prof.Height
        ' Rayon is half the shorter side, so a point at distance Rayon reaches the nearer edge of
        ' the box.
        Rayon = Math.Min(Largeur_Pic, Hauteur_Pic) / 2

        PictureBox_prof.BackgroundImage = Nothing

        Dim Fin_plot As Integer
        Dim step_plot As Decimal

        Dim Largeur_x As Integer
        Dim Hauteur_y As Integer
        Dim Taille_x As Single
        Dim Taille_y As Single
        Dim Drawsize As Single

        Fin_plot = lo_PROF.Nb_Scans - 1
        step_plot = NUD_Gamma_Step.Value

        ' i is a Decimal so that NUD_Gamma_Step can thin the plot; with a step of 2 only every
        ' second scan is drawn. i is used directly as the scan index.
        For i As Decimal = 0 To Fin_plot Step step_plot

            Largeur_x = 72
            Hauteur_y = 36
            ' The azimuth spreads scans evenly round the circle: with 72 scans, i = 18 gives 90°.
            Calcul_Diff_Vect_Pulstec(angle_centre, lo_PROF.khi(i), i * 360 / lo_PROF.Nb_Scans, R_deg, CXpoint, CYpoint)
            Drawsize = Rayon * Tan(CXpoint / 2)

            ' The disk size is the smaller of two estimates, each plus one pixel: the
            ' circumference 2π·Drawsize shared among 72 points, and the distance shared among 36
            ' rings. For a Drawsize of 100 these are CInt(8.73)+1 = 10 and CInt(2.78)+1 = 4, so
            ' the disk is 4 pixels wide.
            Taille_x = CInt(2 * Drawsize * Math.PI / Largeur_x) + 1
            Taille_y = CInt(Drawsize / Hauteur_y) + 1
            Taille_x = Math.Min(Taille_x, Taille_y)

            Dim CouleurPoint As Color = Color.GhostWhite

            ' In fit mode, every scan with an index below BIN_range is coloured by its BIN_WRP
            ' value on a jet scale from 0 to NUD_scale_WRP and drawn 1.5 times larger. The labels
            ' are rewritten for each such scan but always show the last one, BIN_range - 1.
            If flagfit Then
                If BIN_range - 1 >= i Then
                    CouleurPoint = Public_Functions.jetcolorbar(0, NUD_scale_WRP.Value, BIN_WRP(i))
                    Taille_x = Taille_x * 1.5
                    lbl_phikhi.Text = "j = " & Math.Round(lo_PROF.phi(BIN_range - 1), 2).ToString & "° - c = " & Math.Round(lo_PROF.khi(BIN_range - 1), 2).ToString & "°"
                    lbl_WRP.Text = "Rwp = " & Math.Round(BIN_WRP(BIN_range - 1), 3).ToString
                End If
            Else
                ' Outside fit mode, only the selected scan (PRF_Profile - 1) is highlighted in
                ' orange-red at three times the size, with a 4-pixel floor, and its phi and khi go
                ' to the label. This happens only if the loop's step lands on that index.
                If PRF_Profile - 1 = i Then
                    CouleurPoint = Color.OrangeRed
                    Taille_x = Math.Max(4, Taille_x * 3)
                    lbl_phikhi.Text = "j = " & Math.Round(lo_PROF.phi(PRF_Profile - 1), 2).ToString & "° - c = " & Math.Round(lo_PROF.khi(PRF_Profile - 1), 2).ToString & "°"
                End If
            End If

            ' A new brush is made per disk because the colour can differ per scan; it is disposed
            ' right after the disk is drawn.
            Dim myBrush = New SolidBrush(CouleurPoint)
            Dim Posx, Posy As Single
            Posx = CX + Drawsize * Math.Cos(CYpoint)
            Posy = CY + Drawsize * Math.Sin(CYpoint)

            ' The square bounding box is centred on the point; assigning Single values to its
            ' Integer fields rounds them.
            Dim macoord As Rectangle
            macoord.X = Posx - Taille_x / 2
            macoord.Y = Posy - Taille_x / 2
            macoord.Width = Taille_x
            macoord.Height = Taille_x

            ' A pie sweeping 0 to 360 degrees fills a full disk.
            myGraphics.FillPie(myBrush, macoord, 0, 360)
            myBrush.Dispose()

        Next

    End Sub
    ''' <summary>
    ''' Maps the marker combo box text onto the marker style of the first chart series. "Star"
    ''' selects the six-pointed star, and any other text leaves the current style unchanged.
    ''' </summary>
    Private Sub markertype()
        Select Case CB_markertype.Text
            Case "Circle"
                Chart_prof.Series(0).MarkerStyle = MarkerStyle.Circle
            Case "Cross"
                Chart_prof.Series(0).MarkerStyle = MarkerStyle.Cross
            Case "Triangle"
                Chart_prof.Series(0).MarkerStyle = MarkerStyle.Triangle
            Case "Square"
                Chart_prof.Series(0).MarkerStyle = MarkerStyle.Square
            Case "Star"
                Chart_prof.Series(0).MarkerStyle = MarkerStyle.Star6
            Case "Diamond"
                Chart_prof.Series(0).MarkerStyle = MarkerStyle.Diamond

        End Select
    End Sub

    ''' <summary>
    ''' Finds the ten strongest separated peaks of the summed pattern La_Somme inside the open 2θ
    ''' window between NUD_Interest_min and NUD_Interest_max. It then writes each peak's height, and
    ''' a window of width NUD_ecart around it, into the ten peak control sets. Any exception, such
    ''' as a value outside a control's Minimum to Maximum range, lands in the empty Catch and leaves
    ''' the remaining controls unchanged.
    ''' </summary>
    Private Sub trouvelespics_2()
        Try
            Dim valeur_max As Single = Matrix.Max(lo_PROF.La_Somme.X_intensTOUT)
            Dim valeur_max_vraie() As Single = New Single(9) {}
            Dim ligne_valeur_max_vraie() As Single = New Single(9) {}
            Dim ecart_pics As Single = CSng(NUD_ecart.Value) / 2
            ' Converts the separation in degrees into a number of points, taking the 2θ step
            ' between the first two points as the step everywhere. With NUD_ecart at 1.0 and a
            ' 0.02° step this gives 50 points.
            Dim ecart_pics_lignes As Integer = NUD_ecart.Value / (lo_PROF.La_Somme.Deux_theta(1) - lo_PROF.La_Somme.Deux_theta(0))

            Dim int_min As Single = NUD_Interest_min.Value
            Dim int_max As Single = NUD_Interest_max.Value

            ' Intens_Max and Ligne_intens_max hold a packed copy of the points inside the window,
            ' together with their positions in the full pattern, so only entries 0 to compteur are
            ' valid. If no point lies in the window, compteur stays -1 and every peak keeps index
            ' 0.
            Dim Intens_Max() As Single = New Single(lo_PROF.Nb_Donnees_lu - 1) {}
            Dim Ligne_intens_max() As Integer = New Integer(lo_PROF.Nb_Donnees_lu - 1) {}
            Dim compteur As Integer = -1
            For j As Long = 0 To lo_PROF.Nb_Donnees_lu - 1
                If (lo_PROF.La_Somme.Deux_theta(j) > int_min) Then
                    If (lo_PROF.La_Somme.Deux_theta(j) < int_max) Then
                        compteur = compteur + 1
                        Intens_Max(compteur) = lo_PROF.La_Somme.X_intensTOUT(j)
                        Ligne_intens_max(compteur) = j
                    End If
                End If
            Next

            ' Each pass takes the highest remaining value, then overwrites the packed points
            ' within ecart_pics_lignes on both sides with -1000, so the next pass must find a
            ' different peak. Because -1000 still beats the -10000 start value, once the whole
            ' window is blanked the later passes return the first packed point.
            For peak_number As Integer = 0 To 9
                valeur_max_vraie(peak_number) = -10000
                Dim ligne_peak_max As Integer

                ' Lets the form process pending messages between passes, which can run other event
                ' handlers in the middle of the search.
                Application.DoEvents()
                For j As Integer = 0 To compteur
                    If valeur_max_vraie(peak_number) < Intens_Max(j) Then
                        valeur_max_vraie(peak_number) = Intens_Max(j)
                        ligne_valeur_max_vraie(peak_number) = Ligne_intens_max(j)
                        ligne_peak_max = j
                    End If
                Next

                For j As Long = Math.Max(ligne_peak_max - ecart_pics_lignes, 0) To Math.Min(ligne_peak_max + ecart_pics_lignes, lo_PROF.Nb_Donnees_lu - 1)
                    Intens_Max(j) = -1000
                Next
            Next
            ' Peak positions come from the summed pattern, but the heights are read from the
            ' selected scan (PRF_Profile - 1) at the same indices.
            With lo_PROF.les_scans(PRF_Profile - 1)
                NUD_intens_0.Value = .X_intensTOUT(ligne_valeur_max_vraie(0))
                NUD_intens_1.Value = .X_intensTOUT(ligne_valeur_max_vraie(1))
                NUD_intens_2.Value = .X_intensTOUT(ligne_valeur_max_vraie(2))
                NUD_intens_3.Value = .X_intensTOUT(ligne_valeur_max_vraie(3))
                NUD_intens_4.Value = .X_intensTOUT(ligne_valeur_max_vraie(4))
                NUD_intens_5.Value = .X_intensTOUT(ligne_valeur_max_vraie(5))
                NUD_intens_6.Value = .X_intensTOUT(ligne_valeur_max_vraie(6))
                NUD_intens_7.Value = .X_intensTOUT(ligne_valeur_max_vraie(7))
                NUD_intens_8.Value = .X_intensTOUT(ligne_valeur_max_vraie(8))
                NUD_intens_9.Value = .X_intensTOUT(ligne_valeur_max_vraie(9))
            End With

            ' Heights below NUD_peakminval are raised to it, so no peak height starts under that
            ' floor.
            Dim minpeak As Single = NUD_peakminval.Value

            If NUD_intens_0.Value < minpeak Then NUD_intens_0.Value = minpeak
            If NUD_intens_1.Value < minpeak Then NUD_intens_1.Value = minpeak
            If NUD_intens_2.Value < minpeak Then NUD_intens_2.Value = minpeak
            If NUD_intens_3.Value < minpeak Then NUD_intens_3.Value = minpeak
            If NUD_intens_4.Value < minpeak Then NUD_intens_4.Value = minpeak
            If NUD_intens_5.Value < minpeak Then NUD_intens_5.Value = minpeak
            If NUD_intens_6.Value < minpeak Then NUD_intens_6.Value = minpeak
            If NUD_intens_7.Value < minpeak Then NUD_intens_7.Value = minpeak
            If NUD_intens_8.Value < minpeak Then NUD_intens_8.Value = minpeak
            If NUD_intens_9.Value < minpeak Then NUD_intens_9.Value = minpeak

            ' From here, ligne_valeur_max_vraie holds each peak's 2θ position instead of its
            ' index. This step must come after the height lookups above, which still need the
            ' indices.
            ligne_valeur_max_vraie(0) = lo_PROF.La_Somme.Deux_theta(ligne_valeur_max_vraie(0))
            ligne_valeur_max_vraie(1) = lo_PROF.La_Somme.Deux_theta(ligne_valeur_max_vraie(1))
            ligne_valeur_max_vraie(2) = lo_PROF.La_Somme.Deux_theta(ligne_valeur_max_vraie(2))
            ligne_valeur_max_vraie(3) = lo_PROF.La_Somme.Deux_theta(ligne_valeur_max_vraie(3))
            ligne_valeur_max_vraie(4) = lo_PROF.La_Somme.Deux_theta(ligne_valeur_max_vraie(4))
            ligne_valeur_max_vraie(5) = lo_PROF.La_Somme.Deux_theta(ligne_valeur_max_vraie(5))
            ligne_valeur_max_vraie(6) = lo_PROF.La_Somme.Deux_theta(ligne_valeur_max_vraie(6))
            ligne_valeur_max_vraie(7) = lo_PROF.La_Somme.Deux_theta(ligne_valeur_max_vraie(7))
            ligne_valeur_max_vraie(8) = lo_PROF.La_Somme.Deux_theta(ligne_valeur_max_vraie(8))
            ligne_valeur_max_vraie(9) = lo_PROF.La_Somme.Deux_theta(ligne_valeur_max_vraie(9))

            ' Start and end are the peak position minus and plus half of NUD_ecart, rounded to
            ' 0.1°. A peak at 38.27 with NUD_ecart 1.0 gives 37.8 and 38.8.
            NUD_pic_sta_0.Value = Math.Round(ligne_valeur_max_vraie(0) - ecart_pics, 1)
            NUD_pic_sta_1.Value = Math.Round(ligne_valeur_max_vraie(1) - ecart_pics, 1)
            NUD_pic_sta_2.Value = Math.Round(ligne_valeur_max_vraie(2) - ecart_pics, 1)
            NUD_pic_sta_3.Value = Math.Round(ligne_valeur_max_vraie(3) - ecart_pics, 1)
            NUD_pic_sta_4.Value = Math.Round(ligne_valeur_max_vraie(4) - ecart_pics, 1)
            NUD_pic_sta_5.Value = Math.Round(ligne_valeur_max_vraie(5) - ecart_pics, 1)
            NUD_pic_sta_6.Value = Math.Round(ligne_valeur_max_vraie(6) - ecart_pics, 1)
            NUD_pic_sta_7.Value = Math.Round(ligne_valeur_max_vraie(7) - ecart_pics, 1)
            NUD_pic_sta_8.Value = Math.Round(ligne_valeur_max_vraie(8) - ecart_pics, 1)
            NUD_pic_sta_9.Value = Math.Round(ligne_valeur_max_vraie(9) - ecart_pics, 1)

            NUD_pic_end_0.Value = Math.Round(ligne_valeur_max_vraie(0) + ecart_pics, 1)
            NUD_pic_end_1.Value = Math.Round(ligne_valeur_max_vraie(1) + ecart_pics, 1)
            NUD_pic_end_2.Value = Math.Round(ligne_valeur_max_vraie(2) + ecart_pics, 1)
            NUD_pic_end_3.Value = Math.Round(ligne_valeur_max_vraie(3) + ecart_pics, 1)
            NUD_pic_end_4.Value = Math.Round(ligne_valeur_max_vraie(4) + ecart_pics, 1)
            NUD_pic_end_5.Value = Math.Round(ligne_valeur_max_vraie(5) + ecart_pics, 1)
            NUD_pic_end_6.Value = Math.Round(ligne_valeur_max_vraie(6) + ecart_pics, 1)
            NUD_pic_end_7.Value = Math.Round(ligne_valeur_max_vraie(7) + ecart_pics, 1)
            NUD_pic_end_8.Value = Math.Round(ligne_valeur_max_vraie(8) + ecart_pics, 1)
            NUD_pic_end_9.Value = Math.Round(ligne_valeur_max_vraie(9) + ecart_pics, 1)

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Performs the same peak search and control updates as trouvelespics_2, step for step; a
    ''' change made to one is not picked up by the other.
    ''' </summary>
    Private Sub trouvelespics_3()
        Try
            Dim valeur_max As Single = Matrix.Max(lo_PROF.La_Somme.X_intensTOUT)
            Dim valeur_max_vraie() As Single = New Single(9) {}
            Dim ligne_valeur_max_vraie() As Single = New Single(9) {}
            Dim ecart_pics As Single = CSng(NUD_ecart.Value) / 2
            Dim ecart_pics_lignes As Integer = NUD_ecart.Value / (lo_PROF.La_Somme.Deux_theta(1) - lo_PROF.La_Somme.Deux_theta(0))

            Dim int_min As Single = NUD_Interest_min.Value
            Dim int_max As Single = NUD_Interest_max.Value

            Dim Intens_Max() As Single = New Single(lo_PROF.Nb_Donnees_lu - 1) {}
            Dim Ligne_intens_max() As Integer = New Integer(lo_PROF.Nb_Donnees_lu - 1) {}
            Dim compteur As Integer = -1
            For j As Long = 0 To lo_PROF.Nb_Donnees_lu - 1
                If (lo_PROF.La_Somme.Deux_theta(j) > int_min) Then
                    If (lo_PROF.La_Somme.Deux_theta(j) < int_max) Then
                        compteur = compteur + 1
                        Intens_Max(compteur) = lo_PROF.La_Somme.X_intensTOUT(j)
                        Ligne_intens_max(compteur) = j
                    End If
                End If
            Next

            For peak_number As Integer = 0 To 9
                valeur_max_vraie(peak_number) = -10000
                Dim ligne_peak_max As Integer

                Application.DoEvents()
                For j As Integer = 0 To compteur
                    If valeur_max_vraie(peak_number) < Intens_Max(j) Then
                        valeur_max_vraie(peak_number) = Intens_Max(j)
                        ligne_valeur_max_vraie(peak_number) = Ligne_intens_max(j)
                        ligne_peak_max = j
                    End If
                Next

                For j As Long = Math.Max(ligne_peak_max - ecart_pics_lignes, 0) To Math.Min(ligne_peak_max + ecart_pics_lignes, lo_PROF.Nb_Donnees_lu - 1)
                    Intens_Max(j) = -1000
                Next
            Next
            With lo_PROF.les_scans(PRF_Profile - 1)
                NUD_intens_0.Value = .X_intensTOUT(ligne_valeur_max_vraie(0))
                NUD_intens_1.Value = .X_intensTOUT(ligne_valeur_max_vraie(1))
                NUD_intens_2.Value = .X_intensTOUT(ligne_valeur_max_vraie(2))
                NUD_intens_3.Value = .X_intensTOUT(ligne_valeur_max_vraie(3))
                NUD_intens_4.Value = .X_intensTOUT(ligne_valeur_max_vraie(4))
                NUD_intens_5.Value = .X_intensTOUT(ligne_valeur_max_vraie(5))
                NUD_intens_6.Value = .X_intensTOUT(ligne_valeur_max_vraie(6))
                NUD_intens_7.Value = .X_intensTOUT(ligne_valeur_max_vraie(7))
                NUD_intens_8.Value = .X_intensTOUT(ligne_valeur_max_vraie(8))
                NUD_intens_9.Value = .X_intensTOUT(ligne_valeur_max_vraie(9))
            End With

            Dim minpeak As Single = NUD_peakminval.Value

            If NUD_intens_0.Value < minpeak Then NUD_intens_0.Value = minpeak
            If NUD_intens_1.Value < minpeak Then NUD_intens_1.Value = minpeak
            If NUD_intens_2.Value < minpeak Then NUD_intens_2.Value = minpeak
            If NUD_intens_3.Value < minpeak Then NUD_intens_3.Value = minpeak
            If NUD_intens_4.Value < minpeak Then NUD_intens_4.Value = minpeak
            If NUD_intens_5.Value < minpeak Then NUD_intens_5.Value = minpeak
            If NUD_intens_6.Value < minpeak Then NUD_intens_6.Value = minpeak
            If NUD_intens_7.Value < minpeak Then NUD_intens_7.Value = minpeak
            If NUD_intens_8.Value < minpeak Then NUD_intens_8.Value = minpeak
            If NUD_intens_9.Value < minpeak Then NUD_intens_9.Value = minpeak

            ligne_valeur_max_vraie(0) = lo_PROF.La_Somme.Deux_theta(ligne_valeur_max_vraie(0))
            ligne_valeur_max_vraie(1) = lo_PROF.La_Somme.Deux_theta(ligne_valeur_max_vraie(1))
            ligne_valeur_max_vraie(2) = lo_PROF.La_Somme.Deux_theta(ligne_valeur_max_vraie(2))
            ligne_valeur_max_vraie(3) = lo_PROF.La_Somme.Deux_theta(ligne_valeur_max_vraie(3))
            ligne_valeur_max_vraie(4) = lo_PROF.La_Somme.Deux_theta(ligne_valeur_max_vraie(4))
            ligne_valeur_max_vraie(5) = lo_PROF.La_Somme.Deux_theta(ligne_valeur_max_vraie(5))
            ligne_valeur_max_vraie(6) = lo_PROF.La_Somme.Deux_theta(ligne_valeur_max_vraie(6))
            ligne_valeur_max_vraie(7) = lo_PROF.La_Somme.Deux_theta(ligne_valeur_max_vraie(7))
            ligne_valeur_max_vraie(8) = lo_PROF.La_Somme.Deux_theta(ligne_valeur_max_vraie(8))
            ligne_valeur_max_vraie(9) = lo_PROF.La_Somme.Deux_theta(ligne_valeur_max_vraie(9))

            NUD_pic_sta_0.Value = Math.Round(ligne_valeur_max_vraie(0) - ecart_pics, 1)
            NUD_pic_sta_1.Value = Math.Round(ligne_valeur_max_vraie(1) - ecart_pics, 1)
            NUD_pic_sta_2.Value = Math.Round(ligne_valeur_max_vraie(2) - ecart_pics, 1)
            NUD_pic_sta_3.Value = Math.Round(ligne_valeur_max_vraie(3) - ecart_pics, 1)
            NUD_pic_sta_4.Value = Math.Round(ligne_valeur_max_vraie(4) - ecart_pics, 1)
            NUD_pic_sta_5.Value = Math.Round(ligne_valeur_max_vraie(5) - ecart_pics, 1)
            NUD_pic_sta_6.Value = Math.Round(ligne_valeur_max_vraie(6) - ecart_pics, 1)
            NUD_pic_sta_7.Value = Math.Round(ligne_valeur_max_vraie(7) - ecart_pics, 1)
            NUD_pic_sta_8.Value = Math.Round(ligne_valeur_max_vraie(8) - ecart_pics, 1)
            NUD_pic_sta_9.Value = Math.Round(ligne_valeur_max_vraie(9) - ecart_pics, 1)

            NUD_pic_end_0.Value = Math.Round(ligne_valeur_max_vraie(0) + ecart_pics, 1)
            NUD_pic_end_1.Value = Math.Round(ligne_valeur_max_vraie(1) + ecart_pics, 1)
            NUD_pic_end_2.Value = Math.Round(ligne_valeur_max_vraie(2) + ecart_pics, 1)
            NUD_pic_end_3.Value = Math.Round(ligne_valeur_max_vraie(3) + ecart_pics, 1)
            NUD_pic_end_4.Value = Math.Round(ligne_valeur_max_vraie(4) + ecart_pics, 1)
            NUD_pic_end_5.Value = Math.Round(ligne_valeur_max_vraie(5) + ecart_pics, 1)
            NUD_pic_end_6.Value = Math.Round(ligne_valeur_max_vraie(6) + ecart_pics, 1)
            NUD_pic_end_7.Value = Math.Round(ligne_valeur_max_vraie(7) + ecart_pics, 1)
            NUD_pic_end_8.Value = Math.Round(ligne_valeur_max_vraie(8) + ecart_pics, 1)
            NUD_pic_end_9.Value = Math.Round(ligne_valeur_max_vraie(9) + ecart_pics, 1)

        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Stores in leMINintens and leMAXintens the lowest and highest intensity found in any scan. It
    ''' takes each scan's own minimum and maximum, then the extremes of those; the starting values
    ''' are always overwritten.
    ''' </summary>
    Private Sub PROF_minmax()
        Dim leMAXa(lo_PROF.Nb_Scans - 1) As Single
        Dim leMIN(lo_PROF.Nb_Scans - 1) As Single

        leMINintens = 500000
        leMAXintens = -1
        For i = 0 To lo_PROF.Nb_Scans - 1
            leMAXa(i) = Matrix.Max(lo_PROF.les_scans(i).X_intensTOUT)
            leMIN(i) = Matrix.Min(lo_PROF.les_scans(i).X_intensTOUT)
        Next

        leMAXintens = Matrix.Max(leMAXa)
        leMINintens = Matrix.Min(leMIN)

    End Sub
    ''' <summary>
    ''' Marks a Miller index triplet whose sum is zero in orange-red and disables PB_play; otherwise
    ''' it shows the triplet in blue and enables PB_play. The test is on the sum, so 1, -1, 0 is
    ''' rejected just as 0, 0, 0 is.
    ''' </summary>
    Private Sub checkhkl(NUDh As NumericUpDown, NUDk As NumericUpDown, NUDl As NumericUpDown)
        If NUDh.Value + NUDk.Value + NUDl.Value = 0 Then
            NUDh.BackColor = Color.OrangeRed
            NUDk.BackColor = Color.OrangeRed
            NUDl.BackColor = Color.OrangeRed
            PB_play.Enabled = False
        Else
            NUDh.BackColor = Color.DodgerBlue
            NUDk.BackColor = Color.DodgerBlue
            NUDl.BackColor = Color.DodgerBlue
            PB_play.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Sets up and runs the background fit of scan number ranges, counted from 1. It reads the
    ''' first NUD_interval_bgd start and end pairs in degrees, up to five, turns them into point
    ''' indices of that scan, and stores them with the degree from NUD_degree and type 1. Fit_Bgd
    ''' then runs, and Claque_BkGd_Coeff_2_NUD receives the same scan number. A zone count of zero
    ''' or less leaves the scan untouched.
    ''' </summary>
    Private Sub PROF_Fit_Bgd(ranges As Integer)
        If Prof_Initialisation Then Exit Sub
        If lo_PROF Is Nothing Then Exit Sub

        Dim tab_bgd_zones_debut() As Single = New Single(4) {}
        Dim tab_bgd_zones_fin() As Single = New Single(4) {}
        Dim nb_bgd_zones As Integer = NUD_interval_bgd.Value

        With lo_PROF.les_scans(ranges - 1)
            If nb_bgd_zones > 0 Then
                ' Zones beyond the requested count keep -1 in both index arrays.
                .BkGd_zones_debut = {-1, -1, -1, -1, -1}
                .BkGd_zones_fin = {-1, -1, -1, -1, -1}
                ' These tests are cumulative, not exclusive: a count of 3 fills zones 2, 1 and 0.
                If nb_bgd_zones >= 5 Then
                    tab_bgd_zones_debut(4) = NUD_bgd_sta_4.Value
                    tab_bgd_zones_fin(4) = NUD_bgd_end_4.Value
                End If
                If nb_bgd_zones >= 4 Then
                    tab_bgd_zones_debut(3) = NUD_bgd_sta_3.Value
                    tab_bgd_zones_fin(3) = NUD_bgd_end_3.Value
                End If
                If nb_bgd_zones >= 3 Then
                    tab_bgd_zones_debut(2) = NUD_bgd_sta_2.Value
                    tab_bgd_zones_fin(2) = NUD_bgd_end_2.Value
                End If
                If nb_bgd_zones >= 2 Then
                    tab_bgd_zones_debut(1) = NUD_bgd_sta_1.Value
                    tab_bgd_zones_fin(1) = NUD_bgd_end_1.Value
                End If
                If nb_bgd_zones >= 1 Then
                    tab_bgd_zones_debut(0) = NUD_bgd_sta_0.Value
                    tab_bgd_zones_fin(0) = NUD_bgd_end_0.Value
                End If
                'vecteurs des points de définition du bruit de fond.
                .BkGd_degree = NUD_degree.Value
                .BkGd_type = 1

                ' The bounds in degrees are copied into the shared borne_inf_bdf and borne_sup_bdf
                ' fields, which the index search below reads.
                borne_inf_bdf = tab_bgd_zones_debut.Clone()
                borne_sup_bdf = tab_bgd_zones_fin.Clone()

                Dim cpt As Integer = 0
                Dim temp_indice As Integer

                ' Each bound becomes the first index whose 2θ is strictly above it, which assumes
                ' 2θ rises along the scan. With 2θ values 20.00, 20.02 and 20.04 and a bound of
                ' 20.03, the index is 2. A bound below the first point gives 0, and a bound at or
                ' above the last point gives the last index, because cpt then ends on it.
                For cpt_balayage = 0 To NUD_interval_bgd.Value - 1
                    For cpt2 = 0 To .Nb_Donnees_lu - 1
                        cpt = cpt2
                        If borne_inf_bdf(cpt_balayage) < .Deux_theta(cpt2) Then
                            Exit For
                        End If
                    Next
                    temp_indice = Math.Min(cpt, .Nb_Donnees_lu - 1)
                    .BkGd_zones_debut(cpt_balayage) = temp_indice

                    For cpt2 = 0 To .Nb_Donnees_lu - 1
                        cpt = cpt2
                        If borne_sup_bdf(cpt_balayage) < .Deux_theta(cpt2) Then
                            Exit For
                        End If
                    Next
                    temp_indice = Math.Min(cpt, .Nb_Donnees_lu - 1)
                    .BkGd_zones_fin(cpt_balayage) = temp_indice
                Next
                ' Fit_Bgd is called only after the zone indices, degree and type are stored on the
                ' scan.
                .Fit_Bgd()
                Claque_BkGd_Coeff_2_NUD(ranges)
            End If
        End With
    End Sub

End Class
