' Turns three crystal indices into a unit Cartesian vector for the phase's crystal system, and
' loads an image of diffraction spots behind the pattern display. calculnormal2ondes and
' calculnormal2ondes_ortho use the same steps and differ only in the Hexagonal branch: convert
' angles, map the indices to u, v, w for the system, then normalise. On the image side, load_spots
' stores the picture in image_spots, ticks CB_show_spots_image, redraws with redraw_all and
' enables btn_findspots. The checkbox handler redraws when an image is already held and opens the
' loader when none is.
Imports System.Math


Partial Public Class TEM_Condition_2_Ondes
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns the direction (ph, pk, pl) as a unit vector: each crystal system scales or mixes the
    ''' indices into u, v, w with the phase's lattice lengths and angles, and the shared tail
    ''' divides by the length.
    ''' </summary>
    Function calculnormal2ondes(ph As Single, pk As Single, pl As Single, Lo_Phase As Structure_Phase, Conv_Hexa As Integer) As vecteur
        Dim u, v, w, somme As Single
        Dim alpha, beta, gamma As Single
        Dim a, b, c As Single
        Dim A_h, A_k, A_l As Single
        ' Cos, Sin and Acos work in radians, so the stored degree angles are converted first; 90
        ' degrees becomes about 1.5708.
        alpha = Lo_Phase.latt_al * Math.PI / 180
        beta = Lo_Phase.latt_be * Math.PI / 180
        gamma = Lo_Phase.latt_ga * Math.PI / 180
        a = Lo_Phase.latt_a
        b = Lo_Phase.Latt_b
        c = Lo_Phase.latt_c
        ' SystemCrist is matched as an exact, case-sensitive string, and anything unmatched falls
        ' to Case Else.
        Select Case Lo_Phase.SystemCrist
            ' Cubic ignores the lattice lengths, so (1,1,0) normalises to about (0.707, 0.707, 0).
            Case "Cubic"
                u = ph
                v = pk
                w = pl
            Case "Hexagonal"
                A_h = ph
                A_k = pk
                A_l = pl
                ' With Conv_Hexa = 1, (1,0,0) gives (1,0,0) and (0,1,0) gives u = -0.5 and v ≈
                ' 0.866, already of length 1 when l is 0; other values of Conv_Hexa take the
                ' second axis setting.
                If Conv_Hexa = 1 Then
                    u = A_h - A_k / 2
                    v = ((A_k) * Math.Sqrt(3)) / 2
                    w = A_l * c / a
                Else
                    u = (A_h * Math.Sqrt(3)) / 2
                    v = A_k - A_h / 2
                    w = A_l * c / a
                End If
            Case "Trigonal"
                ' The "R" motif takes the same reciprocal-angle route as the Triclinic case, and
                ' any other motif takes the hexagonal-style mixing below.
                If Lo_Phase.Motif = "R" Then
                    Dim alpha_star As Single
                    Dim beta_star As Single
                    Dim gamma_star As Single

                    Dim p_star As Single
                    Dim q_star As Single
                    Dim r_star As Single

                    ' If the ratio falls outside -1..1, Acos returns NaN; that NaN carries into u,
                    ' v, w, fails the somme = 0 test and reaches the result.
                    alpha_star = Acos((Cos(gamma) * Cos(beta) - Cos(alpha)) / Sin(gamma) / Sin(beta))
                    beta_star = Acos((Cos(alpha) * Cos(gamma) - Cos(beta)) / Sin(alpha) / Sin(gamma))
                    gamma_star = Acos((Cos(beta) * Cos(alpha) - Cos(gamma)) / Sin(beta) / Sin(alpha))
                    ' p_star, q_star and r_star are the per-axis factors applied to ph, pk and pl;
                    ' they use the direct lengths, the direct angles and the starred angles from
                    ' just above.
                    p_star = 1 / (a) / Sin(beta) / Sin(gamma_star)
                    q_star = 1 / (b) / Sin(gamma) / Sin(alpha_star)
                    r_star = 1 / (c) / Sin(alpha) / Sin(beta_star)

                    u = ph * p_star
                    v = pk * q_star
                    w = pl * r_star

                Else
                    A_h = ph
                    A_k = pk
                    A_l = pl
                    ' With Conv_Hexa = 1, (1,0,0) gives u = 0 and v = 2/√3 ≈ 1.155, which
                    ' normalises to (0,1,0).
                    If Conv_Hexa = 1 Then
                        u = A_k
                        v = (2 * A_h + A_k) / Sqrt(3)
                        w = A_l * a / c
                    Else
                        u = (A_h + 2 * A_k) / Sqrt(3)
                        v = A_h
                        w = A_l * a / c
                    End If
                End If
            Case "Tetragonal"
                u = ph / a
                v = pk / b
                w = pl / c
            Case "Orthorhombic"
                u = ph / a
                v = pk / b
                w = pl / c
            Case "Monoclinic"
                A_h = ph
                A_k = pk
                A_l = pl
                ' When beta is 90 degrees, Sin(beta) is 1, so h and k are divided by the lengths
                ' alone.
                u = A_h / a / Math.Sin(beta)
                v = A_k / c / Math.Sin(beta)
                w = A_l / b
            Case "Triclinic"
                Dim alpha_star As Single
                Dim beta_star As Single
                Dim gamma_star As Single

                Dim p_star As Single
                Dim q_star As Single
                Dim r_star As Single
                alpha_star = Acos((Cos(gamma) * Cos(beta) - Cos(alpha)) / Sin(gamma) / Sin(beta))
                beta_star = Acos((Cos(alpha) * Cos(gamma) - Cos(beta)) / Sin(alpha) / Sin(gamma))
                gamma_star = Acos((Cos(beta) * Cos(alpha) - Cos(gamma)) / Sin(beta) / Sin(alpha))
                p_star = 1 / (a) / Sin(beta) / Sin(gamma_star)
                q_star = 1 / (b) / Sin(gamma) / Sin(alpha_star)
                r_star = 1 / (c) / Sin(alpha) / Sin(beta_star)

                u = ph * p_star
                v = pk * q_star
                w = pl * r_star

            Case Else
                ' The message does not stop the function: u, v and w keep their zero start values,
                ' so the result becomes the (1,0,0) fallback.
                MsgBox("The symmetry is not supported by this Torvatro version", MsgBoxStyle.Information, "A T E X - Info")
        End Select

        ' A zero-length vector, such as indices (0,0,0) or an unsupported system, returns the x
        ' axis instead of dividing by zero.
        somme = Math.Sqrt(u * u + v * v + w * w)
        If somme = 0 Then
            calculnormal2ondes.X = 1
            calculnormal2ondes.Y = 0
            calculnormal2ondes.Z = 0
        Else
            calculnormal2ondes.X = u / somme
            calculnormal2ondes.Y = v / somme
            calculnormal2ondes.Z = w / somme
        End If
    End Function
    ''' <summary>
    ''' The button only delegates, so the checkbox handler can use the same loading path.
    ''' </summary>
    Private Sub btn_load_spots_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_load_spots.Click
        load_spots()
    End Sub
    ''' <summary>
    ''' Opens a single-file image picker; the Using block disposes of the dialog whether or not a
    ''' file is chosen.
    ''' </summary>
    Private Sub load_spots()
        Using ofd As New OpenFileDialog()
            ofd.Title = "Ouvrir une image"
            ofd.Filter = "Images (*.png;*.jpg;*.jpeg;*.bmp;*.gif)|*.png;*.jpg;*.jpeg;*.bmp;*.gif|Tous les fichiers (*.*)|*.*"
            ofd.Multiselect = False
            ofd.RestoreDirectory = True

            If ofd.ShowDialog() = DialogResult.OK Then
                Try
                    ' image_spots is assigned before the checkbox is ticked, so the CheckedChanged
                    ' handler sees an image and redraws instead of reopening this dialog.
                    image_spots = Image.FromFile(ofd.FileName)
                    PB_Diff_Diag.BackgroundImageLayout = ImageLayout.Zoom

                    ' If the box was unchecked, setting it raises CheckedChanged, which already
                    ' redraws; the explicit redraw_all below also covers the case where it was
                    ' already checked.
                    CB_show_spots_image.Checked = True
                    redraw_all()
                    btn_load_spots.BackColor = Color.GreenYellow
                    ' Searching for spots is enabled only on this success path; a failure at any
                    ' earlier step is swallowed by the empty Catch, and the remaining steps do not
                    ' run.
                    btn_findspots.Enabled = True
                Catch ex As Exception
                End Try
            End If
        End Using
    End Sub
    ''' <summary>
    ''' Ticking with an image already loaded redraws, ticking with none opens the loader, and
    ''' unticking redraws, presumably without the image.
    ''' </summary>
    Private Sub CB_show_spots_image_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CB_show_spots_image.CheckedChanged
        If CB_show_spots_image.Checked Then
            If Not image_spots Is Nothing Then
                redraw_all()
            Else
                load_spots()
            End If
        Else
            redraw_all()
        End If
    End Sub




    ''' <summary>
    ''' Same mapping and normalisation as calculnormal2ondes, except for the Hexagonal branch, which
    ''' uses the mixing that the trigonal non-"R" case uses and scales l by a/c instead of c/a.
    ''' </summary>
    Function calculnormal2ondes_ortho(ph As Single, pk As Single, pl As Single, Lo_Phase As Structure_Phase, Conv_Hexa As Integer) As vecteur
        Dim u, v, w, somme As Single
        Dim alpha, beta, gamma As Single
        Dim a, b, c As Single
        Dim A_h, A_k, A_l As Single
        alpha = Lo_Phase.latt_al * Math.PI / 180
        beta = Lo_Phase.latt_be * Math.PI / 180
        gamma = Lo_Phase.latt_ga * Math.PI / 180
        a = Lo_Phase.latt_a
        b = Lo_Phase.Latt_b
        c = Lo_Phase.latt_c
        Select Case Lo_Phase.SystemCrist
            Case "Cubic"
                u = ph
                v = pk
                w = pl
            Case "Hexagonal"
                A_h = ph
                A_k = pk
                A_l = pl
                If Conv_Hexa = 1 Then
                    ' With Conv_Hexa = 1, (1,0,0) gives (1,0,0), while (0,1,0) gives u = 1/√3 ≈
                    ' 0.577 and v = 1, with length ≈ 1.155, which normalises to (0.5, 0.866, 0).
                    u = (A_k + 2 * A_h) / Sqrt(3)
                    v = A_k
                    w = A_l * a / c
                Else
                    u = A_h
                    v = (2 * A_k + A_h) / Sqrt(3)
                    w = A_l * a / c
                End If
            Case "Trigonal"
                If Lo_Phase.Motif = "R" Then
                    Dim alpha_star As Single
                    Dim beta_star As Single
                    Dim gamma_star As Single

                    Dim p_star As Single
                    Dim q_star As Single
                    Dim r_star As Single

                    alpha_star = Acos((Cos(gamma) * Cos(beta) - Cos(alpha)) / Sin(gamma) / Sin(beta))
                    beta_star = Acos((Cos(alpha) * Cos(gamma) - Cos(beta)) / Sin(alpha) / Sin(gamma))
                    gamma_star = Acos((Cos(beta) * Cos(alpha) - Cos(gamma)) / Sin(beta) / Sin(alpha))
                    p_star = 1 / (a) / Sin(beta) / Sin(gamma_star)
                    q_star = 1 / (b) / Sin(gamma) / Sin(alpha_star)
                    r_star = 1 / (c) / Sin(alpha) / Sin(beta_star)

                    u = ph * p_star
                    v = pk * q_star
                    w = pl * r_star

                Else
                    A_h = ph
                    A_k = pk
                    A_l = pl
                    If Conv_Hexa = 1 Then
                        u = A_k
                        v = (2 * A_h + A_k) / Sqrt(3)
                        w = A_l * a / c
                    Else
                        u = (A_h + 2 * A_k) / Sqrt(3)
                        v = A_h
                        w = A_l * a / c
                    End If
                End If
            Case "Tetragonal"
                u = ph / a
                v = pk / b
                w = pl / c
            Case "Orthorhombic"
                u = ph / a
                v = pk / b
                w = pl / c
            Case "Monoclinic"
                A_h = ph
                A_k = pk
                A_l = pl
                u = A_h / a / Math.Sin(beta)
                v = A_k / c / Math.Sin(beta)
                w = A_l / b

            Case "Triclinic"
                Dim alpha_star As Single
                Dim beta_star As Single
                Dim gamma_star As Single

                Dim p_star As Single
                Dim q_star As Single
                Dim r_star As Single
                alpha_star = Acos((Cos(gamma) * Cos(beta) - Cos(alpha)) / Sin(gamma) / Sin(beta))
                beta_star = Acos((Cos(alpha) * Cos(gamma) - Cos(beta)) / Sin(alpha) / Sin(gamma))
                gamma_star = Acos((Cos(beta) * Cos(alpha) - Cos(gamma)) / Sin(beta) / Sin(alpha))
                p_star = 1 / (a) / Sin(beta) / Sin(gamma_star)
                q_star = 1 / (b) / Sin(gamma) / Sin(alpha_star)
                r_star = 1 / (c) / Sin(alpha) / Sin(beta_star)

                u = ph * p_star
                v = pk * q_star
                w = pl * r_star

            ' As in calculnormal2ondes, u, v and w stay zero here, so the (1,0,0) fallback is
            ' returned after the message.
            Case Else
                MsgBox("The symmetry is not supported by this Torvatro version", MsgBoxStyle.Information, "A T E X - Info")
        End Select

        ' Normalising makes the result depend only on the ratios of u, v and w; for example
        ' (2,2,0) in cubic gives the same vector as (1,1,0).
        somme = Math.Sqrt(u * u + v * v + w * w)
        If somme = 0 Then
            calculnormal2ondes_ortho.X = 1
            calculnormal2ondes_ortho.Y = 0
            calculnormal2ondes_ortho.Z = 0
        Else
            calculnormal2ondes_ortho.X = u / somme
            calculnormal2ondes_ortho.Y = v / somme
            calculnormal2ondes_ortho.Z = w / somme
        End If
    End Function

End Class
