' Handles the map tab of the form: mouse actions on the map picture box, the header options for
' plotting references and the analyzed area, the list of loaded maps, and the overlays that show
' the analyzed area. Each mouse handler divides the control coordinates by PB_TAB_Map_Ratio to get
' a map pixel. It then toggles a grain in the grain list, adds, moves or removes a free-shape
' vertex, or sets a reference pixel, depending on which selection flag is on. The drawing routines
' multiply map coordinates by the same ratio and paint straight onto PB_TAB_Map through
' CreateGraphics, so their output lies over the current image and is lost at the control's next
' repaint. The free-shape vertex list, the drag flags and the grain lists are form-level state
' that these handlers and drawing routines share.
Partial Public Class HR_EBSD
    Inherits System.Windows.Forms.Form

#Region "MAP - GRAIN IDENTIFICATION"


#End Region

#Region "MAP - AREA"
#End Region

#Region "MAP - REFS"
#End Region

#Region "MAP - NUMEROTATION OF THE ORIENTATIONS"

#End Region

#Region "MAP - PICTUREBOX"
#End Region

    Private Sub PB_TAB_Map_MouseDoubleClick(sender As Object, e As MouseEventArgs) Handles PB_TAB_Map.MouseDoubleClick
        ' Every handler here returns at once while EventsOn is False.
        If EventsOn = False Then Exit Sub

        ' Control coordinates become map pixels by dividing by the display ratio; with a ratio of
        ' 2.5, a click at e.X = 101 gives Xvrai = 40.4, and Int floors that to pixel 40.
        Dim Xvrai As Single = e.X / PB_TAB_Map_Ratio
        Dim Yvrai As Single = e.Y / PB_TAB_Map_Ratio

        Dim Xpix As Integer = Int(Xvrai)
        Dim Ypix As Integer = Int(Yvrai)

        ' Int floors, so a position just left of or above the image gives -1; these four lines
        ' clamp the pixel into 0..Map_NbpixX-1 and 0..Map_NbpixY-1.
        If Xpix < 0 Then Xpix = 0 : Xvrai = 0
        If Ypix < 0 Then Ypix = 0
        If Xpix > (Map_NbpixX - 1) Then Xpix = Map_NbpixX - 1 : Xvrai = Xpix
        If Ypix > (Map_NbpixY - 1) Then Ypix = Map_NbpixY - 1

        Dim PixPointed As PointF
        PixPointed.X = Xpix
        PixPointed.Y = Ypix

        ' The position labels are updated before any free-shape handling, so they change even when
        ' no vertex is hit.
        TAB_Map___Udate_GUI___Lbl_Position(Xpix, Ypix) 'affiche l'indication des coordonnees du pixel et sa valeur IQ dans le panel du bas

        If TAB_Map_Area_FreeShape_SelectionEnCours Then     'gfestion du freeshape
            '//////////////////////////ps TESTER SI LA SOURIS EST DANS UN DES DOTS DE VERTEURS DU FREESHAPE >> DESTRUCTION DE CE DOT SI NECESSAIRE/////////////////////////////////////////////
            For Each IndexedPointF In TAB_Map_Area_FreeShape_Vertices
                ' Hit test on a square of half-width TAB_Map_Area_Free_DotRadius in map pixels,
                ' with strict bounds: with a vertex at (20,20) and a radius of 3, pixels 18 to 22
                ' hit and 17 or 23 miss.
                If (PixPointed.X > (IndexedPointF.X - TAB_Map_Area_Free_DotRadius)) And (PixPointed.X < (IndexedPointF.X + TAB_Map_Area_Free_DotRadius)) _
                    And (PixPointed.Y > (IndexedPointF.Y - TAB_Map_Area_Free_DotRadius)) And (PixPointed.Y < (IndexedPointF.Y + TAB_Map_Area_Free_DotRadius)) Then
                    ' The vertex is removed from the list being enumerated, so the loop must be
                    ' left right after the redraw; going on with the For Each over the changed
                    ' list would throw.
                    TAB_Map_Area_FreeShape_Vertices.Remove(IndexedPointF)
                    ' Redraws the outline from the shortened vertex list on top of the current
                    ' picture.
                    TAB_Map___AnalyzedArea___Trace_la_Region_Freeshape()
                    Exit Sub
                End If
            Next
        End If
    End Sub

    Private Sub PB_TAB_Map_MouseLeave(sender As Object, e As EventArgs) Handles PB_TAB_Map.MouseLeave
        If EventsOn = False Then Exit Sub

        ' Clears the value and position read-outs once the pointer is off the map.
        Lbl_TAB_Map_CurrentValue.Text = "-"
        Lbl_TAB_Map_CurrentPosit.Text = "-"

        ' Ends any vertex drag when the pointer leaves, so returning to the map with the button up
        ' does not keep moving a vertex.
        TAB_Map_Area_Free_IsMoving = False          'bdeplacement des sommets du freeshape, la souris n'est plus pointee sur un des sommets
        TAB_Map_Area_Free_IsMoving_Index = -1       'donc on reinitialise les indicateurs qui servent au deplacements des sommets

    End Sub

    Private Sub PB_TAB_Map_MouseUp(sender As Object, e As MouseEventArgs) Handles PB_TAB_Map.MouseUp
        If EventsOn = False Then Exit Sub

        ' Releasing the button always ends a vertex drag, whichever mode is active.
        TAB_Map_Area_Free_IsMoving = False          'bdeplacement des sommets du freeshape, la souris n'est plus pointee sur un des sommets
        TAB_Map_Area_Free_IsMoving_Index = -1       'donc on reinitialise les indicateurs qui servent au deplacements des sommets

        ' Repaints the map, which wipes overlays drawn through CreateGraphics and lets them be
        ' drawn again.
        TAB_Map___Update_GUI___PB_Map(False)
    End Sub
    Private Sub PB_TAB_Map_MouseDown(sender As Object, e As MouseEventArgs) Handles PB_TAB_Map.MouseDown
        If EventsOn = False Then Exit Sub

        ' Same pixel conversion as the double-click handler, but without clamping, so Xpix and
        ' Ypix may fall outside the map when the image does not fill the control.
        Dim Xvrai As Single = e.X / PB_TAB_Map_Ratio
        Dim Yvrai As Single = e.Y / PB_TAB_Map_Ratio

        Dim Xpix As Integer = Int(Xvrai)
        Dim Ypix As Integer = Int(Yvrai)

        Dim Xmicrom As Single = Xvrai * Map_StepX                                           'position x en micron du curseur
        Dim Ymicrom As Single = Yvrai * Map_StepY                                           'position y en micron du curseur

        ' In grain-list mode each click toggles the grain under the pixel: a first click adds its
        ' ID, a second click on the same grain removes it.
        If TAB_Map_Area_GrainList_SelectionEnCours Then                                                     'on est en train de selectionner ou deselctionner des grains
            Dim grainID As Integer = Pix_GrainID(Xpix, Ypix)                                         'sur le pixel est associee a un grain specifique
            If TAB_Map_Area_GrainList.Contains(grainID) Then                                            'si le grain est dans la liste
                TAB_Map_Area_GrainList.Remove(grainID)                                                  'on le retire
            Else                                                                                        'si le grains n'est pas dans la liste
                TAB_Map_Area_GrainList.Add(grainID)                                                     'on l'ajoute
            End If
            ' Updates the grain-list panel after every toggle.
            TAB_Map___Update_GUI___Panel_Area_GrainList(True)
        End If

        If TAB_Map_Area_FreeShape_SelectionEnCours Then     'gfestion du freeshape
            Dim PixPointed As Point
            PixPointed.X = Xpix
            PixPointed.Y = Ypix
            '//////////////////////////ps TESTER SI LA SOURIS EST DANS UN DES DOTS DE VERTEURS DU FREESHAPE ////////////////////////////////////////////////////
            'cas ou la souris n'est pas encore click gauche
            'si elle pointe dur un des sommets on lui dit comment il peut etre bdeplace
            If TAB_Map_Area_Free_IsMoving = False Then
                For index As Integer = 0 To TAB_Map_Area_FreeShape_Vertices.Count - 1
                    If (PixPointed.X > (TAB_Map_Area_FreeShape_Vertices(index).X - TAB_Map_Area_Free_DotRadius)) And (PixPointed.X < (TAB_Map_Area_FreeShape_Vertices(index).X + TAB_Map_Area_Free_DotRadius)) _
                        And (PixPointed.Y > (TAB_Map_Area_FreeShape_Vertices(index).Y - TAB_Map_Area_Free_DotRadius)) And (PixPointed.Y < (TAB_Map_Area_FreeShape_Vertices(index).Y + TAB_Map_Area_Free_DotRadius)) Then
                        TAB_Map_Area_Free_IsMoving = True
                        TAB_Map_Area_Free_IsMoving_Index = index
                        ' Picking up a vertex also snaps it to the clicked pixel, so it moves by
                        ' up to the dot radius even before any drag.
                        TAB_Map_Area_FreeShape_Vertices(TAB_Map_Area_Free_IsMoving_Index) = PixPointed
                        Exit For
                    End If
                Next index
                'si elle ne pointe pas sur un sommet : on ajoute un nouveau sommet
                If TAB_Map_Area_Free_IsMoving = False Then
                    TAB_Map___AnalyzedArea___Ajoute_le_Sommet_au_Freeshape(PixPointed)
                End If
            Else
                ' A second click while dragging drops the vertex where it is and clears the index
                ' to -1.
                TAB_Map_Area_Free_IsMoving = False : TAB_Map_Area_Free_IsMoving_Index = -1
            End If
        End If

        ' Reference picking happens only when the refs panel is enabled and neither selection mode
        ' is on, so a click used for grains or the free shape never moves a reference.
        If (Panel_TAB_Map_Refs.Enabled = True) Then
            If ((TAB_Map_Area_GrainList_SelectionEnCours = False) And (TAB_Map_Area_FreeShape_SelectionEnCours = False)) Then
                Select Case TAB_Map_Refs_Method
                    Case "CUST"
                        ' CUST and UNIQ each store the clicked pixel as their reference and flip
                        ' TAB_Map_Refs_ShowKiku_MouseMoveOn, so successive clicks turn that flag
                        ' on and off in turn.
                        TAB_Map_Refs_Cust_RefX = Xpix
                        TAB_Map_Refs_Cust_RefY = Ypix
                        If (TAB_Map_Refs_ShowKiku_MouseMoveOn = True) Then
                            TAB_Map_Refs_ShowKiku_MouseMoveOn = False
                        Else
                            TAB_Map_Refs_ShowKiku_MouseMoveOn = True
                        End If
                        TAB_Map___Update_GUI___Panel_Refs_Cust_Opt()
                    Case "UNIQ"
                        TAB_Map_Refs_Uniq_X = Xpix
                        TAB_Map_Refs_Uniq_Y = Ypix
                        If (TAB_Map_Refs_ShowKiku_MouseMoveOn = True) Then
                            TAB_Map_Refs_ShowKiku_MouseMoveOn = False
                        Else
                            TAB_Map_Refs_ShowKiku_MouseMoveOn = True
                        End If
                        TAB_Map___Update_GUI___Panel_Refs_Uniq_Opt()
                End Select
            End If
        End If
    End Sub

#Region "TAB_MAP HEADER"

    Private Sub CB_TAB_Map_PlotRef_CheckedChanged(sender As Object, e As EventArgs) Handles CB_TAB_Map_PlotRef.CheckedChanged
        If EventsOn = False Then Exit Sub

        ' Mirrors the checkbox into TAB_Map_PlotRef, then refreshes the header and repaints the
        ' map so the change shows at once.
        If (CB_TAB_Map_PlotRef.Checked = True) Then TAB_Map_PlotRef = True Else TAB_Map_PlotRef = False
        TAB_Map___Update_GUI___Header()
        TAB_Map___Update_GUI___PB_Map(False)
    End Sub

    Private Sub Btn_TAB_Map_PlotDefRef_ColorCust_Click(sender As Object, e As EventArgs) Handles Btn_TAB_Map_PlotRef_ColorCust.Click
        If EventsOn = False Then Exit Sub

        ' The colour changes only when the dialog returns OK; cancelling leaves both the colour
        ' and the button unchanged.
        If ColorDialog_HR_EBSD.ShowDialog() = DialogResult.OK Then
            TAB_Map_PlotRef_ColorCust = ColorDialog_HR_EBSD.Color
            ' The button's background doubles as a swatch of the chosen custom colour.
            Btn_TAB_Map_PlotRef_ColorCust.BackColor = TAB_Map_PlotRef_ColorCust
            TAB_Map___Update_GUI___Header()
            TAB_Map___Update_GUI___PB_Map(False)
        End If
    End Sub

    Private Sub RB_TAB_Map_PlotRef_Auto_Click(sender As Object, e As EventArgs) Handles RB_TAB_Map_PlotRef_Auto.Click
        If EventsOn = False Then Exit Sub
        ' Click also fires on a button that is already checked, so the Checked test keeps the mode
        ' in step with the button state.
        If (RB_TAB_Map_PlotRef_Auto.Checked = True) Then TAB_Map_PlotRef_ColorMode = "AUTO"

        TAB_Map___Update_GUI___Header()
        TAB_Map___Update_GUI___PB_Map(False)
    End Sub

    Private Sub RB_TAB_Map_PlotRef_Cust_Click(sender As Object, e As EventArgs) Handles RB_TAB_Map_PlotRef_Cust.Click
        If EventsOn = False Then Exit Sub
        If (RB_TAB_Map_PlotRef_Cust.Checked = True) Then TAB_Map_PlotRef_ColorMode = "CUST"

        TAB_Map___Update_GUI___Header()
        TAB_Map___Update_GUI___PB_Map(False)
    End Sub

#End Region

    Private Sub CB_TAB_Map_PlotArea_CheckedChanged(sender As Object, e As EventArgs) Handles CB_TAB_Map_PlotArea.CheckedChanged
        If EventsOn = False Then Exit Sub

        ' Same pattern as the reference checkbox: store the flag, refresh the header, repaint the
        ' map.
        If (CB_TAB_Map_PlotArea.Checked = True) Then TAB_Map_PlotArea = True Else TAB_Map_PlotArea = False
        TAB_Map___Update_GUI___Header()
        TAB_Map___Update_GUI___PB_Map(False)
    End Sub

    Private Sub TAB_Map_ListView_ItemSelectionChanged(sender As Object, e As ListViewItemSelectionChangedEventArgs) Handles TAB_Map_ListView.ItemSelectionChanged
        If EventsOn = False Then Exit Sub

        ' Selecting a new item also raises this event for the item losing its selection; those
        ' events are ignored so the map loads once.
        If e.IsSelected = False Then Exit Sub

        Dim imap As Integer = e.ItemIndex
        ' e.ItemIndex can index listmap directly because TAB_Map___Create_ListView adds items in
        ' listmap order after sorting it.
        CurrentMap = listmap(imap)                      'on lit le contenu de la structure de la map selectionnee
        ' The map viewport is emptied before the new map's reference parameters are set and the
        ' map is repainted.
        Viewport___Initialize_GV_and_Model3DGroup___Map_Ensemble() 'on vide les houpes et le model 3D afin bdacueit le prochain map
        TAB_Map___PlotRefs___Set_Parameters(False, False, True)
        TAB_Map___Update_GUI___PB_Map(True)
    End Sub

    Public Sub TAB_Map___Create_ListView()
        Dim imagelist As New ImageList
        Dim thumbX, thumbY As Integer

        EBSD_Interface.Cursor = Cursors.Default
        TAB_Map_ListView.Clear()
        TAB_Map_ListView.View = View.LargeIcon

        ' Thumbnail size keeps the map's aspect ratio, and the longer side is N/(N/128+1) =
        ' 128N/(N+128), which stays below 128 for any N; a 512x256 map gives 102.4, stored as 102,
        ' and then 256*102/512 = 51.
        If Map_NbpixX >= Map_NbpixY Then
            thumbX = Map_NbpixX / ((Map_NbpixX / 128.0F) + 1.0F)
            thumbY = (CSng(Map_NbpixY) * thumbX) / Map_NbpixX
        Else
            thumbY = Map_NbpixY / ((Map_NbpixY / 128.0F) + 1.0F)
            thumbX = (CSng(Map_NbpixX) * thumbY) / Map_NbpixY
        End If

        ' Keeps each thumbnail side at least one pixel, which ImageList requires.
        thumbX = Math.Max(thumbX, 1)
        thumbY = Math.Max(thumbY, 1)

        imagelist.ImageSize = New Size(thumbX, thumbY)

        ' The ListView items and thumbnails below are built in the order after this sort.
        listmap = listmap.OrderBy(Function(x) x.nommap).ToList()        '' On trie ListMap par ordre alphabetique

        ' The item array is sized to hold exactly one entry per map.
        ReDim item(listmap.Count - 1)

        For i As Integer = 0 To listmap.Count - 1
            Dim img As Image = listmap.Item(i).limage
            ' The image is added at the same position as its map, so image index i belongs to item
            ' i.
            imagelist.Images.Add(img)
            item(i) = TAB_Map_ListView.Items.Add(listmap.Item(i).nommap, i)
            item(i).ForeColor = Color.DodgerBlue
        Next

        ' The image list is attached only after it is fully filled.
        TAB_Map_ListView.LargeImageList = imagelist

    End Sub

#Region "TAB_MAP AREA"

    Private Sub TAB_Map___AnalyzedArea___Plot()
        ' Chooses the overlay from the area method: ALL_ draws nothing, LIST and CRIT hatch their
        ' grain lists, RECT and FREE draw their regions.
        Select Case TAB_Map_Area_Method
            Case "ALL_"
            Case "LIST" : TAB_Map___AnalyzedArea___Hachure_les_Grains_de_la_Liste(TAB_Map_Area_GrainList)
            Case "CRIT" : TAB_Map___AnalyzedArea___Hachure_les_Grains_de_la_Liste(TAB_Map_Area_Crit_GrainList)
            Case "RECT" : TAB_Map___AnalyzedArea___Trace_la_Region_Rectangulaire()
            Case "FREE" : TAB_Map___AnalyzedArea___Trace_la_Region_Freeshape()
        End Select
    End Sub

    ''' <summary>
    ''' Grain IDs run from 1 to Map_NbGrain while Grain_PolygonList is zero-based, hence the -1 on
    ''' every lookup; polygon coordinates are in map pixels and are scaled by the display ratio.
    ''' </summary>
    Private Sub TAB_Map___AnalyzedArea___Hachure_les_Grains_de_la_Liste(ByRef la_liste As List(Of Integer), Optional only_this_grainID As Integer = -1)
        Dim g As Drawing.Graphics = PB_TAB_Map.CreateGraphics

        Dim CouleurA, CouleurB As Color
        Dim HatchBrush As Drawing.Drawing2D.HatchBrush
        Dim skyBlue As Color = Color.Transparent
        Dim NewPoiintArray() As Point

        ' Passing Nothing as the list hatches only only_this_grainID, with upward diagonals that
        ' set it apart from the downward hatching of list grains.
        If la_liste Is Nothing Then
            CouleurA = TAB_Map_PlotRef_Custom_Color(only_this_grainID)
            ' Alpha 160 out of 255 keeps the map partly visible through the hatch lines, and the
            ' transparent second colour leaves the gaps between lines unpainted.
            CouleurB = Color.FromArgb(160, CouleurA.R, CouleurA.G, CouleurA.B)
            HatchBrush = New Drawing.Drawing2D.HatchBrush(Drawing.Drawing2D.HatchStyle.WideUpwardDiagonal, CouleurB, skyBlue)
            ReDim NewPoiintArray(Grain_PolygonList(only_this_grainID - 1).Count - 1)
            For i As Integer = 0 To Grain_PolygonList(only_this_grainID - 1).Count - 1
                NewPoiintArray(i).X = Grain_PolygonList(only_this_grainID - 1)(i).X * PB_TAB_Map_Ratio
                NewPoiintArray(i).Y = Grain_PolygonList(only_this_grainID - 1)(i).Y * PB_TAB_Map_Ratio
            Next
            g.FillPolygon(HatchBrush, NewPoiintArray)
            HatchBrush.Dispose()
            g.Dispose()
            Exit Sub
        End If

        ' Each grain's brush is built from its own colour, so hatched grains keep their individual
        ' hues.
        For iGrain As Integer = 1 To Map_NbGrain
            CouleurA = TAB_Map_PlotRef_Custom_Color(iGrain)
            CouleurB = Color.FromArgb(160, CouleurA.R, CouleurA.G, CouleurA.B)
            HatchBrush = New Drawing.Drawing2D.HatchBrush(Drawing.Drawing2D.HatchStyle.WideDownwardDiagonal, CouleurB, skyBlue)
            If la_liste.Contains(iGrain) = True Then
                ReDim NewPoiintArray(Grain_PolygonList(iGrain - 1).Count - 1)
                For i As Integer = 0 To Grain_PolygonList(iGrain - 1).Count - 1
                    NewPoiintArray(i).X = Grain_PolygonList(iGrain - 1)(i).X * PB_TAB_Map_Ratio
                    NewPoiintArray(i).Y = Grain_PolygonList(iGrain - 1)(i).Y * PB_TAB_Map_Ratio
                Next
                g.FillPolygon(HatchBrush, NewPoiintArray)
            End If
            ' The brush is disposed on every pass, including for grains not in the list.
            HatchBrush.Dispose()

        Next iGrain
        g.Dispose()
    End Sub

    Private Sub TAB_Map___AnalyzedArea___Trace_la_Region_Rectangulaire()
        Dim g As Drawing.Graphics
        g = PB_TAB_Map.CreateGraphics
        Dim X1, X2, Y1, Y2 As Integer

        ' The stored bounds are inclusive pixel indices, so X2 and Y2 take +1 to reach the far
        ' edge of the last pixel: with X1 = 10, X2 = 19 and a ratio of 2 the lines fall at 20 and
        ' 40, spanning all ten pixels.
        X1 = TAB_Map_Area_Rect_X1 * PB_TAB_Map_Ratio
        X2 = (TAB_Map_Area_Rect_X2 + 1) * PB_TAB_Map_Ratio
        Y1 = TAB_Map_Area_Rect_Y1 * PB_TAB_Map_Ratio
        Y2 = (TAB_Map_Area_Rect_Y2 + 1) * PB_TAB_Map_Ratio

        ' Each side gets its own colour: left orange-red, right blue, top yellow-green, bottom
        ' yellow.
        Using p1 As New Drawing.Pen(Drawing.Brushes.OrangeRed, 3)
            g.DrawLine(p1, New Point(X1, Y1), New Point(X1, Y2))
        End Using
        Using p2 As New Drawing.Pen(Drawing.Brushes.DodgerBlue, 3)
            g.DrawLine(p2, New Point(X2, Y1), New Point(X2, Y2))
        End Using
        Using p3 As New Drawing.Pen(Drawing.Brushes.YellowGreen, 3)
            g.DrawLine(p3, New Point(X1, Y1), New Point(X2, Y1))
        End Using
        Using p4 As New Drawing.Pen(Drawing.Brushes.Yellow, 3)
            g.DrawLine(p4, New Point(X1, Y2), New Point(X2, Y2))
        End Using
        ' A dark fill at alpha 64 shades the inside while the map stays readable.
        Using b As New Drawing.SolidBrush(Color.FromArgb(64, 38, 46, 54))
            g.FillRectangle(b, New Rectangle(X1, Y1, X2 - X1 + 1, Y2 - Y1 + 1))
        End Using
        g.Dispose()
    End Sub

    Private Sub TAB_Map___AnalyzedArea___Trace_la_Region_Freeshape(Optional index_green As Integer = -1, Optional plot_dot_only As Boolean = False)
        Dim g As Drawing.Graphics
        g = PB_TAB_Map.CreateGraphics

        ' The dot radius is held in map pixels and is scaled here, so the dots grow and shrink
        ' with the display like the hit test in the mouse handlers.
        Dim radius As Single = TAB_Map_Area_Free_DotRadius * PB_TAB_Map_Ratio ' radius = rayont du dot
        Dim diameter As Single = 2 * radius                                        ' diameter = diametre du dot

        Dim NbPts As Integer = TAB_Map_Area_FreeShape_Vertices.Count
        If NbPts > 0 Then

            Dim NewPoiintArray(NbPts - 1) As Point
            For i As Integer = 0 To NbPts - 1
                ' Adding 0.5 puts each vertex at the centre of its pixel; vertex (10,4) at a ratio
                ' of 3 gives 31.5 and 13.5, which the integer Point rounds to 32 and 14.
                NewPoiintArray(i).X = (TAB_Map_Area_FreeShape_Vertices(i).X + 0.5) * PB_TAB_Map_Ratio
                NewPoiintArray(i).Y = (TAB_Map_Area_FreeShape_Vertices(i).Y + 0.5) * PB_TAB_Map_Ratio
            Next
            ' The outline and its translucent fill need at least two vertices and are skipped when
            ' only the dots are wanted.
            If (plot_dot_only = False) And (NbPts >= 2) Then
                Using p As New Drawing.Pen(Drawing.Brushes.DodgerBlue, 2)
                    g.DrawPolygon(p, NewPoiintArray)
                End Using
                Using b As New Drawing.SolidBrush(Color.FromArgb(96, Color.DodgerBlue))
                    g.FillPolygon(b, NewPoiintArray)
                End Using
            End If


            ' Dots are drawn after the fill so they sit on top of it.
            For i As Integer = 0 To NbPts - 1
                g.FillPie(Drawing.Brushes.DodgerBlue, NewPoiintArray(i).X - radius, NewPoiintArray(i).Y - radius, diameter, diameter, 0, 360)
            Next
            ' index_green must be a valid vertex index; that dot is painted again in a second
            ' colour to show the vertex being moved.
            If (index_green >= 0) Then
                g.FillPie(Drawing.Brushes.GreenYellow, NewPoiintArray(index_green).X - radius, NewPoiintArray(index_green).Y - radius, diameter, diameter, 0, 360)             '///va vert car il est celui qui est en cours de selectio pr etre change de place (drag & drop)
            End If

        End If
        g.Dispose()
    End Sub

    Private Sub TAB_Map___AnalyzedArea___Ajoute_le_Sommet_au_Freeshape(le_pt As Point)

        Dim NbPts As Integer = TAB_Map_Area_FreeShape_Vertices.Count

        ' With fewer than three vertices every order gives the same shape, so the new point is
        ' simply appended.
        If (NbPts < 3) Then                        '///si inf a 3 points alors pas besoin de cherche l'index a definir.
            TAB_Map_Area_FreeShape_Vertices.Add(le_pt)
        Else
            Dim PtA, PtB, PtC As Point
            Dim NormA, NormB, NormC As Single
            Dim angleb As Object
            Dim max_angle As Single = Single.MinValue
            Dim total_angle As Single
            Dim Index_to_insert As Integer

            ' For each edge from vertex index to the next vertex (the last wraps to vertex 0), the
            ' score is the cosine of the angle at each end between the edge and the direction to
            ' the new point; the score reaches 2 when the point lies on the segment.
            For index As Integer = 0 To NbPts - 1
                'pour chaque cote du polygone (sommet index -> sommet suivant), somme des cosinus des angles formes avec le nouveau point
                Dim pt1 As Integer
                ' pt1 is the vertex after index, wrapping to 0 for the closing edge.
                If index < NbPts - 1 Then pt1 = (index + 1) Else pt1 = 0                            'par pure facitilte index suivant ou : index d edebut

                PtA.X = (TAB_Map_Area_FreeShape_Vertices(pt1).X - TAB_Map_Area_FreeShape_Vertices(index).X)
                PtA.Y = (TAB_Map_Area_FreeShape_Vertices(pt1).Y - TAB_Map_Area_FreeShape_Vertices(index).Y)
                NormA = Math.Sqrt((PtA.X ^ 2 + PtA.Y ^ 2))
                PtB.X = (le_pt.X - TAB_Map_Area_FreeShape_Vertices(index).X)
                PtB.Y = (le_pt.Y - TAB_Map_Area_FreeShape_Vertices(index).Y)
                NormB = Math.Sqrt((PtB.X ^ 2 + PtB.Y ^ 2))
                PtC.X = (le_pt.X - TAB_Map_Area_FreeShape_Vertices(pt1).X)
                PtC.Y = (le_pt.Y - TAB_Map_Area_FreeShape_Vertices(pt1).Y)
                NormC = Math.Sqrt((PtC.X ^ 2 + PtC.Y ^ 2))

                ' anglea is the cosine at the start vertex; angleb uses the reversed edge, -PtA,
                ' to get the cosine at the end vertex.
                Dim anglea As Object = (PtA.X * PtB.X + PtA.Y * PtB.Y) / (NormA * NormB)
                angleb = (PtC.X * -PtA.X + PtC.Y * -PtA.Y) / (NormC * NormA)

                ' Example with the square (0,0),(10,0),(10,10),(0,10) and a new point (5,-2): edge
                ' 0 to 1 scores 0.928 + 0.928 = 1.857, higher than any other edge, so the point is
                ' inserted at index 1.
                total_angle = CSng(anglea + angleb)
                If (max_angle < total_angle) Then
                    max_angle = total_angle
                    ' Inserting at pt1 places the new point between index and pt1; for the closing
                    ' edge that is position 0, which on a closed polygon is also between the last
                    ' and first vertex.
                    Index_to_insert = pt1
                End If
            Next
            ' Insert the new point.
            TAB_Map_Area_FreeShape_Vertices.Insert(Index_to_insert, le_pt)

        End If

    End Sub

    Private Sub TAB_Map___AnalyzedArea___Liste_des_Grains_CRITERION()

        ' The list is cleared first, so an unknown criterion leaves it empty.
        TAB_Map_Area_Crit_GrainList.Clear()

        Select Case TAB_Map_Area_Crit
            ' SMALLER and BIGGER_ both include grains exactly at the threshold; Grain_Size is
            ' indexed by grain ID from 1.
            Case "SMALLER" : For iGrain As Integer = 1 To Map_NbGrain
                    If Grain_Size(iGrain) <= TAB_Map_Area_Crit_Thr Then TAB_Map_Area_Crit_GrainList.Add(iGrain)
                Next
            Case "BIGGER_" : For iGrain As Integer = 1 To Map_NbGrain
                    If Grain_Size(iGrain) >= TAB_Map_Area_Crit_Thr Then TAB_Map_Area_Crit_GrainList.Add(iGrain)
                Next
            ' BETWEEN includes both TAB_Map_Area_Crit_Min and TAB_Map_Area_Crit_Max.
            Case "BETWEEN" : For iGrain As Integer = 1 To Map_NbGrain
                    If (Grain_Size(iGrain) >= TAB_Map_Area_Crit_Min And Grain_Size(iGrain) <= TAB_Map_Area_Crit_Max) Then TAB_Map_Area_Crit_GrainList.Add(iGrain)
                Next
        End Select
    End Sub

    Private Function TAB_Map___AnalyzedArea___Liste_des_Points_du_Freeshape() As List(Of Point)
        Dim FreeShapeGrainsList As New List(Of Point)

        Dim bound_left, bound_right, bound_top, bound_bot As Integer

        ' The bounds start at the opposite extremes so the first vertex sets all four; with no
        ' vertices they stay reversed and, for a map larger than one pixel, the loops below run
        ' zero times, giving an empty list.
        bound_left = Map_NbpixX - 1
        bound_right = 0
        bound_top = Map_NbpixY - 1
        bound_bot = 0

        Dim NbPts As Integer = TAB_Map_Area_FreeShape_Vertices.Count

        ' With no vertices this declares an empty array, since the upper bound is -1.
        Dim pts(NbPts - 1) As PointF

        For i As Integer = 0 To NbPts - 1
            pts(i) = TAB_Map_Area_FreeShape_Vertices(i)

            ' Storing the PointF coordinates in integer bounds rounds them to the nearest pixel
            ' index.
            If (pts(i).X <= bound_left) Then bound_left = (pts(i).X)
            If (pts(i).Y <= bound_top) Then bound_top = (pts(i).Y)

            If (pts(i).X >= bound_right) Then bound_right = (pts(i).X)
            If (pts(i).Y >= bound_bot) Then bound_bot = (pts(i).Y)
        Next

        Dim PixPointed As Point
        ' Only pixels inside the vertices' bounding box are tested, with both ends inclusive.
        For x As Integer = bound_left To bound_right
            For y As Integer = bound_top To bound_bot
                PixPointed.X = x
                PixPointed.Y = y
                ' A pixel is kept when intpoly returns zero or more.
                If (intpoly(NbPts, PixPointed, pts) >= 0) Then    'intpoly reagarde si le pttest est dans ou hors le polygon
                    FreeShapeGrainsList.Add(PixPointed)         'si le pt est dans le polygon, alros on lajoute a la liste du findshapegrains, 
                End If
            Next
        Next

        Return FreeShapeGrainsList
    End Function

    ''' <summary>
    ''' The reference, disposition and colour arrays are indexed by grain ID from 1 to Map_NbGrain,
    ''' so each needs Map_NbGrain + 1 entries; the Graphics belongs to the caller and is not
    ''' disposed here.
    ''' </summary>
    Private Sub TAB_Map___PlotRefs___Grains(ByRef g As Drawing.Graphics, les_references() As Point, les_dispositions() As String, les_couleurs() As Color)

        Dim xR, yR As Single

        For i As Integer = 1 To Map_NbGrain
            ' The 0.5 offset centres the cross and label on the reference pixel.
            xR = les_references(i).X + 0.5
            yR = les_references(i).Y + 0.5

            ' The shared text and cross style structures are overwritten on every pass, so after
            ' the loop they hold the last grain's settings.
            TAB_Map_PlotRef_Text.disposition = les_dispositions(i)
            TAB_Map_PlotRef_Text.font = TAB_Map_PlotRef_Text_Font(i)

            Select Case TAB_Map_PlotRef_ColorMode
                ' AUTO takes each grain's own colour; CUST uses the single custom colour for every
                ' grain, and any other mode leaves the previous colours in place.
                Case "AUTO" : TAB_Map_PlotRef_Cross.color = les_couleurs(i) : TAB_Map_PlotRef_Text.color = les_couleurs(i)
                Case "CUST" : TAB_Map_PlotRef_Cross.color = TAB_Map_PlotRef_ColorCust : TAB_Map_PlotRef_Text.color = TAB_Map_PlotRef_ColorCust
            End Select

            Graphics___draw_Cross(g, PB_TAB_Map_Ratio, xR, yR, TAB_Map_PlotRef_Cross)
            ' The label is the grain number.
            Graphics___draw_Text(g, PB_TAB_Map_Ratio, i.ToString, xR, yR, TAB_Map_PlotRef_Text)
        Next
    End Sub

    Private Sub TAB_Map___PlotRefs___CUST_or_UNIQ()
        Dim g As Drawing.Graphics
        g = PB_TAB_Map.CreateGraphics

        ' Draws the single reference cross of the CUST or UNIQ method in its own colour at the
        ' centre of the stored pixel; any other method draws nothing.
        Select Case TAB_Map_Refs_Method
            Case "CUST"
                PB_TAB_Map_Refs_Cross.color = TAB_Map_Refs_Cust_Color
                Graphics___draw_Cross(g, PB_TAB_Map_Ratio, TAB_Map_Refs_Cust_RefX + 0.5, TAB_Map_Refs_Cust_RefY + 0.5, PB_TAB_Map_Refs_Cross)
            Case "UNIQ"
                PB_TAB_Map_Refs_Cross.color = TAB_Map_Refs_Uniq_Color
                Graphics___draw_Cross(g, PB_TAB_Map_Ratio, TAB_Map_Refs_Uniq_X + 0.5, TAB_Map_Refs_Uniq_Y + 0.5, PB_TAB_Map_Refs_Cross)
        End Select
        g.Dispose()
    End Sub

#End Region

End Class
