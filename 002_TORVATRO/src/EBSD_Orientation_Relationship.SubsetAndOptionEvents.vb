' Event handlers for the orientation-relationship form. One button splits the EBSD map into one
' subset file per O.R., using the per-pixel boundary matches (CSL_detect_new_D and
' CSL_detect_new_B) that an earlier calculation must already have filled. Another button builds,
' for each grain and each O.R., the combined orientation matrix under every pair of symmetry
' operators of the two phases. The phase selectors and index boxes show the extra Miller–Bravais
' index for hexagonal phases. The x-in-a choice is copied onto EBSD_Interface, whose radio buttons
' the matrix calculation then reads for its hexagonal conversions. Shared state lives in lo_EBSD,
' nbcsl and the csl_* arrays, all indexed by O.R. number.
Imports System.Windows.Forms.DataVisualization.Charting
Imports System.Math
Imports System.IO
Imports lumenera

Partial Public Class EBSD_Orientation_Relationship
    Inherits System.Windows.Forms.Form

    Private Sub btn_subset_OR_Click(sender As Object, e As EventArgs) Handles btn_subset_OR.Click
        Dim rep As DialogResult
        Dim my_box As MessageBox
        ' Only CSL_detect_new_B is tested; if it exists, the code also expects CSL_detect_new_D to
        ' have been filled by the same calculation. Whichever button the user presses, the handler
        ' leaves without writing anything.
        If CSL_detect_new_B Is Nothing Then
            my_box = New MessageBox("Please run the calculation first",
                                    False, False, "info")
            rep = my_box.ShowDialog
            If rep = Windows.Forms.DialogResult.Yes Then
                Exit Sub
            ElseIf rep = Windows.Forms.DialogResult.No Then
                Exit Sub
            End If
            Exit Sub
        End If
        ' Each O.R. gets a fresh mask, its own bounding box and its own output file; n is the id
        ' that boundary matches are compared against.
        For n = 0 To nbcsl - 1
            Dim str_id As String
            ' Mask of the pixels that touch a boundary matching O.R. n, sized to the full map as
            ' (x, y).
            Dim buff_matrix(lo_EBSD.NbpixX - 1, lo_EBSD.NbpixY - 1) As Integer

            ' These sentinels are replaced by the first marked pixel; Xmax staying at -1 means
            ' nothing matched.
            Dim Xmin As Integer = 1000000000
            Dim Ymin As Integer = 1000000000
            Dim Xmax As Integer = -1
            Dim Ymax As Integer = -1


            For i = 0 To lo_EBSD.NbpixX - 1
                For j = 0 To lo_EBSD.NbpixY - 1
                    buff_matrix(i, j) = 0
                Next
            Next

            debut_PGB("Making subset", 0, 0)

            ' Each match also marks the x+1 or y+1 neighbour; the last column has no D boundary
            ' and the last row no B boundary (id -1), so no neighbour outside the map is marked.
            For x = 0 To lo_EBSD.NbpixX - 1

                ' Progress is reported per column, because x is the outer loop.
                active_PGB(x, lo_EBSD.NbpixX, 0, 0)
                For y = 0 To lo_EBSD.NbpixY - 1
                    Dim Nline As Integer
                    ' Boundary results are stored in a flat array, row by row in y. For example,
                    ' with NbpixX = 100, the pixel x = 3, y = 2 gives index 2*100 + 3 = 203.
                    Nline = y * lo_EBSD.NbpixX + x
                    ' Pixels with phase 0 are never marked from their own boundaries. They can
                    ' still be marked as the neighbour of an indexed pixel, but they never widen
                    ' the bounding box.
                    If lo_EBSD.Phase(x, y) <> 0 Then

                        ' The D boundary is shared with the pixel at x+1, so both sides of it
                        ' enter the subset.
                        If CSL_detect_new_D(Nline).id = n Then
                            buff_matrix(x, y) = 1
                            buff_matrix(x + 1, y) = 1
                        End If
                        ' The B boundary is shared with the pixel at y+1, so both sides are
                        ' marked.
                        If CSL_detect_new_B(Nline).id = n Then
                            buff_matrix(x, y) = 1
                            buff_matrix(x, y + 1) = 1
                        End If

                        ' This test runs after both neighbour marks of the current pixel. A pixel
                        ' marked earlier as another pixel's x+1 or y+1 neighbour also counts here
                        ' when the loop reaches it.
                        If buff_matrix(x, y) > 0 Then
                            If x < Xmin Then Xmin = x
                            If y < Ymin Then Ymin = y
                            If x > Xmax Then Xmax = x
                            If y > Ymax Then Ymax = y
                        End If
                    End If
                Next
            Next
            fin_PGB_indet()
            ' An O.R. that matched no boundary gives no subset.
            If Xmax < 0 Then Continue For
            ' For example, base name "scan" and id "1" give "scan_OR_1.ebsd.torvatro", written as
            ' scan_OR_1.h5atex in the working directory.
            str_id = DirName_TORVATRO & "\" & FileSansExt.Substring(0, FileSansExt.Length) & "_OR_" & csl_id(n) & ".ebsd.torvatro"
            ' Xmax + 1 and Ymax + 1 are passed, so the upper bounds sit one past the last marked
            ' column and row. The mask is given for the whole map, and the box selects the region
            ' to write.
            Distrib.write_torvatro_subset(buff_matrix, Xmin, Xmax + 1, Ymin, Ymax + 1, str_id, lo_EBSD.KIKU_flag, False, True, "")

        Next
        my_box = New MessageBox("Files have been created in your working directory",
                                     False, False, "succes")
        rep = my_box.ShowDialog
        If rep = Windows.Forms.DialogResult.Yes Then
            Exit Sub
        ElseIf rep = Windows.Forms.DialogResult.No Then
            Exit Sub
        End If
    End Sub

    Private Sub BTN_ANALYSE_Click(sender As Object, e As EventArgs)
    End Sub
    ''' <summary>
    ''' NUDPhase1 holds a 1-based phase number, so 1 is subtracted to index les_phases.
    ''' </summary>
    Private Sub NUDPhase1_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NUDPhase1.ValueChanged
        ' For a hexagonal phase, the third plane and direction boxes move right to x = 295.
        ' Otherwise they sit at x = 270. Only the horizontal position changes.
        If lo_EBSD.les_phases(NUDPhase1.Value - 1).SystemCrist = "Hexagonal" Then
            NUD_Plane1_l.Location = New Point(295, NUD_Plane1_l.Location.Y)
            NUD_Dir1_w.Location = New Point(295, NUD_Dir1_w.Location.Y)
        Else
            NUD_Plane1_l.Location = New Point(270, NUD_Plane1_l.Location.Y)
            NUD_Dir1_w.Location = New Point(270, NUD_Dir1_w.Location.Y)
        End If
        lbl_phasename1.Text = lo_EBSD.les_phases(NUDPhase1.Value - 1).Nom
    End Sub
    ''' <summary>
    ''' Same layout logic as for phase 1, applied to the second phase's controls.
    ''' </summary>
    Private Sub NUDPhase2_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NUDPhase2.ValueChanged
        If lo_EBSD.les_phases(NUDPhase2.Value - 1).SystemCrist = "Hexagonal" Then
            NUD_Plane2_l.Location = New Point(295, NUD_Plane2_l.Location.Y)
            NUD_Dir2_w.Location = New Point(295, NUD_Dir2_w.Location.Y)
        Else
            NUD_Plane2_l.Location = New Point(270, NUD_Plane2_l.Location.Y)
            NUD_Dir2_w.Location = New Point(270, NUD_Dir2_w.Location.Y)
        End If
        lbl_phasename2.Text = lo_EBSD.les_phases(NUDPhase2.Value - 1).Nom
    End Sub


    ''' <summary>
    ''' Any change to the first two plane or direction indices of either phase refreshes the derived
    ''' third Miller–Bravais index.
    ''' </summary>
    Private Sub NUD_Plane1_h_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NUD_Plane1_h.ValueChanged,
        NUD_Plane2_h.ValueChanged, NUD_Plane1_k.ValueChanged, NUD_Plane2_k.ValueChanged, NUD_Dir1_u.ValueChanged, NUD_Dir2_u.ValueChanged,
        NUD_Dir1_v.ValueChanged, NUD_Dir2_v.ValueChanged
        actualise_4indice()
    End Sub
    ''' <summary>
    ''' Computes the redundant Miller–Bravais index as minus the sum of the first two. For example,
    ''' h = 1 and k = 0 give -1, and u = 2 and v = -1 give -1.
    ''' </summary>
    Private Sub actualise_4indice()
        lbl_4_d1.Text = (-NUD_Dir1_u.Value - NUD_Dir1_v.Value).ToString
        lbl_4_d2.Text = (-NUD_Dir2_u.Value - NUD_Dir2_v.Value).ToString
        lbl_4_n1.Text = (-NUD_Plane1_h.Value - NUD_Plane1_k.Value).ToString
        lbl_4_n2.Text = (-NUD_Plane2_h.Value - NUD_Plane2_k.Value).ToString

    End Sub
    Private Sub Btn_colorbar_OR_Click(sender As Object, e As EventArgs) Handles btn_colorbar_OR.Click
        ' The current colour bar is handed to the Colorbars dialog through a shared variable. The
        ' result is read back from lacolorbar after the modal dialog closes, so this order of
        ' steps matters.
        lacolorbaractuelle = colorbar_OR
        Colorbars.ShowDialog()
        colorbar_OR = lacolorbar

        btn_colorbar_OR.BackgroundImage = colorbar_OR.Image_Colorbar_H


    End Sub

    ''' <summary>
    ''' The combo box is refreshed first. The choice is then copied to EBSD_Interface, because
    ''' Button1_Click reads the x-in-a and y-in-a choice from there, not from this form.
    ''' </summary>
    Private Sub RB_x_in_a_CheckedChanged(sender As Object, e As EventArgs) Handles RB_x_in_a.CheckedChanged
        actualise_combo_OR()
        If RB_x_in_a.Checked = True Then
            EBSD_Interface.RB_x_in_a.Checked = True
        Else
            EBSD_Interface.RB_y_in_a.Checked = True
        End If
    End Sub

    ''' <summary>
    ''' The thickness box is editable only while the custom-thickness option is checked.
    ''' </summary>
    Private Sub RB_TALLAZA_CUSTOM_THICKNESS_CheckedChanged(sender As Object, e As EventArgs) Handles RB_TALLAZA_CUSTOM_THICKNESS.CheckedChanged
        If RB_TALLAZA_CUSTOM_THICKNESS.Checked Then
            NUD_sizebound.Enabled = True
        Else
            NUD_sizebound.Enabled = False
        End If

    End Sub

    ''' <summary>
    ''' For each grain, this turns each O.R. into an orientation matrix in sample axes, once for
    ''' every pair of symmetry operators of the two phases. Only the first phase's plane and
    ''' direction enter the result through BB1, and the second phase's through mat_sa.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Dim Mse1, Mse2, Ms_grain_a, Ms_grain_b As VecteurIndexation
        Dim Ms_g1s, Ms_g2s As Single
        Dim nbgrain_pha1 As Integer
        Dim resul_phasefrac(,) As Integer

        Dim n_x_in_a As Boolean
        Dim mat_gr(2, 2) As Single
        n_x_in_a = EBSD_Interface.RB_x_in_a.Checked
        debut_PGB("Finding O.R.", 0, 0)
        nbgrain_pha1 = 0
        ReDim resul_phasefrac(lo_EBSD.Nbphase, lo_EBSD.Nbphase)
        ' Grains are numbered from 1 to nbgrain in GrEul.
        For y = 1 To nbgrain
            active_PGB(y, lo_EBSD.NbpixX - 1, 0, 0)
            ' mat_gr is the grain's orientation matrix built from its three Euler angles.
            mat_gr = EULERtrans(GrEul(y).fi1, GrEul(y).fi, GrEul(y).fi2)
            For kol = 0 To nbcsl - 1

                ' csl_pha1 and csl_pha2 hold 1-based phase numbers, which is why every les_phases
                ' and LesMatSyms lookup subtracts 1.
                Ms_g1s = csl_pha1(kol)
                Ms_g2s = csl_pha2(kol)
                Mse1.x = csl_h1(kol)
                Mse1.y = csl_k1(kol)
                Mse1.z = csl_l1(kol)
                Mse2.x = csl_h2(kol)
                Mse2.y = csl_k2(kol)
                Mse2.z = csl_l2(kol)
                Ms_grain_a.x = csl_u1(kol)
                Ms_grain_a.y = csl_v1(kol)
                Ms_grain_a.z = csl_w1(kol)
                Ms_grain_b.x = csl_u2(kol)
                Ms_grain_b.y = csl_v2(kol)
                Ms_grain_b.z = csl_w2(kol)
                ' Hexagonal four-index plane and direction are converted to three-index vectors
                ' with the phase's c/a ratio. The axis convention comes from
                ' EBSD_Interface.RB_y_in_a.
                If lo_EBSD.les_phases(Ms_g1s - 1).SystemCrist = "Hexagonal" Then
                    Mse1 = miller_bravais_to_miller(Mse1.x, Mse1.y, Mse1.z,
                                    lo_EBSD.les_phases(Ms_g1s - 1).latt_c / lo_EBSD.les_phases(Ms_g1s - 1).latt_a, "plan", EBSD_Interface.RB_y_in_a.Checked)
                    Ms_grain_a = miller_bravais_to_miller(Ms_grain_a.x, Ms_grain_a.y, Ms_grain_a.z,
                                    lo_EBSD.les_phases(Ms_g1s - 1).latt_c / lo_EBSD.les_phases(Ms_g1s - 1).latt_a, "direction", EBSD_Interface.RB_y_in_a.Checked)
                End If

                If lo_EBSD.les_phases(Ms_g2s - 1).SystemCrist = "Hexagonal" Then
                    Mse2 = miller_bravais_to_miller(Mse2.x, Mse2.y, Mse2.z,
                                    lo_EBSD.les_phases(Ms_g2s - 1).latt_c / lo_EBSD.les_phases(Ms_g2s - 1).latt_a, "plan", EBSD_Interface.RB_y_in_a.Checked)
                    Ms_grain_b = miller_bravais_to_miller(Ms_grain_b.x, Ms_grain_b.y, Ms_grain_b.z,
                                  lo_EBSD.les_phases(Ms_g2s - 1).latt_c / lo_EBSD.les_phases(Ms_g2s - 1).latt_a, "direction", EBSD_Interface.RB_y_in_a.Checked)
                End If
                ' The vectors are normalised so that the matrices below are built from unit
                ' vectors. They are orthonormal only when the direction lies in the plane.
                Mse1 = Normalise_Vect(Mse1)
                Mse2 = Normalise_Vect(Mse2)
                Ms_grain_a = Normalise_Vect(Ms_grain_a)
                Ms_grain_b = Normalise_Vect(Ms_grain_b)
                ' BB1 holds the plane normal, the direction and their cross product (normal ×
                ' direction) as its three columns, giving a frame attached to phase 1.
                Dim BB1(2, 2) As Single
                BB1(0, 0) = Mse1.x
                BB1(1, 0) = Mse1.y
                BB1(2, 0) = Mse1.z
                BB1(0, 1) = Ms_grain_a.x
                BB1(1, 1) = Ms_grain_a.y
                BB1(2, 1) = Ms_grain_a.z
                BB1(0, 2) = Mse1.y * Ms_grain_a.z - Mse1.z * Ms_grain_a.y
                BB1(1, 2) = Mse1.z * Ms_grain_a.x - Mse1.x * Ms_grain_a.z
                BB1(2, 2) = Mse1.x * Ms_grain_a.y - Mse1.y * Ms_grain_a.x

                ' The same frame is built for phase 2 and then transposed. For an orthonormal
                ' frame, the transpose is its inverse.
                Dim mat_sa(2, 2) As Single
                mat_sa(0, 0) = Mse2.x
                mat_sa(1, 0) = Mse2.y
                mat_sa(2, 0) = Mse2.z
                mat_sa(0, 1) = Ms_grain_b.x
                mat_sa(1, 1) = Ms_grain_b.y
                mat_sa(2, 1) = Ms_grain_b.z
                mat_sa(0, 2) = Mse2.y * Ms_grain_b.z - Mse2.z * Ms_grain_b.y
                mat_sa(1, 2) = Mse2.z * Ms_grain_b.x - Mse2.x * Ms_grain_b.z
                mat_sa(2, 2) = Mse2.x * Ms_grain_b.y - Mse2.y * Ms_grain_b.x

                mat_sa = Mat_transpose(mat_sa)
                Dim mat_abp(2, 2), mat_as(2, 2), mat_sp(2, 2) As Single
                'mat sa = mat sc, mat an = mat gr
                mat_as = matmul(BB1, mat_sa, 2)
                ' Each symmetry operator is stored element by element across nine arrays. Indices
                ' 0 to 48 hold up to 49 operators per phase.
                Dim a00(48), a01(48), a02(48), a10(48), a11(48), a12(48), a20(48), a21(48), a22(48) As Double
                Dim b00(48), b01(48), b02(48), b10(48), b11(48), b12(48), b20(48), b21(48), b22(48) As Double
                Dim nb_sym_phase1 As Integer
                Dim nb_sym_phase2 As Integer
                Dim valeur_rotation_angle() As Single
                Dim list_mat_pb As New List(Of Array)
                Dim count_rotation As Integer

                nb_sym_phase1 = lo_EBSD.LesMatSyms(Ms_g1s - 1).Rows.Count
                nb_sym_phase2 = lo_EBSD.LesMatSyms(Ms_g2s - 1).Rows.Count

                For d = 0 To nb_sym_phase1 - 1

                    ' Each row of the symmetry table lists one 3×3 matrix in row-major order:
                    ' columns 0 to 2 are the first row, and so on.
                    a00(d) = lo_EBSD.LesMatSyms(Ms_g1s - 1).Rows(d)(0)
                    a01(d) = lo_EBSD.LesMatSyms(Ms_g1s - 1).Rows(d)(1)
                    a02(d) = lo_EBSD.LesMatSyms(Ms_g1s - 1).Rows(d)(2)
                    a10(d) = lo_EBSD.LesMatSyms(Ms_g1s - 1).Rows(d)(3)
                    a11(d) = lo_EBSD.LesMatSyms(Ms_g1s - 1).Rows(d)(4)
                    a12(d) = lo_EBSD.LesMatSyms(Ms_g1s - 1).Rows(d)(5)
                    a20(d) = lo_EBSD.LesMatSyms(Ms_g1s - 1).Rows(d)(6)
                    a21(d) = lo_EBSD.LesMatSyms(Ms_g1s - 1).Rows(d)(7)
                    a22(d) = lo_EBSD.LesMatSyms(Ms_g1s - 1).Rows(d)(8)
                Next
                For d = 0 To nb_sym_phase2 - 1

                    b00(d) = lo_EBSD.LesMatSyms(Ms_g2s - 1).Rows(d)(0)
                    b01(d) = lo_EBSD.LesMatSyms(Ms_g2s - 1).Rows(d)(1)
                    b02(d) = lo_EBSD.LesMatSyms(Ms_g2s - 1).Rows(d)(2)
                    b10(d) = lo_EBSD.LesMatSyms(Ms_g2s - 1).Rows(d)(3)
                    b11(d) = lo_EBSD.LesMatSyms(Ms_g2s - 1).Rows(d)(4)
                    b12(d) = lo_EBSD.LesMatSyms(Ms_g2s - 1).Rows(d)(5)
                    b20(d) = lo_EBSD.LesMatSyms(Ms_g2s - 1).Rows(d)(6)
                    b21(d) = lo_EBSD.LesMatSyms(Ms_g2s - 1).Rows(d)(7)
                    b22(d) = lo_EBSD.LesMatSyms(Ms_g2s - 1).Rows(d)(8)
                Next

                ' One slot per operator pair. For example, 24 operators in each phase give 576
                ' entries, indexed 0 to 575.
                ReDim valeur_rotation_angle(nb_sym_phase1 * nb_sym_phase2 - 1)
                ' The counter starts at -1 and is incremented before each store, so the first pair
                ' goes to index 0.
                count_rotation = -1
                For d = 0 To nb_sym_phase1 - 1
                    mat_abp(0, 0) = a00(d)
                    mat_abp(0, 1) = a01(d)
                    mat_abp(0, 2) = a02(d)
                    mat_abp(1, 0) = a10(d)
                    mat_abp(1, 1) = a11(d)
                    mat_abp(1, 2) = a12(d)
                    mat_abp(2, 0) = a20(d)
                    mat_abp(2, 1) = a21(d)
                    mat_abp(2, 2) = a22(d)
                    For d2 = 0 To nb_sym_phase2 - 1
                        mat_sp(0, 0) = b00(d2)
                        mat_sp(0, 1) = b01(d2)
                        mat_sp(0, 2) = b02(d2)
                        mat_sp(1, 0) = b10(d2)
                        mat_sp(1, 1) = b11(d2)
                        mat_sp(1, 2) = b12(d2)
                        mat_sp(2, 0) = b20(d2)
                        mat_sp(2, 1) = b21(d2)
                        mat_sp(2, 2) = b22(d2)
                        'mat ab = mat ap, mat ap -1 = mat bp 
                        'all the 'p' vectors are "primitive" vectors, they don't generate the lattice alone
                        'We cannot have a real rotation / perfect orientation relationship until the component of the lattice are identical
                        'Say we have An orientation relationship in the anti-crystal frame
                        'The anti crystal frame primitive vectors of a and s are marked ap, sp, the real lattice vector are marked aa, and ss

                        Dim mat_as_sp(,) As Single = matmul(mat_as, mat_sp, 2)

                        Dim mat_ab_as_sp(,) As Single = matmul(mat_abp, mat_as_sp, 2)

                        ' The pair's candidate matrix is formed as mat_gr · mat_abp · mat_as ·
                        ' mat_sp. This applies phase-2 symmetry first, then the O.R., then phase-1
                        ' symmetry, then the grain orientation.
                        Dim Mat_tot(,) As Single = matmul(mat_gr, mat_ab_as_sp, 2)

                        Dim Misorientation_final As Single = Mat_tot(0, 0) * mat_gr(0, 0) + Mat_tot(1, 0) * mat_gr(1, 0) + Mat_tot(2, 0) * mat_gr(2, 0) +
                                                             Mat_tot(0, 1) * mat_gr(0, 1) + Mat_tot(1, 1) * mat_gr(1, 1) + Mat_tot(2, 1) * mat_gr(2, 1) +
                                                             Mat_tot(0, 2) * mat_gr(0, 2) + Mat_tot(1, 2) * mat_gr(1, 2) + Mat_tot(2, 2) * mat_gr(2, 2)
                        ' The trace of Mat_tot is what gets stored. For an orthonormal Mat_tot it
                        ' equals 1 + 2cos θ of its rotation angle, so the identity gives 3, and a
                        ' 180° rotation gives -1.
                        Misorientation_final = Mat_tot(0, 0) + Mat_tot(1, 1) + Mat_tot(2, 2)

                        count_rotation += 1
                        valeur_rotation_angle(count_rotation) = Misorientation_final
                        ' list_mat_pb keeps the matrices in the same order as
                        ' valeur_rotation_angle, so entry k in one matches entry k in the other.
                        list_mat_pb.Add(Mat_tot)

                    Next
                Next


            Next
        Next
        fin_PGB()
    End Sub
End Class
