' Splits an EBSD map into up to three pixel subsets by value ranges, and manages a hand-picked
' grain selection drawn over PictureBox1. seeparti reads the min/max labels and the chosen map for
' subset 1 to 3, builds one range or two complementary ranges, and calls drawinfopixel2D. That
' call sets the parti1/parti2/parti3 flags and blacks out out-of-range pixels on a transparent
' overlay, and stat_before_parti then summarizes the flagged pixels. Grain picks collect in
' pickedgrlist (add) or pickedgrlist_rem (remove) through the click handlers and
' Draw_Selected_Grains, and Draw_Grains_In_List redraws each change. Progress bar calls
' debut_PGB/active_PGB/fin_PGB bracket the long pixel and grain loops.
Partial Public Class EBSD_Interface
    Inherits System.Windows.Forms.Form


#Region "parti (subset) fct ojusqu'a L'INTERFACE"

    ''' <summary>
    ''' Gathers the currentmap value and the phase of every pixel flagged 1 in tabparti, then shows
    ''' their statistics in a modal dialog. tabparti must be at least NbpixX by NbpixY and indexed
    ''' (x, y), like the parti arrays filled by drawinfopixel2D.
    ''' </summary>
    Private Sub stat_before_parti(tabparti As Integer(,))
        Dim listedeval As New List(Of Single)
        Dim listedephase As New List(Of Integer)

        Dim messagestats As String

        For i = 0 To lo_EBSD.NbpixX - 1 Step 1
            For j = 0 To lo_EBSD.NbpixY - 1 Step 1
                ' Only flag value 1 counts; any other value leaves the pixel out.
                If tabparti(i, j) = 1 Then
                    listedeval.Add(currentmap.lesdonneesdelamap(i, j))
                    listedephase.Add(lo_EBSD.Phase(i, j))

                End If

            Next
        Next
        Dim stat As moy_ecartype
        ' The value and phase lists stay paired by position, because both are appended in the same
        ' step.
        stat = average2D_nonindex_from_listval(listedeval, listedephase)

        messagestats = "The stastics corresponding to your subeset are the following:" + vbCrLf + vbCrLf + _
                        "Average: " + Single_to_string(stat.moy, currentmap) + "   St. Dev.: " + Single_to_string(stat.ecartype, currentmap) + vbCrLf + _
                        "Min: " + Single_to_string(stat.lemin, currentmap) + "   Max: " + Single_to_string(stat.lemax, currentmap) + vbCrLf + _
                        "Median: " + Single_to_string(stat.mediane, currentmap) + "   Mode: " + Single_to_string(stat.mode, currentmap) + vbCrLf + _
                        "Skewness: " + Single_to_string(stat.skewness, currentmap) + "   Kurtosis: " + Single_to_string(stat.kurtosis, currentmap)

        Dim lerep As DialogResult

        Dim lab_message As String = messagestats
        Dim yesno As Boolean = False
        Dim ontop As Boolean = False

        ' Custom dialog with yesno False; the Yes and No branches below do nothing, so the result
        ' has no effect.
        Dim MsgBox As New MessageBox(lab_message, yesno, ontop, "info")
        lerep = MsgBox.ShowDialog()

        If lerep = Windows.Forms.DialogResult.Yes Then

        End If
        If lerep = Windows.Forms.DialogResult.No Then

        End If

        ' Closes the progress bar; this method never opens one itself.
        fin_PGB()

    End Sub
    ''' <summary>
    ''' Builds the range set for subset lenum (1 to 3) and paints it on a fresh overlay. Returns
    ''' False when the map picked in that subset's combo box has no data, and True once drawn. With
    ''' lenot set, the subset is everything outside the label range.
    ''' </summary>
    Private Function seeparti(lenum As Integer, lenot As Boolean, toshow As Boolean) As Boolean
        Dim lemax As Single
        Dim lemin As Single
        Dim nomdecb As ComboBox
        Select Case lenum
            Case 1
                ' The label text is converted implicitly to Single, so a non-numeric label throws
                ' here.
                lemax = lbl_Parti_rangmax_1.Text
                lemin = lbl_Parti_rangmin_1.Text
                nomdecb = CB_Parti_1
            Case 2
                lemax = lbl_Parti_rangmax_2.Text
                lemin = lbl_Parti_rangmin_2.Text
                nomdecb = CB_Parti_2

            Case 3
                lemax = lbl_Parti_rangmax_3.Text
                lemin = lbl_Parti_rangmin_3.Text
                nomdecb = CB_Parti_3

        End Select


        Dim lesrangs As PointF()
        If lenot Then
            ' Inverted selection uses two ranges: one from a very low bound up to lemin, and one
            ' from lemax to a very high bound. Both ends are inclusive, so with lemin 2 and lemax
            ' 5 a value of exactly 2 or 5 lies in both the plain range [2,5] and the inverted one.
            ReDim lesrangs(1)
            lesrangs(0) = New PointF(-10000000000000, lemin)
            lesrangs(1) = New PointF(lemax, 1000000000000000)
        Else
            ReDim lesrangs(0)
            lesrangs(0) = New PointF(lemin, lemax)
        End If

        Dim themap As New MAP
        ' Matches map names against the combo selection; if several maps share the name, the last
        ' one wins.
        For Each lamap In listmap
            If lamap.nommap = nomdecb.SelectedItem Then
                themap = lamap
            End If
        Next

        If Not themap.lesdonneesdelamap Is Nothing Then
            ' Transparent ARGB bitmap the size of the background image. It is set as
            ' PictureBox1.Image, so the mask sits above the map without altering it.
            Dim Image1 As Image = New Bitmap(PictureBox1.BackgroundImage.Width, PictureBox1.BackgroundImage.Height, Imaging.PixelFormat.Format32bppArgb)
            Dim ginfograin = Graphics.FromImage(Image1)
            ' drawinfopixel2D disposes ginfograin itself, so it must not be used after this call.
            drawinfopixel2D(lesrangs, themap.lesdonneesdelamap, toshow, lenum, ginfograin, 0, 0, layer_scale)
            PictureBox1.Image = Image1
        Else
            Return False

        End If


        Return True

    End Function
    ''' <summary>
    ''' For each grain 1 to nbgrain, adds it to pickedgrlist when lesdata(i) falls inside any range,
    ''' bounds inclusive. lesdata is indexed by grain number, so it must be longer than nbgrain.
    ''' Existing picks are kept; the list only grows here.
    ''' </summary>
    Private Sub Draw_Selected_Grains(lesrangs As Array, lesdata As Array, toshow As Boolean, lenum As Integer)
        'lesrangs which can hold many min and max corresponding to multiple subsets
        'lesdata such as chck has to be the index=>grain#, data = le test 

        debut_PGB("Making subset", 0, 0)
        PictureBox1.Refresh()
        Panel43.Refresh()
        Dim Step_X As Single = (PictureBox1.BackgroundImage.Width / lo_EBSD.NbpixX / lo_EBSD.stepX)


        For i = 1 To nbgrain
            active_PGB(i, nbgrain, 0, 0)
            For k = 0 To lesrangs.Length - 1
                If lesdata(i) >= lesrangs(k).X AndAlso lesdata(i) <= lesrangs(k).Y Then
                    pickedgrlist.Add(i)
                    ' Deduplicating after every add keeps the list unique, at the cost of a full
                    ' pass per match.
                    pickedgrlist = pickedgrlist.Distinct.ToList
                End If
            Next
        Next
        ' Redraws all picked grain outlines before the count label is updated.
        Draw_Grains_In_List(pickedgrlist)
        lbl_add_selected.Text = "Nb. Of Grains selected: " + pickedgrlist.Count.ToString
        fin_PGB()


    End Sub
    ''' <summary>
    ''' Handles a click at pixel (NumPixXlocMouse, NumPixYlocMouse). "ADD" puts the grain under it
    ''' in pickedgrlist and "REM" puts it in pickedgrlist_rem, then that list is redrawn.
    ''' </summary>
    Public Sub drawpickedgrains_parti(ByRef NumPixXlocMouse As Integer, ByRef NumPixYlocMouse As Integer, ByRef ratioInfoGrain As Single, addrem As String)
        Dim idgris As Integer

        ' Draw_Grains_In_List divides by stepX, so a map without a step size exits before anything
        ' is drawn.
        If lo_EBSD.stepX = 0 Then

            Exit Sub
        End If

        ' The strict inequalities skip the first and last row and column, so clicks on the map
        ' border are ignored.
        If NumPixXlocMouse > 0 And NumPixXlocMouse < (lo_EBSD.NbpixX - 1) And NumPixYlocMouse > 0 And NumPixYlocMouse < (lo_EBSD.NbpixY - 1) Then

            Me.Cursor = Cursors.WaitCursor
            Dim blueBrushTransparant = New SolidBrush(Color.FromArgb(196, Color.DodgerBlue))
            Dim redBrushOpaque = New SolidBrush(Color.FromArgb(255, 255, 0, 0))
            Dim pinkPen = New Pen(Color.GhostWhite, 2)
            Dim greenPen = New Pen(Color.FromArgb(255, &HAD, &HFF, 47), 2)
            Dim ginfograin As Graphics = PictureBox1.CreateGraphics

            ' igrain gives the grain number under the pixel; the same id is used for both lists.
            idgris = igrain(NumPixXlocMouse, NumPixYlocMouse)
            If addrem = "ADD" Then
                'Remove duplicates by looking into the HashSet (list) using the function ".Distinct.toList"
                pickedgrlist.Add(idgris)
                pickedgrlist = pickedgrlist.Distinct.ToList
                '       if grains to be checked
                Draw_Grains_In_List(pickedgrlist)

                lbl_add_selected.Text = "Nb. of Grains selected: " + pickedgrlist.Count.ToString

            End If
            If addrem = "REM" Then
                pickedgrlist_rem.Add(idgris)
                pickedgrlist_rem = pickedgrlist_rem.Distinct.ToList
                '       if grains to be checked
                Draw_Grains_In_List(pickedgrlist_rem)

                ' The remove label shows grains left; for example, nbgrain 120 with 5 grains
                ' picked for removal shows 115.
                lbl_remove_selected.Text = "Nb. of Grains selected: " + (nbgrain - pickedgrlist_rem.Count).ToString

            End If
            lblGrInfo.Visible = True
            ginfograin.Dispose()
            blueBrushTransparant.Dispose()
            redBrushOpaque.Dispose()
            pinkPen.Dispose()
            greenPen.Dispose()

            Me.Cursor = Cursors.Default

        End If

    End Sub
    ''' <summary>
    ''' Undoes a pick by taking the grain under the pixel out of pickedgrlist ("ADD") or
    ''' pickedgrlist_rem ("REM"). It then redraws that list and refreshes both count labels.
    ''' </summary>
    Private Sub removegrainpartilist(ByRef NumPixXlocMouse As Integer, ByRef NumPixYlocMouse As Integer, ByRef ratioInfoGrain As Single, addrem As String)
        Dim idgris As Integer

        idgris = igrain(NumPixXlocMouse, NumPixYlocMouse)
        Try
            If addrem = "ADD" Then
                ' List.Remove returns False for a grain not in the list rather than throwing, so
                ' clicking an unpicked grain just redraws.
                pickedgrlist.Remove(idgris)
            End If
            If addrem = "REM" Then
                pickedgrlist_rem.Remove(idgris)

            End If
        Catch

            MsgBox("erreur dans removegrain...")
        End Try

        If addrem = "ADD" Then
            Draw_Grains_In_List(pickedgrlist)

        End If
        If addrem = "REM" Then
            Draw_Grains_In_List(pickedgrlist_rem)

        End If

        lbl_add_selected.Text = "Nb. of Grains selected: " + pickedgrlist.Count.ToString

        lbl_remove_selected.Text = "Nb. of Grains selected: " + (nbgrain - pickedgrlist_rem.Count).ToString

    End Sub
    ''' <summary>
    ''' Clears the previous overlay by refreshing PictureBox1 and Panel43, then outlines every grain
    ''' of la_liste. It also draws each grain's cross and ID when the show-ID box is checked. An
    ''' empty list just clears the overlay. Drawing goes straight to the control surface, so a later
    ''' repaint erases it.
    ''' </summary>
    Sub Draw_Grains_In_List(la_liste As List(Of Integer))
        Dim ginfograin As Graphics
        Dim idgris As Integer

        ' Any exception inside is swallowed by the empty Catch, so drawing can stop partway
        ' without notice.
        Try
            If la_liste.Count >= 0 Then

                ginfograin = PictureBox1.CreateGraphics
                ' Here NumPixXlocMouse and NumPixYlocMouse are the form's fields, not parameters,
                ' and the id is overwritten in the loop.
                idgris = igrain(NumPixXlocMouse, NumPixYlocMouse)
                Dim blueBrushTransparant = New SolidBrush(Color.FromArgb(196, Color.DodgerBlue))
                Dim redBrushOpaque = New SolidBrush(Color.FromArgb(255, 255, 0, 0))
                Dim pinkPen = New Pen(Color.GhostWhite, 2)
                Dim greenPen = New Pen(Color.FromArgb(255, &HAD, &HFF, 47), 2)
                Dim Step_X As Single = (PictureBox1.BackgroundImage.Width / lo_EBSD.NbpixX / lo_EBSD.stepX)
                Dim FontBrush = New SolidBrush(Color.GhostWhite)
                ' The refresh must come before drawing; otherwise outlines of grains no longer in
                ' the list would stay on screen.
                PictureBox1.Refresh()
                Panel43.Refresh()

                For kz = 0 To la_liste.Count - 1
                    idgris = la_liste.Item(kz)
                    draw_bord_un_grain(ginfograin, idgris, Color.GhostWhite, True)

                    If CB_parti_adding_show_grain_ID.Checked Then
                        draw_grain_croix_et_numero(ginfograin, idgris, Color.GhostWhite)
                    End If
                Next
                ginfograin.Dispose()
                blueBrushTransparant.Dispose()
                redBrushOpaque.Dispose()
                pinkPen.Dispose()
                greenPen.Dispose()
                FontBrush.Dispose()

            End If
        Catch

        End Try

    End Sub
    ''' <summary>
    ''' Flags pixels for subset lenum when either of the two values stored per pixel lies in any
    ''' range, and outlines each flagged pixel when toshow is set. lesdata is addressed by a linear
    ''' pixel index with two columns, not by (x, y).
    ''' </summary>
    Private Sub drawinfopixeldeso(lesrangs As Array, lesdata As Array, toshow As Boolean, lenum As Integer)
        'lesrangs(k)  is the set of rangs for subset k
        'lesdata is a map2D
        PictureBox1.Refresh()
        Panel43.Refresh()
        Dim ginfograin As Graphics = PictureBox1.CreateGraphics
        Dim piebrush As Brush = New SolidBrush(Color.FromArgb(96, 255, 255, 255))
        Dim piebrushpointeur As Brush = New SolidBrush(Color.FromArgb(255, 255, 255, 255))
        Dim Pinkpen As Pen = New Pen(Color.FromArgb(255, 255, 255, 255), 2)
        Dim Bluepen As Pen = New Pen(Color.FromArgb(255, 255, 255, 255), 2)
        Dim iana As Integer

        Dim Step_X As Single = (PictureBox1.BackgroundImage.Width / lo_EBSD.NbpixX)
        Dim minparti1 As Integer
        Dim minparti2 As Integer

        Dim maxparti1 As Integer
        Dim maxparti2 As Integer

        ' Start values for the bounding box of flagged pixels; each match widens it.
        minparti1 = 1 * 10 ^ 9
        minparti2 = 1 * 10 ^ 9
        maxparti1 = -1
        maxparti2 = -1

        debut_PGB("Making subset", 0, 0)
        For i = 0 To lo_EBSD.NbpixX - 1 Step 1
            active_PGB(i, lo_EBSD.NbpixX, 0, 0)
            For j = 0 To lo_EBSD.NbpixY - 1 Step 1
                ' Row-major linear index with x varying fastest: with NbpixX 100, pixel (3, 2) is
                ' row 203.
                iana = j * lo_EBSD.NbpixX + i
                For k = 0 To lesrangs.Length - 1
                    ' Values are rounded to 4 decimals before comparing, so 1.99996 becomes 2.0000
                    ' and passes a range starting at 2.
                    If ((Math.Round(lesdata(iana, 0), 4, MidpointRounding.AwayFromZero) >= lesrangs(k).X AndAlso Math.Round((lesdata(iana, 0)), 4, MidpointRounding.AwayFromZero) <= lesrangs(k).Y) Or (Math.Round((lesdata(iana, 1)), 4, MidpointRounding.AwayFromZero) >= lesrangs(k).X AndAlso Math.Round((lesdata(iana, 1)), 4, MidpointRounding.AwayFromZero) <= lesrangs(k).Y)) Then

                        If i < minparti1 Then minparti1 = i
                        If j < minparti2 Then minparti2 = j
                        If i > maxparti1 Then maxparti1 = i
                        If j > maxparti2 Then maxparti2 = j


                        ' Flags are only set to 1 here, never cleared, so pixels from an earlier
                        ' selection stay flagged unless the array is reset first.
                        If lenum = 1 Then
                            parti1(i, j) = 1
                        End If
                        If lenum = 2 Then
                            parti2(i, j) = 1
                        End If
                        If lenum = 3 Then
                            parti3(i, j) = 1
                        End If

                        If toshow Then
                            ' Each pixel is a square of side background width / NbpixX; a pixel
                            ' matching several ranges is outlined once per range.
                            ginfograin.DrawRectangle(Pens.GhostWhite, (i * Step_X), (j * Step_X), Step_X, Step_X)
                        End If


                    End If


                Next

            Next
        Next
        fin_PGB()
        ginfograin.Dispose()
        piebrush.Dispose()
        piebrushpointeur.Dispose()
        Pinkpen.Dispose()
        Bluepen.Dispose()

    End Sub
    ''' <summary>
    ''' Direct (x, y) version used by seeparti: flags subset pixels and, when toshow is set, paints
    ''' black every pixel outside all ranges onto ginfograin, offset by pos_X and pos_Y. It flushes
    ''' and disposes the Graphics it receives.
    ''' </summary>
    Private Sub drawinfopixel2D(lesrangs As Array, lesdata As Array, toshow As Boolean, lenum As Integer, ginfograin As Graphics, pos_X As Single, pos_Y As Single, scale As Integer)
        'lesrangs(k) is the set of rangs for subset k
        'lesdata is a map2D
        Dim piebrush As Brush = New SolidBrush(Color.FromArgb(255, 255, 255, 255))
        Dim piebrushpointeur As Brush = New SolidBrush(Color.FromArgb(255, 255, 255, 255))
        Dim Pinkpen As Pen = New Pen(Color.FromArgb(255, 255, 255, 255), 2)
        Dim Bluepen As Pen = New Pen(Color.FromArgb(255, 255, 255, 255), 2)

        ' The same horizontal step is used for y positions too, so cells are square.
        Dim Step_X As Single = (PictureBox1.BackgroundImage.Width / lo_EBSD.NbpixX)

        Dim theVal As Single

        ' I_Step_G and N_Step_G let this run as one step of a longer progress sequence.
        debut_PGB("Making subset", I_Step_G, N_Step_G)
        For i = 0 To lo_EBSD.NbpixX - 1 Step 1
            active_PGB(i, lo_EBSD.NbpixX, I_Step_G, N_Step_G)

            For j = 0 To lo_EBSD.NbpixY - 1 Step 1

                theVal = Math.Round(lesdata(i, j), 4, MidpointRounding.AwayFromZero)
                ' inRange turns True once any range matches, so the mask covers only pixels
                ' outside every range.
                Dim inRange As Boolean = False
                For k = 0 To lesrangs.Length - 1
                    If theVal >= lesrangs(k).X AndAlso theVal <= lesrangs(k).Y Then
                        inRange = True

                        If lenum = 1 Then
                            parti1(i, j) = 1
                        End If
                        If lenum = 2 Then
                            parti2(i, j) = 1
                        End If
                        If lenum = 3 Then
                            parti3(i, j) = 1
                        End If

                    End If
                Next
                If toshow AndAlso Not inRange Then
                    ginfograin.FillRectangle(Brushes.Black, i * Step_X + pos_X, j * Step_X + pos_Y, Step_X, Step_X)
                End If

            Next

        Next
        ginfograin.Flush()
        ginfograin.Dispose()
        ' The bar is closed only on the last step, or when no multi-step sequence is active
        ' (N_Step_G 0).
        If I_Step_G = N_Step_G Or N_Step_G = 0 Then
            fin_PGB()
        End If

    End Sub
    ''' <summary>
    ''' One-value variant of drawinfopixeldeso: each pixel has one value at linear index j * NbpixX
    ''' + i. The pixel is flagged when that value is inside any range, and outlined when toshow is
    ''' set.
    ''' </summary>
    Private Sub drawinfopixel1D(lesrangs As Array, lesdata As Array, toshow As Boolean, lenum As Integer)
        'lesrangs(k)  is the set of rangs for subset k
        'lesdata is a map1D
        PictureBox1.Refresh()
        Panel43.Refresh()
        Dim ginfograin As Graphics = PictureBox1.CreateGraphics
        Dim piebrush As Brush = New SolidBrush(Color.FromArgb(96, 255, 255, 255))
        Dim piebrushpointeur As Brush = New SolidBrush(Color.FromArgb(255, 255, 255, 255))
        Dim Pinkpen As Pen = New Pen(Color.FromArgb(255, 255, 255, 255), 2)
        Dim Bluepen As Pen = New Pen(Color.FromArgb(255, 255, 255, 255), 2)
        Dim iana As Integer

        Dim Step_X As Single = (PictureBox1.BackgroundImage.Width / lo_EBSD.NbpixX)
        Dim minparti1 As Integer
        Dim minparti2 As Integer

        Dim maxparti1 As Integer
        Dim maxparti2 As Integer

        minparti1 = 1 * 10 ^ 9
        minparti2 = 1 * 10 ^ 9
        maxparti1 = -1
        maxparti2 = -1

        debut_PGB("Making subset", 0, 0)
        For i = 0 To lo_EBSD.NbpixX - 1 Step 1
            active_PGB(i, lo_EBSD.NbpixX, 0, 0)
            For j = 0 To lo_EBSD.NbpixY - 1 Step 1
                iana = j * lo_EBSD.NbpixX + i
                For k = 0 To lesrangs.Length - 1
                    ' Uses the same 4-decimal rounding as the 2D paths, so all three paths agree
                    ' on boundary values.
                    If Math.Round(lesdata(iana), 4, MidpointRounding.AwayFromZero) >= lesrangs(k).X AndAlso Math.Round((lesdata(iana)), 4, MidpointRounding.AwayFromZero) <= lesrangs(k).Y Then

                        If i < minparti1 Then minparti1 = i
                        If j < minparti2 Then minparti2 = j
                        If i > maxparti1 Then maxparti1 = i
                        If j > maxparti2 Then maxparti2 = j


                        If lenum = 1 Then
                            parti1(i, j) = 1
                        End If
                        If lenum = 2 Then
                            parti2(i, j) = 1
                        End If
                        If lenum = 3 Then
                            parti3(i, j) = 1
                        End If

                        If toshow Then
                            ginfograin.DrawRectangle(Pens.GhostWhite, (i * Step_X), (j * Step_X), Step_X, Step_X)
                        End If


                    End If
                Next

            Next
        Next
        fin_PGB()
        ginfograin.Dispose()
        piebrush.Dispose()
        piebrushpointeur.Dispose()
        Pinkpen.Dispose()
        Bluepen.Dispose()

    End Sub

#End Region

End Class
