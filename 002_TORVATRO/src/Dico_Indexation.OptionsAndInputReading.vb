' Drives the indexation form's options and the reading of its inputs. A click on the map picks a
' pixel. update_pattern then shows that pixel's recorded pattern and loads its Euler angles,
' voltage, tilt, rotation, DD and PCX/PCY into the numeric controls. read_donnees turns the
' control values into radians and collects the checked reflectors. It expands each reflector by
' its phase's symmetry matrices into a per-phase list before Tra_kikuchi draws. Every redraw
' handler calls read_donnees before Tra_kikuchi, runs only while active_interface is True, and
' discards any exception.
Partial Public Class Dico_Indexation
    Inherits System.Windows.Forms.Form

#Region "definition des variables "

    ' definition des parametres de la figure de diffraction simulee

    ' definition des parametres du ste pointe

    ' Structure pour repertorier les plans cristallo du ste étudie

    ' vecteur contenant les structures de toutes les phases du dossier
#End Region
    ' Ici commence la zone des options.
    '------------------------------------------------------------------------------------------------------------------------------

#Region "Routines de gestion des options"

    ''' <summary>
    ''' Turns the linear pixel index IDpat into map column and row. For example, with NbpixX = 100
    ''' and IDpat = 250, the column is 250 Mod 100 = 50 and the row is Int(2.5) = 2.
    ''' </summary>
    Private Sub update_pattern(ByVal IDpat As Integer, lapicturebox As PictureBox)
        Largeur = lo_EBSD.KIKU_largeur
        Hauteur = lo_EBSD.KIKU_hauteur
        Dim pointpaty As Integer
        Dim pointpatx As Integer
        Dim coul_patt As String
        Dim pointpat As Integer
        Dim iptx As Integer
        Dim ipty As Integer

        For iptx = 0 To lo_EBSD.nbpix - 1
            If lo_EBSD.KIKU_coormap(iptx) > 0 Then
                pointpat = iptx
                pointpatx = Int(iptx Mod lo_EBSD.NbpixX)
                pointpaty = Int(iptx / lo_EBSD.NbpixX)
                Exit For
            End If
        Next iptx
        ' Whatever the loop above found, the pixel used from here on is always IDpat.
        pointpat = IDpat
        pointpatx = Int(pointpat Mod lo_EBSD.NbpixX)
        pointpaty = Int(pointpat / lo_EBSD.NbpixX)

        ' Stays GRAYSCALE when the combo's item matches none of the cases, for example when
        ' nothing is selected.
        coul_patt = "GRAYSCALE"
        Select Case CbB_Color.SelectedItem
            Case "Gray Scale"
                coul_patt = "GRAYSCALE"
            Case "Blue"
                coul_patt = "BLUE"
            Case "Red"
                coul_patt = "RED"
            Case "Green"
                coul_patt = "GREEN"
            Case "Colored"
                coul_patt = "JET"
            Case "Negative"
                coul_patt = "NEGATIVE"
        End Select

        Dim thepattern As Image
        ' Reads the float pattern of that pixel from the binary file, converts it to 8 bits, and
        ' builds a Largeur x Hauteur bitmap in the chosen colour map. Nearest-neighbour zooming
        ' keeps detector pixels sharp.
        thepattern = BMP_8bits_from_8bits_image(Pattern___Convert_Sng1D_to_Xbits(Pattern___Sng1D_from_BinaryFile(pointpat), 1), Largeur, Hauteur, coul_patt)
        PicBox___Image_Zoom_and_TopLeftAlignment_modifben_background(lapicturebox, thepattern, Drawing2D.InterpolationMode.NearestNeighbor)

        ' Angles are stored in radians and shown in degrees. A value outside a NumericUpDown's
        ' Minimum/Maximum throws. Setting NUD_dd, NUD_PCX or NUD_PCY fires NUD_dd_ValueChanged,
        ' which redraws if active_interface is set.
        NUD_phi1.Value = lo_EBSD.Phi1(pointpatx, pointpaty) * 180 / Math.PI
        NUD_phi0.Value = lo_EBSD.Phi0(pointpatx, pointpaty) * 180 / Math.PI
        NUD_phi2.Value = lo_EBSD.Phi2(pointpatx, pointpaty) * 180 / Math.PI

        NUD_tension.Value = lo_EBSD.Tension
        NUD_tilt_ini.Value = lo_EBSD.TiltAngle
        NUD_rot_ini.Value = lo_EBSD.Stage_Position_Rot

        NUD_dd.Value = lo_EBSD.DD(pointpatx, pointpaty)
        NUD_PCX.Value = lo_EBSD.PCX(pointpatx, pointpaty)
        NUD_PCY.Value = lo_EBSD.PCY(pointpatx, pointpaty)

    End Sub
    ''' <summary>
    ''' Shared by DD, PCX, PCY and band transparency. All controls are reread, not just the sender,
    ''' so the drawing always reflects the full current state.
    ''' </summary>
    Private Sub NUD_dd_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NUD_dd.ValueChanged, NUD_PCY.ValueChanged, NUD_PCX.ValueChanged, NUD_band_transparency.ValueChanged
        If active_interface = True Then
            Try

                read_donnees()
                Tra_kikuchi()
            Catch ex As Exception

            End Try
        End If
    End Sub

    Private Sub cb_transpose_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CB_band_width.CheckedChanged, CB_Band.CheckedChanged
        If active_interface = True Then
            Try
                read_donnees()
                Tra_kikuchi()
            Catch ex As Exception

            End Try
        End If

    End Sub
    ''' <summary>
    ''' Colours are refreshed after read_donnees has rebuilt the plane lists and before the
    ''' simulated pattern is redrawn.
    ''' </summary>
    Private Sub TreeView_reflectors_AfterCheck(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles TreeView_reflectors.AfterCheck
        If active_interface = True Then
            Try
                read_donnees()
                actualise_color_treeview()
                Tra_kikuchi()
            Catch ex As Exception

            End Try
        End If
    End Sub
    Private Sub NUD_aa_ValueChanged_1(ByVal sender As Object, ByVal e As System.EventArgs)
        If active_interface = True Then
        End If
    End Sub

#End Region
#Region "Routine Lecture de donnees"
    ''' <summary>
    ''' Fills the shared fields consumed by Tra_kikuchi. Because it throws on malformed node text or
    ''' mismatched phase data, every caller wraps it in Try.
    ''' </summary>
    Private Sub read_donnees()

        ' lecture des donnees de tous les NUD
        tini = NUD_tilt_ini.Value
        rini = NUD_rot_ini.Value
        phi1 = NUD_phi1.Value
        phi = NUD_phi0.Value
        phi2 = NUD_phi2.Value
        ' Only the angles go through deg2rad. The voltage, DD and pattern centre keep the units
        ' entered.
        tini = deg2rad(tini)
        rini = deg2rad(rini)
        phi1 = deg2rad(phi1)
        phi = deg2rad(phi)
        phi2 = deg2rad(phi2)
        tension = NUD_tension.Value
        dd = NUD_dd.Value
        Taille_Pixel_Camera = 0
        PCX = NUD_PCX.Value
        PCY = NUD_PCY.Value

        'lecture du nombre de phase a traiter et de leur couleur
        nbplan_to_plot = 0

        '*******recuperation des plans à tracer
        Dim st() As String
        Dim an As Int32 = 0
        ' Each top-level node is one phase. The counter an makes the n-th node map to
        ' les_phases(n-1), and a child's index maps to that phase's famille entry.
        For Each nodetitre In TreeView_reflectors.Nodes
            an += 1
            For Each leplan In nodetitre.nodes
                If leplan.checked Then

                    nbplan_to_plot += 1

                    ' Arrays grow by one per checked plane, so they always have exactly
                    ' nbplan_to_plot entries.
                    ReDim Preserve plan_h(nbplan_to_plot - 1)
                    ReDim Preserve plan_k(nbplan_to_plot - 1)
                    ReDim Preserve plan_l(nbplan_to_plot - 1)

                    ReDim Preserve plan_dhkl(nbplan_to_plot - 1)
                    ReDim Preserve plan_Fact_Struct(nbplan_to_plot - 1)
                    ReDim Preserve plan_couleur(nbplan_to_plot - 1)
                    ReDim Preserve plan_phase(nbplan_to_plot - 1)

                    ' Token 0 is skipped and tokens 1 to 3 are read as h, k, l. Text with fewer
                    ' than four tokens raises an index exception.
                    st = leplan.text.Split(New Char() {";"c, ControlChars.Tab, " "c, ":"c, "/"c, ","c}, StringSplitOptions.RemoveEmptyEntries)
                    plan_h(nbplan_to_plot - 1) = CSng(st(1))
                    plan_k(nbplan_to_plot - 1) = CSng(st(2))
                    plan_l(nbplan_to_plot - 1) = CSng(st(3))
                    plan_dhkl(nbplan_to_plot - 1) = les_phases(an - 1).famille(leplan.index).d_hkl
                    plan_Fact_Struct(nbplan_to_plot - 1) = les_phases(an - 1).famille(leplan.index).Struct_Fact
                    plan_couleur(nbplan_to_plot - 1) = leplan.forecolor
                    ' Phase numbers are 1-based here, which is why the filter below compares
                    ' against i + 1.
                    plan_phase(nbplan_to_plot - 1) = an

                End If
            Next
        Next


        '*******fin de la recuperation des plans à tracer

        nbphase = an
        ' One reflector list per phase, recreated on every call so unchecked planes disappear.
        ReDim les_plans(nbphase - 1)

        For i = 0 To nbphase - 1
            'initialisation de la structure de stockage des plans cristallo du ste etudie
            les_plans(i) = New List(Of un_plan)
            ' Symmetry matrices are recomputed each call. Each table row is applied through row
            ' index j, so Rows.Count is the number of generated copies per plane.
            ReDim les_phases(i).LesMatSyms(0)
            les_phases(i).LesMatSyms(0) = matrices_de_sym(les_phases(i))
            ' Sized as checked planes times operators, for example 2 planes x 48 rows = 96 slots.
            ' They are reallocated per phase, so after the loop they hold the last phase's
            ' expansions.
            ReDim tous_plan_h(les_phases(i).LesMatSyms(0).Rows.Count * nbplan_to_plot - 1)
            ReDim tous_plan_k(les_phases(i).LesMatSyms(0).Rows.Count * nbplan_to_plot - 1)
            ReDim tous_plan_l(les_phases(i).LesMatSyms(0).Rows.Count * nbplan_to_plot - 1)
            ReDim tous_plan_dhkl(les_phases(i).LesMatSyms(0).Rows.Count * nbplan_to_plot - 1)
            ReDim tous_plan_Fact_Struct(les_phases(i).LesMatSyms(0).Rows.Count * nbplan_to_plot - 1)

            Dim vect(2) As Single
            Dim vect2(2) As Single
            tous_nbplan_to_plot = 0
            For ipl = 0 To nbplan_to_plot - 1
                ' Planes of other phases are skipped, so each phase list only gets its own
                ' reflectors.
                If plan_phase(ipl) <> i + 1 Then Continue For

                For j = 0 To les_phases(i).LesMatSyms(0).Rows.Count - 1
                    vect(0) = plan_h(ipl)
                    vect(1) = plan_k(ipl)
                    vect(2) = plan_l(ipl)
                    tous_nbplan_to_plot += 1
                    vect2 = MULTVECtable(vect, les_phases(i).LesMatSyms(0), j)
                    tous_plan_h(tous_nbplan_to_plot - 1) = vect2(0)
                    tous_plan_k(tous_nbplan_to_plot - 1) = vect2(1)
                    tous_plan_l(tous_nbplan_to_plot - 1) = vect2(2)
                    tous_plan_dhkl(tous_nbplan_to_plot - 1) = plan_dhkl(ipl)
                    tous_plan_Fact_Struct(tous_nbplan_to_plot - 1) = plan_Fact_Struct(ipl)
                    Dim lereflecteur As un_plan
                    ' CInt rounds the transformed float indices to the nearest integer.
                    lereflecteur.h = CInt(vect2(0))
                    lereflecteur.k = CInt(vect2(1))
                    lereflecteur.l = CInt(vect2(2))
                    ' A negative l flips the sign of all three indices, so (1,-1,-2) is stored as
                    ' (-1,1,2).
                    If vect2(2) < 0 Then
                        lereflecteur.h = CInt(-vect2(0))
                        lereflecteur.k = CInt(-vect2(1))
                        lereflecteur.l = CInt(-vect2(2))
                    End If

                    lereflecteur.dhkl = plan_dhkl(ipl)
                    lereflecteur.fact_struct = plan_Fact_Struct(ipl)
                    lereflecteur.couleur = plan_couleur(ipl)
                    lereflecteur.laphase = i + 1
                    Dim quelplan As Boolean = True
                    ' A plane is rejected if it or its opposite is already listed. Both tests are
                    ' needed because l = 0 planes are not sign-normalized: (1,1,0) and (-1,-1,0)
                    ' keep one entry.
                    For k = 0 To les_plans(i).Count - 1
                        If les_plans(i)(k).h = -lereflecteur.h And les_plans(i)(k).k = -lereflecteur.k And les_plans(i)(k).l = -lereflecteur.l Then
                            quelplan = False
                        End If
                        If les_plans(i)(k).h = lereflecteur.h And les_plans(i)(k).k = lereflecteur.k And les_plans(i)(k).l = lereflecteur.l Then
                            quelplan = False
                        End If
                    Next
                    If quelplan = True Then
                        les_plans(i).Add(lereflecteur)
                    End If
                Next

            Next
        Next

        ' ici on calcule le dhkl de tous les plans du fichier phase
        For i = 0 To nbphase - 1
            ' Phase structure and cell volume are rebuilt from the space group only after every
            ' list is complete.
            les_phases(i).rempli_structure_phase_from_space_groupe(les_phases(i).Spatial_Grp)
            les_phases(i).calcul_volume_maille()
        Next


    End Sub

    ''' <summary>
    ''' Maps a click on the displayed map to the pixel under it, updates the pattern, then redraws.
    ''' </summary>
    Private Sub PB_Map_MouseDown(sender As Object, e As MouseEventArgs) Handles PB_Map.MouseDown
        Dim Ratio_Imagemapsurbmpbox As Single
        Dim coordsouris As PointF
        Dim a, b As Single

        ' Display pixels per map length unit. For example, width 400, NbpixX 100 and stepX 0.5
        ' give 8. A click at X = 40 then gives a = 5 and column Int(5 / 0.5) = 10.
        Ratio_Imagemapsurbmpbox = CSng(PB_Map.Image.Width / lo_EBSD.NbpixX / lo_EBSD.stepX)
        coordsouris = CType(New Point(e.X, e.Y), Drawing.PointF)

        a = coordsouris.X / Ratio_Imagemapsurbmpbox
        ' Y uses the width-based ratio too, which assumes equal display scaling on both axes.
        b = coordsouris.Y / Ratio_Imagemapsurbmpbox

        'attention le point à l'origine de la map reelle doit correspondre au point à l'origine de la map affichee
        NumPixXlocMouse = Int(a / lo_EBSD.stepX)
        NumPixYlocMouse = Int(b / lo_EBSD.stepY)
        ' Row-major index, matching the Mod/division decoding in update_pattern.
        lepixcourant = NumPixXlocMouse + NumPixYlocMouse * lo_EBSD.NbpixX

        ' update_pattern writes the controls first, so read_donnees picks up this pixel's angles
        ' and calibration.
        update_pattern(lepixcourant, PB_pattern_sim)
        If active_interface = True Then
            Try
                read_donnees()
                Tra_kikuchi()
            Catch ex As Exception

            End Try
        End If

    End Sub

    Private Sub read_phases2()

    End Sub
    ''' <summary>
    ''' Redraws both pattern boxes for the current pixel in the new colour map. There is no
    ''' active_interface check here.
    ''' </summary>
    Private Sub CbB_Color_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CbB_Color.SelectedIndexChanged
        update_pattern(lepixcourant, PB_first_pattern)
        update_pattern(lepixcourant, PB_pattern_sim)

    End Sub

    ''' <summary>
    ''' Rebuilds the phase families only once the interface is active.
    ''' </summary>
    Private Sub NUD_dhkl_limit_ValueChanged(sender As Object, e As EventArgs)
        If active_interface Then
            actualise_phase_famille()
        End If
    End Sub

#End Region
End Class
