' Closes gaps in grain boundaries on a pixel map, using the two angles that ttheta stores per
' pixel: column 0 for the edge shared with the next pixel in the row, and column 1 for the edge
' shared with the pixel NbpixX further on. Grain_boundaries_completion runs first. It flags
' dangling boundary ends in the pasfini_* arrays, then reads grain pixel lists from
' PixInGrain2.Bin and hands each grain to completion_un_grain. That routine builds a lattice of
' pixel corners with edge costs from affectpoids and walks it greedily with Cherche_gros, from
' flagged corners to end corners. Along each path found, it writes 9999 into ttheta. Dijkstra,
' MinimumDistance and Print form a separate shortest-path routine over a square adjacency matrix
' that prints its results to the console.
Imports System.Drawing.Drawing2D
Imports System.Drawing.Imaging
Imports System.Drawing
Imports Accord.Math.Special
Imports Accord.Math.Optimization
Imports Accord.IO


Partial Public Class EBSD : Implements ICloneable


#Region "Grain definition"

    ''' <summary>
    ''' Needs igrain, ttheta, nbgrain and the grain file in mypath to be ready. It overwrites ttheta
    ''' entries for every completed path, so a second run starts from already-closed boundaries.
    ''' </summary>
    Sub Grain_boundaries_completion(Optional PGB As Boolean = True)


        ' Reallocated on every call, so flags from an earlier run are cleared; each array has one
        ' entry per pixel and completion_un_grain reads them by pixel index.
        ReDim pasfini_DB(nbpix - 1)
        ReDim pasfini_DH(nbpix - 1)
        ReDim pasfini_BG(nbpix - 1)
        ReDim pasfini_BD(nbpix - 1)


        Dim tol0, tol1 As Single
        Dim k As Integer
        ' Both tolerances are entered in degrees and converted to radians because ttheta is
        ' compared in radians; only tol1 is used for flagging in the loop below.
        tol0 = EBSD_Interface.NUD_grain_Completion_tol1.Value * Math.PI / 180
        tol1 = EBSD_Interface.NUD_grain_Completion_tol2.Value * Math.PI / 180

        For i = 0 To NbpixX - 1
            active_PGB(i, NbpixX)

            For j = 0 To NbpixY - 1

                ' Row-major pixel index; with NbpixX = 100, column i = 3 and row j = 2 give k =
                ' 203.
                k = j * NbpixX + i

                'Si la maille courante n'est pas fiable
                If ttheta(k, 0) > tol1 Then

                    'Vérif voisin du Haut 
                    Dim co_deso As Integer = 0
                    ' A pixel whose column-0 angle exceeds tol1 gets a DH flag only when all three
                    ' neighbouring edges on the k - NbpixX side are below tol1. In row 0 none of
                    ' the three tests can count, so row-0 pixels are never flagged.
                    If k - NbpixX >= 0 Then If ttheta(k - NbpixX, 0) < tol1 Then co_deso += 1 'HH
                    If k - NbpixX >= 0 Then If ttheta(k - NbpixX, 1) < tol1 Then co_deso += 1 'HB
                    ' The i < NbpixX - 1 guard stops k - NbpixX + 1 from reaching the first pixel
                    ' of the next row for the last column.
                    If k - NbpixX + 1 >= 0 AndAlso i < NbpixX - 1 Then If ttheta(k - NbpixX + 1, 1) < tol1 Then co_deso += 1 'BD de la Maille du H

                    If co_deso = 3 Then pasfini_DH(k) = 1
                End If

                If ttheta(k, 0) > tol1 Then

                    'Vérif voisin du Bas
                    Dim co_deso As Integer = 0
                    ' Mirror test on the k + NbpixX side for DB; in the last row the first test
                    ' cannot count, so those pixels never reach three.
                    If k + NbpixX <= nbpix - 1 Then If ttheta(k + NbpixX, 0) < tol1 Then co_deso += 1  'HH
                    If k + 1 <= nbpix - 1 AndAlso i < NbpixX - 1 Then If ttheta(k + 1, 1) < tol1 Then co_deso += 1 'HB
                    If ttheta(k, 1) < tol1 Then co_deso += 1 'BD de la maille courante

                    If co_deso = 3 Then pasfini_DB(k) = 1
                End If

                'Vérif voisin de Droit 
                If ttheta(k, 1) > tol1 And i > 0 And i < NbpixX - 1 Then
                    ' BD and BG are tested only for pixels whose column-1 angle exceeds tol1, and
                    ' never in the first or last column.
                    Dim co_deso As Integer = 0
                    If ttheta(k, 0) < tol1 Then co_deso += 1 'HH
                    If k + NbpixX <= nbpix - 1 Then If ttheta(k + NbpixX, 0) < tol1 Then co_deso += 1 'BG
                    If k + 1 <= nbpix - 1 Then If ttheta(k + 1, 1) < tol1 Then co_deso += 1 'BB
                    If co_deso = 3 Then pasfini_BD(k) = 1
                End If

                'Vérif voisin de gauche
                If ttheta(k, 1) > tol1 And i > 0 And i < NbpixX - 1 Then
                    Dim co_deso As Integer = 0
                    If k - 1 >= 0 Then If ttheta(k - 1, 0) < tol1 Then co_deso += 1 'HH
                    If k + NbpixX - 1 <= nbpix - 1 Then If ttheta(k + NbpixX - 1, 0) < tol1 Then co_deso += 1 'BG
                    If k - 1 >= 0 Then If ttheta(k - 1, 1) < tol1 Then co_deso += 1 'BB
                    If co_deso = 3 Then pasfini_BG(k) = 1
                End If
            Next
        Next

        ' fin_PGB and debut_PGB bracket the grain pass with the given label, and active_PGB
        ' reports the current and last grain index.
        fin_PGB()
        debut_PGB("Grain Boundaries Completion")


        ' The file is read sequentially, one record per grain: an Integer grain id, an Integer
        ' pixel count, then that many Integer pixel indices. Finally closes file number 44 even
        ' when a read throws.
        FileOpen(44, mypath & "\PixInGrain2.Bin", OpenMode.Binary)
        Try

        For l = 1 To nbgrain
            'Recupere le quota max et les pix associes 

            Dim legrain, nbpixgrain As Integer
            FileGet(44, legrain)
            FileGet(44, nbpixgrain)
            ' Sized from the count just read, so FileGet fills exactly that grain's pixel list; a
            ' count of 0 gives an empty array.
            Dim tabpix(nbpixgrain - 1) As Integer
            FileGet(44, tabpix)





            Call active_PGB(l - 1, nbgrain - 1)
            ' Either every grain is completed, or only the grain whose id equals the chosen value;
            ' in that case reading stops once it is done.
            If EBSD_Interface.RB_completion_all_grains.Checked Then
                ' The tolerances are passed as (tol1, tol0). Inside completion_un_grain the
                ' parameter named tol0 therefore holds the value used for flagging above, and tol1
                ' holds the other.
                completion_un_grain(legrain, nbpixgrain, tabpix, tol1, tol0)
            Else

                If legrain = EBSD_Interface.NUD_Grain_Completion.Value Then
                    completion_un_grain(legrain, nbpixgrain, tabpix, tol1, tol0)
                    Exit For
                End If
            End If


        Next

            fin_PGB()
        Finally
            FileClose(44)
        End Try

    End Sub

    ''' <summary>
    ''' For one grain, builds a corner lattice over the grain's bounding box. It marks start corners
    ''' next to pasfini flags and end corners on the border or at multi-grain junctions. It then
    ''' walks from each start with Cherche_gros and stamps 9999 into ttheta along each accepted
    ''' path. Nodes used by one path are withheld from later walks.
    ''' </summary>
    Private Sub completion_un_grain(ByVal legrain As Integer, ByVal nbpixgrain As Integer, ByVal tabpix() As Integer, ByVal tol0 As Single, ByVal tol1 As Single)

        Dim probothresh As Single

        probothresh = 1 / Math.Log(tol0)


        Dim i, j, v As Integer
        Dim min_X, max_X, min_Y, max_Y As Integer

        'recherhce des min et max en X et Y 
        min_X = 2 * lo_EBSD.NbpixX
        max_X = 0
        min_Y = 2 * lo_EBSD.NbpixY
        max_Y = 0

        Dim lepix As Integer
        For v = 0 To nbpixgrain - 1
            ' Int of the floating division floors it, so pixel 203 with NbpixX = 100 gives column
            ' 3 and row 2.
            i = Int(tabpix(v) Mod lo_EBSD.NbpixX)
            j = Int(tabpix(v) / lo_EBSD.NbpixX)
            If i <= min_X Then min_X = i
            If j <= min_Y Then min_Y = j
            If i >= max_X Then max_X = i
            If j >= max_Y Then max_Y = j
        Next

        'avec un pixel de plus 
        Dim mat_X As Integer = max_X - min_X + 1
        Dim mat_Y As Integer = max_Y - min_Y + 1
        Dim llll As Integer = mat_X + 1
        Dim cccc As Integer = mat_Y + 1


        'Recherche des bornes 


        Dim nbcas As Integer = llll * cccc


        Dim vert_prob(nbcas - 1) As Integer
        Dim next_prob(nbcas - 1) As Integer
        ' graph(v, 0) is the cost of stepping from node v to v + 1, and graph(v, 1) the cost of v
        ' to v + llll, as Cherche_gros reads them. 1000000000 marks a blocked edge, and
        ' Cherche_gros only accepts costs below 1000000.
        Dim graph(nbcas - 1, 1) As Integer

        ReDim graph(nbcas - 1, 1)


        'remplissage de la matrice complete

        For v = 0 To nbcas - 1

            graph(v, 0) = 1000000000
            graph(v, 1) = 1000000000

        Next


        Dim NB_vert_prob As Integer = 0

        For ip = 0 To nbpixgrain - 1

            lepix = tabpix(ip)


            i = Int(lepix Mod lo_EBSD.NbpixX)
            j = Int(lepix / lo_EBSD.NbpixX)

            'juste décalage 
            Dim pix_X As Single = i - min_X
            Dim pix_Y As Single = j - min_Y

            ' Corner numbers of a pixel: with llll = 4, local pixel (1, 1) has corners 5 and 6 on
            ' its row line and 9 and 10 on the next.
            Dim decalLPix_B_O As Single = pix_Y * (mat_X + 1) + pix_X
            Dim decalLPix_B_E As Single = decalLPix_B_O + 1

            Dim decalLPix_H_O As Single = (pix_Y + 1) * (mat_X + 1) + pix_X
            Dim decalLPix_H_S As Single = decalLPix_H_O + 1


            'poids du cas 
            If tabpix(ip) - lo_EBSD.NbpixX < 0 Then
                graph(decalLPix_B_O, 0) = 1000000000
            Else
                ' The edge from corner B_O to B_E separates this pixel from pixel k - NbpixX, so
                ' it takes that pixel's column-1 angle, rounded to 5 decimals. In the first row
                ' there is no such pixel and the edge stays blocked.
                graph(decalLPix_B_O, 0) = affectpoids(Math.Round(ttheta(tabpix(ip) - lo_EBSD.NbpixX, 1), 5), tol0, tol1)
            End If

            If Int(tabpix(ip) Mod lo_EBSD.NbpixX) = 0 Then
                graph(decalLPix_B_O, 1) = 1000000000
            Else
                ' The edge from B_O up to H_O separates this pixel from pixel k - 1, so it uses
                ' that pixel's column-0 angle; column 0 is blocked.
                graph(decalLPix_B_O, 1) = affectpoids(Math.Round(ttheta(tabpix(ip) - 1, 0), 5), tol0, tol1)
            End If

            'Affectation des limites de grain 
            If j - 1 >= 0 Then
                ' A weight of 0 arises only when affectpoids rounds a value just under its upper
                ' limit to zero. Such a free edge is blocked where the two igrain entries differ.
                If graph(decalLPix_B_O, 0) = 0 AndAlso igrain(i, j) <> igrain(i, j - 1) Then
                    graph(decalLPix_B_O, 0) = 1000000000
                End If
            Else
                graph(decalLPix_B_O, 0) = 1000000000
            End If

            If i - 1 >= 0 Then
                If graph(decalLPix_B_O, 1) = 0 AndAlso igrain(i, j) <> igrain(i - 1, j) Then
                    graph(decalLPix_B_O, 1) = 1000000000
                End If
            Else
                graph(decalLPix_B_O, 1) = 1000000000
            End If


            'affectation des vertex probable :  plusieurs alternatives 

            'pour le sommet bas 
            Try

                ' A corner becomes a start candidate when any of its four surrounding pixels
                ' carries the pasfini flag that points at it. At the map edges a negative or
                ' too-large index throws, and Catch records 0.
                If pasfini_DB(lepix - 1 - NbpixX) = 1 Or pasfini_BD(lepix - 1 - NbpixX) = 1 Or pasfini_BG(lepix - NbpixX) = 1 Or pasfini_DH(lepix - 1) = 1 Then
                    vert_prob(decalLPix_B_O) = 1
                    NB_vert_prob += 1
                End If
            Catch

                vert_prob(decalLPix_B_O) = 0

            End Try

            'pour le sommet droit 
            Try
                If pasfini_DB(lepix - NbpixX) = 1 Or pasfini_BD(lepix - NbpixX) = 1 Or pasfini_BG(lepix + 1 - NbpixX) = 1 Or pasfini_DH(lepix) = 1 Then
                    vert_prob(decalLPix_B_E) = 1
                    NB_vert_prob += 1
                End If
            Catch

                vert_prob(decalLPix_B_E) = 0

            End Try


            'pour le sommet haut 
            Try
                If pasfini_DB(lepix) = 1 Or pasfini_BD(lepix) = 1 Or pasfini_BG(lepix + 1) = 1 Or pasfini_DH(lepix + NbpixX) = 1 Then
                    vert_prob(decalLPix_H_S) = 1
                    NB_vert_prob += 1
                End If
            Catch
                vert_prob(decalLPix_H_S) = 0

            End Try

            'pour le sommet haut à gauche 
            Try
                If pasfini_DB(lepix - 1) = 1 Or pasfini_BD(lepix - 1) = 1 Or pasfini_BG(lepix) = 1 Or pasfini_DH(lepix - 1 + NbpixX) = 1 Then
                    vert_prob(decalLPix_H_O) = 1
                    NB_vert_prob += 1
                End If
            Catch

                vert_prob(decalLPix_H_O) = 0

            End Try


            'affectation des vertex d'arrivee possibles 

            'pour le sommet bas 
            Try
                Dim nb_deso As Integer = 0
                ' A corner becomes an end candidate if it lies on the lattice border, or if at
                ' least two of its four edges reach tol0 and the four surrounding igrain values
                ' are not all equal. Any out-of-range access at the map edge, such as i - 1 = -1,
                ' lands in Catch and also makes it an end candidate.
                If decalLPix_B_O < llll + 1 Then next_prob(decalLPix_B_O) = 1
                If Int(decalLPix_B_O Mod llll) = 0 Then next_prob(decalLPix_B_O) = 1
                If ttheta(lepix - 1 - NbpixX, 0) >= tol0 Then nb_deso += 1
                If ttheta(lepix - 1 - NbpixX, 1) >= tol0 Then nb_deso += 1
                If ttheta(lepix - NbpixX, 1) >= tol0 Then nb_deso += 1
                If ttheta(lepix - 1, 0) >= tol0 Then nb_deso += 1
                If nb_deso > 1 AndAlso (igrain(i - 1, j - 1) <> igrain(i, j - 1) Or igrain(i - 1, j - 1) <> igrain(i - 1, j) Or igrain(i - 1, j - 1) <> igrain(i, j) Or igrain(i, j - 1) <> igrain(i - 1, j) Or igrain(i, j - 1) <> igrain(i, j) Or igrain(i - 1, j) <> igrain(i, j)) Then
                    next_prob(decalLPix_B_O) = 1
                End If
            Catch

                next_prob(decalLPix_B_O) = 1

            End Try

            'pour le sommet droit 
            Try
                Dim nb_deso As Integer = 0
                If decalLPix_B_E < llll + 1 Then next_prob(decalLPix_B_E) = 1
                If Int((decalLPix_B_E + 1) Mod llll) = 0 Then next_prob(decalLPix_B_E) = 1
                If ttheta(lepix - NbpixX, 0) >= tol0 Then nb_deso += 1
                If ttheta(lepix - NbpixX, 1) >= tol0 Then nb_deso += 1
                If ttheta(lepix + 1 - NbpixX, 1) >= tol0 Then nb_deso += 1
                If ttheta(lepix, 0) >= tol0 Then nb_deso += 1
                If nb_deso > 1 AndAlso (igrain(i, j - 1) <> igrain(i + 1, j - 1) Or igrain(i, j - 1) <> igrain(i, j) Or igrain(i, j - 1) <> igrain(i + 1, j) Or igrain(i + 1, j - 1) <> igrain(i, j) Or igrain(i + 1, j - 1) <> igrain(i + 1, j) Or igrain(i, j) <> igrain(i + 1, j)) Then
                    next_prob(decalLPix_B_E) = 1
                End If
            Catch

                next_prob(decalLPix_B_E) = 1

            End Try

            'pour le sommet haut 
            Try
                Dim nb_deso As Integer = 0
                If decalLPix_H_S >= llll * (cccc - 1) Then next_prob(decalLPix_H_S) = 1
                If Int((decalLPix_H_S + 1) Mod llll) = 0 Then next_prob(decalLPix_H_S) = 1
                If ttheta(lepix, 0) >= tol0 Then nb_deso += 1
                If ttheta(lepix, 1) >= tol0 Then nb_deso += 1
                If ttheta(lepix + 1, 1) >= tol0 Then nb_deso += 1
                If ttheta(lepix + NbpixX, 0) >= tol0 Then nb_deso += 1
                If nb_deso > 1 AndAlso (igrain(i, j) <> igrain(i + 1, j) Or igrain(i, j) <> igrain(i, j + 1) Or igrain(i, j) <> igrain(i + 1, j + 1) Or igrain(i + 1, j) <> igrain(i, j + 1) Or igrain(i + 1, j) <> igrain(i + 1, j + 1) Or igrain(i, j + 1) <> igrain(i + 1, j + 1)) Then
                    next_prob(decalLPix_H_S) = 1
                End If
            Catch

                next_prob(decalLPix_H_S) = 1

            End Try

            'pour le sommet haut à gauche 
            Try
                Dim nb_deso As Integer = 0
                If Int(decalLPix_H_O Mod llll) = 0 Then next_prob(decalLPix_H_O) = 1
                If decalLPix_H_O >= llll * (cccc - 1) Then next_prob(decalLPix_H_O) = 1
                If ttheta(lepix - 1, 0) >= tol0 Then nb_deso += 1
                If ttheta(lepix - 1, 1) >= tol0 Then nb_deso += 1
                If ttheta(lepix, 1) >= tol0 Then nb_deso += 1
                If ttheta(lepix - 1 + NbpixX, 0) >= tol0 Then nb_deso += 1
                If nb_deso > 1 AndAlso (igrain(i - 1, j) <> igrain(i, j) Or igrain(i - 1, j) <> igrain(i - 1, j + 1) Or igrain(i - 1, j) <> igrain(i, j + 1) Or igrain(i, j) <> igrain(i - 1, j + 1) Or igrain(i, j) <> igrain(i, j + 1) Or igrain(i - 1, j + 1) <> igrain(i, j + 1)) Then
                    next_prob(decalLPix_H_O) = 1
                End If
            Catch

                next_prob(decalLPix_H_O) = 1

            End Try

            ' Every start candidate is also an end candidate, so a walk may stop on another start
            ' corner.
            For v = 0 To nbcas - 1
                If vert_prob(v) = 1 Then next_prob(v) = 1
            Next

        Next

        'Determination du chemin le plus probable
        ' *************************************************************************** 


        'afffectation des possibilites de choix en provenance des vertex possibles
        Dim not_visited As Boolean()

        ' True here means the node already lies on an accepted path. Cherche_gros receives it as
        ' noeuds_deja_passe and refuses to step onto such nodes.
        ReDim not_visited(nbcas - 1)
        For i = 0 To nbcas - 1
            not_visited(i) = False
        Next


        Dim nb_depart As Integer = 0
        Dim tab_depart() As Integer
        ReDim tab_depart(nbcas - 1)


        For v = 0 To nbcas - 1
            If vert_prob(v) = 1 Then
                nb_depart += 1
                tab_depart(nb_depart - 1) = v
            End If

        Next

        ' With no start candidate the upper bound becomes -1, giving an empty array, so no walk
        ' runs and ttheta is left untouched.
        ReDim Preserve tab_depart(nb_depart - 1)

        For v = 0 To nb_depart - 1


            Dim les_chemins(next_prob.Length - 1) As un_chemin

            Dim nb_traj As Integer = 0
            ' End candidates are tried in index order and the first walk reporting ok_chemin is
            ' kept. Cherche_gros ends on any flagged node, so u mainly serves as the loop target.
            For u = 0 To next_prob.Length - 1
                If next_prob(u) = 1 And u <> tab_depart(v) Then
                    ' A fresh Graphics on PictureBox1 is created per walk so Cherche_gros can draw
                    ' the nodes it visits; it is disposed right after.
                    Dim legraphicslimit As Graphics = EBSD_Interface.PictureBox1.CreateGraphics
                    Dim chemin0 As un_chemin = Cherche_gros(graph, not_visited, next_prob, tab_depart(v), u, llll, cccc, legraphicslimit, min_X, min_Y, llll)
                    legraphicslimit.Dispose()
                    If chemin0.ok_chemin Then
                        nb_traj += 1
                        les_chemins(nb_traj - 1) = chemin0

                        'On a trouve un chemin, les noeuds sont marques et ne doivent pas etre passe par les suivants 
                        Dim Inode As Integer
                        For Inode = 0 To chemin0.nb_noeud - 1
                            not_visited(chemin0.les_noeuds(Inode)) = True
                        Next

                        Exit For 'si chemin trouve depuis lui on arrete 
                    End If
                End If
            Next

            'Affectation du chemin le plus probable 

            If nb_traj > 0 Then
                ' At most one path per start is stored, so les_chemins(0) is the path found.
                ReDim Preserve les_chemins(nb_traj - 1)
                Dim chemin_retenu As un_chemin = les_chemins(0)


                Dim monnode As Integer = chemin_retenu.nb_noeud

                ' Each step between consecutive nodes crosses one pixel edge; the pixel owning
                ' that edge gets 9999, far above any radian tolerance, so the edge now counts as
                ' boundary.
                For jk = 1 To monnode
                    Dim v1 As Integer = chemin_retenu.les_noeuds(jk - 1)
                    Dim v2 As Integer = chemin_retenu.les_noeuds(jk)

                    'ici affectations des angles vers depart
                    'Il y a 4 cas 

                    If v1 - v2 = llll Then

                        ' Step back one lattice row. With llll = 4, min_X = 10, min_Y = 20 and
                        ' NbpixX = 100, a step from 9 to 5 gives colonne 0, ligne 1 and pixel
                        ' 2110, which is the pixel k - 1 that graph(5, 1) was built from.
                        Dim colonne As Integer = Int(v2 Mod llll) - 1
                        Dim ligne As Integer = Int(v2 / llll)
                        Dim mon_ipix As Integer = (ligne + min_Y) * NbpixX + colonne + min_X

                        ttheta(mon_ipix, 0) = 9999

                    End If


                    If v1 + llll = v2 Then
                        ' Step up one row: v2 - llll is the lower node, so 5 to 9 reaches the same
                        ' pixel 2110 as the reverse step.
                        Dim colonne As Integer = Int((v2 - llll) Mod llll) - 1
                        Dim ligne As Integer = Int((v2 - llll) / llll)
                        Dim mon_ipix As Integer = (ligne + min_Y) * NbpixX + colonne + min_X
                        ttheta(mon_ipix, 0) = 9999

                    End If


                    If v1 + 1 = v2 Then
                        ' Step to the next node. From 5 to 6, (6 - 4) gives colonne 1 and ligne 0,
                        ' the pixel k - NbpixX whose column-1 angle weighted graph(5, 0).
                        Dim colonne As Integer = Int((v2 - llll) Mod llll) - 1
                        Dim ligne As Integer = Int((v2 - llll) / llll)
                        Dim mon_ipix As Integer = (ligne + min_Y) * NbpixX + colonne + min_X
                        ttheta(mon_ipix, 1) = 9999

                    End If


                    If v1 - 1 = v2 Then
                        ' Step back one node: adding 1 recovers the higher node, so 6 to 5 lands
                        ' on the same pixel as 5 to 6.
                        Dim colonne As Integer = Int((v2 - llll + 1) Mod llll) - 1
                        Dim ligne As Integer = Int((v2 - llll + 1) / llll)
                        Dim mon_ipix As Integer = (ligne + min_Y) * NbpixX + colonne + min_X
                        ttheta(mon_ipix, 1) = 9999

                    End If

                Next


            End If

        Next

    End Sub


    ''' <summary>
    ''' Edge cost: blocked outside the open range (p1, p0), otherwise 1000 * (1 / ln p - 1 / ln p0).
    ''' With p0 = 0.2, p = 0.1 gives about 187 and p = 0.19 about 19, so angles nearer p0 cost less.
    ''' </summary>
    Public Function affectpoids(ByVal p As Single, ByVal p0 As Single, p1 As Single) As Integer

        If p >= p0 Then
            Return 1000000000
        ElseIf p <= p1 Then
            Return 1000000000
        Else
            Return 1000 * ((1 / Math.Log(p)) - (1 / Math.Log(p0)))

        End If
    End Function

    ''' <summary>
    ''' Same formula as affectpoids, except that p at or above p0 costs 0 instead of being blocked.
    ''' </summary>
    Public Function affectpoids_2(ByVal p As Single, ByVal p0 As Single, p1 As Single) As Integer

        If p >= p0 Then
            Return 0
        ElseIf p <= p1 Then

            Return 1000000000
        Else
            Return 1000 * ((1 / Math.Log(p)) - (1 / Math.Log(p0)))

        End If
    End Function


    ' ************************************
    Shared Function Cherche_gros(ByVal graph(,) As Integer, ByVal noeuds_deja_passe() As Boolean, ByVal noeuds_finis As Integer(), ByVal N_deb As Integer, ByVal N_Fin As Integer, ByVal Nx As Integer, ByVal Ny As Integer, ByVal legraphic As Graphics, ByVal ipx_min As Integer, ByVal ipy_min As Integer, ByVal nbnoeudsX As Integer) As un_chemin

        ' Greedy walk, not a shortest-path search: at each node it takes the cheapest allowed of
        ' its four edges and backtracks when all four are refused. It stops on the first node
        ' flagged in noeuds_finis. facteur converts map length to picture-box pixels for the dots
        ' drawn on the way.
        Dim facteur As Single = EBSD_Interface.PictureBox1.Width / lo_EBSD.NbpixX / lo_EBSD.stepX
        Dim mini_largeur As Single = 6

        Dim gros As Single

        Dim nbnoeud As Integer = graph.GetLength(0) ' nbre de noeuds

        ' N_B and N_V are one lattice row back and forward, N_G and N_D one node back and forward;
        ' no check stops N_G or N_D wrapping across a row end.
        Dim N_B As Integer = N_deb - Nx
        Dim N_V As Integer = N_deb + Nx
        Dim N_G As Integer = N_deb - 1
        Dim N_D As Integer = N_deb + 1
        Dim N_C As Integer = N_deb

        'distances locales
        Dim d_B As Single = If(N_B >= 0, graph(N_B, 1), 1000000000)
        Dim d_V As Single = graph(N_C, 1)
        Dim d_G As Single = If(N_G >= 0, graph(N_G, 0), 1000000000)
        Dim d_D As Single = graph(N_C, 0)


        ' les_noeuds works as a stack of the walk, with nb_noeud the index of its top entry.
        Cherche_gros.les_noeuds = New Integer(nbnoeud - 1) {}
        Cherche_gros.noeuds_marques = New Boolean(nbnoeud - 1) {}
        Cherche_gros.les_noeuds(0) = N_deb
        Cherche_gros.noeuds_marques(0) = N_deb <> 0

        Dim deja_passe() As Boolean
        ReDim deja_passe(nbnoeud - 1)
        ' deja_passe covers only this walk, while noeuds_deja_passe carries nodes claimed by
        ' earlier paths.
        deja_passe(N_deb) = True
        Cherche_gros.Cumul_Deso = 0

        Dim n_curreant As Integer = N_deb
        n_curreant = N_deb


        Dim marquepassage As Integer = 0
        Dim cpt_passage As Integer = 0
        Dim cpt_bl As Integer = 0
        Dim cpt_bl_max As Integer = 40


        ' The walk ends on reaching N_Fin, when a node has all four moves refused, or after 40
        ' backtracks.
        Do While Not n_curreant = N_Fin And cpt_passage < nbnoeud And marquepassage < 4 And cpt_bl < cpt_bl_max


            N_B = n_curreant - Nx
            N_V = n_curreant + Nx
            N_G = n_curreant - 1
            N_D = n_curreant + 1
            N_C = n_curreant

            marquepassage = 0

            Dim plus_petit_que_celui_ci() As Single
            ReDim plus_petit_que_celui_ci(3)

            ' Candidate costs: 0 = move to N_G (edge stored at N_G), 1 = move to N_B (stored at
            ' N_B), 2 = move to N_D and 3 = move to N_V (both stored at the current node). An
            ' entry whose guard fails stays 0.
            If N_G > 0 Then plus_petit_que_celui_ci(0) = graph(N_G, 0)
            If N_B > 0 Then plus_petit_que_celui_ci(1) = graph(N_B, 1)
            If N_C < Nx * Ny Then plus_petit_que_celui_ci(2) = graph(N_C, 0)
            If N_C < Nx * Ny Then plus_petit_que_celui_ci(3) = graph(N_C, 1)


' Picks the smallest candidate, ties going to the lower index. Index 0 falls straight into its
' test, while the others jump to their label.
SR:         If plus_petit_que_celui_ci(0) <= plus_petit_que_celui_ci(1) AndAlso plus_petit_que_celui_ci(0) <= plus_petit_que_celui_ci(2) AndAlso plus_petit_que_celui_ci(0) <= plus_petit_que_celui_ci(3) Then
                gros = plus_petit_que_celui_ci(0)
            Else
                If plus_petit_que_celui_ci(1) <= plus_petit_que_celui_ci(0) AndAlso plus_petit_que_celui_ci(1) <= plus_petit_que_celui_ci(2) AndAlso plus_petit_que_celui_ci(1) <= plus_petit_que_celui_ci(3) Then
                    gros = plus_petit_que_celui_ci(1)
                    GoTo SetpointsV2
                Else
                    If plus_petit_que_celui_ci(2) <= plus_petit_que_celui_ci(1) AndAlso plus_petit_que_celui_ci(2) <= plus_petit_que_celui_ci(0) AndAlso plus_petit_que_celui_ci(2) <= plus_petit_que_celui_ci(3) Then
                        gros = plus_petit_que_celui_ci(2)
                        GoTo SetpointsV3
                    Else
                        If plus_petit_que_celui_ci(3) <= plus_petit_que_celui_ci(1) AndAlso plus_petit_que_celui_ci(3) <= plus_petit_que_celui_ci(2) AndAlso plus_petit_que_celui_ci(3) <= plus_petit_que_celui_ci(0) Then
                            gros = plus_petit_que_celui_ci(3)
                            GoTo SetpointsV4
                        End If
                    End If
                End If
            End If

            ' ['G'],['H'],['D'],['V'],
            '! 0 ,  1 , 2, 3 
11:         If N_G > 0 AndAlso gros = plus_petit_que_celui_ci(0) Then
                ' A move is taken only if its cost is below 1000000 and the target is unvisited in
                ' both arrays. Otherwise the candidate is set to 1000000000, marquepassage counts
                ' the refusal and the choice is redone from SR.
                If graph(N_G, 0) < 1000000 AndAlso deja_passe(N_G) = False AndAlso noeuds_deja_passe(N_G) = False AndAlso marquepassage < 4 Then
                    Cherche_gros.nb_noeud += 1
                    Cherche_gros.Cumul_Deso += graph(N_G, 0)
                    deja_passe(N_G) = True
                    n_curreant = N_G
                    GoTo DONEX

                Else
                    marquepassage += 1
                    plus_petit_que_celui_ci(0) = 1000000000


                    'Branche vide
                    If marquepassage >= 4 Then
                        GoTo SetpointsV2
                    End If

                    GoTo SR
                End If
            Else
                ' When this direction was not the chosen one, the refusal count still rises and
                ' control falls through to the next direction.
                marquepassage += 1

            End If


SetpointsV2:
22:         If N_B > 0 AndAlso gros = plus_petit_que_celui_ci(1) Then
                If graph(N_B, 1) < 1000000 AndAlso deja_passe(N_B) = False AndAlso noeuds_deja_passe(N_B) = False AndAlso marquepassage < 4 Then
                    Cherche_gros.nb_noeud += 1
                    Cherche_gros.Cumul_Deso += graph(N_B, 1)
                    deja_passe(N_B) = True
                    n_curreant = N_B
                    GoTo DONEX

                Else

                    marquepassage += 1
                    plus_petit_que_celui_ci(1) = 1000000000

                    'Branche vide
                    If marquepassage >= 4 Then
                        GoTo SetpointsV3
                    End If

                    GoTo SR
                End If
            Else
                marquepassage += 1

            End If


SetpointsV3:
33:         If N_C < Nx * Ny AndAlso gros = plus_petit_que_celui_ci(2) Then
                ' The cost is read at the current node but the target marked and entered is N_D.
                If graph(N_C, 0) < 1000000 AndAlso deja_passe(N_D) = False AndAlso noeuds_deja_passe(N_D) = False AndAlso marquepassage < 4 Then
                    Cherche_gros.nb_noeud += 1
                    Cherche_gros.Cumul_Deso += graph(N_C, 0)
                    deja_passe(N_D) = True
                    n_curreant = N_D
                    GoTo DONEX

                Else

                    marquepassage += 1
                    plus_petit_que_celui_ci(2) = 1000000000

                    'Branche vide
                    If marquepassage >= 4 Then

                        GoTo SetpointsV4

                    End If

                    GoTo SR
                End If
            Else
                marquepassage += 1
            End If

SetpointsV4:
44:         If N_C < Nx * Ny AndAlso gros = plus_petit_que_celui_ci(3) Then
                If graph(N_C, 1) < 1000000 AndAlso deja_passe(N_V) = False AndAlso noeuds_deja_passe(N_V) = False AndAlso marquepassage < 4 Then
                    Cherche_gros.nb_noeud += 1
                    Cherche_gros.Cumul_Deso += graph(N_C, 1)
                    deja_passe(N_V) = True
                    n_curreant = N_V
                    GoTo DONEX

                Else

                    marquepassage += 1
                    plus_petit_que_celui_ci(3) = 1000000000

                    'Branche vide
                    If marquepassage >= 4 Then
                        GoTo DONEX

                    End If
                    GoTo SR
                End If
            Else
                marquepassage += 1


            End If


            If marquepassage = 4 Then GoTo DONEX 'vraiment stuck

DONEX:
            ' Success is any node flagged in noeuds_finis, not only N_Fin; that node is written at
            ' les_noeuds(nb_noeud).
            If noeuds_finis(n_curreant) = 1 Then
                Cherche_gros.les_noeuds(Cherche_gros.nb_noeud) = n_curreant
                Cherche_gros.ok_chemin = True
                GoTo BICLE
            Else
                Try
                    ' Dead end: the node is marked so it is not tried again, and the walk pops
                    ' back to the previous stack entry. At the start, index -1 throws, Catch
                    ' swallows it, marquepassage stays at 4 and the loop ends.
                    If marquepassage >= 4 Then
                        'dire qu'il n'y a plus de chemin intéressant par la 
                        cpt_bl += 1


                        Cherche_gros.les_noeuds(Cherche_gros.nb_noeud) = 0

                        deja_passe(n_curreant) = True
                        n_curreant = Cherche_gros.les_noeuds(Cherche_gros.nb_noeud - 1)
                        marquepassage = 0
                        Cherche_gros.nb_noeud -= 1

                    Else


                        Cherche_gros.les_noeuds(Cherche_gros.nb_noeud) = n_curreant

                        'affichage pix
                        Dim colonne As Integer = Int(n_curreant Mod nbnoeudsX) - 1
                        Dim ligne As Integer = Int(n_curreant / nbnoeudsX)
                        Dim mon_ipix As Integer = (ligne + ipy_min) * lo_EBSD.NbpixX + colonne + ipx_min



                        Dim mypos_X As Integer = Int(mon_ipix Mod lo_EBSD.NbpixX)
                        Dim mypos_Y As Integer = Int(mon_ipix / lo_EBSD.NbpixX)

                        ' Draws a half-transparent green dot 6 pixels wide; mypos_X * facteur *
                        ' stepX reduces to mypos_X * Width / NbpixX.
                        Using lebrush As New SolidBrush(Color.FromArgb(128, 0, 255, 0))
                            legraphic.FillEllipse(lebrush, mypos_X * facteur * lo_EBSD.stepX - mini_largeur / 2, mypos_Y * facteur * lo_EBSD.stepY - mini_largeur / 2, mini_largeur, mini_largeur)
                        End Using

                    End If

                Catch ex As Exception

                End Try

            End If

        Loop

        ' Covers leaving the loop because the current node equals N_Fin.
        If n_curreant = N_Fin Then
            Cherche_gros.ok_chemin = True
        End If


BICLE:

    End Function

    ''' <summary>
    ''' Classic O(V²) Dijkstra on a V by V matrix where graph(u, v) is the edge weight and 0 means
    ''' no edge; it prints the distances rather than returning them.
    ''' </summary>
    Shared Sub Dijkstra(ByVal graph(,) As Integer, ByVal source As Integer, ByVal verticesCount As Integer)
        Dim distance() As Integer = New Integer(verticesCount - 1) {}
        Dim shortestPathTreeSet() As Boolean = New Boolean(verticesCount - 1) {}
        For i As Integer = 0 To verticesCount - 1
            distance(i) = Integer.MaxValue
            shortestPathTreeSet(i) = False
        Next
        distance(source) = 0
        ' V - 1 rounds suffice, because the last unsettled vertex cannot improve any other
        ' distance.
        For count As Integer = 0 To verticesCount - 2
            Dim u As Integer = MinimumDistance(distance, shortestPathTreeSet, verticesCount)
            shortestPathTreeSet(u) = True
            For v As Integer = 0 To verticesCount - 1
                ' Skipping vertices whose distance is still Integer.MaxValue keeps the addition
                ' from overflowing.
                If (Not shortestPathTreeSet(v)) AndAlso Convert.ToBoolean(graph(u, v)) AndAlso distance(u) <> Integer.MaxValue AndAlso distance(u) + graph(u, v) < distance(v) Then
                    distance(v) = distance(u) + graph(u, v)
                End If
            Next
        Next
        Print(distance, verticesCount)
    End Sub

    ''' <summary>
    ''' Linear scan for the unsettled vertex with the least distance; with &lt;=, ties go to the
    ''' highest index.
    ''' </summary>
    Private Shared Function MinimumDistance(ByVal distance() As Integer, ByVal shortestPathTreeSet() As Boolean, ByVal verticesCount As Integer) As Integer
        Dim min As Integer = Integer.MaxValue
        Dim minIndex As Integer = 0
        For v As Integer = 0 To verticesCount - 1
            If (Not shortestPathTreeSet(v)) AndAlso distance(v) <= min Then
                min = distance(v)
                minIndex = v
            End If
        Next
        Return minIndex
    End Function

    ''' <summary>
    ''' Writes one tab-separated line per vertex to the console.
    ''' </summary>
    Private Shared Sub Print(ByVal distance() As Integer, ByVal verticesCount As Integer)
        Console.WriteLine("Vertex    Distance from source")
        For i As Integer = 0 To verticesCount - 1
            Console.WriteLine("{0}" & vbTab & "  {1}", i, distance(i))
        Next
    End Sub

#End Region

End Class
