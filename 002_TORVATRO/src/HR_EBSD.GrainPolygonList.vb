' Builds, for every grain id in a labelled pixel map, an outline made of the integer corner points
' of its border pixels, where pixel (i, j) is the unit square from corner (i, j) to corner (i + 1,
' j + 1). For each id the map is scanned for a start pixel. The border is then walked pixel by
' pixel: the eight neighbours are tried in a fixed turning order, starting just past the pixel the
' walk came from. The previous and next step directions together pick which corners of the pixel
' being left are appended, so the outline runs along pixel edges and not through pixel centres.
' The walk stops when it would leave the start pixel again by its first step, and one array per id
' is appended to the caller's list, putting id g at index g - 1. A progress bar from
' Public_Functions can count the grains as they are done.
Partial Public Class HR_EBSD
    Inherits Form

    ''' <summary>
    ''' The list is cleared and then receives exactly nb_grains arrays, one per id from 1 to
    ''' nb_grains in order: an empty array for an id that no pixel carries, otherwise the outline's
    ''' corner points. pix_grainID must cover indices 0 to map_nx - 1 by 0 to map_ny - 1, since
    ''' every bounds test in the neighbour search uses map_nx and map_ny rather than the array's own
    ''' bounds. Pixels holding 0, a negative id or an id above nb_grains are never traced and count
    ''' as outside for every grain. Only the caller's list object is changed; it is not replaced.
    ''' </summary>
    Sub TAB_Map___Initialize_GV___Grain_PolygonList(ByRef grain_polygon_list As List(Of Point()), pix_grainID As Integer(,), nb_grains As Integer, map_nx As Integer, map_ny As Integer, Optional prgbar As Boolean = False)
        grain_polygon_list.Clear() 'destroy previous grain boundaries
        ' Index of the last point written, not a count. Each ReDim Preserve below raises the upper
        ' bound by exactly the number of points its branch then writes, so the array never carries
        ' an unused slot at its end.
        Dim pix_count As Integer
        Dim grain_polygon() As Point
        Dim is_in_grain As Boolean
        Dim i_initialpoint As Integer, j_initialpoint As Integer ' Coordonnees of the starting edge
        ' The neighbour under test. Once a neighbour is found in the grain it is the new border
        ' pixel, and every corner offset in the table below is taken from it.
        Dim i_currentpoint As Integer, j_currentpoint As Integer
        ' (i_suivant, j_suivant) is the border pixel the neighbour search is run around; after
        ' each step it takes the value of the pixel just found.
        Dim i_suivant As Integer ' Coordonnees of the ending edge
        Dim j_suivant As Integer
        Dim pc_tmp As Integer
        Dim pc_tmp2 As Integer
        ' Direction code, 0 to 7, of the last step taken. It is -1 until the first step, a value
        ' that no Case of the corner table matches.
        Dim direct_prec_pourtours As Integer
        ' First direction tried around the current pixel: 0 for the start pixel, then the last
        ' step's direction plus 5, modulo 8.
        Dim direct_start_search As Integer
        Dim i_search_suivant As Integer
        Dim grainTerminee As Boolean
        ' Direction of the first step out of the start pixel, compared later to detect that the
        ' walk has come full circle.
        Dim direct_first_step As Integer
        ' Counts neighbours rejected in the current search, whether off the map or of another id;
        ' reaching 8 means no neighbour belongs to the grain.
        Dim nb_directions_tested As Integer

        ' pc_tmp counts the grains begun and pc_tmp2 keeps the total; the pair is handed to the
        ' progress bar on each pass.
        pc_tmp2 = nb_grains
        pc_tmp = 0
        ' The progress bar is opened here, stepped once per grain and closed after the loop, each
        ' only when prgbar is True, so a call that leaves prgbar at its default shows no progress.
        If prgbar = True Then
            Public_Functions.debut_PGB("Initialize grain boundaries", 0, 0)
        End If

        ' Every pass appends exactly one array, either the empty one or the traced outline, which
        ' keeps id g at index g - 1. With nb_grains below 1 the body never runs and the list stays
        ' empty.
        For grain_id = 1 To nb_grains

            If prgbar = True Then
                pc_tmp = pc_tmp + 1
                ' Stepped before the grain is traced, so the count passed includes the grain in
                ' progress.
                Public_Functions.active_PGB(pc_tmp, pc_tmp2, 0, 0)
            End If

            ' ReDim without Preserve starts a new array for this grain, separate from the one
            ' already stored in the list for the previous id.
            ReDim grain_polygon(0)
            ' With -1 the first write below lands at index 0.
            pix_count = -1 'do not add the last pixel of the previous grain

            is_in_grain = False
            ' Search for the first pixel belonging to the grain in order to start on its edge
            For i = 0 To map_nx - 1
                ' i is the outer loop and j the inner one, so the start pixel has the grain's
                ' smallest i and, within that column, its smallest j. Its neighbours at directions
                ' 7, 0 and 1 (column i - 1) and at direction 2 (below) therefore never carry the
                ' id. This puts the start pixel's left edge on the border and limits the first
                ' step to 3, 4, 5 or 6.
                For j = 0 To map_ny - 1
                    If pix_grainID(i, j) = grain_id Then
                        ' is_in_grain serves as the found flag both for this scan and, further
                        ' down, for the neighbour search.
                        is_in_grain = True
                        ' Memorize the initial coordonnee
                        i_initialpoint = i
                        j_initialpoint = j
                        ' GoTo leaves both For loops at once. Exit For would leave only the j
                        ' loop, the scan would then go on through later columns, and the start
                        ' point would end up at the first hit in the last column holding the id.
                        GoTo sortir_recherche_initial_point
                    End If
                Next
            Next

sortir_recherche_initial_point:

            ' No pixel carries this grain id: an empty outline keeps the list in id order.
            If is_in_grain = False Then
                grain_polygon_list.Add(New Point() {})
                ' Continue For skips both the trace and the Add after it, so an absent id still
                ' adds exactly one entry.
                Continue For
            End If

            ' Boucle principale pour suivre le pourtour du grain
            ReDim Preserve grain_polygon(pix_count + 2)
            ' Seed points: the top-left corner (i_initialpoint, j_initialpoint + 1), then the
            ' bottom-left corner (i_initialpoint, j_initialpoint) of the start pixel, so the
            ' outline begins down its left edge. A start pixel at (2, 5) seeds (2, 6) then (2, 5).
            pix_count = pix_count + 1
            grain_polygon(pix_count).X = i_initialpoint
            grain_polygon(pix_count).Y = j_initialpoint + 1 'add additional initial point que seram utilises pour commencer la grain_polygon_list proprement
            pix_count = pix_count + 1
            grain_polygon(pix_count).X = i_initialpoint
            grain_polygon(pix_count).Y = j_initialpoint

            grainTerminee = False
            i_suivant = i_initialpoint
            j_suivant = j_initialpoint
            ' Searching from 0 (left) around the start pixel, directions 0, 1 and 2 fail at once
            ' and 7 comes last. The first hit is therefore the first grain pixel among down-right,
            ' right, right-up and up, taken in that order.
            direct_start_search = 0
            ' -1 marks that no step has been taken yet. The closing test then stores
            ' direct_first_step, and the corner table matches no Case, so the first step writes no
            ' corner.
            direct_prec_pourtours = -1
            ' Cleared because the start-pixel scan left it True, which would keep the neighbour
            ' search loop from running.
            is_in_grain = False
            ' Each pass finds the next border pixel from the current one (i_suivant, j_suivant).
            ' The loop ends once the trace would leave the start pixel again by its first step, or
            ' when the start pixel has no neighbour in the grain.
            Do While grainTerminee = False
                'According to the direction to go next
                i_search_suivant = direct_start_search
                ' Reset for each pixel searched around; a hit ends the search before the count
                ' reaches 8.
                nb_directions_tested = 0
                ' Directions are tested in increasing order from direct_start_search, wrapping 7
                ' to 0. The codes are: 0 left (-1, 0), 1 left-down (-1, -1), 2 down (0, -1), 3
                ' down-right (+1, -1), 4 right (+1, 0), 5 right-up (+1, +1), 6 up (0, +1), 7
                ' up-left (-1, +1). The loop exits when a neighbour with this grain id is found,
                ' or once all 8 neighbours have been tried.
                Do While is_in_grain = False '8 directions

                    ' Each Case computes one neighbour of (i_suivant, j_suivant). Bounds are
                    ' tested before pix_grainID is read. An off-map neighbour jumps to the label
                    ' below, where it counts as a rejection just like a neighbour of another id,
                    ' so the map edge behaves as outside the grain.
                    Select Case i_search_suivant
                        Case 0 'left
                            i_currentpoint = i_suivant - 1
                            If i_currentpoint < 0 Then GoTo sequence_to_start_to_search_next_edge
                            j_currentpoint = j_suivant
                        Case 1 'left_down
                            i_currentpoint = i_suivant - 1
                            If i_currentpoint < 0 Then GoTo sequence_to_start_to_search_next_edge
                            j_currentpoint = j_suivant - 1
                            If j_currentpoint < 0 Then GoTo sequence_to_start_to_search_next_edge
                        Case 2 'down
                            i_currentpoint = i_suivant
                            j_currentpoint = j_suivant - 1
                            If j_currentpoint < 0 Then GoTo sequence_to_start_to_search_next_edge
                        Case 3 'down_right
                            i_currentpoint = i_suivant + 1
                            If i_currentpoint > map_nx - 1 Then GoTo sequence_to_start_to_search_next_edge
                            j_currentpoint = j_suivant - 1
                            If j_currentpoint < 0 Then GoTo sequence_to_start_to_search_next_edge
                        Case 4 'right
                            i_currentpoint = i_suivant + 1
                            If i_currentpoint > map_nx - 1 Then GoTo sequence_to_start_to_search_next_edge
                            j_currentpoint = j_suivant
                        Case 5 'right_up
                            i_currentpoint = i_suivant + 1
                            If i_currentpoint > map_nx - 1 Then GoTo sequence_to_start_to_search_next_edge
                            j_currentpoint = j_suivant + 1
                            If j_currentpoint > map_ny - 1 Then GoTo sequence_to_start_to_search_next_edge
                        Case 6 'up
                            i_currentpoint = i_suivant
                            j_currentpoint = j_suivant + 1
                            If j_currentpoint > map_ny - 1 Then GoTo sequence_to_start_to_search_next_edge
                        Case 7 'up_left
                            i_currentpoint = i_suivant - 1
                            If i_currentpoint < 0 Then GoTo sequence_to_start_to_search_next_edge
                            j_currentpoint = j_suivant + 1
                            If j_currentpoint > map_ny - 1 Then GoTo sequence_to_start_to_search_next_edge
                    End Select

                    ' On a hit, Continue Do re-tests the inner loop's condition, which is now
                    ' false. The loop ends with i_search_suivant holding the direction found and
                    ' (i_currentpoint, j_currentpoint) holding the new border pixel.
                    If pix_grainID(i_currentpoint, j_currentpoint) = grain_id Then
                        is_in_grain = True
                        Continue Do
                    End If

sequence_to_start_to_search_next_edge:

                    nb_directions_tested = nb_directions_tested + 1
                    ' Eight rejections can only happen around the start pixel. Any later pixel was
                    ' reached from a grain pixel that is among its own eight neighbours, and that
                    ' neighbour is still tried as the eighth. So this branch handles a grain that
                    ' is a single pixel with no grain pixel around it.
                    If nb_directions_tested = 8 Then
                        ' The start pixel is alone: its outline is closed by its bottom-right and
                        ' top-right corners.
                        ReDim Preserve grain_polygon(pix_count + 2)
                        ' A lone pixel at (2, 5) ends with (2, 6), (2, 5) from the seeds and (3,
                        ' 5), (3, 6) from here, the four corners of its square.
                        pix_count = pix_count + 1
                        grain_polygon(pix_count).X = i_initialpoint + 1
                        grain_polygon(pix_count).Y = j_initialpoint
                        pix_count = pix_count + 1
                        grain_polygon(pix_count).X = i_initialpoint + 1
                        grain_polygon(pix_count).Y = j_initialpoint + 1
                        grainTerminee = True
                        ' This Exit Do leaves only the search loop. The rest of the outer body
                        ' still runs but writes nothing, because direct_prec_pourtours is still
                        ' -1, and grainTerminee then stops the outer loop.
                        Exit Do
                    End If

                    ' Wraps 7 back to 0: starting at 5 the order is 5, 6, 7, 0, 1, 2, 3, 4.
                    i_search_suivant = i_search_suivant + 1
                    If i_search_suivant > 7 Then i_search_suivant = 0

                Loop

                'close the loop around
                If direct_prec_pourtours = -1 Then
                    ' Remember the first step out of the start pixel.
                    direct_first_step = i_search_suivant
                ElseIf i_suivant = i_initialpoint And j_suivant = j_initialpoint And i_search_suivant = direct_first_step Then
                    ' The trace would leave the start pixel again by its first step. The corners
                    ' leading back to the start pixel were appended on the step before, so this
                    ' step appends none.
                    grainTerminee = True
                    ' This Exit Do sits in the outer loop, so the corner table and the position
                    ' update are skipped for the closing step. The test checks the first direction
                    ' as well as the start position. Without it, a start pixel that the border
                    ' passes more than once would end the walk on its first return: with grain
                    ' pixels (0, 1), (1, 0) and (1, 2), the walk leaves (0, 1) by 3, comes back,
                    ' then leaves again by 5 and goes on.
                    Exit Do
                End If

                ' Determiner la direction des segments de pourtours (arrondir pour avoir des angles francs) 0 à 7 : Corresponding to the number of the side where was the intersection
                Select Case direct_prec_pourtours
                    ' Corner table. Each branch writes corners of the pixel being left,
                    ' (i_suivant, j_suivant) before the update further down, as offsets from the
                    ' new pixel (i_currentpoint, j_currentpoint). The pair of previous and next
                    ' directions decides which of its edges lie on the border. After a left step
                    ' with next 0, the pixel left is one to the right of the new one and its top
                    ' edge is written right to left: leaving (5, 3) for (4, 3) appends (6, 4), (5,
                    ' 4).
                    Case 0 'previous direction -> left
                        Select Case i_search_suivant
                            Case 0 'next direction -> left
                                ReDim Preserve grain_polygon(pix_count + 2)
                                pix_count = pix_count + 1
                                grain_polygon(pix_count).X = i_currentpoint + 2
                                grain_polygon(pix_count).Y = j_currentpoint + 1
                                pix_count = pix_count + 1
                                grain_polygon(pix_count).X = i_currentpoint + 1
                                grain_polygon(pix_count).Y = j_currentpoint + 1
                            ' Left then left-down: the pixel left sits at (+1, +1) from the new
                            ' one. Its top edge is written leftward, then its left edge downward,
                            ' so leaving (4, 4) for (3, 3) appends (5, 5), (4, 5), (4, 4).
                            Case 1 'next direction -> left down 
                                ReDim Preserve grain_polygon(pix_count + 3)
                                pix_count = pix_count + 1
                                grain_polygon(pix_count).X = i_currentpoint + 2
                                grain_polygon(pix_count).Y = j_currentpoint + 2
                                pix_count = pix_count + 1
                                grain_polygon(pix_count).X = i_currentpoint + 1
                                grain_polygon(pix_count).Y = j_currentpoint + 2
                                pix_count = pix_count + 1
                                grain_polygon(pix_count).X = i_currentpoint + 1
                                grain_polygon(pix_count).Y = j_currentpoint + 1
                            ' Left then down: the pixel left is directly above the new one and the
                            ' same top and left edges are written, so leaving (4, 3) for (4, 2)
                            ' appends (5, 4), (4, 4), (4, 3).
                            Case 2 'descend jusqu'en bas_left (down)
                                ReDim Preserve grain_polygon(pix_count + 3)
                                pix_count = pix_count + 1
                                grain_polygon(pix_count).X = i_currentpoint + 1
                                grain_polygon(pix_count).Y = j_currentpoint + 2
                                pix_count = pix_count + 1
                                grain_polygon(pix_count).X = i_currentpoint
                                grain_polygon(pix_count).Y = j_currentpoint + 2
                                pix_count = pix_count + 1
                                grain_polygon(pix_count).X = i_currentpoint
                                grain_polygon(pix_count).Y = j_currentpoint + 1
                            ' Left then down-right: the pixel left sits at (-1, +1) from the new
                            ' one. Its top, left and bottom edges are written, from its top-right
                            ' corner round to its bottom-right one, so leaving (4, 6) for (5, 5)
                            ' appends (5, 7), (4, 7), (4, 6), (5, 6).
                            Case 3 'previous direction -> left to down+right
                                ReDim Preserve grain_polygon(pix_count + 4)
                                pix_count = pix_count + 1
                                grain_polygon(pix_count).X = i_currentpoint
                                grain_polygon(pix_count).Y = j_currentpoint + 2
                                pix_count = pix_count + 1
                                grain_polygon(pix_count).X = i_currentpoint - 1
                                grain_polygon(pix_count).Y = j_currentpoint + 2
                                pix_count = pix_count + 1
                                grain_polygon(pix_count).X = i_currentpoint - 1
                                grain_polygon(pix_count).Y = j_currentpoint + 1
                                pix_count = pix_count + 1
                                grain_polygon(pix_count).X = i_currentpoint
                                grain_polygon(pix_count).Y = j_currentpoint + 1
                            ' Left then right turns the walk back at a dead end one pixel wide, so
                            ' all four corners of the pixel left are written, top-right first:
                            ' leaving (3, 2) for (4, 2) appends (4, 3), (3, 3), (3, 2), (4, 2).
                            ' Every branch whose next direction is the reverse of the previous one
                            ' (codes differing by 4) writes all four corners. After a diagonal
                            ' step the first corner is written again.
                            Case 4 'previous direction -> left to down+left
                                ReDim Preserve grain_polygon(pix_count + 4)
                                pix_count = pix_count + 1
                                grain_polygon(pix_count).X = i_currentpoint
                                grain_polygon(pix_count).Y = j_currentpoint + 1
                                pix_count = pix_count + 1
                                grain_polygon(pix_count).X = i_currentpoint - 1
                                grain_polygon(pix_count).Y = j_currentpoint + 1
                                pix_count = pix_count + 1
                                grain_polygon(pix_count).X = i_currentpoint - 1
                                grain_polygon(pix_count).Y = j_currentpoint
                                pix_count = pix_count + 1
                                grain_polygon(pix_count).X = i_currentpoint
                                grain_polygon(pix_count).Y = j_currentpoint
                            ' 5 and 6 are the first two directions tried after a left step, since
                            ' the search starts at 5. Finding the next pixel there writes no
                            ' corner.
                            Case 5
                            Case 6
                            ' Left then up-left: the pixel left sits at (+1, -1) from the new one
                            ' and its top edge is written leftward, so leaving (3, 4) for (2, 5)
                            ' appends (4, 5), (3, 5).
                            Case 7 'previous direction -> left to up+right
                                ReDim Preserve grain_polygon(pix_count + 2)
                                pix_count = pix_count + 1
                                grain_polygon(pix_count).X = i_currentpoint + 2
                                grain_polygon(pix_count).Y = j_currentpoint
                                pix_count = pix_count + 1
                                grain_polygon(pix_count).X = i_currentpoint + 1
                                grain_polygon(pix_count).Y = j_currentpoint
                        End Select

                    ' After a left-down step, next 0 to 4 and next 7 write the same corners as
                    ' after a left step. Next 6, the first direction tried, writes none, and next
                    ' 5 is the reversal.
                    Case 1 'previous direction -> down left
                        Select Case i_search_suivant
                            Case 0 'next direction -> left
                                ReDim Preserve grain_polygon(pix_count + 2)
                                pix_count = pix_count + 1
                                grain_polygon(pix_count).X = i_currentpoint + 2
                                grain_polygon(pix_count).Y = j_currentpoint + 1
                                pix_count = pix_count + 1
                                grain_polygon(pix_count).X = i_currentpoint + 1
                                grain_polygon(pix_count).Y = j_currentpoint + 1
                            Case 1 'next direction -> down left
                                ReDim Preserve grain_polygon(pix_count + 3)
                                pix_count = pix_count + 1
                                grain_polygon(pix_count).X = i_currentpoint + 2
                                grain_polygon(pix_count).Y = j_currentpoint + 2
                                pix_count = pix_count + 1
                                grain_polygon(pix_count).X = i_currentpoint + 1
                                grain_polygon(pix_count).Y = j_currentpoint + 2
                                pix_count = pix_count + 1
                                grain_polygon(pix_count).X = i_currentpoint + 1
                                grain_polygon(pix_count).Y = j_currentpoint + 1
                            Case 2 'previous direction -> down left to down
                                ReDim Preserve grain_polygon(pix_count + 3)
                                pix_count = pix_count + 1
                                grain_polygon(pix_count).X = i_currentpoint + 1
                                grain_polygon(pix_count).Y = j_currentpoint + 2
                                pix_count = pix_count + 1
                                grain_polygon(pix_count).X = i_currentpoint
                                grain_polygon(pix_count).Y = j_currentpoint + 2
                                pix_count = pix_count + 1
                                grain_polygon(pix_count).X = i_currentpoint
                                grain_polygon(pix_count).Y = j_currentpoint + 1
                            Case 3 'down+left
                                ReDim Preserve grain_polygon(pix_count + 4)
                                pix_count = pix_count + 1
                                grain_polygon(pix_count).X = i_currentpoint
                                grain_polygon(pix_count).Y = j_currentpoint + 2
                                pix_count = pix_count + 1
                                grain_polygon(pix_count).X = i_currentpoint - 1
                                grain_polygon(pix_count).Y = j_currentpoint + 2
                                pix_count = pix_count + 1
                                grain_polygon(pix_count).X = i_currentpoint - 1
                                grain_polygon(pix_count).Y = j_currentpoint + 1
                                pix_count = pix_count + 1
                                grain_polygon(pix_count).X = i_currentpoint
                                grain_polygon(pix_count).Y = j_currentpoint + 1
                            Case 4 'down+down_left
                                ReDim Preserve grain_polygon(pix_count + 4)
                                pix_count = pix_count + 1
                                grain_polygon(pix_count).X = i_currentpoint
                                grain_polygon(pix_count).Y = j_currentpoint + 1
                                pix_count = pix_count + 1
                                grain_polygon(pix_count).X = i_currentpoint - 1
                                grain_polygon(pix_count).Y = j_currentpoint + 1
                                pix_count = pix_count + 1
                                grain_polygon(pix_count).X = i_currentpoint - 1
                                grain_polygon(pix_count).Y = j_currentpoint
                                pix_count = pix_count + 1
                                grain_polygon(pix_count).X = i_currentpoint
                                grain_polygon(pix_count).Y = j_currentpoint
                            ' Reversal after a diagonal step: the pixel left sits at (-1, -1) and
                            ' is circled back to its first corner, so leaving (2, 2) for (3, 3)
                            ' appends (3, 3), (2, 3), (2, 2), (3, 2), (3, 3).
                            Case 5 'down+down_right
                                ReDim Preserve grain_polygon(pix_count + 5)
                                pix_count = pix_count + 1
                                grain_polygon(pix_count).X = i_currentpoint
                                grain_polygon(pix_count).Y = j_currentpoint
                                pix_count = pix_count + 1
                                grain_polygon(pix_count).X = i_currentpoint - 1
                                grain_polygon(pix_count).Y = j_currentpoint
                                pix_count = pix_count + 1
                                grain_polygon(pix_count).X = i_currentpoint - 1
                                grain_polygon(pix_count).Y = j_currentpoint - 1
                                pix_count = pix_count + 1
                                grain_polygon(pix_count).X = i_currentpoint
                                grain_polygon(pix_count).Y = j_currentpoint - 1
                                pix_count = pix_count + 1
                                grain_polygon(pix_count).X = i_currentpoint
                                grain_polygon(pix_count).Y = j_currentpoint
                            Case 6
                            Case 7 'Up + up_left
                                ReDim Preserve grain_polygon(pix_count + 2)
                                pix_count = pix_count + 1
                                grain_polygon(pix_count).X = i_currentpoint + 2
                                grain_polygon(pix_count).Y = j_currentpoint
                                pix_count = pix_count + 1
                                grain_polygon(pix_count).X = i_currentpoint + 1
                                grain_polygon(pix_count).Y = j_currentpoint
                        End Select

                    ' After a down step with next 1, the pixel left sits at (+1, +1) and its left
                    ' edge is written downward, so leaving (5, 5) for (4, 4) appends (5, 6), (5,
                    ' 5). Next 2 writes the same edge for the pixel straight above the new one.
                    Case 2 'previous direction -> down
                        Select Case i_search_suivant
                            ' 7 and 0 are the first two directions tried after a down step, the
                            ' search starting at 7, and they write no corner.
                            Case 0, 7
                            Case 1
                                ReDim Preserve grain_polygon(pix_count + 2)
                                pix_count = pix_count + 1
                                grain_polygon(pix_count).X = i_currentpoint + 1
                                grain_polygon(pix_count).Y = j_currentpoint + 2
                                pix_count = pix_count + 1
                                grain_polygon(pix_count).X = i_currentpoint + 1
                                grain_polygon(pix_count).Y = j_currentpoint + 1
                            Case 2 'previous direction -> down
                                ReDim Preserve grain_polygon(pix_count + 2)
                                pix_count = pix_count + 1
                                grain_polygon(pix_count).X = i_currentpoint
                                grain_polygon(pix_count).Y = j_currentpoint + 2
                                pix_count = pix_count + 1
                                grain_polygon(pix_count).X = i_currentpoint
                                grain_polygon(pix_count).Y = j_currentpoint + 1
                            ' Down then down-right: the pixel left sits at (-1, +1). Its left edge
                            ' is written downward, then its bottom edge rightward, so leaving (4,
                            ' 6) for (5, 5) appends (4, 7), (4, 6), (5, 6).
                            Case 3
                                ReDim Preserve grain_polygon(pix_count + 3)
                                pix_count = pix_count + 1
                                grain_polygon(pix_count).X = i_currentpoint - 1
                                grain_polygon(pix_count).Y = j_currentpoint + 2
                                pix_count = pix_count + 1
                                grain_polygon(pix_count).X = i_currentpoint - 1
                                grain_polygon(pix_count).Y = j_currentpoint + 1
                                pix_count = pix_count + 1
                                grain_polygon(pix_count).X = i_currentpoint
                                grain_polygon(pix_count).Y = j_currentpoint + 1
                            Case 4
                                ReDim Preserve grain_polygon(pix_count + 3)
                                pix_count = pix_count + 1
                                grain_polygon(pix_count).X = i_currentpoint - 1
                                grain_polygon(pix_count).Y = j_currentpoint + 1
                                pix_count = pix_count + 1
                                grain_polygon(pix_count).X = i_currentpoint - 1
                                grain_polygon(pix_count).Y = j_currentpoint
                                pix_count = pix_count + 1
                                grain_polygon(pix_count).X = i_currentpoint
                                grain_polygon(pix_count).Y = j_currentpoint
                            Case 5
                                ReDim Preserve grain_polygon(pix_count + 4)
                                pix_count = pix_count + 1
                                grain_polygon(pix_count).X = i_currentpoint - 1
                                grain_polygon(pix_count).Y = j_currentpoint
                                pix_count = pix_count + 1
                                grain_polygon(pix_count).X = i_currentpoint - 1
                                grain_polygon(pix_count).Y = j_currentpoint - 1
                                pix_count = pix_count + 1
                                grain_polygon(pix_count).X = i_currentpoint
                                grain_polygon(pix_count).Y = j_currentpoint - 1
                                pix_count = pix_count + 1
                                grain_polygon(pix_count).X = i_currentpoint
                                grain_polygon(pix_count).Y = j_currentpoint
                            ' Down then up, a reversal: leaving (2, 4) for (2, 5) appends (2, 5),
                            ' (2, 4), (3, 4), (3, 5), all four corners of the pixel left.
                            Case 6
                                ReDim Preserve grain_polygon(pix_count + 4)
                                pix_count = pix_count + 1
                                grain_polygon(pix_count).X = i_currentpoint
                                grain_polygon(pix_count).Y = j_currentpoint
                                pix_count = pix_count + 1
                                grain_polygon(pix_count).X = i_currentpoint
                                grain_polygon(pix_count).Y = j_currentpoint - 1
                                pix_count = pix_count + 1
                                grain_polygon(pix_count).X = i_currentpoint + 1
                                grain_polygon(pix_count).Y = j_currentpoint - 1
                                pix_count = pix_count + 1
                                grain_polygon(pix_count).X = i_currentpoint + 1
                                grain_polygon(pix_count).Y = j_currentpoint
                        End Select

                    ' After a down-right step, next 1 to 6 write the same corners as after a down
                    ' step. Next 0, the first direction tried, writes none, and next 7 is the
                    ' reversal.
                    Case 3 'previous direction -> down right
                        Select Case i_search_suivant
                            Case 0
                            Case 1
                                ReDim Preserve grain_polygon(pix_count + 2)
                                pix_count = pix_count + 1
                                grain_polygon(pix_count).X = i_currentpoint + 1
                                grain_polygon(pix_count).Y = j_currentpoint + 2
                                pix_count = pix_count + 1
                                grain_polygon(pix_count).X = i_currentpoint + 1
                                grain_polygon(pix_count).Y = j_currentpoint + 1
                            Case 2 'down
                                ReDim Preserve grain_polygon(pix_count + 2)
                                pix_count = pix_count + 1
                                grain_polygon(pix_count).X = i_currentpoint
                                grain_polygon(pix_count).Y = j_currentpoint + 2
                                pix_count = pix_count + 1
                                grain_polygon(pix_count).X = i_currentpoint
                                grain_polygon(pix_count).Y = j_currentpoint + 1
                            Case 3 'down left
                                ReDim Preserve grain_polygon(pix_count + 3)
                                pix_count = pix_count + 1
                                grain_polygon(pix_count).X = i_currentpoint - 1
                                grain_polygon(pix_count).Y = j_currentpoint + 2
                                pix_count = pix_count + 1
                                grain_polygon(pix_count).X = i_currentpoint - 1
                                grain_polygon(pix_count).Y = j_currentpoint + 1
                                pix_count = pix_count + 1
                                grain_polygon(pix_count).X = i_currentpoint
                                grain_polygon(pix_count).Y = j_currentpoint + 1
                            Case 4 'down+down_left
                                ReDim Preserve grain_polygon(pix_count + 3)
                                pix_count = pix_count + 1
                                grain_polygon(pix_count).X = i_currentpoint - 1
                                grain_polygon(pix_count).Y = j_currentpoint + 1
                                pix_count = pix_count + 1
                                grain_polygon(pix_count).X = i_currentpoint - 1
                                grain_polygon(pix_count).Y = j_currentpoint
                                pix_count = pix_count + 1
                                grain_polygon(pix_count).X = i_currentpoint
                                grain_polygon(pix_count).Y = j_currentpoint
                            Case 5 'down left to up left
                                ReDim Preserve grain_polygon(pix_count + 4)
                                pix_count = pix_count + 1
                                grain_polygon(pix_count).X = i_currentpoint - 1
                                grain_polygon(pix_count).Y = j_currentpoint
                                pix_count = pix_count + 1
                                grain_polygon(pix_count).X = i_currentpoint - 1
                                grain_polygon(pix_count).Y = j_currentpoint - 1
                                pix_count = pix_count + 1
                                grain_polygon(pix_count).X = i_currentpoint
                                grain_polygon(pix_count).Y = j_currentpoint - 1
                                pix_count = pix_count + 1
                                grain_polygon(pix_count).X = i_currentpoint
                                grain_polygon(pix_count).Y = j_currentpoint
                            Case 6 'down to up
                                ReDim Preserve grain_polygon(pix_count + 4)
                                pix_count = pix_count + 1
                                grain_polygon(pix_count).X = i_currentpoint
                                grain_polygon(pix_count).Y = j_currentpoint
                                pix_count = pix_count + 1
                                grain_polygon(pix_count).X = i_currentpoint
                                grain_polygon(pix_count).Y = j_currentpoint - 1
                                pix_count = pix_count + 1
                                grain_polygon(pix_count).X = i_currentpoint + 1
                                grain_polygon(pix_count).Y = j_currentpoint - 1
                                pix_count = pix_count + 1
                                grain_polygon(pix_count).X = i_currentpoint + 1
                                grain_polygon(pix_count).Y = j_currentpoint
                            ' Down-right then up-left, a reversal: leaving (5, 5) for (4, 6)
                            ' appends (5, 6), (5, 5), (6, 5), (6, 6), (5, 6), closing on the
                            ' corner it began with.
                            Case 7 'down to up_right
                                ReDim Preserve grain_polygon(pix_count + 5)
                                pix_count = pix_count + 1
                                grain_polygon(pix_count).X = i_currentpoint + 1
                                grain_polygon(pix_count).Y = j_currentpoint
                                pix_count = pix_count + 1
                                grain_polygon(pix_count).X = i_currentpoint + 1
                                grain_polygon(pix_count).Y = j_currentpoint - 1
                                pix_count = pix_count + 1
                                grain_polygon(pix_count).X = i_currentpoint + 2
                                grain_polygon(pix_count).Y = j_currentpoint - 1
                                pix_count = pix_count + 1
                                grain_polygon(pix_count).X = i_currentpoint + 2
                                grain_polygon(pix_count).Y = j_currentpoint
                                pix_count = pix_count + 1
                                grain_polygon(pix_count).X = i_currentpoint + 1
                                grain_polygon(pix_count).Y = j_currentpoint
                        End Select

                    ' Worked example, a grain of the two pixels (0, 0) and (1, 0) with every other
                    ' pixel of another id. The seeds are (0, 1), (0, 0), and the first step goes
                    ' right and writes nothing. Around (1, 0) the search starts at 1 and, after
                    ' seven rejections, finds (0, 0) by direction 0, so Case 0 below appends (1,
                    ' 0), (2, 0), (2, 1), (1, 1). Back at (0, 0), direction 4 repeats the first
                    ' step and the walk ends with the 2 by 1 rectangle, with (1, 0) and (1, 1)
                    ' lying on its edges.
                    Case 4 'previous direction -> right
                        Select Case i_search_suivant
                            Case 0
                                ReDim Preserve grain_polygon(pix_count + 4)
                                pix_count = pix_count + 1
                                grain_polygon(pix_count).X = i_currentpoint + 1
                                grain_polygon(pix_count).Y = j_currentpoint
                                pix_count = pix_count + 1
                                grain_polygon(pix_count).X = i_currentpoint + 2
                                grain_polygon(pix_count).Y = j_currentpoint
                                pix_count = pix_count + 1
                                grain_polygon(pix_count).X = i_currentpoint + 2
                                grain_polygon(pix_count).Y = j_currentpoint + 1
                                pix_count = pix_count + 1
                                grain_polygon(pix_count).X = i_currentpoint + 1
                                grain_polygon(pix_count).Y = j_currentpoint + 1
                            ' 1 and 2 are the first two directions tried after a right step, and
                            ' they write no corner.
                            Case 1
                            Case 2
                            ' Right then down-right: the pixel left sits at (-1, +1) and its
                            ' bottom edge is written rightward, so leaving (3, 3) for (4, 2)
                            ' appends (3, 3), (4, 3).
                            Case 3 'down left to down
                                ReDim Preserve grain_polygon(pix_count + 2)
                                pix_count = pix_count + 1
                                grain_polygon(pix_count).X = i_currentpoint - 1
                                grain_polygon(pix_count).Y = j_currentpoint + 1
                                pix_count = pix_count + 1
                                grain_polygon(pix_count).X = i_currentpoint
                                grain_polygon(pix_count).Y = j_currentpoint + 1
                            Case 4 'down left to up left
                                ReDim Preserve grain_polygon(pix_count + 2)
                                pix_count = pix_count + 1
                                grain_polygon(pix_count).X = i_currentpoint - 1
                                grain_polygon(pix_count).Y = j_currentpoint
                                pix_count = pix_count + 1
                                grain_polygon(pix_count).X = i_currentpoint
                                grain_polygon(pix_count).Y = j_currentpoint
                            Case 5 'down left to up left
                                ReDim Preserve grain_polygon(pix_count + 3)
                                pix_count = pix_count + 1
                                grain_polygon(pix_count).X = i_currentpoint - 1
                                grain_polygon(pix_count).Y = j_currentpoint - 1
                                pix_count = pix_count + 1
                                grain_polygon(pix_count).X = i_currentpoint
                                grain_polygon(pix_count).Y = j_currentpoint - 1
                                pix_count = pix_count + 1
                                grain_polygon(pix_count).X = i_currentpoint
                                grain_polygon(pix_count).Y = j_currentpoint
                            Case 6 'down left to up right
                                ReDim Preserve grain_polygon(pix_count + 3)
                                pix_count = pix_count + 1
                                grain_polygon(pix_count).X = i_currentpoint
                                grain_polygon(pix_count).Y = j_currentpoint - 1
                                pix_count = pix_count + 1
                                grain_polygon(pix_count).X = i_currentpoint + 1
                                grain_polygon(pix_count).Y = j_currentpoint - 1
                                pix_count = pix_count + 1
                                grain_polygon(pix_count).X = i_currentpoint + 1
                                grain_polygon(pix_count).Y = j_currentpoint
                            Case 7
                                ReDim Preserve grain_polygon(pix_count + 4)
                                pix_count = pix_count + 1
                                grain_polygon(pix_count).X = i_currentpoint + 1
                                grain_polygon(pix_count).Y = j_currentpoint - 1
                                pix_count = pix_count + 1
                                grain_polygon(pix_count).X = i_currentpoint + 2
                                grain_polygon(pix_count).Y = j_currentpoint - 1
                                pix_count = pix_count + 1
                                grain_polygon(pix_count).X = i_currentpoint + 2
                                grain_polygon(pix_count).Y = j_currentpoint
                                pix_count = pix_count + 1
                                grain_polygon(pix_count).X = i_currentpoint + 1
                                grain_polygon(pix_count).Y = j_currentpoint
                        End Select

                    ' After a right-up step, next 0 and next 3 to 7 write the same corners as
                    ' after a right step. Next 2, the first direction tried, writes none, and next
                    ' 1 is the reversal.
                    Case 5 'previous direction -> right up
                        Select Case i_search_suivant
                            Case 0 'down right to left
                                ReDim Preserve grain_polygon(pix_count + 4)
                                pix_count = pix_count + 1
                                grain_polygon(pix_count).X = i_currentpoint + 1
                                grain_polygon(pix_count).Y = j_currentpoint
                                pix_count = pix_count + 1
                                grain_polygon(pix_count).X = i_currentpoint + 2
                                grain_polygon(pix_count).Y = j_currentpoint
                                pix_count = pix_count + 1
                                grain_polygon(pix_count).X = i_currentpoint + 2
                                grain_polygon(pix_count).Y = j_currentpoint + 1
                                pix_count = pix_count + 1
                                grain_polygon(pix_count).X = i_currentpoint + 1
                                grain_polygon(pix_count).Y = j_currentpoint + 1
                            ' Right-up then left-down, a reversal: leaving (3, 3) for (2, 2)
                            ' appends (3, 3), (4, 3), (4, 4), (3, 4), (3, 3).
                            Case 1 'down right to left down
                                ReDim Preserve grain_polygon(pix_count + 5)
                                pix_count = pix_count + 1
                                grain_polygon(pix_count).X = i_currentpoint + 1
                                grain_polygon(pix_count).Y = j_currentpoint + 1
                                pix_count = pix_count + 1
                                grain_polygon(pix_count).X = i_currentpoint + 2
                                grain_polygon(pix_count).Y = j_currentpoint + 1
                                pix_count = pix_count + 1
                                grain_polygon(pix_count).X = i_currentpoint + 2
                                grain_polygon(pix_count).Y = j_currentpoint + 2
                                pix_count = pix_count + 1
                                grain_polygon(pix_count).X = i_currentpoint + 1
                                grain_polygon(pix_count).Y = j_currentpoint + 2
                                pix_count = pix_count + 1
                                grain_polygon(pix_count).X = i_currentpoint + 1
                                grain_polygon(pix_count).Y = j_currentpoint + 1
                            Case 2
                            Case 3 'down left
                                ReDim Preserve grain_polygon(pix_count + 2)
                                pix_count = pix_count + 1
                                grain_polygon(pix_count).X = i_currentpoint - 1
                                grain_polygon(pix_count).Y = j_currentpoint + 1
                                pix_count = pix_count + 1
                                grain_polygon(pix_count).X = i_currentpoint
                                grain_polygon(pix_count).Y = j_currentpoint + 1
                            Case 4 'down left to up left
                                ReDim Preserve grain_polygon(pix_count + 2)
                                pix_count = pix_count + 1
                                grain_polygon(pix_count).X = i_currentpoint - 1
                                grain_polygon(pix_count).Y = j_currentpoint
                                pix_count = pix_count + 1
                                grain_polygon(pix_count).X = i_currentpoint
                                grain_polygon(pix_count).Y = j_currentpoint
                            Case 5 'down left to down right
                                ReDim Preserve grain_polygon(pix_count + 3)
                                pix_count = pix_count + 1
                                grain_polygon(pix_count).X = i_currentpoint - 1
                                grain_polygon(pix_count).Y = j_currentpoint - 1
                                pix_count = pix_count + 1
                                grain_polygon(pix_count).X = i_currentpoint
                                grain_polygon(pix_count).Y = j_currentpoint - 1
                                pix_count = pix_count + 1
                                grain_polygon(pix_count).X = i_currentpoint
                                grain_polygon(pix_count).Y = j_currentpoint
                            Case 6 'down left to up right
                                ReDim Preserve grain_polygon(pix_count + 3)
                                pix_count = pix_count + 1
                                grain_polygon(pix_count).X = i_currentpoint
                                grain_polygon(pix_count).Y = j_currentpoint - 1
                                pix_count = pix_count + 1
                                grain_polygon(pix_count).X = i_currentpoint + 1
                                grain_polygon(pix_count).Y = j_currentpoint - 1
                                pix_count = pix_count + 1
                                grain_polygon(pix_count).X = i_currentpoint + 1
                                grain_polygon(pix_count).Y = j_currentpoint
                            Case 7
                                ReDim Preserve grain_polygon(pix_count + 4)
                                pix_count = pix_count + 1
                                grain_polygon(pix_count).X = i_currentpoint + 1
                                grain_polygon(pix_count).Y = j_currentpoint - 1
                                pix_count = pix_count + 1
                                grain_polygon(pix_count).X = i_currentpoint + 2
                                grain_polygon(pix_count).Y = j_currentpoint - 1
                                pix_count = pix_count + 1
                                grain_polygon(pix_count).X = i_currentpoint + 2
                                grain_polygon(pix_count).Y = j_currentpoint
                                pix_count = pix_count + 1
                                grain_polygon(pix_count).X = i_currentpoint + 1
                                grain_polygon(pix_count).Y = j_currentpoint
                        End Select

                    ' After an up step with next 5, the pixel left sits at (-1, -1) and its right
                    ' edge is written upward, so leaving (2, 2) for (3, 3) appends (3, 2), (3, 3).
                    ' Next 3, the first direction tried, writes none. Next 2 is the reversal and
                    ' writes all four corners, starting from the bottom-right one.
                    Case 6 'previous direction -> up
                        Select Case i_search_suivant
                            ' Up then left: the pixel left sits at (+1, 0). Its right edge is
                            ' written upward, then its top edge leftward, so leaving (5, 3) for
                            ' (4, 3) appends (6, 3), (6, 4), (5, 4).
                            Case 0
                                ReDim Preserve grain_polygon(pix_count + 3)
                                pix_count = pix_count + 1
                                grain_polygon(pix_count).X = i_currentpoint + 2
                                grain_polygon(pix_count).Y = j_currentpoint
                                pix_count = pix_count + 1
                                grain_polygon(pix_count).X = i_currentpoint + 2
                                grain_polygon(pix_count).Y = j_currentpoint + 1
                                pix_count = pix_count + 1
                                grain_polygon(pix_count).X = i_currentpoint + 1
                                grain_polygon(pix_count).Y = j_currentpoint + 1
                            Case 1
                                ReDim Preserve grain_polygon(pix_count + 4)
                                pix_count = pix_count + 1
                                grain_polygon(pix_count).X = i_currentpoint + 2
                                grain_polygon(pix_count).Y = j_currentpoint + 1
                                pix_count = pix_count + 1
                                grain_polygon(pix_count).X = i_currentpoint + 2
                                grain_polygon(pix_count).Y = j_currentpoint + 2
                                pix_count = pix_count + 1
                                grain_polygon(pix_count).X = i_currentpoint + 1
                                grain_polygon(pix_count).Y = j_currentpoint + 2
                                pix_count = pix_count + 1
                                grain_polygon(pix_count).X = i_currentpoint + 1
                                grain_polygon(pix_count).Y = j_currentpoint + 1
                            Case 2
                                ReDim Preserve grain_polygon(pix_count + 4)
                                pix_count = pix_count + 1
                                grain_polygon(pix_count).X = i_currentpoint + 1
                                grain_polygon(pix_count).Y = j_currentpoint + 1
                                pix_count = pix_count + 1
                                grain_polygon(pix_count).X = i_currentpoint + 1
                                grain_polygon(pix_count).Y = j_currentpoint + 2
                                pix_count = pix_count + 1
                                grain_polygon(pix_count).X = i_currentpoint
                                grain_polygon(pix_count).Y = j_currentpoint + 2
                                pix_count = pix_count + 1
                                grain_polygon(pix_count).X = i_currentpoint
                                grain_polygon(pix_count).Y = j_currentpoint + 1
                            Case 3
                            Case 4
                                ReDim Preserve grain_polygon(pix_count + 3)
                                pix_count = pix_count + 1
                                grain_polygon(pix_count).X = i_currentpoint - 1
                                grain_polygon(pix_count).Y = j_currentpoint
                                pix_count = pix_count + 1
                                grain_polygon(pix_count).X = i_currentpoint - 1
                                grain_polygon(pix_count).Y = j_currentpoint + 1
                                pix_count = pix_count + 1
                                grain_polygon(pix_count).X = i_currentpoint
                                grain_polygon(pix_count).Y = j_currentpoint + 1
                            Case 5
                                ReDim Preserve grain_polygon(pix_count + 2)
                                pix_count = pix_count + 1
                                grain_polygon(pix_count).X = i_currentpoint
                                grain_polygon(pix_count).Y = j_currentpoint - 1
                                pix_count = pix_count + 1
                                grain_polygon(pix_count).X = i_currentpoint
                                grain_polygon(pix_count).Y = j_currentpoint
                            Case 6
                                ReDim Preserve grain_polygon(pix_count + 2)
                                pix_count = pix_count + 1
                                grain_polygon(pix_count).X = i_currentpoint + 1
                                grain_polygon(pix_count).Y = j_currentpoint - 1
                                pix_count = pix_count + 1
                                grain_polygon(pix_count).X = i_currentpoint + 1
                                grain_polygon(pix_count).Y = j_currentpoint
                            Case 7
                                ReDim Preserve grain_polygon(pix_count + 3)
                                pix_count = pix_count + 1
                                grain_polygon(pix_count).X = i_currentpoint + 2
                                grain_polygon(pix_count).Y = j_currentpoint - 1
                                pix_count = pix_count + 1
                                grain_polygon(pix_count).X = i_currentpoint + 2
                                grain_polygon(pix_count).Y = j_currentpoint
                                pix_count = pix_count + 1
                                grain_polygon(pix_count).X = i_currentpoint + 1
                                grain_polygon(pix_count).Y = j_currentpoint
                        End Select

                    ' After an up-left step, next 0 to 2 and next 5 to 7 write the same corners as
                    ' after an up step. Next 4, the first direction tried, writes none, and next 3
                    ' is the reversal.
                    Case 7
                        Select Case i_search_suivant
                            Case 0
                                ReDim Preserve grain_polygon(pix_count + 3)
                                pix_count = pix_count + 1
                                grain_polygon(pix_count).X = i_currentpoint + 2
                                grain_polygon(pix_count).Y = j_currentpoint
                                pix_count = pix_count + 1
                                grain_polygon(pix_count).X = i_currentpoint + 2
                                grain_polygon(pix_count).Y = j_currentpoint + 1
                                pix_count = pix_count + 1
                                grain_polygon(pix_count).X = i_currentpoint + 1
                                grain_polygon(pix_count).Y = j_currentpoint + 1
                            Case 1
                                ReDim Preserve grain_polygon(pix_count + 4)
                                pix_count = pix_count + 1
                                grain_polygon(pix_count).X = i_currentpoint + 2
                                grain_polygon(pix_count).Y = j_currentpoint + 1
                                pix_count = pix_count + 1
                                grain_polygon(pix_count).X = i_currentpoint + 2
                                grain_polygon(pix_count).Y = j_currentpoint + 2
                                pix_count = pix_count + 1
                                grain_polygon(pix_count).X = i_currentpoint + 1
                                grain_polygon(pix_count).Y = j_currentpoint + 2
                                pix_count = pix_count + 1
                                grain_polygon(pix_count).X = i_currentpoint + 1
                                grain_polygon(pix_count).Y = j_currentpoint + 1
                            Case 2
                                ReDim Preserve grain_polygon(pix_count + 4)
                                pix_count = pix_count + 1
                                grain_polygon(pix_count).X = i_currentpoint + 1
                                grain_polygon(pix_count).Y = j_currentpoint + 1
                                pix_count = pix_count + 1
                                grain_polygon(pix_count).X = i_currentpoint + 1
                                grain_polygon(pix_count).Y = j_currentpoint + 2
                                pix_count = pix_count + 1
                                grain_polygon(pix_count).X = i_currentpoint
                                grain_polygon(pix_count).Y = j_currentpoint + 2
                                pix_count = pix_count + 1
                                grain_polygon(pix_count).X = i_currentpoint
                                grain_polygon(pix_count).Y = j_currentpoint + 1
                            ' Up-left then down-right, a reversal: leaving (4, 3) for (5, 2)
                            ' appends (5, 3), (5, 4), (4, 4), (4, 3), (5, 3).
                            Case 3
                                ReDim Preserve grain_polygon(pix_count + 5)
                                pix_count = pix_count + 1
                                grain_polygon(pix_count).X = i_currentpoint
                                grain_polygon(pix_count).Y = j_currentpoint + 1
                                pix_count = pix_count + 1
                                grain_polygon(pix_count).X = i_currentpoint
                                grain_polygon(pix_count).Y = j_currentpoint + 2
                                pix_count = pix_count + 1
                                grain_polygon(pix_count).X = i_currentpoint - 1
                                grain_polygon(pix_count).Y = j_currentpoint + 2
                                pix_count = pix_count + 1
                                grain_polygon(pix_count).X = i_currentpoint - 1
                                grain_polygon(pix_count).Y = j_currentpoint + 1
                                pix_count = pix_count + 1
                                grain_polygon(pix_count).X = i_currentpoint
                                grain_polygon(pix_count).Y = j_currentpoint + 1
                            Case 4
                            Case 5
                                ReDim Preserve grain_polygon(pix_count + 2)
                                pix_count = pix_count + 1
                                grain_polygon(pix_count).X = i_currentpoint
                                grain_polygon(pix_count).Y = j_currentpoint - 1
                                pix_count = pix_count + 1
                                grain_polygon(pix_count).X = i_currentpoint
                                grain_polygon(pix_count).Y = j_currentpoint
                            Case 6
                                ReDim Preserve grain_polygon(pix_count + 2)
                                pix_count = pix_count + 1
                                grain_polygon(pix_count).X = i_currentpoint + 1
                                grain_polygon(pix_count).Y = j_currentpoint - 1
                                pix_count = pix_count + 1
                                grain_polygon(pix_count).X = i_currentpoint + 1
                                grain_polygon(pix_count).Y = j_currentpoint
                            Case 7
                                ReDim Preserve grain_polygon(pix_count + 3)
                                pix_count = pix_count + 1
                                grain_polygon(pix_count).X = i_currentpoint + 2
                                grain_polygon(pix_count).Y = j_currentpoint - 1
                                pix_count = pix_count + 1
                                grain_polygon(pix_count).X = i_currentpoint + 2
                                grain_polygon(pix_count).Y = j_currentpoint
                                pix_count = pix_count + 1
                                grain_polygon(pix_count).X = i_currentpoint + 1
                                grain_polygon(pix_count).Y = j_currentpoint
                        End Select
                End Select

                ' The previous direction is replaced only after the corner table, which reads the
                ' old one. The position is replaced only after the closing test, which compares
                ' the pixel searched around with the start pixel.
                direct_prec_pourtours = i_search_suivant
                i_suivant = i_currentpoint
                j_suivant = j_currentpoint

                ' Cleared so that the next pass runs the neighbour search; the hit above left it
                ' True.
                is_in_grain = False

                ' The next search starts at the step's direction plus 5, modulo 8. The pixel just
                ' left lies at the step's direction plus 4 from the new pixel, so the search
                ' begins one turn past it and reaches it last. After a right step (4), the pixel
                ' left lies to the left (0) and the search starts at 1, left-down.
                Select Case i_search_suivant
                    Case 0 'left
                        direct_start_search = 5
                    Case 1 'left down
                        direct_start_search = 6
                    Case 2 'down
                        direct_start_search = 7
                    Case 3 'down right
                        direct_start_search = 0
                    Case 4 'right
                        direct_start_search = 1
                    Case 5 'right up
                        direct_start_search = 2
                    Case 6 'up
                        direct_start_search = 3
                    Case 7 'up left
                        direct_start_search = 4
                End Select

            Loop
            ' Added only after the trace has ended. The array's length is
            ' pix_count + 1.
            grain_polygon_list.Add(grain_polygon)
        Next grain_id

        ' Closes the progress bar opened before the loop, under the same prgbar condition.
        If prgbar = True Then
            Public_Functions.fin_PGB()
        End If

    End Sub

End Class
