' Computes how large several material property tensors are along one direction, and switches the
' property tabs of the form through a row of menu buttons. Each direction button turns two angle
' spin boxes into a unit vector and contracts a tensor with it: a fourth-order stiffness-like
' tensor for the elastic case, and a 3x3 matrix for each of the other four cases. The elastic
' handler builds the same 3x3x3x3 array three times, from voigt, from SSSS scaled by coeff1R,
' coeff2R and coeff3R, and from the mean of the two, and shows all three results in one label. The
' tensors are class-level arrays that these handlers only read, never write, and each handler does
' nothing while its (0, 0) entry is zero or negative. The menu handler restyles every button in
' FlowLayoutPanel10 and then selects the tab that matches the clicked button's name.
Imports LiveCharts
Imports LiveCharts.Wpf
Imports Accord.Video.FFMPEG
Imports Accord.Video
Imports System.Net.Mime.MediaTypeNames
Imports TORVATRO.Psycho_model

Imports PInvoke.Hdf5
Imports PureHDF
Imports TORVATRO.Psycho_model.PInvoke.HDF5
Imports System.Runtime.InteropServices

Partial Public Class Properties_textures
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Shows the directional value of the elastic tensor in three variants, written into
    ''' lbl_dirmag_ES as "from voigt / from SSSS / their mean", each rounded to two decimals.
    ''' </summary>
    Private Sub DirMag_Click(sender As Object, e As EventArgs) Handles DirMag.Click

        Dim I, J, K, L, M, N As Integer

        ' A voigt(0, 0) that is zero or negative is taken to mean no tensor is loaded, so the
        ' handler returns without touching the label and the previous text stays.
        If voigt(0, 0) > 0 Then
            Dim N_dim As Integer = 3
            ' Despite its name, this holds pi/180, the degrees-to-radians factor, so both spin
            ' boxes are read in degrees.
            Dim PI As Single = 3.1415926 / 180
            Dim Dir(2), Mag(2) As Single
            ' NUD_X is the angle within the x-y plane measured from the x axis and NUD_Y is the
            ' elevation out of that plane; for example, X = 90 and Y = 0 gives roughly (0, 1, 0),
            ' and Y = 90 gives roughly (0, 0, 1) whatever X is.
            Dir(0) = Math.Cos(NUD_X.Value * PI) * Math.Cos(NUD_Y.Value * PI)
            Dir(1) = Math.Sin(NUD_X.Value * PI) * Math.Cos(NUD_Y.Value * PI)
            Dir(2) = Math.Sin(NUD_Y.Value * PI)

            ' Analytically the length is cos²Y(cos²X + sin²X) + sin²Y = 1, so it is never zero and
            ' this division only removes Single rounding error.
            Dim Length As Single = Math.Sqrt(Dir(0) * Dir(0) + Dir(1) * Dir(1) + Dir(2) * Dir(2))
            Dir(0) = Dir(0) / Length
            Dir(1) = Dir(1) / Length
            Dir(2) = Dir(2) / Length

            ' All 81 entries start at zero, and the same array is reused by all three passes of
            ' the loop below.
            Dim Cij(2, 2, 2, 2) As Single

            ' N picks the source of the tensor for each pass: 1 reads voigt, 2 reads SSSS, 3 reads
            ' their mean. Every pass writes the same index positions, so each pass replaces the
            ' values the previous pass left at those positions.
            For N = 1 To 3
                ' Voigt index v maps to the tensor pair 0→(0,0), 1→(1,1), 2→(2,2), 3→(1,2),
                ' 4→(0,2), 5→(0,1); so voigt(a, b) lands in Cij(pair(a), pair(b)), e.g. voigt(3,
                ' 5) goes to Cij(1, 2, 0, 1).
                If N = 1 Then 'NEED TO CREATE THE Stiffness Tensor
                    Cij(0, 0, 0, 0) = voigt(0, 0)
                    Cij(1, 1, 0, 0) = voigt(1, 0)
                    Cij(2, 2, 0, 0) = voigt(2, 0)
                    Cij(0, 0, 1, 1) = voigt(0, 1)
                    Cij(1, 1, 1, 1) = voigt(1, 1)
                    Cij(2, 2, 1, 1) = voigt(2, 1)
                    Cij(0, 0, 2, 2) = voigt(0, 2)
                    Cij(1, 1, 2, 2) = voigt(1, 2)
                    Cij(2, 2, 2, 2) = voigt(2, 2)
                    Cij(0, 0, 1, 2) = voigt(0, 3)
                    Cij(0, 0, 0, 2) = voigt(0, 4)
                    Cij(0, 0, 0, 1) = voigt(0, 5)
                    Cij(1, 1, 1, 2) = voigt(1, 3)
                    Cij(1, 1, 0, 2) = voigt(1, 4)
                    Cij(1, 1, 0, 1) = voigt(1, 5)
                    Cij(2, 2, 1, 2) = voigt(2, 3)
                    Cij(2, 2, 0, 2) = voigt(2, 4)
                    Cij(2, 2, 0, 1) = voigt(2, 5)
                    Cij(1, 2, 0, 0) = voigt(3, 0)
                    Cij(0, 2, 0, 0) = voigt(4, 0)
                    Cij(0, 1, 0, 0) = voigt(5, 0)
                    Cij(1, 2, 1, 1) = voigt(3, 1)
                    Cij(0, 2, 1, 1) = voigt(4, 1)
                    Cij(0, 1, 1, 1) = voigt(5, 1)
                    Cij(1, 2, 2, 2) = voigt(3, 2)
                    Cij(0, 2, 2, 2) = voigt(4, 2)
                    Cij(0, 1, 2, 2) = voigt(5, 2)
                    Cij(1, 2, 1, 2) = voigt(3, 3)
                    Cij(0, 2, 1, 2) = voigt(4, 3)
                    Cij(0, 1, 1, 2) = voigt(5, 3)
                    Cij(1, 2, 0, 2) = voigt(3, 4)
                    Cij(0, 2, 0, 2) = voigt(4, 4)
                    Cij(0, 1, 0, 2) = voigt(5, 4)
                    Cij(1, 2, 0, 1) = voigt(3, 5)
                    Cij(0, 2, 0, 1) = voigt(4, 5)
                    Cij(0, 1, 0, 1) = voigt(5, 5)

                    ' The rest of the entries are copied from the 36 just set by swapping the
                    ' order within the first or second index pair, e.g. Cij(1, 0, 0, 0) = Cij(0,
                    ' 1, 0, 0). These copies read the values written above, so they must come
                    ' after them.
                    Cij(1, 0, 0, 0) = Cij(0, 1, 0, 0)
                    Cij(2, 0, 0, 0) = Cij(0, 2, 0, 0)
                    Cij(2, 1, 0, 0) = Cij(1, 2, 0, 0)

                    Cij(0, 0, 1, 0) = Cij(0, 0, 0, 1)
                    Cij(1, 0, 1, 0) = Cij(0, 1, 0, 1)
                    Cij(2, 0, 1, 0) = Cij(0, 2, 0, 1)
                    Cij(0, 1, 1, 0) = Cij(0, 1, 0, 1)
                    Cij(1, 1, 1, 0) = Cij(1, 1, 0, 1)
                    Cij(2, 1, 1, 0) = Cij(1, 2, 0, 1)
                    Cij(0, 2, 1, 0) = Cij(0, 2, 0, 1)
                    Cij(1, 2, 1, 0) = Cij(1, 2, 0, 1)
                    Cij(2, 2, 1, 0) = Cij(2, 2, 0, 1)

                    Cij(0, 0, 2, 0) = Cij(0, 0, 0, 2)
                    Cij(1, 0, 2, 0) = Cij(0, 1, 0, 2)
                    Cij(2, 0, 2, 0) = Cij(0, 2, 0, 2)
                    Cij(0, 1, 2, 0) = Cij(0, 1, 0, 2)
                    Cij(1, 1, 2, 0) = Cij(1, 1, 0, 2)
                    Cij(2, 1, 2, 0) = Cij(1, 2, 0, 2)
                    Cij(0, 2, 2, 0) = Cij(0, 2, 0, 2)
                    Cij(1, 2, 2, 0) = Cij(1, 2, 0, 2)
                    Cij(2, 2, 2, 0) = Cij(2, 2, 0, 2)

                    Cij(1, 0, 0, 1) = Cij(0, 1, 0, 1)
                    Cij(2, 0, 0, 1) = Cij(0, 2, 0, 1)
                    Cij(2, 1, 0, 1) = Cij(1, 2, 0, 1)
                    Cij(1, 0, 1, 1) = Cij(0, 1, 1, 1)
                    Cij(2, 0, 1, 1) = Cij(0, 2, 1, 1)
                    Cij(2, 1, 1, 1) = Cij(1, 2, 1, 1)
                    Cij(0, 0, 2, 1) = Cij(0, 0, 1, 2)
                    Cij(1, 0, 2, 1) = Cij(0, 1, 1, 2)
                    Cij(2, 0, 2, 1) = Cij(0, 2, 1, 2)
                    Cij(0, 1, 2, 1) = Cij(0, 1, 1, 2)
                    Cij(1, 1, 2, 1) = Cij(1, 1, 1, 2)
                    Cij(2, 1, 2, 1) = Cij(1, 2, 1, 2)
                    Cij(0, 2, 2, 1) = Cij(0, 2, 1, 2)
                    Cij(1, 2, 2, 1) = Cij(1, 2, 1, 2)
                    Cij(2, 2, 2, 1) = Cij(2, 2, 1, 2)

                    Cij(1, 0, 0, 2) = Cij(0, 1, 0, 2)
                    Cij(2, 0, 0, 2) = Cij(0, 2, 0, 2)
                    Cij(2, 1, 0, 2) = Cij(1, 2, 0, 2)
                    Cij(1, 0, 1, 2) = Cij(0, 1, 1, 2)
                    Cij(2, 0, 1, 2) = Cij(0, 2, 1, 2)
                    Cij(2, 1, 1, 2) = Cij(1, 2, 1, 2)
                    Cij(1, 0, 2, 2) = Cij(0, 1, 2, 2)
                    Cij(2, 0, 2, 2) = Cij(0, 2, 2, 2)
                    Cij(2, 1, 2, 2) = Cij(1, 2, 2, 2)

                    ' Full contraction C_ijkl·d_i·d_j·d_k·d_l over all 81 terms. With X = 0 and Y
                    ' = 0 the direction is (1, 0, 0), only Cij(0, 0, 0, 0) survives, and Mag(0)
                    ' equals voigt(0, 0).
                    Mag(0) = 0
                    For I = 0 To N_dim - 1
                        For J = 0 To N_dim - 1
                            For K = 0 To N_dim - 1
                                For L = 0 To N_dim - 1
                                    Mag(0) += Cij(I, J, K, L) * Dir(I) * Dir(J) * Dir(K) * Dir(L)
                                Next
                            Next
                        Next
                    Next
                End If

                ' Same index layout as the first pass, but SSSS is read with indices 1 to 6. The
                ' normal-normal block is divided by coeff1R, the mixed normal-shear blocks by
                ' coeff2R and the shear-shear block by coeff3R. If any of these three is zero,
                ' Single division gives infinity or NaN rather than raising an error.
                If N = 2 Then
                    Cij(0, 0, 0, 0) = SSSS(1, 1) / coeff1R
                    Cij(1, 1, 0, 0) = SSSS(2, 1) / coeff1R
                    Cij(2, 2, 0, 0) = SSSS(3, 1) / coeff1R
                    Cij(0, 0, 1, 1) = SSSS(1, 2) / coeff1R
                    Cij(1, 1, 1, 1) = SSSS(2, 2) / coeff1R
                    Cij(2, 2, 1, 1) = SSSS(3, 2) / coeff1R
                    Cij(0, 0, 2, 2) = SSSS(1, 3) / coeff1R
                    Cij(1, 1, 2, 2) = SSSS(2, 3) / coeff1R
                    Cij(2, 2, 2, 2) = SSSS(3, 3) / coeff1R
                    Cij(0, 0, 1, 2) = SSSS(1, 4) / coeff2R
                    Cij(0, 0, 0, 2) = SSSS(1, 5) / coeff2R
                    Cij(0, 0, 0, 1) = SSSS(1, 6) / coeff2R
                    Cij(1, 1, 1, 2) = SSSS(2, 4) / coeff2R
                    Cij(1, 1, 0, 2) = SSSS(2, 5) / coeff2R
                    Cij(1, 1, 0, 1) = SSSS(2, 6) / coeff2R
                    Cij(2, 2, 1, 2) = SSSS(3, 4) / coeff2R
                    Cij(2, 2, 0, 2) = SSSS(3, 5) / coeff2R
                    Cij(2, 2, 0, 1) = SSSS(3, 6) / coeff2R
                    Cij(1, 2, 0, 0) = SSSS(4, 1) / coeff2R
                    Cij(0, 2, 0, 0) = SSSS(5, 1) / coeff2R
                    Cij(0, 1, 0, 0) = SSSS(6, 1) / coeff2R
                    Cij(1, 2, 1, 1) = SSSS(4, 2) / coeff2R
                    Cij(0, 2, 1, 1) = SSSS(5, 2) / coeff2R
                    Cij(0, 1, 1, 1) = SSSS(6, 2) / coeff2R
                    Cij(1, 2, 2, 2) = SSSS(4, 3) / coeff2R
                    Cij(0, 2, 2, 2) = SSSS(5, 3) / coeff2R
                    Cij(0, 1, 2, 2) = SSSS(6, 3) / coeff2R
                    Cij(1, 2, 1, 2) = SSSS(4, 4) / coeff3R
                    Cij(0, 2, 1, 2) = SSSS(5, 4) / coeff3R
                    Cij(0, 1, 1, 2) = SSSS(6, 4) / coeff3R
                    Cij(1, 2, 0, 2) = SSSS(4, 5) / coeff3R
                    Cij(0, 2, 0, 2) = SSSS(5, 5) / coeff3R
                    Cij(0, 1, 0, 2) = SSSS(6, 5) / coeff3R
                    Cij(1, 2, 0, 1) = SSSS(4, 6) / coeff3R
                    Cij(0, 2, 0, 1) = SSSS(5, 6) / coeff3R
                    Cij(0, 1, 0, 1) = SSSS(6, 6) / coeff3R

                    ' Same symmetric copies as in the first pass, and they again must follow the
                    ' 36 direct assignments.
                    Cij(1, 0, 0, 0) = Cij(0, 1, 0, 0)
                    Cij(2, 0, 0, 0) = Cij(0, 2, 0, 0)
                    Cij(2, 1, 0, 0) = Cij(1, 2, 0, 0)

                    Cij(0, 0, 1, 0) = Cij(0, 0, 0, 1)
                    Cij(1, 0, 1, 0) = Cij(0, 1, 0, 1)
                    Cij(2, 0, 1, 0) = Cij(0, 2, 0, 1)
                    Cij(0, 1, 1, 0) = Cij(0, 1, 0, 1)
                    Cij(1, 1, 1, 0) = Cij(1, 1, 0, 1)
                    Cij(2, 1, 1, 0) = Cij(1, 2, 0, 1)
                    Cij(0, 2, 1, 0) = Cij(0, 2, 0, 1)
                    Cij(1, 2, 1, 0) = Cij(1, 2, 0, 1)
                    Cij(2, 2, 1, 0) = Cij(2, 2, 0, 1)

                    Cij(0, 0, 2, 0) = Cij(0, 0, 0, 2)
                    Cij(1, 0, 2, 0) = Cij(0, 1, 0, 2)
                    Cij(2, 0, 2, 0) = Cij(0, 2, 0, 2)
                    Cij(0, 1, 2, 0) = Cij(0, 1, 0, 2)
                    Cij(1, 1, 2, 0) = Cij(1, 1, 0, 2)
                    Cij(2, 1, 2, 0) = Cij(1, 2, 0, 2)
                    Cij(0, 2, 2, 0) = Cij(0, 2, 0, 2)
                    Cij(1, 2, 2, 0) = Cij(1, 2, 0, 2)
                    Cij(2, 2, 2, 0) = Cij(2, 2, 0, 2)

                    Cij(1, 0, 0, 1) = Cij(0, 1, 0, 1)
                    Cij(2, 0, 0, 1) = Cij(0, 2, 0, 1)
                    Cij(2, 1, 0, 1) = Cij(1, 2, 0, 1)
                    Cij(1, 0, 1, 1) = Cij(0, 1, 1, 1)
                    Cij(2, 0, 1, 1) = Cij(0, 2, 1, 1)
                    Cij(2, 1, 1, 1) = Cij(1, 2, 1, 1)
                    Cij(0, 0, 2, 1) = Cij(0, 0, 1, 2)
                    Cij(1, 0, 2, 1) = Cij(0, 1, 1, 2)
                    Cij(2, 0, 2, 1) = Cij(0, 2, 1, 2)
                    Cij(0, 1, 2, 1) = Cij(0, 1, 1, 2)
                    Cij(1, 1, 2, 1) = Cij(1, 1, 1, 2)
                    Cij(2, 1, 2, 1) = Cij(1, 2, 1, 2)
                    Cij(0, 2, 2, 1) = Cij(0, 2, 1, 2)
                    Cij(1, 2, 2, 1) = Cij(1, 2, 1, 2)
                    Cij(2, 2, 2, 1) = Cij(2, 2, 1, 2)

                    Cij(1, 0, 0, 2) = Cij(0, 1, 0, 2)
                    Cij(2, 0, 0, 2) = Cij(0, 2, 0, 2)
                    Cij(2, 1, 0, 2) = Cij(1, 2, 0, 2)
                    Cij(1, 0, 1, 2) = Cij(0, 1, 1, 2)
                    Cij(2, 0, 1, 2) = Cij(0, 2, 1, 2)
                    Cij(2, 1, 1, 2) = Cij(1, 2, 1, 2)
                    Cij(1, 0, 2, 2) = Cij(0, 1, 2, 2)
                    Cij(2, 0, 2, 2) = Cij(0, 2, 2, 2)
                    Cij(2, 1, 2, 2) = Cij(1, 2, 2, 2)

                    ' Same contraction as for Mag(0), applied to the SSSS-based tensor.
                    Mag(1) = 0
                    For I = 0 To N_dim - 1
                        For J = 0 To N_dim - 1
                            For K = 0 To N_dim - 1
                                For L = 0 To N_dim - 1
                                    Mag(1) += Cij(I, J, K, L) * Dir(I) * Dir(J) * Dir(K) * Dir(L)
                                Next
                            Next
                        Next
                    Next
                End If

                ' Each entry is the plain mean of the voigt value and the scaled SSSS value at the
                ' same position, using the same coeff split by block as the second pass.
                If N = 3 Then
                    Cij(0, 0, 0, 0) = (voigt(0, 0) + SSSS(1, 1) / coeff1R) / 2
                    Cij(1, 1, 0, 0) = (voigt(1, 0) + SSSS(2, 1) / coeff1R) / 2
                    Cij(2, 2, 0, 0) = (voigt(2, 0) + SSSS(3, 1) / coeff1R) / 2
                    Cij(0, 0, 1, 1) = (voigt(0, 1) + SSSS(1, 2) / coeff1R) / 2
                    Cij(1, 1, 1, 1) = (voigt(1, 1) + SSSS(2, 2) / coeff1R) / 2
                    Cij(2, 2, 1, 1) = (voigt(2, 1) + SSSS(3, 2) / coeff1R) / 2
                    Cij(0, 0, 2, 2) = (voigt(0, 2) + SSSS(1, 3) / coeff1R) / 2
                    Cij(1, 1, 2, 2) = (voigt(1, 2) + SSSS(2, 3) / coeff1R) / 2
                    Cij(2, 2, 2, 2) = (voigt(2, 2) + SSSS(3, 3) / coeff1R) / 2
                    Cij(0, 0, 1, 2) = (voigt(0, 3) + SSSS(1, 4) / coeff2R) / 2
                    Cij(0, 0, 0, 2) = (voigt(0, 4) + SSSS(1, 5) / coeff2R) / 2
                    Cij(0, 0, 0, 1) = (voigt(0, 5) + SSSS(1, 6) / coeff2R) / 2
                    Cij(1, 1, 1, 2) = (voigt(1, 3) + SSSS(2, 4) / coeff2R) / 2
                    Cij(1, 1, 0, 2) = (voigt(1, 4) + SSSS(2, 5) / coeff2R) / 2
                    Cij(1, 1, 0, 1) = (voigt(1, 5) + SSSS(2, 6) / coeff2R) / 2
                    Cij(2, 2, 1, 2) = (voigt(2, 3) + SSSS(3, 4) / coeff2R) / 2
                    Cij(2, 2, 0, 2) = (voigt(2, 4) + SSSS(3, 5) / coeff2R) / 2
                    Cij(2, 2, 0, 1) = (voigt(2, 5) + SSSS(3, 6) / coeff2R) / 2
                    Cij(1, 2, 0, 0) = (voigt(3, 0) + SSSS(4, 1) / coeff2R) / 2
                    Cij(0, 2, 0, 0) = (voigt(4, 0) + SSSS(5, 1) / coeff2R) / 2
                    Cij(0, 1, 0, 0) = (voigt(5, 0) + SSSS(6, 1) / coeff2R) / 2
                    Cij(1, 2, 1, 1) = (voigt(3, 1) + SSSS(4, 2) / coeff2R) / 2
                    Cij(0, 2, 1, 1) = (voigt(4, 1) + SSSS(5, 2) / coeff2R) / 2
                    Cij(0, 1, 1, 1) = (voigt(5, 1) + SSSS(6, 2) / coeff2R) / 2
                    Cij(1, 2, 2, 2) = (voigt(3, 2) + SSSS(4, 3) / coeff2R) / 2
                    Cij(0, 2, 2, 2) = (voigt(4, 2) + SSSS(5, 3) / coeff2R) / 2
                    Cij(0, 1, 2, 2) = (voigt(5, 2) + SSSS(6, 3) / coeff2R) / 2
                    Cij(1, 2, 1, 2) = (voigt(3, 3) + SSSS(4, 4) / coeff3R) / 2
                    Cij(0, 2, 1, 2) = (voigt(4, 3) + SSSS(5, 4) / coeff3R) / 2
                    Cij(0, 1, 1, 2) = (voigt(5, 3) + SSSS(6, 4) / coeff3R) / 2
                    Cij(1, 2, 0, 2) = (voigt(3, 4) + SSSS(4, 5) / coeff3R) / 2
                    Cij(0, 2, 0, 2) = (voigt(4, 4) + SSSS(5, 5) / coeff3R) / 2
                    Cij(0, 1, 0, 2) = (voigt(5, 4) + SSSS(6, 5) / coeff3R) / 2
                    Cij(1, 2, 0, 1) = (voigt(3, 5) + SSSS(4, 6) / coeff3R) / 2
                    Cij(0, 2, 0, 1) = (voigt(4, 5) + SSSS(5, 6) / coeff3R) / 2
                    Cij(0, 1, 0, 1) = (voigt(5, 5) + SSSS(6, 6) / coeff3R) / 2

                    ' Same symmetric copies again, taken from the averaged entries.
                    Cij(1, 0, 0, 0) = Cij(0, 1, 0, 0)
                    Cij(2, 0, 0, 0) = Cij(0, 2, 0, 0)
                    Cij(2, 1, 0, 0) = Cij(1, 2, 0, 0)

                    Cij(0, 0, 1, 0) = Cij(0, 0, 0, 1)
                    Cij(1, 0, 1, 0) = Cij(0, 1, 0, 1)
                    Cij(2, 0, 1, 0) = Cij(0, 2, 0, 1)
                    Cij(0, 1, 1, 0) = Cij(0, 1, 0, 1)
                    Cij(1, 1, 1, 0) = Cij(1, 1, 0, 1)
                    Cij(2, 1, 1, 0) = Cij(1, 2, 0, 1)
                    Cij(0, 2, 1, 0) = Cij(0, 2, 0, 1)
                    Cij(1, 2, 1, 0) = Cij(1, 2, 0, 1)
                    Cij(2, 2, 1, 0) = Cij(2, 2, 0, 1)

                    Cij(0, 0, 2, 0) = Cij(0, 0, 0, 2)
                    Cij(1, 0, 2, 0) = Cij(0, 1, 0, 2)
                    Cij(2, 0, 2, 0) = Cij(0, 2, 0, 2)
                    Cij(0, 1, 2, 0) = Cij(0, 1, 0, 2)
                    Cij(1, 1, 2, 0) = Cij(1, 1, 0, 2)
                    Cij(2, 1, 2, 0) = Cij(1, 2, 0, 2)
                    Cij(0, 2, 2, 0) = Cij(0, 2, 0, 2)
                    Cij(1, 2, 2, 0) = Cij(1, 2, 0, 2)
                    Cij(2, 2, 2, 0) = Cij(2, 2, 0, 2)

                    Cij(1, 0, 0, 1) = Cij(0, 1, 0, 1)
                    Cij(2, 0, 0, 1) = Cij(0, 2, 0, 1)
                    Cij(2, 1, 0, 1) = Cij(1, 2, 0, 1)
                    Cij(1, 0, 1, 1) = Cij(0, 1, 1, 1)
                    Cij(2, 0, 1, 1) = Cij(0, 2, 1, 1)
                    Cij(2, 1, 1, 1) = Cij(1, 2, 1, 1)
                    Cij(0, 0, 2, 1) = Cij(0, 0, 1, 2)
                    Cij(1, 0, 2, 1) = Cij(0, 1, 1, 2)
                    Cij(2, 0, 2, 1) = Cij(0, 2, 1, 2)
                    Cij(0, 1, 2, 1) = Cij(0, 1, 1, 2)
                    Cij(1, 1, 2, 1) = Cij(1, 1, 1, 2)
                    Cij(2, 1, 2, 1) = Cij(1, 2, 1, 2)
                    Cij(0, 2, 2, 1) = Cij(0, 2, 1, 2)
                    Cij(1, 2, 2, 1) = Cij(1, 2, 1, 2)
                    Cij(2, 2, 2, 1) = Cij(2, 2, 1, 2)

                    Cij(1, 0, 0, 2) = Cij(0, 1, 0, 2)
                    Cij(2, 0, 0, 2) = Cij(0, 2, 0, 2)
                    Cij(2, 1, 0, 2) = Cij(1, 2, 0, 2)
                    Cij(1, 0, 1, 2) = Cij(0, 1, 1, 2)
                    Cij(2, 0, 1, 2) = Cij(0, 2, 1, 2)
                    Cij(2, 1, 1, 2) = Cij(1, 2, 1, 2)
                    Cij(1, 0, 2, 2) = Cij(0, 1, 2, 2)
                    Cij(2, 0, 2, 2) = Cij(0, 2, 2, 2)
                    Cij(2, 1, 2, 2) = Cij(1, 2, 2, 2)

                    ' The contraction is linear in Cij, so apart from rounding Mag(2) equals
                    ' (Mag(0) + Mag(1)) / 2; for instance, 200 and 180 give 190.
                    Mag(2) = 0
                    For I = 0 To N_dim - 1
                        For J = 0 To N_dim - 1
                            For K = 0 To N_dim - 1
                                For L = 0 To N_dim - 1
                                    Mag(2) += Cij(I, J, K, L) * Dir(I) * Dir(J) * Dir(K) * Dir(L)
                                Next
                            Next
                        Next
                    Next
                End If
            Next


            ' Each value is rounded to two decimals before formatting, so 123.456 shows as 123.46,
            ' and the three values appear in the order of the passes.
            lbl_dirmag_ES.Text = Math.Round(Mag(0), 2).ToString + " / " + Math.Round(Mag(1), 2).ToString + " / " + Math.Round(Mag(2), 2).ToString


        End If
    End Sub
    ''' <summary>
    ''' The three radio buttons can be used only while CB_Every_Dir is checked, and unchecking it
    ''' disables them again.
    ''' </summary>
    Private Sub CB_Every_Dir_CheckedChanged(sender As Object, e As EventArgs) Handles CB_Every_Dir.CheckedChanged
        If CB_Every_Dir.Checked = True Then
            RB_Voigt.Enabled = True
            RB_Hill.Enabled = True
            RB_Reuss.Enabled = True
        Else
            RB_Voigt.Enabled = False
            RB_Hill.Enabled = False
            RB_Reuss.Enabled = False
        End If

    End Sub


    Private Sub CB_Every_Dir_TE_CheckedChanged(sender As Object, e As EventArgs) Handles CB_Every_Dir_TE.CheckedChanged
        If CB_Every_Dir_TE.Checked = True Then

        End If
    End Sub

    ''' <summary>
    ''' One handler serves all four menu buttons, so which tab opens depends only on the sender.
    ''' </summary>
    Private Sub Btn_menu_Elastic_Click(sender As Object, e As EventArgs) Handles Btn_menu_Elastic.Click, Btn_menu_Thermal.Click, Btn_menu_Electrical.Click, Btn_menu_Mechanical.Click
        Try
            ' color_bouton_menu is called first, and the loop below then sets the look of every
            ' button in the panel, so the loop's settings win over anything that call set on the
            ' same properties.
            color_bouton_menu(FlowLayoutPanel10, 0)
            ' The controls are handled as Object, so the property access is late-bound; the TypeOf
            ' test keeps it to Button controls.
            For Each tb As Object In FlowLayoutPanel10.Controls
                If TypeOf tb Is Button Then
                    tb.ForeColor = Color.GhostWhite
                    tb.FlatAppearance.BorderSize = 0
                End If
            Next

            ' The cast works because the Handles clause lists only buttons; any other sender would
            ' throw and be swallowed by the Catch below.
            Dim btn As Button = CType(sender, Button)
            ' Gives the button's own back color an alpha of 255, which is then used for both its
            ' text and its one-pixel border, marking it as the active button.
            Dim btnColor As Color = Color.FromArgb(255, btn.BackColor)
            btn.ForeColor = btnColor
            btn.FlatAppearance.BorderColor = btnColor
            btn.FlatAppearance.BorderSize = 1

            ' Matching is done on the control's Name string, so renaming a button without updating
            ' these literals leaves the selected tab unchanged.
            Select Case btn.Name
                Case "Btn_menu_Elastic"
                    Tab_Control_PROP_SIM.SelectedTab = TP_Elastic
                Case "Btn_menu_Thermal"
                    Tab_Control_PROP_SIM.SelectedTab = TP_Thermal
                Case "Btn_menu_Electrical"
                    Tab_Control_PROP_SIM.SelectedTab = TP_Electrical
                Case "Btn_menu_Mechanical"
                    Tab_Control_PROP_SIM.SelectedTab = TP_Mechanical
            End Select

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Called again on every size change of the form with the same panel and the same arguments, 0
    ''' and 3000.
    ''' </summary>
    Private Sub Properties_textures_SizeChanged(sender As Object, e As EventArgs) Handles Me.SizeChanged
        resize_bouton_menu_horizontal(FlowLayoutPanel10, 0, 3000)
    End Sub

    Private Sub CB_Every_Dir_TC_CheckedChanged(sender As Object, e As EventArgs) Handles CB_Every_Dir_TC.CheckedChanged
        If CB_Every_Dir_TC.Checked = True Then


        End If
    End Sub

    Private Sub CB_Every_Dir_ER_CheckedChanged(sender As Object, e As EventArgs) Handles CB_Every_Dir_ER.CheckedChanged
        If CB_Every_Dir_ER.Checked = True Then

        End If
    End Sub

    Private Sub CB_Every_Dir_PE_CheckedChanged(sender As Object, e As EventArgs) Handles CB_Every_Dir_PE.CheckedChanged
        If CB_Every_Dir_PE.Checked = True Then

        End If
    End Sub

    Private Sub CB_Every_Dir_ML_CheckedChanged(sender As Object, e As EventArgs) Handles CB_Every_Dir_ML.CheckedChanged
        If CB_Every_Dir_ML.Checked = True Then

        End If
    End Sub

    ''' <summary>
    ''' Shows the directional value of the 3x3 matrix TE_Dir for the direction set with NUD_X_TE and
    ''' NUD_Y_TE, rounded to two decimals.
    ''' </summary>
    Private Sub DirMag_TE_Click(sender As Object, e As EventArgs) Handles DirMag_TE.Click
        Dim I, J As Integer
        ' Nothing happens while TE_Dir(0, 0) is zero or negative, and the label keeps its old
        ' text.
        If TE_Dir(0, 0) > 0 Then
            Dim N_dim As Integer = 3
            Dim PI As Single = 3.1415926 / 180
            Dim Dir(2), Mag As Single
            ' The direction is built the same way as in DirMag_Click, from degrees, with X
            ' measured in the x-y plane and Y as the elevation.
            Dir(0) = Math.Cos(NUD_X_TE.Value * PI) * Math.Cos(NUD_Y_TE.Value * PI)
            Dir(1) = Math.Sin(NUD_X_TE.Value * PI) * Math.Cos(NUD_Y_TE.Value * PI)
            Dir(2) = Math.Sin(NUD_Y_TE.Value * PI)

            Dim Length As Single = Math.Sqrt(Dir(0) * Dir(0) + Dir(1) * Dir(1) + Dir(2) * Dir(2))
            Dir(0) = Dir(0) / Length
            Dir(1) = Dir(1) / Length
            Dir(2) = Dir(2) / Length

            ' Quadratic form d·T·d over the nine entries. With X = 45 and Y = 0 the direction is
            ' about (0.7071, 0.7071, 0), so Mag = 0.5·(T00 + T11 + T01 + T10).
            Mag = 0
            For I = 0 To N_dim - 1
                For J = 0 To N_dim - 1
                    Mag += TE_Dir(I, J) * Dir(I) * Dir(J)

                Next
            Next

            lbl_dirmag_TE.Text = Math.Round(Mag, 2).ToString

        End If
    End Sub

    ''' <summary>
    ''' Same procedure as DirMag_TE_Click, using TC_Dir, the _TC spin boxes and lbl_dirmag_TC, and
    ''' with the same guard on TC_Dir(0, 0).
    ''' </summary>
    Private Sub DirMag_TC_Click(sender As Object, e As EventArgs) Handles DirMag_TC.Click
        Dim I, J As Integer
        If TC_Dir(0, 0) > 0 Then
            Dim N_dim As Integer = 3
            Dim PI As Single = 3.1415926 / 180
            Dim Dir(2), Mag As Single
            Dir(0) = Math.Cos(NUD_X_TC.Value * PI) * Math.Cos(NUD_Y_TC.Value * PI)
            Dir(1) = Math.Sin(NUD_X_TC.Value * PI) * Math.Cos(NUD_Y_TC.Value * PI)
            Dir(2) = Math.Sin(NUD_Y_TC.Value * PI)

            Dim Length As Single = Math.Sqrt(Dir(0) * Dir(0) + Dir(1) * Dir(1) + Dir(2) * Dir(2))
            Dir(0) = Dir(0) / Length
            Dir(1) = Dir(1) / Length
            Dir(2) = Dir(2) / Length

            ' Only the entries of TC_Dir are used as stored, so a matrix that is not symmetric
            ' adds its two off-diagonal halves together, e.g. T01 + T10.
            Mag = 0
            For I = 0 To N_dim - 1
                For J = 0 To N_dim - 1
                    Mag += TC_Dir(I, J) * Dir(I) * Dir(J)

                Next
            Next

            lbl_dirmag_TC.Text = Math.Round(Mag, 2).ToString
        End If
    End Sub

    ''' <summary>
    ''' Same procedure as DirMag_TE_Click, using ER_Dir, the _ER spin boxes and lbl_dirmag_ER.
    ''' </summary>
    Private Sub DirMag_ER_Click(sender As Object, e As EventArgs) Handles DirMag_ER.Click
        Dim I, J As Integer
        If ER_Dir(0, 0) > 0 Then
            Dim N_dim As Integer = 3
            Dim PI As Single = 3.1415926 / 180
            Dim Dir(2), Mag As Single
            Dir(0) = Math.Cos(NUD_X_ER.Value * PI) * Math.Cos(NUD_Y_ER.Value * PI)
            Dir(1) = Math.Sin(NUD_X_ER.Value * PI) * Math.Cos(NUD_Y_ER.Value * PI)
            Dir(2) = Math.Sin(NUD_Y_ER.Value * PI)

            Dim Length As Single = Math.Sqrt(Dir(0) * Dir(0) + Dir(1) * Dir(1) + Dir(2) * Dir(2))
            Dir(0) = Dir(0) / Length
            Dir(1) = Dir(1) / Length
            Dir(2) = Dir(2) / Length

            ' With X = 0 and Y = 90 the direction is about (0, 0, 1), so the result is close to
            ' ER_Dir(2, 2), up to rounding of cos 90° in Single.
            Mag = 0
            For I = 0 To N_dim - 1
                For J = 0 To N_dim - 1
                    Mag += ER_Dir(I, J) * Dir(I) * Dir(J)

                Next
            Next

            lbl_dirmag_ER.Text = Math.Round(Mag, 2).ToString
        End If
    End Sub

    ''' <summary>
    ''' Same procedure as DirMag_TE_Click, using PE_Dir, the _PE spin boxes and lbl_dirmag_PE, and
    ''' it runs only when PE_Dir(0, 0) is positive.
    ''' </summary>
    Private Sub DirMag_PE_Click(sender As Object, e As EventArgs) Handles DirMag_PE.Click
        Dim I, J As Integer
        If PE_Dir(0, 0) > 0 Then
            Dim N_dim As Integer = 3
            Dim PI As Single = 3.1415926 / 180
            Dim Dir(2), Mag As Single
            Dir(0) = Math.Cos(NUD_X_PE.Value * PI) * Math.Cos(NUD_Y_PE.Value * PI)
            Dir(1) = Math.Sin(NUD_X_PE.Value * PI) * Math.Cos(NUD_Y_PE.Value * PI)
            Dir(2) = Math.Sin(NUD_Y_PE.Value * PI)

            Dim Length As Single = Math.Sqrt(Dir(0) * Dir(0) + Dir(1) * Dir(1) + Dir(2) * Dir(2))
            Dir(0) = Dir(0) / Length
            Dir(1) = Dir(1) / Length
            Dir(2) = Dir(2) / Length

            Mag = 0
            For I = 0 To N_dim - 1
                For J = 0 To N_dim - 1
                    Mag += PE_Dir(I, J) * Dir(I) * Dir(J)

                Next
            Next

            ' Rounds to two decimals as the other direction handlers do, so results can be
            ' compared across the tabs.
            lbl_dirmag_PE.Text = Math.Round(Mag, 2).ToString
        End If
    End Sub


End Class
