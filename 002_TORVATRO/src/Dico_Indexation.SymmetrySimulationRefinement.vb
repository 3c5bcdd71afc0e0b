' Holds crystal-symmetry and orientation routines for the indexing form. SymMatLoad returns the
' rotation matrices of a named crystal system as rows of a nine-column table. detectsym guesses
' that system name from the lattice lengths and angles. vazy_simul_pattern uses detectsym when the
' current phase has no usable space group, then rotates symmetry-equivalent normals by the form's
' Euler angles and plots a short curve of points into the pattern picture box. The refine button
' re-indexes every map pixel inside a narrow Euler window around its stored orientation, writes
' the result back in radians and saves the dataset.
Imports System.Math


Partial Public Class Dico_Indexation
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Each returned row is one 3x3 matrix flattened into columns 0 to 8, in the order the nine
    ''' values appear in each Rows.Add call. QuelleSym is only read, and it must match a Case label
    ''' as written.
    ''' </summary>
    Public Function SymMatLoad(ByRef QuelleSym As String) As DataTable
        Dim Mat As New DataTable("Sym")
        ' Equals sin 60° (about 0.866); with 0.5 as cos 60° it builds the 60° and 120° rotations
        ' about z used by the hexagonal and trigonal cases.
        Dim isqr32 As Single = System.Math.Sqrt(3) / 2
        ' The Integer index is converted to the column name, so the columns are named "0" to "8"
        ' and all hold Single values.
        For i = 0 To 8
            ' add columns
            Mat.Columns.Add(i, GetType(Single))
        Next

        Mat.Clear()

        Select Case QuelleSym
            Case "CUBIC"

                ' The 24 proper rotations of the cube: the identity, three 2-folds about the axes,
                ' eight 3-folds about the body diagonals, then six 2-folds about face diagonals
                ' and six 4-fold rotations.
                Mat.Rows.Add(1, 0, 0, 0, 1, 0, 0, 0, 1)
                Mat.Rows.Add(-1, 0, 0, 0, 1, 0, 0, 0, -1)
                Mat.Rows.Add(-1, 0, 0, 0, -1, 0, 0, 0, 1)
                Mat.Rows.Add(1, 0, 0, 0, -1, 0, 0, 0, -1)

                Mat.Rows.Add(0, 1, 0, 0, 0, 1, 1, 0, 0)
                Mat.Rows.Add(0, -1, 0, 0, 0, 1, -1, 0, 0)
                Mat.Rows.Add(0, -1, 0, 0, 0, -1, 1, 0, 0)
                Mat.Rows.Add(0, 1, 0, 0, 0, -1, -1, 0, 0)

                Mat.Rows.Add(0, 0, 1, 1, 0, 0, 0, 1, 0)
                Mat.Rows.Add(0, 0, -1, 1, 0, 0, 0, -1, 0)
                Mat.Rows.Add(0, 0, -1, -1, 0, 0, 0, 1, 0)
                Mat.Rows.Add(0, 0, 1, -1, 0, 0, 0, -1, 0)

                Mat.Rows.Add(0, 0, -1, 0, -1, 0, -1, 0, 0)
                Mat.Rows.Add(0, 0, 1, 0, -1, 0, 1, 0, 0)
                Mat.Rows.Add(0, 0, 1, 0, 1, 0, -1, 0, 0)
                Mat.Rows.Add(0, 0, -1, 0, 1, 0, 1, 0, 0)
                Mat.Rows.Add(-1, 0, 0, 0, 0, -1, 0, -1, 0)
                Mat.Rows.Add(1, 0, 0, 0, 0, -1, 0, 1, 0)
                Mat.Rows.Add(1, 0, 0, 0, 0, 1, 0, -1, 0)
                Mat.Rows.Add(-1, 0, 0, 0, 0, 1, 0, 1, 0)
                Mat.Rows.Add(0, -1, 0, -1, 0, 0, 0, 0, -1)
                Mat.Rows.Add(0, 1, 0, -1, 0, 0, 0, 0, 1)
                Mat.Rows.Add(0, 1, 0, 1, 0, 0, 0, 0, -1)
                Mat.Rows.Add(0, -1, 0, 1, 0, 0, 0, 0, 1)

            ' Subset of 12 rotations: the identity, the eight 3-fold diagonal rotations and the
            ' three axial 2-folds, without any 4-fold or diagonal 2-fold.
            Case "CUBICm3" ' tetraedrique
                Mat.Rows.Add(1, 0, 0, 0, 1, 0, 0, 0, 1) ' 1ere sym

                Mat.Rows.Add(0, 0, 1, 1, 0, 0, 0, 1, 0)
                Mat.Rows.Add(0, 1, 0, 0, 0, 1, 1, 0, 0)
                Mat.Rows.Add(0, -1, 0, 0, 0, 1, -1, 0, 0)
                Mat.Rows.Add(0, -1, 0, 0, 0, -1, 1, 0, 0)
                Mat.Rows.Add(0, 1, 0, 0, 0, -1, -1, 0, 0)
                Mat.Rows.Add(0, 0, -1, 1, 0, 0, 0, -1, 0)
                Mat.Rows.Add(0, 0, -1, -1, 0, 0, 0, 1, 0)
                Mat.Rows.Add(0, 0, 1, -1, 0, 0, 0, -1, 0)

                Mat.Rows.Add(-1, 0, 0, 0, 1, 0, 0, 0, -1)
                Mat.Rows.Add(-1, 0, 0, 0, -1, 0, 0, 0, 1)
                Mat.Rows.Add(1, 0, 0, 0, -1, 0, 0, 0, -1)

            ' Six rotations about z in 60° steps, then six 2-folds that send z to -z. For example,
            ' the row (0.5, isqr32, 0, -isqr32, 0.5, 0, 0, 0, 1) turns x by 60° about z.
            Case "HEXAGONAL"

                Mat.Rows.Add(1, 0, 0, 0, 1, 0, 0, 0, 1)

                Mat.Rows.Add(0.5, isqr32, 0, -isqr32, 0.5, 0, 0, 0, 1)
                Mat.Rows.Add(-0.5, isqr32, 0, -isqr32, -0.5, 0, 0, 0, 1)
                Mat.Rows.Add(-1, 0, 0, 0, -1, 0, 0, 0, 1)
                Mat.Rows.Add(-0.5, -isqr32, 0, isqr32, -0.5, 0, 0, 0, 1)
                Mat.Rows.Add(0.5, -isqr32, 0, isqr32, 0.5, 0, 0, 0, 1)

                Mat.Rows.Add(-0.5, isqr32, 0, isqr32, 0.5, 0, 0, 0, -1)
                Mat.Rows.Add(0.5, isqr32, 0, isqr32, -0.5, 0, 0, 0, -1)
                Mat.Rows.Add(1, 0, 0, 0, -1, 0, 0, 0, -1)
                Mat.Rows.Add(0.5, -isqr32, 0, -isqr32, -0.5, 0, 0, 0, -1)
                Mat.Rows.Add(-0.5, -isqr32, 0, -isqr32, 0.5, 0, 0, 0, -1)
                Mat.Rows.Add(-1, 0, 0, 0, 1, 0, 0, 0, -1)


            ' Only the six z rotations (0, 120, 240, 60, 180 and 300 degrees), with no 2-fold that
            ' flips z.
            Case "Trigonal6m"
                Mat.Rows.Add(1, 0, 0, 0, 1, 0, 0, 0, 1)


                Mat.Rows.Add(-1 / 2, isqr32, 0, -isqr32, -1 / 2, 0, 0, 0, 1)
                Mat.Rows.Add(-1 / 2, -isqr32, 0, isqr32, -1 / 2, 0, 0, 0, 1)
                Mat.Rows.Add(1 / 2, isqr32, 0, -isqr32, 1 / 2, 0, 0, 0, 1)
                Mat.Rows.Add(-1, 0, 0, 0, -1, 0, 0, 0, 1)
                Mat.Rows.Add(1 / 2, -isqr32, 0, isqr32, 1 / 2, 0, 0, 0, 1)

            ' Identity and the two 120° rotations about z, plus three 2-folds that flip z.
            Case "Trigonal3m"
                Mat.Rows.Add(1, 0, 0, 0, 1, 0, 0, 0, 1)
                Mat.Rows.Add(-1 / 2, isqr32, 0, -isqr32, -1 / 2, 0, 0, 0, 1)
                Mat.Rows.Add(-1 / 2, -isqr32, 0, isqr32, -1 / 2, 0, 0, 0, 1)
                Mat.Rows.Add(-1 / 2, -isqr32, 0, -isqr32, 1 / 2, 0, 0, 0, -1)
                Mat.Rows.Add(1, 0, 0, 0, -1, 0, 0, 0, -1)
                Mat.Rows.Add(-1 / 2, isqr32, 0, isqr32, 1 / 2, 0, 0, 0, -1)

            ' Only the identity and the 120° and 240° rotations about z.
            Case "Trigonal3"
                Mat.Rows.Add(1, 0, 0, 0, 1, 0, 0, 0, 1)
                Mat.Rows.Add(-1 / 2, isqr32, 0, -isqr32, -1 / 2, 0, 0, 0, 1)
                Mat.Rows.Add(-1 / 2, -isqr32, 0, isqr32, -1 / 2, 0, 0, 0, 1)

            ' Identity, three axial 2-folds, the two 90° rotations about z and two diagonal
            ' 2-folds: 8 rows.
            Case "TETRAGONAL"

                Mat.Rows.Add(1, 0, 0, 0, 1, 0, 0, 0, 1)

                Mat.Rows.Add(-1, 0, 0, 0, 1, 0, 0, 0, -1)
                Mat.Rows.Add(1, 0, 0, 0, -1, 0, 0, 0, -1)
                Mat.Rows.Add(-1, 0, 0, 0, -1, 0, 0, 0, 1)

                Mat.Rows.Add(0, 1, 0, -1, 0, 0, 0, 0, 1)
                Mat.Rows.Add(0, -1, 0, 1, 0, 0, 0, 0, 1)
                Mat.Rows.Add(0, 1, 0, 1, 0, 0, 0, 0, -1)
                Mat.Rows.Add(0, -1, 0, -1, 0, 0, 0, 0, -1)

            ' The four rotations about z in 90° steps.
            Case "Quadratique4m"
                Mat.Rows.Add(1, 0, 0, 0, 1, 0, 0, 0, 1)
                Mat.Rows.Add(0, -1, 0, 1, 0, 0, 0, 0, 1)
                Mat.Rows.Add(-1, 0, 0, 0, -1, 0, 0, 0, 1)
                Mat.Rows.Add(0, 1, 0, -1, 0, 0, 0, 0, 1)

            ' Identity plus the 2-folds about y, x and z.
            Case "ORTHORHOMBIC"

                Mat.Rows.Add(1, 0, 0, 0, 1, 0, 0, 0, 1)
                Mat.Rows.Add(-1, 0, 0, 0, 1, 0, 0, 0, -1)
                Mat.Rows.Add(1, 0, 0, 0, -1, 0, 0, 0, -1)
                Mat.Rows.Add(-1, 0, 0, 0, -1, 0, 0, 0, 1)


            ' Identity and the 2-fold about y (x and z negated).
            Case "MONOCLINIC"

                Mat.Rows.Add(1, 0, 0, 0, 1, 0, 0, 0, 1)
                Mat.Rows.Add(-1, 0, 0, 0, 1, 0, 0, 0, -1)

            Case "TRICLINIC"

                Mat.Rows.Add(1, 0, 0, 0, 1, 0, 0, 0, 1)

            ' An unrecognised name gives a table with its nine columns but no rows, so callers
            ' looping over Rows do nothing.
            Case Else


        End Select

        Return Mat

    End Function

    ''' <summary>
    ''' Uses exact Single comparisons, so lengths or angles with rounding noise (such as 89.99)
    ''' never match. Only CUBIC, HEXAGONAL, TETRAGONAL, ORTHORHOMBIC, MONOCLINIC or TRICLINIC can
    ''' replace "unknown".
    ''' </summary>
    Public Function detectsym(ByRef a As Single, ByRef b As Single, ByRef c As Single, ByRef alpha As Single, ByRef beta As Single, ByRef gamma As Single) As String

        Dim symout As String = "unknown"

        ' When a = b = c but any angle differs from 90, the result stays "unknown".
        If a = b And a = c Then
            If alpha = 90 And beta = 90 And gamma = 90 Then
                symout = "CUBIC"
            End If
        ElseIf (a = b And Not (a = c) And Not (b = c)) AndAlso (alpha = 90 And beta = 90 And gamma = 120) Then
            symout = "HEXAGONAL"
        ElseIf a = b And Not (a = c) Then
            If alpha = 90 And beta = 90 And gamma = 90 Then
                symout = "TETRAGONAL"
            End If
        ElseIf Not (a = b) And Not (a = c) And Not (b = c) Then
            If alpha = 90 And beta = 90 And gamma = 90 Then
                symout = "ORTHORHOMBIC"
            ElseIf alpha = 90 And Not (beta = 90) And gamma = 90 Then
                symout = "MONOCLINIC"
            ElseIf Not (alpha = beta) And Not (gamma = beta) And Not (gamma = alpha) Then
                ' Triclinic also needs all three angles to differ, with alpha and beta not 90.
                If Not (alpha = 90) And Not (beta = 90) Then
                    symout = "TRICLINIC"
                End If
            End If
        End If

        Return symout
    End Function

    ''' <summary>
    ''' Reads the Euler angles and the scale deltad from the form. The method writes Spatial_Grp,
    ''' SystemCrist and LesMatSyms on la_phase_courante before drawing.
    ''' </summary>
    Private Sub vazy_simul_pattern()

        Dim eu1 As Single = Convert.ToSingle(NUD_phi1.Value)
        Dim eu0 As Single = Convert.ToSingle(NUD_phi0.Value)
        Dim eu2 As Single = Convert.ToSingle(NUD_phi2.Value)
        Dim deltad As Single = Convert.ToSingle(NUD_dd.Value)

        Dim Ustar(2) As Single
        Dim indices(2) As Single
        Dim normind As Single

        Dim thetaB As Single
        Dim thetaR As Single
        Dim distance As Single
        Dim distanceProj As Single
        Dim k As Integer

        Dim LaMat() As Single

        Dim riUstar, riseg As ModulepublicDeclarations.vecteur
        Dim EU() As Single
        Dim EUtrans(,) As Single
        Dim drawYesNo(,) As Single

        Dim Index_line As Integer

        indices(0) = 1
        indices(1) = 1
        indices(2) = 1
        ' The (1,1,1) direction is normalised to about 0.577 on each component before it goes to
        ' calculnormal.
        normind = Sqrt(indices(0) * indices(0) + indices(1) * indices(1) + indices(2) * indices(2))
        If normind > 0 Then

            indices(0) = indices(0) / normind
            indices(1) = indices(1) / normind
            indices(2) = indices(2) / normind
            ReDim EU(2)
            ReDim drawYesNo(2, 2)


            ' EUtrans is indexed (row, column) below; row ik dotted with a vector gives component
            ' ik of the rotated vector.
            EUtrans = Public_Functions.EULERtrans(eu1, eu0, eu2)


            k = 2

            Dim sg As ModulepublicDeclarations.Space_groupe
            ' Values 0 and 231 or above are out of the 230 space groups, so a group is derived
            ' from the detected crystal system instead.
            If (la_phase_courante.Spatial_Grp = 0) Or (la_phase_courante.Spatial_Grp >= 231) Then
                Dim num_spg As Integer = space_group_from_crystal_sym(detectsym(la_phase_courante.latt_a, la_phase_courante.Latt_b, la_phase_courante.latt_c, la_phase_courante.latt_al, la_phase_courante.latt_be, la_phase_courante.latt_ga))

                ' The clamp keeps the array index at 0 when the returned number is 0 or less. The
                ' result is stored back, so later calls take the Else path.
                sg = (les_spaces_groupes(Math.Max(num_spg - 1, 0)))
                la_phase_courante.Spatial_Grp = num_spg
            Else
                sg = (les_spaces_groupes(la_phase_courante.Spatial_Grp - 1))
            End If

            la_phase_courante.SystemCrist = sg.Reseau

            ' The k = 2 argument passes through unchanged. The normal replaces the unit indices
            ' before the symmetry loop.
            riUstar = Public_Functions.calculnormal(indices(0), indices(1), indices(2), la_phase_courante, k)


            'original one
            indices(0) = riUstar.X
            indices(1) = riUstar.Y
            indices(2) = riUstar.Z
            ReDim la_phase_courante.LesMatSyms(0)
            'New variables
            la_phase_courante.LesMatSyms(0) = Public_Functions.matrices_de_sym(la_phase_courante)
            ' Each table row is applied to the same normal and then rotated by EUtrans. Ustar is
            ' overwritten on every pass, so after the loop it holds the result for the last row.
            For ira As Integer = 0 To la_phase_courante.LesMatSyms(0).Rows.Count - 1

                EU = Public_Functions.MULTVECtable(indices, la_phase_courante.LesMatSyms(0), ira)
                'so now we apply the euler rotation to our normal
                For ik As Integer = 0 To 2
                    Ustar(ik) = EU(0) * EUtrans(ik, 0) + EU(1) * EUtrans(ik, 1) + EU(2) * EUtrans(ik, 2)
                Next
            Next ira

            riUstar.X = Ustar(0)
            riUstar.Y = Ustar(1)
            riUstar.Z = Ustar(2)

            riseg.X = 0
            riseg.Y = 0
            riseg.Z = 1

            ' thetaB is the angle between the rotated normal and z. thetaR = π/2 − thetaB is its
            ' elevation above the xy plane.
            thetaB = angle_from_scalar_product_radian(riUstar, riseg)
            thetaR = Math.PI / 2.0 - thetaB

            riseg.X = 1
            riseg.Y = 0
            riseg.Z = 0
            distance = angle_from_scalar_product_radian(riUstar, riseg)
            ' Combines the angle to x with the elevation to give the azimuth used in the
            ' projection below.
            distanceProj = Math.PI / 2.0 - distance - thetaR

            Dim Dimcarto As Single = 15.0
            Dim Dimcarto2 As Single = 30.0
            Dim Xaf(), YAf() As Single
            ' The Single bounds convert to an upper index of 15, giving 16 slots, one per whole
            ' degree from 15 to 30.
            ReDim Xaf(Dimcarto2 - Dimcarto)
            ReDim YAf(Dimcarto2 - Dimcarto)
            Dim k2 As Integer = -1
            For q As Single = Dimcarto To Dimcarto2
                k2 += 1
                Dim theta As Single = q * Math.PI / 180

                ' Each point lies at distance cot(theta)·deltad from the origin along
                ' distanceProj. For example, q = 15 gives a factor of about 3.73 and q = 30 gives
                ' about 1.73, both times deltad.
                Xaf(k2) = -(Math.Cos(theta) * Math.Sin(distanceProj) / Math.Sin(theta)) * deltad
                YAf(k2) = -(Math.Cos(theta) * Math.Cos(distanceProj) / Math.Sin(theta)) * deltad
            Next q

            ' The point coordinates are used directly as pixel positions from the bitmap's
            ' top-left corner, with no offset or scaling.
            Dim Pattern As New System.Drawing.Bitmap(PB_pattern_sim.Width, PB_pattern_sim.Height, System.Drawing.Imaging.PixelFormat.Format32bppArgb)
            Dim gr As Graphics = Graphics.FromImage(Pattern)
            Dim LaP As Pen
            Dim LePas As Single = 2
            LaP = New System.Drawing.Pen(Color.FromArgb(255, 255, 255, 255), LePas)
            Dim Robin As RectangleF
            Robin.Width = 2
            Robin.Height = 2
            k2 = -1
            For q As Single = Dimcarto To Dimcarto2
                k2 += 1
                Robin.X = Xaf(k2)
                Robin.Y = YAf(k2)
                gr.DrawEllipse(LaP, Robin)

            Next

            LaP.Dispose()
            ' The new bitmap is assigned before the old one is disposed, so the picture box never
            ' holds a disposed image.
            Dim oldImage As System.Drawing.Image = PB_pattern_sim.BackgroundImage
            PB_pattern_sim.BackgroundImage = Pattern
            If oldImage IsNot Nothing Then oldImage.Dispose()

            gr.Flush()
            gr.Dispose()

        End If

    End Sub


    ''' <summary>
    ''' Builds the dictionary with the angular step from nud_step_phi.
    ''' </summary>
    Private Sub btn_simul_pattern_Click(sender As Object, e As EventArgs) Handles btn_simul_pattern.Click
        create_dico(Convert.ToSingle(nud_step_phi.Value))
    End Sub

    ''' <summary>
    ''' Re-indexes every pixel column by column. Stored angles are in radians and are converted to
    ''' degrees for the search.
    ''' </summary>
    Private Sub btn_refine_Click(sender As Object, e As EventArgs) Handles btn_refine.Click
        Dim chrono As New Stopwatch()

        chrono.Start()
        Public_Functions.debut_PGB("Indeaxtion full map", 0, 0)
        For ix As Integer = 0 To lo_EBSD.NbpixX - 1
            Public_Functions.active_PGB(ix, lo_EBSD.NbpixX, 0, 0)
            For iy As Integer = 0 To lo_EBSD.NbpixY - 1

                ' Linear pixel index, row-major in x. For example, with NbpixX = 200, ix = 3 and
                ' iy = 2 give 403.
                Dim ipix As Integer = ix + iy * lo_EBSD.NbpixX
                lepixcourant = ipix

                ' The search window is the stored angle ± NUD_phi_refine, and the step equals that
                ' half-width. For example, Phi1 = 100° with a value of 5 searches from 95 to 105
                ' in steps of 5; phi1 is clamped to 0–360.
                Dim e1A As Single = Math.Max(0, lo_EBSD.Phi1(ix, iy) * 180 / Math.PI - Convert.ToDouble(NUD_phi_refine.Value))
                Dim e1B As Single = Math.Min(lo_EBSD.Phi1(ix, iy) * 180 / Math.PI + Convert.ToDouble(NUD_phi_refine.Value), 360)
                Dim deltae1 As Single = Convert.ToSingle(NUD_phi_refine.Value)

                Dim e0A As Single = Math.Max(0, lo_EBSD.Phi0(ix, iy) * 180 / Math.PI - Convert.ToDouble(NUD_phi_refine.Value))
                ' Phi0 and Phi2 are clamped to 0–90, so windows near the edges are cut short.
                Dim e0B As Single = Math.Min(lo_EBSD.Phi0(ix, iy) * 180 / Math.PI + Convert.ToDouble(NUD_phi_refine.Value), 90)
                Dim deltae0 As Single = Convert.ToSingle(NUD_phi_refine.Value)

                Dim e2A As Single = Math.Max(0, lo_EBSD.Phi2(ix, iy) * 180 / Math.PI - Convert.ToDouble(NUD_phi_refine.Value))
                Dim e2B As Single = Math.Min(lo_EBSD.Phi2(ix, iy) * 180 / Math.PI + Convert.ToDouble(NUD_phi_refine.Value), 90)
                Dim deltae2 As Single = Convert.ToSingle(NUD_phi_refine.Value)

                ' Sets euler1_found, euler0_found and euler2_found, which must be read only after
                ' this call returns; they are in degrees.
                index_un_point(e1A, e1B, deltae1, e0A, e0B, deltae0, e2A, e2B, deltae2)

                lo_EBSD.Phi1(ix, iy) = euler1_found * Math.PI / 180

                lo_EBSD.Phi0(ix, iy) = euler0_found * Math.PI / 180

                lo_EBSD.Phi2(ix, iy) = euler2_found * Math.PI / 180
                Trace_Carto(ix, iy, 1.0, euler1_found * Math.PI / 180, euler0_found * Math.PI / 180, euler2_found * Math.PI / 180)
            Next
        Next
        Public_Functions.fin_PGB()
        chrono.Stop()

        ' Shows the total seconds and the number of pixels per second.
        lbl_time_refine.Text = chrono.Elapsed.TotalSeconds & " secondes - " & Math.Round(lo_EBSD.NbpixX * lo_EBSD.NbpixY / chrono.Elapsed.TotalSeconds, 2).ToString

        Dim Newfile As String = DirName_TORVATRO & "\" & FileSansExt & "_REFINE" & ".ebsd" & ".torvatro"

        Dim grainOK(lo_EBSD.NbpixX - 1, lo_EBSD.NbpixY - 1) As Integer
        For ix As Integer = 0 To lo_EBSD.NbpixX - 1
            For iy As Integer = 0 To lo_EBSD.NbpixY - 1
                grainOK(ix, iy) = 1
            Next
        Next

        lo_EBSD.UserName = NomUTILISATEUR & " " & NomUTILISATEUR2

        ' Saves the refined lo_EBSD with its angles written back in radians, after UserName is set
        ' from the two user-name fields.
        Save_un_dataset_h5(lo_EBSD, True)
    End Sub

    ''' <summary>
    ''' Builds the dictionary using the refinement half-width as its angular step.
    ''' </summary>
    Private Sub btn_dico_refine_Click(sender As Object, e As EventArgs) Handles btn_dico_refine.Click
        create_dico(Convert.ToSingle(NUD_phi_refine.Value))
    End Sub


    Public Sub create_dico_para(lesptep_angle As Single)

    End Sub


End Class
