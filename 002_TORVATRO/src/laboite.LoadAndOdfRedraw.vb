' Lets the user drag, close or minimise the form, and draws an ODF as a WPF 3D scene.
' sequenceplot_ODF copies an Euler_Section into form-level fields: value range, angle maxima and
' limits, step sizes, level thresholds and the fgt grid. It then resets the controls with
' initcontrol and calls redraw_ODF. redraw_ODF reads the current control settings and rebuilds
' every 3D container from scratch. It sizes the axis box by draw mode and section type, calls
' init_grid, init_boule_ODF and init_camera_light, and hosts a new Viewport3D in UserControl11.
Imports System.Windows.Media

Partial Public Class laboite
    Inherits System.Windows.Forms.Form

    Private Sub Panel1_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        ' Stores the cursor's offset from the form's top-left corner in screen coordinates, which
        ' is the space Location uses. MouseMove subtracts this offset so the form follows the
        ' cursor without jumping.
        leX = MousePosition.X - Me.Location.X
        leY = MousePosition.Y - Me.Location.Y
    End Sub

    Private Sub Panel1_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        ' Only a left-button drag moves the form, placing it at the cursor position minus the
        ' stored offset. For example, a cursor at (500,300) with offset (40,10) puts the form at
        ' (460,290).
        If e.Button = Windows.Forms.MouseButtons.Left Then
            newpoint = MousePosition
            newpoint.X -= leX
            newpoint.Y -= leY
            Me.Location = newpoint
        End If
    End Sub
    '------------------Controles  pour les box 3D ------------------------

    Private Sub Btn_Small_Exit_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Me.Close()
        Me.Dispose()
    End Sub

    Private Sub Btn_Small_mini_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Me.WindowState = FormWindowState.Minimized

    End Sub


    Private Sub laboule_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Each combo box must hold at least one item, because Items.Item(0) throws on an empty
        ' list. The first entry becomes the default, and CB_drawmode's choice decides which branch
        ' redraw_ODF takes.
        CB_drawmode.SelectedItem = CB_drawmode.Items.Item(0)
        CB_VIDEO_HROT_EVOL.SelectedItem = CB_VIDEO_HROT_EVOL.Items.Item(0)
        CB_VIDEO_VROT_EVOL.SelectedItem = CB_VIDEO_VROT_EVOL.Items.Item(0)
        CB_VIDEO_ZOOM_EVOL.SelectedItem = CB_VIDEO_ZOOM_EVOL.Items.Item(0)
        CB_VIDEO_CODEC.SelectedItem = CB_VIDEO_CODEC.Items.Item(0)
    End Sub
    Private Sub initcontrol()
        Label14.Text = "ODF Lentgh (3-16):"
        NUD_Scale_ODF.Enabled = True
        ' Maximum is set before Value because a NumericUpDown rejects a Value above its Maximum.
        NUD_SphereDiam.Maximum = 16
        NUD_SphereDiam.Value = 16
        NUD_odfmaxphi1.Value = 0
        NUD_odfmaxphi0.Value = 0
        NUD_odfmaxphi2.Value = 0
        ' Any exception here is swallowed, so the assignments after the failing one are skipped
        ' and the buttons keep their earlier font and text.
        Try
            RB_P3D_phi1.Font = New Font("Symbol", 11.25)
            RB_P3D_phi.Font = New Font("Symbol", 11.25)
            RB_P3D_phi2.Font = New Font("Symbol", 11.25)
            ' Under the Symbol font these Latin letters are drawn as Greek glyphs.
            RB_P3D_phi1.Text = "j1"
            RB_P3D_phi.Text = "f"
            RB_P3D_phi2.Text = "j2"
        Catch ex As Exception
        End Try

    End Sub
    Sub sequenceplot_ODF(ByVal les_sections As Euler_Section)
        Dim i, j, k As Integer
        maxfp = les_sections.ODF_Max
        minfp = les_sections.ODF_Min
        ' The EulerSec_ copies keep the section's maxima so that redraw_ODF can restore
        ' lemaxphi0/1/2 after a Pseudo 3D pass has reassigned them.
        EulerSec_NUD_odfmaxphi1 = les_sections.Phi1MaxVal
        EulerSec_NUD_odfmaxphi0 = les_sections.Phi0MaxVal
        EulerSec_NUD_odfmaxphi2 = les_sections.Phi2MaxVal
        ' These maxima cap the angle pickers at the loaded data's range.
        NUD_odfmaxphi1.Maximum = CDec(les_sections.Phi1MaxVal)
        NUD_odfmaxphi0.Maximum = CDec(les_sections.Phi0MaxVal)
        NUD_odfmaxphi2.Maximum = CDec(les_sections.Phi2MaxVal)
        NUD_P3D_phi1.Maximum = CDec(les_sections.Phi1MaxVal)
        NUD_P3D_phi0.Maximum = CDec(les_sections.Phi0MaxVal)
        NUD_P3D_phi2.Maximum = CDec(les_sections.Phi2MaxVal)

        nb_phi1 = les_sections.Nb_Phi1
        nb_phi = les_sections.Nb_Phi0
        nb_phi2 = les_sections.Nb_Phi2
        ' ReDim without Preserve discards earlier data and gives inclusive upper bounds, so each
        ' dimension runs from 0 to n. The loops below fill only 1 to n, leaving index 0 unused,
        ' and les_sections.fgt must reach at least these bounds.
        ReDim fgt(nb_phi1, nb_phi, nb_phi2)
        pas_fi1 = les_sections.Pas_Phi1
        pas_fi = les_sections.Pas_Phi0
        pas_fi2 = les_sections.Pas_Phi2

        lemaxphi1 = les_sections.Phi1_Limit
        lemaxphi0 = les_sections.Phi0_Limit
        lemaxphi2 = les_sections.Phi2_Limit

        '--------------------------Lecture des niveaux 1ere section

        PRM_nblevel = les_sections.Les_Sections(0).Nb_Niveaux
        ' Levels is zero-based while ODF_XNIV is used from 1, so level j comes from Levels(j - 1).
        ' Only the first section's levels are read, and a level count of zero skips the loop.
        For j = 1 To PRM_nblevel
            ODF_XNIV(j) = les_sections.Les_Sections(0).Levels(j - 1)
        Next
        '------------------------------------ Remplissage de la matrice
        For i = 1 To nb_phi1
            For j = 1 To nb_phi
                For k = 1 To nb_phi2
                    ' The form's fgt is filled element by element, so it is its own array and not
                    ' the section's.
                    fgt(i, j, k) = les_sections.fgt(i, j, k)
                Next
            Next
        Next

        '-------------------- init controls ----------
        initcontrol()
        ' initcontrol runs first so that redraw_ODF reads the reset sphere diameter of 16.
        redraw_ODF()
        '------------ construction de la boite  3D
    End Sub
    Private Sub redraw_ODF()
        RB_PO_phi0.Font = New Font("Symbol", 11.25)

        elevation = CInt(NUD_elevation.Value)
        spherediam = CInt(NUD_SphereDiam.Value)
        ' If no button is checked, typecoupe keeps its previous value.
        If RB_P3D_phi1.Checked Then
            typecoupe = 1
        End If
        If RB_P3D_phi.Checked Then
            typecoupe = 2
        End If
        If RB_P3D_phi2.Checked Then
            typecoupe = 3
        End If
        '----------------------Dessin de la box
        lodf = Nothing

        axeX = Nothing
        axeY = Nothing
        axeZ = Nothing

        paxeX = Nothing
        paxeY = Nothing
        paxeZ = Nothing

        myModelVisual3D = Nothing

        myModelVisual3D_axeX = Nothing
        myModelVisual3D_axeY = Nothing
        myModelVisual3D_axeZ = Nothing

        myModelVisual3D_paxeX = Nothing
        myModelVisual3D_paxeY = Nothing
        myModelVisual3D_paxeZ = Nothing

        myViewport3D = Nothing

        grid = Nothing
        myModelVisual3D_grid = Nothing
        ' Each redraw builds new groups, visuals and a new Viewport3D instead of clearing the old
        ' ones. The previous scene goes away only when UserControl11.Content is replaced at the
        ' end.
        lodf = New System.Windows.Media.Media3D.Model3DGroup
        tole = New System.Windows.Media.Media3D.Model3DGroup
        myModelVisual3D = New System.Windows.Media.Media3D.ModelVisual3D
        axeX = New System.Windows.Media.Media3D.Model3DGroup
        axeY = New System.Windows.Media.Media3D.Model3DGroup
        axeZ = New System.Windows.Media.Media3D.Model3DGroup

        myModelVisual3D_axeX = New System.Windows.Media.Media3D.ModelVisual3D
        myModelVisual3D_axeY = New System.Windows.Media.Media3D.ModelVisual3D
        myModelVisual3D_axeZ = New System.Windows.Media.Media3D.ModelVisual3D
        '--------------------- outils simples

        paxeX = New System.Windows.Media.Media3D.Model3DGroup
        paxeY = New System.Windows.Media.Media3D.Model3DGroup
        paxeZ = New System.Windows.Media.Media3D.Model3DGroup


        myModelVisual3D_paxeX = New System.Windows.Media.Media3D.ModelVisual3D
        myModelVisual3D_paxeY = New System.Windows.Media.Media3D.ModelVisual3D
        myModelVisual3D_paxeZ = New System.Windows.Media.Media3D.ModelVisual3D

        myViewport3D = New System.Windows.Controls.Viewport3D
        grid = New System.Windows.Media.Media3D.Model3DGroup
        myModelVisual3D_grid = New System.Windows.Media.Media3D.ModelVisual3D
        ' If CB_drawmode holds text matching neither branch, the axes stay as the empty groups
        ' just created and the box sizes are left as before.
        Select Case CStr(CB_drawmode.SelectedItem)
            Case "Full 3D", "Sections Only"
                lemaxphi1 = EulerSec_NUD_odfmaxphi1
                lemaxphi0 = EulerSec_NUD_odfmaxphi0
                lemaxphi2 = EulerSec_NUD_odfmaxphi2
                ' lemaxphi1 / lemaxphi1 is 1 for a nonzero limit, so X_tole is the diameter times
                ' the Phi1 step. Y and Z are scaled by their limit relative to Phi1. For example,
                ' diameter 16, steps of 5 and limits of 90/90/90 give 80 on all three.
                X_tole = CSng(NUD_SphereDiam.Value) * lemaxphi1 / lemaxphi1 * pas_fi1
                Y_tole = CSng(NUD_SphereDiam.Value) * lemaxphi2 / lemaxphi1 * pas_fi2
                Z_tole = CSng(NUD_SphereDiam.Value) * lemaxphi0 / lemaxphi1 * pas_fi
                ' All three axes start at (-X_tole/2, 0, 0), centring the box on X, and their
                ' lengths equal the box sizes. Here Y is DodgerBlue and Z GreenYellow; the Pseudo
                ' 3D branch swaps these colours.
                axeX = cylindre("X", -X_tole / 2, 0, 0, X_tole, 0.1, 0.1, 15, 255, Colors.Red.R, Colors.Red.G, Colors.Red.B)
                axeY = cylindre("Y", -X_tole / 2, 0, 0, Y_tole, 0.1, 0.1, 15, 255, Colors.DodgerBlue.R, Colors.DodgerBlue.G, Colors.DodgerBlue.B)
                axeZ = cylindre("Z", -X_tole / 2, 0, 0, Z_tole, 0.1, 0.1, 15, 255, Colors.GreenYellow.R, Colors.GreenYellow.G, Colors.GreenYellow.B)

                ' Each p-prefixed piece has length 1.5 and sits at the far end of its axis,
                ' shifted by X_tole along X, Y_tole along Y or Z_tole along Z.
                paxeX = cylindre("X", -X_tole / 2 + X_tole, 0, 0, 1.5, 0.25, 0, 15, 255, Colors.Red.R, Colors.Red.G, Colors.Red.B)
                paxeY = cylindre("Y", -X_tole / 2, Y_tole, 0, 1.5, 0.25, 0, 15, 255, Colors.DodgerBlue.R, Colors.DodgerBlue.G, Colors.DodgerBlue.B)
                paxeZ = cylindre("Z", -X_tole / 2, 0, Z_tole, 1.5, 0.25, 0, 15, 255, Colors.GreenYellow.R, Colors.GreenYellow.G, Colors.GreenYellow.B)
            Case "Pseudo 3D"
                ' When typecoupe is none of 1 to 3, no case runs and the box sizes keep their
                ' previous values.
                Select Case typecoupe
                    Case 1
                        ' All three limits are reassigned here. Phi runs along X in this case, so
                        ' lemaxphi1, the X range read by init_grid, takes the Phi limit.
                        lemaxphi1 = EulerSec_NUD_odfmaxphi0
                        lemaxphi0 = EulerSec_NUD_odfmaxphi0
                        lemaxphi2 = EulerSec_NUD_odfmaxphi2
                        ' X is the diameter times the Phi step, and Z scales the Phi2 limit by the
                        ' Phi limit. Y_tole is twice the elevation, e.g. 10 gives 20, and depends
                        ' on no angle.
                        X_tole = CSng(NUD_SphereDiam.Value) * lemaxphi0 / lemaxphi1 * pas_fi
                        Y_tole = elevation * 2
                        Z_tole = CSng(NUD_SphereDiam.Value) * lemaxphi2 / lemaxphi1 * pas_fi2

                    Case 2
                        lemaxphi1 = EulerSec_NUD_odfmaxphi1
                        lemaxphi0 = EulerSec_NUD_odfmaxphi2
                        X_tole = CSng(NUD_SphereDiam.Value) * lemaxphi1 / lemaxphi1 * pas_fi1
                        Y_tole = elevation * 2
                        Z_tole = CSng(NUD_SphereDiam.Value) * lemaxphi2 / lemaxphi1 * pas_fi2
                    Case 3
                        lemaxphi1 = EulerSec_NUD_odfmaxphi1
                        lemaxphi0 = EulerSec_NUD_odfmaxphi0
                        lemaxphi2 = EulerSec_NUD_odfmaxphi2
                        ' X is sized from the Phi1 step and Z from the Phi limit and step.
                        X_tole = CSng(NUD_SphereDiam.Value) * lemaxphi1 / lemaxphi1 * pas_fi1
                        Y_tole = elevation * 2
                        Z_tole = CSng(NUD_SphereDiam.Value) * lemaxphi0 / lemaxphi1 * pas_fi
                End Select

                axeX = cylindre("X", -X_tole / 2, 0, 0, X_tole, 0.1, 0.1, 15, 255, Colors.Red.R, Colors.Red.G, Colors.Red.B)
                axeY = cylindre("Y", -X_tole / 2, 0, 0, Y_tole, 0.1, 0.1, 15, 255, Colors.GreenYellow.R, Colors.GreenYellow.G, Colors.GreenYellow.B)
                axeZ = cylindre("Z", -X_tole / 2, 0, 0, Z_tole, 0.1, 0.1, 15, 255, Colors.DodgerBlue.R, Colors.DodgerBlue.G, Colors.DodgerBlue.B)

                paxeX = cylindre("X", -X_tole / 2 + X_tole, 0, 0, 1.5, 0.25, 0, 15, 255, Colors.Red.R, Colors.Red.G, Colors.Red.B)
                paxeY = cylindre("Y", -X_tole / 2, Y_tole, 0, 1.5, 0.25, 0, 15, 255, Colors.GreenYellow.R, Colors.GreenYellow.G, Colors.GreenYellow.B)
                paxeZ = cylindre("Z", -X_tole / 2, 0, Z_tole, 1.5, 0.25, 0, 15, 255, Colors.DodgerBlue.R, Colors.DodgerBlue.G, Colors.DodgerBlue.B)
        End Select
        ' The grid is built only when the box is checked; otherwise its visual is still added
        ' below with an empty group. These calls run only after the limits, sizes and fresh
        ' containers for this pass are in place.
        If CB_ShowGrid.Checked Then init_grid()
        init_boule_ODF()
        init_camera_light()

        ' Each group becomes the Content of its own ModelVisual3D, and all of them are added to
        ' the new viewport.
        myModelVisual3D.Content = lodf
        myViewport3D.Children.Add(myModelVisual3D)

        myModelVisual3D_axeX.Content = axeX
        myViewport3D.Children.Add(myModelVisual3D_axeX)

        myModelVisual3D_axeY.Content = axeY
        myViewport3D.Children.Add(myModelVisual3D_axeY)

        myModelVisual3D_axeZ.Content = axeZ
        myViewport3D.Children.Add(myModelVisual3D_axeZ)

        myModelVisual3D_paxeX.Content = paxeX
        myViewport3D.Children.Add(myModelVisual3D_paxeX)

        myModelVisual3D_paxeY.Content = paxeY
        myViewport3D.Children.Add(myModelVisual3D_paxeY)

        myModelVisual3D_paxeZ.Content = paxeZ
        myViewport3D.Children.Add(myModelVisual3D_paxeZ)


        myModelVisual3D_grid.Content = grid
        myViewport3D.Children.Add(myModelVisual3D_grid)
        ' Assigning the viewport replaces whatever scene UserControl11 showed before.
        UserControl11.Content = myViewport3D
    End Sub

End Class
