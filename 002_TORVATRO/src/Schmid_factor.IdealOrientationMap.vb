' Builds Schmid-factor maps for the slip-system families listed in ListView1 and adds them to the
' shared map list. The create button copies each pixel's value from the grid functions into flat
' arrays in row-major order. It then counts, per component, the pixels at or above the minimum
' threshold, picks the colour scales, and renders each map to a PNG in the output folder. Before
' each render it advances the shared progress counters. Maps from the previous run are taken out
' of listmap before the new ones go in, and the overall map is then made current and redrawn.
' Dragging Label4 moves the form, and the two small buttons close it or minimize it.
Partial Public Class Schmid_factor
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' While the left button is held, the form moves to the screen cursor position minus the
    ''' offsets leX and leY, so the grabbed point stays under the cursor.
    ''' </summary>
    Private Sub Panel1_MouseMove(sender As Object, e As MouseEventArgs) Handles Label4.MouseMove
        'Drag Form To Move
        If e.Button = MouseButtons.Left Then
            newpoint = MousePosition
            'with the left button pressed, select the corner of the window to define the offset
            newpoint.X -= leX
            newpoint.Y -= leY
            Location = newpoint
        End If
    End Sub
    Private Sub Btn_Small_Exit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Close()
        Dispose()
    End Sub

    Private Sub Btn_Small_mini_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        WindowState = FormWindowState.Minimized
    End Sub


    ' The per-system maps of the last run, removed from listmap at the next one.
    Private Shared listmapss As MAP() = New MAP() {}

    ''' <summary>
    ''' Does nothing but show a message when no family has been added to ListView1. In both cases
    ''' the progress counters are reset at the end.
    ''' </summary>
    Private Sub btn_createmapideal_Click(sender As Object, e As EventArgs) Handles btn_createmapideal.Click

        If ListView1.Items.Count > 0 Then

            genere_SS()
            laschmid = New Single(lo_EBSD.nbpix - 1) {}
            laschmid_p = New Single(lo_EBSD.nbpix - 1) {}
            laschmid_d = New Single(lo_EBSD.nbpix - 1) {}
            schmidfactor = New Single(lo_EBSD.nbpix - 1) {}
            Dim schmidcol(lo_EBSD.nbpix - 1) As Integer
            ReDim volfracideal(nbcomp - 1)
            Dim maxS As Single = CSng(NUD_schmid_min_val.Value)
            Dim indpix As Integer = -1
            Dim ncomp As Integer = 0
            ' Pixels are numbered row by row, so pixel (i, j) lands at j*NbpixX + i. For example,
            ' with NbpixX = 100, pixel (3, 2) becomes index 203. This requires nbpix to equal
            ' NbpixX*NbpixY.
            For j As Integer = 0 To lo_EBSD.NbpixY - 1
                For i As Integer = 0 To lo_EBSD.NbpixX - 1
                    indpix += 1
                    laschmid(indpix) = SCHMIDFAM(i, j)
                    schmidfactor(indpix) = SCHMIDFAM(i, j)
                    laschmid_p(indpix) = SCHMID_PLA(i, j)
                    laschmid_d(indpix) = SCHMID_DIR(i, j)
                    schmidcol(indpix) = CInt(SCHMIDFcol(i, j))

                    ' Codes of 999 and above are left out of ncomp, the denominator. Any lower
                    ' code is used directly as an index into volfracideal, so it must be below
                    ' nbcomp.
                    If schmidcol(indpix) < 999 Then
                        ncomp += 1
                        If laschmid(indpix) >= maxS Then
                            volfracideal(schmidcol(indpix)) += 1
                        End If
                    End If
                Next

            Next
            ' Converts counts into percentages of the coded pixels. For example, 50 pixels over
            ' threshold out of ncomp = 200 gives 25.
            For i2 As Integer = 0 To nbcomp - 1
                volfracideal(i2) = volfracideal(i2) / ncomp * 100
            Next

            Dim maxiSF As Single() = New Single(8) {}

            Dim minimap As Single() = New Single(8) {}
            Maxifromarray1D(laschmid)

            plotlegraphcomponents()


            plotgraphSS()


            ' The previous maps are removed before new ones replace them, so listmap keeps no
            ' earlier maps.
            listmap.Remove(map_schmid)
            listmap.Remove(map_schmidfam)
            listmap.Remove(map_schmid_n)
            listmap.Remove(map_schmid_d)

            map_schmid_n = New MAP
            map_schmid_d = New MAP
            map_schmid = New MAP
            ' The family map exists only when more than one component is chosen, and every later
            ' use of map_schmidfam repeats this test.
            If nbcomp > 1 Then
                map_schmidfam = New MAP
            End If

            Dim zemax = Maxifromarray1D(laschmid)
            Dim zemin = Minifromarray1D(laschmid)


            Dim zemax_d = Maxifromarray1D(laschmid_d)
            Dim zemin_d = Minifromarray1D(laschmid_d)

            Dim zemax_p = Maxifromarray1D(laschmid_p)
            Dim zemin_p = Minifromarray1D(laschmid_p)
            ' With a custom scale, the plane map and the direction map both take their limits from
            ' the same PD controls.
            If CB_custom_scale_schmid.Checked = True Then
                zemax = NUD_Schmid_max.Value
                zemin = NUD_Schmid_min.Value

                zemax_d = NUD_Schmid_PD_max.Value
                zemin_d = NUD_Schmid_PD_min.Value

                zemin_p = NUD_Schmid_PD_min.Value
                zemax_p = NUD_Schmid_PD_max.Value
            End If
            'MAP FAMILY still beta but doesnt work now cause data is store with differents index for the family and its slip systems.
            If nbcomp > 1 Then
                ' I_Step_G is raised before each render and passed with N_Step_G so the plot can
                ' report progress.
                I_Step_G += 1
                ' The PNG name takes at most the first 8 characters of the file name.
                map_schmidfam.plotschmid(laschmid, schmidcol, "", CB_colorbartype.SelectedItem, Color.Red, zemin, zemax, lo_EBSD.ifois, DirName_TORVATRO & "\" & "SCHMID_FAMILY" & FileSansExt.Substring(0, Math.Min(8, FileSansExt.Length)) & ".png", True, I_Step_G, N_Step_G)

                I_Step_G += 1
                map_schmid.plotschmid(laschmid, schmidcol, colorbar_schmid.name, CB_colorbartype.SelectedItem, Color.Red, zemin, zemax, lo_EBSD.ifois, DirName_TORVATRO & "\" & "SCHMID_FACTOR" & FileSansExt.Substring(0, Math.Min(8, FileSansExt.Length)) & ".png", True, I_Step_G, N_Step_G)

            Else
                I_Step_G += 1
                map_schmid.plotschmid(laschmid, schmidcol, colorbar_schmid.name, CB_colorbartype.SelectedItem, Color.Red, zemin, zemax, lo_EBSD.ifois, DirName_TORVATRO & "\" & "SCHMID_FACTOR" & FileSansExt.Substring(0, Math.Min(8, FileSansExt.Length)) & ".png", True, I_Step_G, N_Step_G)
            End If

            I_Step_G += 1
            map_schmid_n.plotschmid_pd(laschmid_p, schmidcol, colorbar_schmid_pd.name, CB_colorbartype.SelectedItem, Color.Red, zemin_p, zemax_p, lo_EBSD.ifois, DirName_TORVATRO & "\" & "SCHMID_PLANE" & FileSansExt.Substring(0, Math.Min(8, FileSansExt.Length)) & ".png", True, I_Step_G, N_Step_G)
            I_Step_G += 1
            map_schmid_d.plotschmid_pd(laschmid_d, schmidcol, colorbar_schmid_pd.name, CB_colorbartype.SelectedItem, Color.Red, zemin_d, zemax_d, lo_EBSD.ifois, DirName_TORVATRO & "\" & "SCHMID_DIRECTION" & FileSansExt.Substring(0, Math.Min(8, FileSansExt.Length)) & ".png", True, I_Step_G, N_Step_G)

            map_schmid_n.titre = "Schmid Factor / Plan normal"
            map_schmid_d.titre = "Schmid Factor / Direction"

            If nbcomp > 1 Then
                map_schmidfam.titre = "Schmid Factor activated Families"
            End If

            map_schmid.titre = "Schmid Factor"
            listmap.Add(map_schmid_n)
            listmap.Add(map_schmid_d)
            If nbcomp > 1 Then
                listmap.Add(map_schmidfam)
            End If
            listmap.Add(map_schmid)
            ' The per-system maps of the previous run are removed whether or not export is checked
            ' this time.
            For Each oldmap As MAP In listmapss
                listmap.Remove(oldmap)
            Next
            ReDim listmapss(totSS - 1)
            Dim codess(lo_EBSD.nbpix) As Single
            If CB_schmid_export_all_map.Checked Then

                ' Each system's column of Eachmap is copied into codess and plotted on the global
                ' zemin..zemax scale. Its file name carries a three-digit index, so system 7 gives
                ' "SCHMID_007" followed by the first 8 characters of the file name.
                For isys As Integer = 0 To totSS - 1
                    For i As Integer = 0 To lo_EBSD.nbpix - 1
                        codess(i) = Eachmap(i, isys)

                    Next
                    listmap.Remove(listmapss(isys))
                    listmapss(isys) = New MAP
                    I_Step_G += 1
                    listmapss(isys).plotschmid(codess, schmidcol, colorbar_schmid.name, CB_colorbartype.SelectedItem, Color.Red, zemin, zemax, lo_EBSD.ifois, DirName_TORVATRO & "\" & "SCHMID_" & isys.ToString("000") & FileSansExt.Substring(0, Math.Min(8, FileSansExt.Length)) & ".png", True, I_Step_G, N_Step_G)

                    listmapss(isys).titre = "SF:" & SSlist(isys)
                    listmap.Add(listmapss(isys))
                Next


            End If

            'display
            EBSD_Interface.CreateMyListView()
            ' Redrawing starts from the overall Schmid factor map whatever other maps were made.
            currentmap = map_schmid
            EBSD_Interface.redraw(currentmap)


        Else
            Dim result As DialogResult = 0
            Dim response As String = "Please Select at least one slip systems family, (Use the ""add"" button)"
            Dim messpeci As MessageBox = New MessageBox(response, False, False, "echec")
            result = messpeci.ShowDialog
        End If

        'cree Schmid factor image ideal ->inclusion dans le calculer la avec la barre de progression
        N_Step_G = 0
        I_Step_G = 0
        fin_PGB()

    End Sub

    Private Delegate Sub SetTextCallback(ByVal text As String)

End Class
