' Draws three overlay layers for the EBSD map held in lo_EBSD onto a Graphics supplied by the
' caller. The first is coloured arrows for boundary axes, the second is lines along phase
' boundaries, and the third is translucent fills for the pixels of one phase. Each routine takes
' the same on-screen pixel step from PictureBox1's background image and the map's pixel counts. It
' then walks the map column by column, reading per-pixel neighbour data stored at index 0 for the
' right neighbour and at index 1 for the lower one. Progress is opened with debut_PGB, advanced
' per pixel with active_PGB and closed with fin_PGB, and the wait cursor is shown during the walk.
' The phase-line and phase-fill routines dispose the Graphics they receive, so a caller must not
' draw with it after those calls.
Imports System.Drawing
Imports System.Windows
Imports Accord.Controls
Imports Accord.IO
Imports Accord.Math
Imports System.Windows.Forms.DataVisualization.Charting
Imports System.Linq
Imports Microsoft.VisualBasic.FileIO
Imports System.Security.Cryptography


Imports System.Numerics

Imports System.Collections.Generic

Imports System.Windows.Forms.VisualStyles.VisualStyleElement.Menu
Imports Accord.Math.Optimization.Losses

Partial Public Class EBSD_Interface
    Inherits System.Windows.Forms.Form

#Region "1_GRAPHIC_FUNCTIONS"

#Region "Real_Drawing_TALLAZA"


#Region "PHASE_WISE_IPF_AXES"


    ''' <summary>
    ''' Collects one arrow for each qualifying right or lower neighbour pair, coloured by the
    ''' projection of its axis and rotated into the sample frame. It then hands all the arrows to
    ''' QUIVERaxis_graphics_AXIS in a single call once the walk ends.
    ''' </summary>
    Private Sub draw_TALLAZA_AXES_PROJ(g As Graphics, pos_X As Single, pos_Y As Single, scale As Integer, lacouleur As Color, Optional ByVal PGB As Boolean = False, Optional ByVal i_step As Integer = 0, Optional ByVal n_step As Integer = 0)

        'valeur de la taille des pixels déjà "zoomés" en fonction de la résolution graphique de la page (d'où le scale qui permet de faire une interface assez versatile qui s'adapte au ratio d'aspect de la page)
        Me.Cursor = Cursors.WaitCursor
        Dim pas As Single

        ' The step follows the longer side of the background image so the whole map fits it; for
        ' example, an 800x600 image over a 200-pixel-wide map gives 4, and scale 2 turns that into
        ' 8.
        If Me.PictureBox1.BackgroundImage.Width > Me.PictureBox1.BackgroundImage.Height Then
            pas = Me.PictureBox1.BackgroundImage.Width / lo_EBSD.NbpixX
        Else
            pas = Me.PictureBox1.BackgroundImage.Height / lo_EBSD.NbpixY
        End If

        pas = pas * scale

        Dim taille1 As Single = Me.PictureBox1.BackgroundImage.Width / Math.Sqrt(nbgrain) / 8 * scale * Convert.ToDouble(NUD_triple_size.Value)


        Dim ipix As Integer
        ' The spin-box limits are in degrees and are converted to radians because ttheta is
        ' compared against them directly; a pair qualifies when its value is at least the lower
        ' limit and strictly below the upper one.
        Dim minseuilb As Single = Me.NUD_MinBoundAngle.Value * Math.PI / 180
        Dim maxseuilb As Single = Me.NUD_MaxBoundAngle.Value * Math.PI / 180
        ' The default pen width is half a step capped at 12, so a step of 8 gives 4 and a step of
        ' 30 gives 12; the custom-thickness option replaces it with NUD_sizebound.
        Dim bval = Math.Min(pas / 2, 12)

        If Me.RB_TALLAZA_CUSTOM_THICKNESS.Checked Then
            bval = Me.NUD_sizebound.Value
        End If

        Dim mon_pen_gb As New Pen(Color.FromArgb(255, lacouleur), bval)

        Dim ipfcol As IPF_couleur_rhotheta


        ' ||==========================================================================================================================||
        '               INITIALISATION DES MATRICES ET VECTEURS SELON LE NOMBRE DE PLANS SIMPLES PRIS EN COMPTE DANS LE CALCUL
        ' ||==========================================================================================================================||

        Dim h(48, lo_EBSD.Nbphase - 1) As Double
        Dim k(48, lo_EBSD.Nbphase - 1) As Double
        Dim l(48, lo_EBSD.Nbphase - 1) As Double
        Dim m(48, lo_EBSD.Nbphase - 1) As Double
        Dim n(48, lo_EBSD.Nbphase - 1) As Double
        Dim p(48, lo_EBSD.Nbphase - 1) As Double
        Dim q1(48, lo_EBSD.Nbphase - 1) As Double

        Dim h1(48, lo_EBSD.Nbphase - 1) As Double
        Dim k1(48, lo_EBSD.Nbphase - 1) As Double

        ' ||==========================================================================================================================||
        '             FILLING IN MATRICES (PAIR OF ONE HOMOLOGOUS PLANE, ONE COLUMN FOR EACH PHASE)
        ' ||==========================================================================================================================||


        For pop = 0 To lo_EBSD.Nbphase - 1
            ' Each symmetry-table row supplies nine numbers, which are split by column into nine
            ' arrays indexed (row, phase - 1). Each array holds up to 49 rows per phase, and rows
            ' beyond a phase's row count stay zero.
            For qs = 0 To lo_EBSD.LesMatSyms(pop).Rows.Count - 1
                h(qs, pop) = lo_EBSD.LesMatSyms(pop).Rows(qs)(0)
                k(qs, pop) = lo_EBSD.LesMatSyms(pop).Rows(qs)(1)
                l(qs, pop) = lo_EBSD.LesMatSyms(pop).Rows(qs)(2)
                m(qs, pop) = lo_EBSD.LesMatSyms(pop).Rows(qs)(3)
                n(qs, pop) = lo_EBSD.LesMatSyms(pop).Rows(qs)(4)
                p(qs, pop) = lo_EBSD.LesMatSyms(pop).Rows(qs)(5)
                q1(qs, pop) = lo_EBSD.LesMatSyms(pop).Rows(qs)(6)
                h1(qs, pop) = lo_EBSD.LesMatSyms(pop).Rows(qs)(7)
                k1(qs, pop) = lo_EBSD.LesMatSyms(pop).Rows(qs)(8)
            Next
        Next

        ' These are scratch copies of one phase's nine columns, refilled before every projection
        ' call. They hold up to 25 rows, and only the first Rows.Count entries are rewritten,
        ' which is why that count is passed to projection_IPF_couleur_NEW alongside them.
        Dim tab_phaseA(24) As Double
        Dim tab_phaseK(24) As Double
        Dim tab_phaseL(24) As Double
        Dim tab_phaseM(24) As Double
        Dim tab_phaseN(24) As Double
        Dim tab_phaseP(24) As Double
        Dim tab_phaseQ1(24) As Double

        Dim tab_phaseH1(24) As Double
        Dim tab_phaseK1(24) As Double

        ' These three lists run in parallel: entry i of each gives one arrow's start point, its
        ' scaled axis and its colour. Every branch below adds to all three together, so their
        ' lengths stay equal.
        Dim mespointsfirst As New List(Of PointF)
        Dim mespointslast As New List(Of PointF)

        Dim listecouleur As New List(Of Color)

        Dim point_first_PF As PointF
        Dim vec_axe0 As VecteurIndexation
        Dim vec_axe1 As VecteurIndexation

        ' The arrow length is three steps by default, or the custom number of steps; storing it in
        ' an Integer rounds it, so a step of 8 gives 24.
        Dim taille_fleche As Integer = pas * 3
        If Me.RB_axis_lenght_custom.Checked Then
            taille_fleche = NUD_arrows_axes_lenght.Value * pas
        End If

        Dim id_pausecolP As Integer
        Dim id_pausecol As Integer

        ' The progress bar is opened only when PGB is set, under the step numbers passed in by the
        ' caller.
        If PGB Then
            Call debut_PGB("Plotting Disor Axes Projection Layer", i_step, n_step)
        End If

        ' Outer loop over columns, inner loop over rows, so the progress bar is given the
        ' column-major count ii * NbpixY + j.
        For ii = 0 To lo_EBSD.NbpixX - 1  'on parcourt la largeur

            For j = 0 To lo_EBSD.NbpixY - 1  'puis la longueur

                ' ipix is the row-major index into the per-pixel tables; for column 5, row 3 on a
                ' 200-wide map it is 3 * 200 + 5 = 605.
                ipix = j * lo_EBSD.NbpixX + ii ' quel pixel on cherche?

                'Application de la barre de progression
                If PGB Then
                    ' The progress count is column-major, ii * NbpixY + j, so it rises by one per
                    ' pixel in this loop order and reaches nbpix - 1 at the last pixel.
                    Call active_PGB(ii * lo_EBSD.NbpixY + j, lo_EBSD.nbpix, i_step, n_step)
                End If


                ' When CB_GB_only is set, a pair also needs the two pixels to carry different
                ' igrain values. Otherwise only the angle window, the map edge and the phase are
                ' checked.
                If CB_GB_only.Checked Then
                    ' Index 0 of ttheta and of the AxeDeso tables belongs to the pair with the
                    ' right neighbour, so that neighbour must lie inside the map.
                    If lo_EBSD.ttheta(ipix, 0) >= minseuilb And lo_EBSD.ttheta(ipix, 0) < maxseuilb Then
                        'borne inf (minseuilb) <= angle a l horizontal <borne sup (maxseuil)
                        If ii + 1 < lo_EBSD.NbpixX Then
                            If (igrain(ii + 1, j) <> igrain(ii, j)) Then  'si elle existe et une frontiere se trouve a droite
                                ' The pair is skipped when pixel (ii, j) has phase 0: the
                                ' symmetry table and colour are taken from the current pixel
                                ' (ii, j), not from its neighbour.
                                If lo_EBSD.Phase(ii, j) <> 0 Then

                                    ' Phase values are one-based with 0 meaning none, so the
                                    ' current pixel's phase minus one selects its symmetry
                                    ' columns.
                                    For mm = 0 To lo_EBSD.LesMatSyms(lo_EBSD.Phase(ii, j) - 1).Rows.Count - 1 ' conversion des tableaux de symétries du type variant de cristal en type double
                                        tab_phaseA(mm) = h(mm, lo_EBSD.Phase(ii, j) - 1)
                                        tab_phaseK(mm) = k(mm, lo_EBSD.Phase(ii, j) - 1)
                                        tab_phaseL(mm) = l(mm, lo_EBSD.Phase(ii, j) - 1)
                                        tab_phaseM(mm) = m(mm, lo_EBSD.Phase(ii, j) - 1)
                                        tab_phaseN(mm) = n(mm, lo_EBSD.Phase(ii, j) - 1)
                                        tab_phaseP(mm) = p(mm, lo_EBSD.Phase(ii, j) - 1)
                                        tab_phaseQ1(mm) = q1(mm, lo_EBSD.Phase(ii, j) - 1)

                                        tab_phaseH1(mm) = h1(mm, lo_EBSD.Phase(ii, j) - 1)
                                        tab_phaseK1(mm) = k1(mm, lo_EBSD.Phase(ii, j) - 1)

                                    Next


                                    id_pausecolP = lo_EBSD.Phase(ii, j)

                                    'Coordinates in the unit triangle and color
                                    ipfcol = projection_IPF_couleur_NEW(lo_EBSD.AxeDeso1(ipix, 0), lo_EBSD.AxeDeso2(ipix, 0), lo_EBSD.AxeDeso3(ipix, 0), lo_EBSD.les_phases(id_pausecolP - 1), tab_phaseA, tab_phaseK, tab_phaseL, tab_phaseM, tab_phaseN, tab_phaseP, tab_phaseQ1, tab_phaseH1, tab_phaseK1, lo_EBSD.LesMatSyms(id_pausecolP - 1).Rows.Count())

                                    ' rotation into sample reference
                                    vec_axe0.x = lo_EBSD.AxeDeso1(ipix, 0)
                                    vec_axe0.y = lo_EBSD.AxeDeso2(ipix, 0)
                                    vec_axe0.z = lo_EBSD.AxeDeso3(ipix, 0)

                                    ' The axis is multiplied by the matrix that EULER1Dtrans
                                    ' builds from this pixel's angles, taken in the order Phi1,
                                    ' Phi0, Phi2, to put it in the sample frame. Only the x and y
                                    ' components are used afterwards, so z is dropped from the
                                    ' arrow.
                                    vec_axe0 = Prod_Mat_Vect1D(EULER1Dtrans(lo_EBSD.Phi1(ii, j), lo_EBSD.Phi0(ii, j), lo_EBSD.Phi2(ii, j)), vec_axe0)

                                    'espacement qui existe entre chaque point dont l'orientation est tracee
                                    point_first_PF.X = (ii + 0.5) * pas
                                    ' The start point is the pixel centre; for column 5, row 3
                                    ' with a step of 8 it is (44, 28).
                                    point_first_PF.Y = (j + 0.5) * pas
                                    mespointsfirst.Add(point_first_PF)

                                    ' The second point is the rotated axis scaled by the arrow
                                    ' length with the start point not added, so it carries a
                                    ' direction and length rather than a position. A unit axis
                                    ' (0.6, 0.8, 0) with length 24 gives (14.4, 19.2).
                                    point_first_PF.X = vec_axe0.x * taille_fleche
                                    point_first_PF.Y = vec_axe0.y * taille_fleche
                                    mespointslast.Add(point_first_PF)

                                    ' The colour comes from the same projection call, so the arrow
                                    ' and its colour share one list index.
                                    listecouleur.Add(ipfcol.lacouleur)

                                End If
                            End If
                        End If
                    End If

                    ' The test for the lower neighbour runs independently of the right-neighbour
                    ' test, so a single pixel can contribute two arrows.
                    If lo_EBSD.ttheta(ipix, 1) >= minseuilb And lo_EBSD.ttheta(ipix, 1) < maxseuilb Then
                        'borne inf (minseuilb) <= angle a l horizontal <borne sup (maxseuil)
                        If j + 1 < lo_EBSD.NbpixY Then
                            If (igrain(ii, j + 1) <> igrain(ii, j)) Then
                                If lo_EBSD.Phase(ii, j) <> 0 Then

                                    For mm = 0 To lo_EBSD.LesMatSyms(lo_EBSD.Phase(ii, j) - 1).Rows.Count - 1 ' conversion des tableaux de symétries du type variant de cristal en type double
                                        tab_phaseA(mm) = h(mm, lo_EBSD.Phase(ii, j) - 1)
                                        tab_phaseK(mm) = k(mm, lo_EBSD.Phase(ii, j) - 1)
                                        tab_phaseL(mm) = l(mm, lo_EBSD.Phase(ii, j) - 1)
                                        tab_phaseM(mm) = m(mm, lo_EBSD.Phase(ii, j) - 1)
                                        tab_phaseN(mm) = n(mm, lo_EBSD.Phase(ii, j) - 1)
                                        tab_phaseP(mm) = p(mm, lo_EBSD.Phase(ii, j) - 1)
                                        tab_phaseQ1(mm) = q1(mm, lo_EBSD.Phase(ii, j) - 1)

                                        tab_phaseH1(mm) = h1(mm, lo_EBSD.Phase(ii, j) - 1)
                                        tab_phaseK1(mm) = k1(mm, lo_EBSD.Phase(ii, j) - 1)

                                    Next


                                    id_pausecolP = lo_EBSD.Phase(ii, j)

                                    'Coordinates in the unit triangle and color
                                    ipfcol = projection_IPF_couleur_NEW(lo_EBSD.AxeDeso1(ipix, 1), lo_EBSD.AxeDeso2(ipix, 1), lo_EBSD.AxeDeso3(ipix, 1), lo_EBSD.les_phases(id_pausecolP - 1), tab_phaseA, tab_phaseK, tab_phaseL, tab_phaseM, tab_phaseN, tab_phaseP, tab_phaseQ1, tab_phaseH1, tab_phaseK1, lo_EBSD.LesMatSyms(id_pausecolP - 1).Rows.Count())

                                    ' rotation into sample reference
                                    vec_axe1.x = lo_EBSD.AxeDeso1(ipix, 1)
                                    vec_axe1.y = lo_EBSD.AxeDeso2(ipix, 1)
                                    vec_axe1.z = lo_EBSD.AxeDeso3(ipix, 1)

                                    ' This is the same rotation as for the right pair, applied to
                                    ' the axis stored at index 1.
                                    vec_axe1 = Prod_Mat_Vect1D(EULER1Dtrans(lo_EBSD.Phi1(ii, j), lo_EBSD.Phi0(ii, j), lo_EBSD.Phi2(ii, j)), vec_axe1)

                                    'espacement qui existe entre chaque point dont l'orientation est tracee

                                    point_first_PF.X = (ii + 0.5) * pas
                                    ' The start point is the same pixel centre as for the right
                                    ' pair, so both arrows of a pixel begin at one point.
                                    point_first_PF.Y = (j + 0.5) * pas
                                    mespointsfirst.Add(point_first_PF)

                                    point_first_PF.X = vec_axe1.x * taille_fleche
                                    point_first_PF.Y = vec_axe1.y * taille_fleche
                                    mespointslast.Add(point_first_PF)

                                    listecouleur.Add(ipfcol.lacouleur)

                                End If
                            End If
                        End If
                    End If


                Else
                    ' Without the grain filter, any pair whose value falls in the window gets an
                    ' arrow, whether or not igrain differs across it.
                    If lo_EBSD.ttheta(ipix, 0) >= minseuilb And lo_EBSD.ttheta(ipix, 0) < maxseuilb Then
                        'borne inf (minseuilb) <= angle a l horizontal <borne sup (maxseuil)
                        If ii + 1 < lo_EBSD.NbpixX Then
                            If lo_EBSD.Phase(ii, j) <> 0 Then


                                For mm = 0 To lo_EBSD.LesMatSyms(lo_EBSD.Phase(ii, j) - 1).Rows.Count - 1 ' conversion des tableaux de symétries du type variant de cristal en type double
                                    tab_phaseA(mm) = h(mm, lo_EBSD.Phase(ii, j) - 1)
                                    tab_phaseK(mm) = k(mm, lo_EBSD.Phase(ii, j) - 1)
                                    tab_phaseL(mm) = l(mm, lo_EBSD.Phase(ii, j) - 1)
                                    tab_phaseM(mm) = m(mm, lo_EBSD.Phase(ii, j) - 1)
                                    tab_phaseN(mm) = n(mm, lo_EBSD.Phase(ii, j) - 1)
                                    tab_phaseP(mm) = p(mm, lo_EBSD.Phase(ii, j) - 1)
                                    tab_phaseQ1(mm) = q1(mm, lo_EBSD.Phase(ii, j) - 1)

                                    tab_phaseH1(mm) = h1(mm, lo_EBSD.Phase(ii, j) - 1)
                                    tab_phaseK1(mm) = k1(mm, lo_EBSD.Phase(ii, j) - 1)

                                Next

                                ' Normalisation
                                Dim rhoge As Single
                                ' This branch normalises the stored axis in place, so after the
                                ' call lo_EBSD keeps the unit vector; (3, 0, 4) becomes (0.6, 0,
                                ' 0.8). A zero-length axis gives NaN components. The
                                ' grain-filtered branch does no normalisation, so arrow length
                                ' there follows the stored magnitude.
                                rhoge = Math.Sqrt(lo_EBSD.AxeDeso1(ipix, 0) ^ 2 + lo_EBSD.AxeDeso2(ipix, 0) ^ 2 + lo_EBSD.AxeDeso3(ipix, 0) ^ 2)
                                lo_EBSD.AxeDeso1(ipix, 0) = lo_EBSD.AxeDeso1(ipix, 0) / rhoge
                                lo_EBSD.AxeDeso2(ipix, 0) = lo_EBSD.AxeDeso2(ipix, 0) / rhoge
                                lo_EBSD.AxeDeso3(ipix, 0) = lo_EBSD.AxeDeso3(ipix, 0) / rhoge

                                ' The phase is captured after the scratch arrays are filled, and
                                ' it indexes les_phases and LesMatSyms as phase - 1.
                                id_pausecol = lo_EBSD.Phase(ii, j)

                                'Coordinates in the unit triangle and color
                                ipfcol = projection_IPF_couleur_NEW(lo_EBSD.AxeDeso1(ipix, 0), lo_EBSD.AxeDeso2(ipix, 0), lo_EBSD.AxeDeso3(ipix, 0), lo_EBSD.les_phases(id_pausecol - 1), tab_phaseA, tab_phaseK, tab_phaseL, tab_phaseM, tab_phaseN, tab_phaseP, tab_phaseQ1, tab_phaseH1, tab_phaseK1, lo_EBSD.LesMatSyms(id_pausecol - 1).Rows.Count())

                                ' rotation into sample reference
                                vec_axe0.x = lo_EBSD.AxeDeso1(ipix, 0)
                                vec_axe0.y = lo_EBSD.AxeDeso2(ipix, 0)
                                vec_axe0.z = lo_EBSD.AxeDeso3(ipix, 0)

                                vec_axe0 = Prod_Mat_Vect1D(EULER1Dtrans(lo_EBSD.Phi1(ii, j), lo_EBSD.Phi0(ii, j), lo_EBSD.Phi2(ii, j)), vec_axe0)


                                'espacement qui existe entre chaque point dont l'orientation est tracee

                                point_first_PF.X = (ii + 0.5) * pas
                                point_first_PF.Y = (j + 0.5) * pas
                                mespointsfirst.Add(point_first_PF)

                                point_first_PF.X = vec_axe0.x * taille_fleche
                                point_first_PF.Y = vec_axe0.y * taille_fleche
                                mespointslast.Add(point_first_PF)

                                listecouleur.Add(ipfcol.lacouleur)
                            End If
                        End If
                    End If

                    ' This repeats the lower-neighbour case without the grain check, using the
                    ' index-1 tables.
                    If lo_EBSD.ttheta(ipix, 1) >= minseuilb And lo_EBSD.ttheta(ipix, 1) < maxseuilb Then
                        'borne inf (minseuilb) <= angle a l horizontal < borne sup (maxseuil)
                        If j + 1 < lo_EBSD.NbpixY Then
                            If lo_EBSD.Phase(ii, j) <> 0 Then

                                For mm = 0 To lo_EBSD.LesMatSyms(lo_EBSD.Phase(ii, j) - 1).Rows.Count - 1 ' conversion des tableaux de symétries du type variant de cristal en type double
                                    tab_phaseA(mm) = h(mm, lo_EBSD.Phase(ii, j) - 1)
                                    tab_phaseK(mm) = k(mm, lo_EBSD.Phase(ii, j) - 1)
                                    tab_phaseL(mm) = l(mm, lo_EBSD.Phase(ii, j) - 1)
                                    tab_phaseM(mm) = m(mm, lo_EBSD.Phase(ii, j) - 1)
                                    tab_phaseN(mm) = n(mm, lo_EBSD.Phase(ii, j) - 1)
                                    tab_phaseP(mm) = p(mm, lo_EBSD.Phase(ii, j) - 1)
                                    tab_phaseQ1(mm) = q1(mm, lo_EBSD.Phase(ii, j) - 1)

                                    tab_phaseH1(mm) = h1(mm, lo_EBSD.Phase(ii, j) - 1)
                                    tab_phaseK1(mm) = k1(mm, lo_EBSD.Phase(ii, j) - 1)

                                Next

                                ' Normalisation
                                Dim rhoge1 As Single
                                ' This is the same in-place normalisation for the index-1 axis,
                                ' which also rewrites the shared lo_EBSD tables.
                                rhoge1 = Math.Sqrt(lo_EBSD.AxeDeso1(ipix, 1) ^ 2 + lo_EBSD.AxeDeso2(ipix, 1) ^ 2 + lo_EBSD.AxeDeso3(ipix, 1) ^ 2)
                                lo_EBSD.AxeDeso1(ipix, 1) = lo_EBSD.AxeDeso1(ipix, 1) / rhoge1
                                lo_EBSD.AxeDeso2(ipix, 1) = lo_EBSD.AxeDeso2(ipix, 1) / rhoge1
                                lo_EBSD.AxeDeso3(ipix, 1) = lo_EBSD.AxeDeso3(ipix, 1) / rhoge1

                                id_pausecol = lo_EBSD.Phase(ii, j)

                                'Coordinates in the unit triangle and color
                                ipfcol = projection_IPF_couleur_NEW(lo_EBSD.AxeDeso1(ipix, 1), lo_EBSD.AxeDeso2(ipix, 1), lo_EBSD.AxeDeso3(ipix, 1), lo_EBSD.les_phases(id_pausecol - 1), tab_phaseA, tab_phaseK, tab_phaseL, tab_phaseM, tab_phaseN, tab_phaseP, tab_phaseQ1, tab_phaseH1, tab_phaseK1, lo_EBSD.LesMatSyms(id_pausecol - 1).Rows.Count())

                                ' rotation into sample reference
                                vec_axe1.x = lo_EBSD.AxeDeso1(ipix, 1)
                                vec_axe1.y = lo_EBSD.AxeDeso2(ipix, 1)
                                vec_axe1.z = lo_EBSD.AxeDeso3(ipix, 1)

                                vec_axe1 = Prod_Mat_Vect1D(EULER1Dtrans(lo_EBSD.Phi1(ii, j), lo_EBSD.Phi0(ii, j), lo_EBSD.Phi2(ii, j)), vec_axe1)

                                'espacement qui existe entre chaque point dont l'orientation est tracee
                                point_first_PF.X = (ii + 0.5) * pas
                                point_first_PF.Y = (j + 0.5) * pas
                                mespointsfirst.Add(point_first_PF)

                                point_first_PF.X = vec_axe1.x * taille_fleche
                                point_first_PF.Y = vec_axe1.y * taille_fleche
                                mespointslast.Add(point_first_PF)

                                listecouleur.Add(ipfcol.lacouleur)
                            End If
                        End If
                    End If
                End If

            Next j

        Next ii
        ' The origin stays at zero because the start points are already in image coordinates
        ' computed from the step.
        Dim x_orig As Single = 0
        Dim y_orig As Single = 0

        ' All the arrows are drawn in one call after the walk, with layer_scale passed through.
        ' This routine does not dispose g, unlike the two routines below.
        Call QUIVERaxis_graphics_AXIS(mespointsfirst, "cartesien", mespointslast, listecouleur, g, x_orig, y_orig, layer_scale)
        mon_pen_gb.Dispose()

        'Application de la barre de progression

        If PGB And n_step = i_step Or n_step = 0 Then
            Call fin_PGB()
        End If


        ' The wait cursor set at entry is restored only here, at the normal end of the routine.
        Me.Cursor = Cursors.Default() ' fin WAIT CURSOR


    End Sub

#End Region


    ''' <summary>
    ''' Draws a line along each pixel edge whose neighbour value exceeds 998, provided either pixel
    ''' on that edge has a nonzero phase, in the colour of btn_color_phase. The Graphics passed in
    ''' is disposed at the end.
    ''' </summary>
    Private Sub draw_TALLAZA_phase(g As Graphics, pos_X As Single, pos_Y As Single, scale As Integer, Optional ByVal PGB As Boolean = False, Optional ByVal i_step As Integer = 0, Optional ByVal n_step As Integer = 0)

        'valeur de la taille des pixels déjà "zoomés" en fonction de la résolution graphique de la page (d'où le scale qui permet de faire une interface assez versatile qui s'adapte au ratio d'aspect de la page)
        Me.Cursor = Cursors.WaitCursor

        Dim pas As Single

        ' The step is derived exactly as in the arrow routine, so lines drawn here meet the same
        ' pixel grid.
        If Me.PictureBox1.BackgroundImage.Width > Me.PictureBox1.BackgroundImage.Height Then
            pas = Me.PictureBox1.BackgroundImage.Width / lo_EBSD.NbpixX
        Else
            pas = Me.PictureBox1.BackgroundImage.Height / lo_EBSD.NbpixY
        End If

        pas = pas * scale
        Dim taille1 As Single = Me.PictureBox1.BackgroundImage.Width / Math.Sqrt(nbgrain) / 8 * scale * Convert.ToDouble(NUD_triple_size.Value)

        Dim ib As Integer


        Dim minseuilb As Single = Me.NUD_MinBoundAngle.Value * Math.PI / 180
        Dim maxseuilb As Single = Me.NUD_MaxBoundAngle.Value * Math.PI / 180

        ' The default pen width is half a step capped at 12, unless the custom-thickness option
        ' supplies NUD_sizebound instead.
        Dim bval = Math.Min(pas / 2, 12)

        If Me.RB_TALLAZA_CUSTOM_THICKNESS.Checked Then
            bval = Me.NUD_sizebound.Value
        End If

        If PGB Then
            Call debut_PGB("Plotting GB Phase Layer ", i_step, n_step)
        End If

        Dim pos_X1, pos_Y1, pos_X2, pos_Y2 As Single

        ' The colour is taken from the button's background and forced to full opacity by the alpha
        ' of 255.
        Dim lacouleur = btn_color_phase.BackColor
        Dim mon_pen_gb1 As New Pen(Color.FromArgb(255, lacouleur), bval)

        For ii = 0 To lo_EBSD.NbpixX - 1  'on parcourt la largeur

            For j = 0 To lo_EBSD.NbpixY - 1  'puis la longueur

                ' ib is the same row-major pixel index, used to read the neighbour values in
                ' ttheta.
                ib = j * lo_EBSD.NbpixX + ii

                If PGB Then
                    Call active_PGB(ii * lo_EBSD.NbpixY + j, lo_EBSD.nbpix, i_step, n_step)
                End If

                ' Index 0 marks the right edge, and the segment runs down the shared side at x =
                ' (ii + 1) * step; for column 5, row 3 with a step of 8 it goes from (48, 24) to
                ' (48, 32).
                If lo_EBSD.ttheta(ib, 0) > 998 Then
                    If ii + 1 < lo_EBSD.NbpixX Then
                        ' Either pixel having a nonzero phase is enough, so an edge between a
                        ' phased pixel and a phase-0 pixel is drawn as well.
                        If lo_EBSD.Phase(ii + 1, j) <> 0 Or lo_EBSD.Phase(ii, j) <> 0 Then
                            pos_X1 = (ii + 1) * pas
                            pos_Y1 = (j + 0) * pas
                            pos_Y2 = (j + 1) * pas
                            g.DrawLine(mon_pen_gb1, pos_X1, pos_Y1, pos_X1, pos_Y2)
                        End If
                    End If
                End If

                ' Index 1 marks the lower edge, drawn across the cell at y = (j + 1) * step; for
                ' column 5, row 3 with a step of 8 it runs from (40, 32) to (48, 32).
                If lo_EBSD.ttheta(ib, 1) > 998 Then
                    If j + 1 < lo_EBSD.NbpixY Then

                        If lo_EBSD.Phase(ii, j + 1) <> 0 Or lo_EBSD.Phase(ii, j) <> 0 Then
                            pos_X1 = (ii + 0) * pas
                            pos_X2 = (ii + 1) * pas
                            pos_Y1 = (j + 1) * pas
                            g.DrawLine(mon_pen_gb1, pos_X1, pos_Y1, pos_X2, pos_Y1)
                        End If
                    End If
                End If
            Next

        Next
        ' Flush pushes any pending drawing out before the Graphics is disposed. Because the
        ' caller's object is disposed here, it must not be reused after this call.
        mon_pen_gb1.Dispose()
        g.Flush()
        g.Dispose()


        'Application de la barre de progression
        If PGB And n_step = i_step Or n_step = 0 Then
            Call fin_PGB()
        End If

        Me.Cursor = Cursors.Default() ' fin WAIT CURSOR


    End Sub

    ''' <summary>
    ''' Fills every pixel of phase laphase with a square of that phase's colour, made translucent by
    ''' nud_layer_phase_transpa. laphase is a zero-based index matched against the one-based Phase
    ''' values.
    ''' </summary>
    Private Sub draw_layer_phase(g As Graphics, laphase As Integer, pos_X As Single, pos_Y As Single, scale As Integer, Optional ByVal PGB As Boolean = False, Optional ByVal i_step As Integer = 0, Optional ByVal n_step As Integer = 0)

        'valeur de la taille des pixels déjà "zoomés" en fonction de la résolution graphique de la page (d'où le scale qui permet de faire une interface assez versatile qui s'adapte au ratio d'aspect de la page)
        Me.Cursor = Cursors.WaitCursor

        Dim pas As Single

        If Me.PictureBox1.BackgroundImage.Width > Me.PictureBox1.BackgroundImage.Height Then
            pas = Me.PictureBox1.BackgroundImage.Width / lo_EBSD.NbpixX
        Else
            pas = Me.PictureBox1.BackgroundImage.Height / lo_EBSD.NbpixY
        End If

        pas = pas * scale

        Dim taille1 As Single = Me.PictureBox1.BackgroundImage.Width / Math.Sqrt(nbgrain) / 8 * scale * Convert.ToDouble(NUD_triple_size.Value)


        Dim ib As Integer
        Dim minseuilb As Single = Me.NUD_MinBoundAngle.Value * Math.PI / 180
        Dim maxseuilb As Single = Me.NUD_MaxBoundAngle.Value * Math.PI / 180

        Dim bval = Math.Min(pas / 2, 12)

        If Me.RB_TALLAZA_CUSTOM_THICKNESS.Checked Then
            bval = Me.NUD_sizebound.Value
        End If


        Dim mon_pen_gb As New Pen(Color.FromArgb(255, 255, 0, 0), bval)

        ' The transparency percentage becomes an alpha clamped to 0..255; 40 gives (1 - 0.4) * 255
        ' = 153, 0 gives an opaque 255 and 100 gives 0.
        Dim laval As Integer = Math.Max(Math.Min((1 - nud_layer_phase_transpa.Value / 100) * 255, 255), 0)
        ' Color.FromArgb(alpha, base) keeps the phase colour's RGB and replaces only its alpha.
        ' The brush applies the same alpha again, so the colour is unchanged by that step.
        Dim lacouleur = Color.FromArgb(laval, lo_EBSD.les_phases(laphase).couleur)

        Dim myBrush As SolidBrush = New SolidBrush(Color.FromArgb(laval, lacouleur))

        Dim postab(lo_EBSD.NbpixX - 1, lo_EBSD.NbpixY - 1, 1) As Single


        If PGB Then
            Call debut_PGB("Plotting GB Colored Layer", i_step, n_step)
        End If


        For ii = 0 To lo_EBSD.NbpixX - 1  'on parcourt la largeur

            For j = 0 To lo_EBSD.NbpixY - 1  'puis la longueur

                ib = j * lo_EBSD.NbpixX + ii

                'Application de la barre de progression
                If PGB Then
                    Call active_PGB(ii * lo_EBSD.NbpixY + j, lo_EBSD.nbpix, i_step, n_step)
                End If

                ' Since Phase is one-based with 0 meaning none, laphase 0 fills the pixels whose
                ' Phase is 1.
                If lo_EBSD.Phase(ii, j) = laphase + 1 Then

                    ' Each square covers its cell exactly, from (ii * step, j * step) with side
                    ' length step, so neighbouring pixels of the phase tile without gaps.
                    g.FillRectangle(myBrush, ii * pas, j * pas, pas, pas)

                End If


            Next

        Next
        ' The brush and pen are released and the caller's Graphics is flushed and disposed, so the
        ' caller must not reuse it after this call.
        myBrush.Dispose()
        mon_pen_gb.Dispose()
        g.Flush()
        g.Dispose()


        'Application de la barre de progression

        If PGB And n_step = i_step Or n_step = 0 Then
            Call fin_PGB()
        End If

        ' The normal cursor is restored once the fill is finished.
        Me.Cursor = Cursors.Default() ' fin WAIT CURSOR


    End Sub

#End Region

#End Region


End Class
