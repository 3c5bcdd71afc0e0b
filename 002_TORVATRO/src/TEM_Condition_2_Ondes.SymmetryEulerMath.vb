' Holds crystal-symmetry and orientation math for the form, along with handlers for progress
' display, band editing and spot detection. SymMatLoad fills a nine-column DataTable with symmetry
' matrices for a symmetry name. detectsym returns several of those same names from lattice
' parameters, and MULTMATtable applies one table row to a 3x3 matrix. tourner_euler builds an
' axis-angle rotation, multiplies it by the transpose of EULER's matrix, and turns the product
' back into angles with MatToEul. The progress helpers are meant to run in order: debut_PGB_tem,
' then active_PGB_tem once per step, then fin_PGB_tem.
Partial Public Class TEM_Condition_2_Ondes
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Columns are named "0" to "8" and typed Single, and each row is one 3x3 matrix in the index
    ''' order MULTMATtable reads. Every listed case starts with the identity. Row counts are 24 for
    ''' CUBIC, 12 for CUBICm3 and HEXAGONAL, 6 for each six-row trigonal case, 3 for Trigonal3, 8
    ''' for TETRAGONAL, 4 for Quadratique4m and ORTHORHOMBIC, 2 for MONOCLINIC and 1 for TRICLINIC.
    ''' </summary>
    Public Function SymMatLoad(ByRef QuelleSym As String) As DataTable
        Dim symTable As New DataTable("Sym")
        ' With ±0.5 and ±√3/2 (about 0.866) in the upper-left 2x2 block, a row is a turn by a
        ' multiple of 60° about the third axis, or that turn combined with a flip of the third
        ' axis when the last entry is -1.
        Dim racine3sur2 As Single = CSng(Math.Sqrt(3) / 2)
        Dim col As Integer
        For col = 0 To 8
            symTable.Columns.Add(CStr(col), GetType(Single))
        Next
        symTable.Clear()

        ' A name that matches no case returns a table with its nine columns but no rows, so
        ' callers looping over rows do nothing.
        Select Case QuelleSym
            Case "CUBIC"
                ' The 24 rows are signed permutation matrices: the diagonal sign changes, the
                ' cyclic permutations, and the swaps of two axes.
                symTable.Rows.Add(1, 0, 0, 0, 1, 0, 0, 0, 1)
                symTable.Rows.Add(-1, 0, 0, 0, 1, 0, 0, 0, -1)
                symTable.Rows.Add(-1, 0, 0, 0, -1, 0, 0, 0, 1)
                symTable.Rows.Add(1, 0, 0, 0, -1, 0, 0, 0, -1)
                symTable.Rows.Add(0, 1, 0, 0, 0, 1, 1, 0, 0)
                symTable.Rows.Add(0, -1, 0, 0, 0, 1, -1, 0, 0)
                symTable.Rows.Add(0, -1, 0, 0, 0, -1, 1, 0, 0)
                symTable.Rows.Add(0, 1, 0, 0, 0, -1, -1, 0, 0)
                symTable.Rows.Add(0, 0, 1, 1, 0, 0, 0, 1, 0)
                symTable.Rows.Add(0, 0, -1, 1, 0, 0, 0, -1, 0)
                symTable.Rows.Add(0, 0, -1, -1, 0, 0, 0, 1, 0)
                symTable.Rows.Add(0, 0, 1, -1, 0, 0, 0, -1, 0)
                symTable.Rows.Add(0, 0, -1, 0, -1, 0, -1, 0, 0)
                symTable.Rows.Add(0, 0, 1, 0, -1, 0, 1, 0, 0)
                symTable.Rows.Add(0, 0, 1, 0, 1, 0, -1, 0, 0)
                symTable.Rows.Add(0, 0, -1, 0, 1, 0, 1, 0, 0)
                symTable.Rows.Add(-1, 0, 0, 0, 0, -1, 0, -1, 0)
                symTable.Rows.Add(1, 0, 0, 0, 0, -1, 0, 1, 0)
                symTable.Rows.Add(1, 0, 0, 0, 0, 1, 0, -1, 0)
                symTable.Rows.Add(-1, 0, 0, 0, 0, 1, 0, 1, 0)
                symTable.Rows.Add(0, -1, 0, -1, 0, 0, 0, 0, -1)
                symTable.Rows.Add(0, 1, 0, -1, 0, 0, 0, 0, 1)
                symTable.Rows.Add(0, 1, 0, 1, 0, 0, 0, 0, -1)
                symTable.Rows.Add(0, -1, 0, 1, 0, 0, 0, 0, 1)
            ' The 12 rows are the identity, the eight cyclic-permutation matrices with sign
            ' changes, and the three diagonal sign flips.
            Case "CUBICm3"
                symTable.Rows.Add(1, 0, 0, 0, 1, 0, 0, 0, 1)
                symTable.Rows.Add(0, 0, 1, 1, 0, 0, 0, 1, 0)
                symTable.Rows.Add(0, 1, 0, 0, 0, 1, 1, 0, 0)
                symTable.Rows.Add(0, -1, 0, 0, 0, 1, -1, 0, 0)
                symTable.Rows.Add(0, -1, 0, 0, 0, -1, 1, 0, 0)
                symTable.Rows.Add(0, 1, 0, 0, 0, -1, -1, 0, 0)
                symTable.Rows.Add(0, 0, -1, 1, 0, 0, 0, -1, 0)
                symTable.Rows.Add(0, 0, -1, -1, 0, 0, 0, 1, 0)
                symTable.Rows.Add(0, 0, 1, -1, 0, 0, 0, -1, 0)
                symTable.Rows.Add(-1, 0, 0, 0, 1, 0, 0, 0, -1)
                symTable.Rows.Add(-1, 0, 0, 0, -1, 0, 0, 0, 1)
                symTable.Rows.Add(1, 0, 0, 0, -1, 0, 0, 0, -1)
            ' The first six rows keep the third axis (last entry +1), and the last six reverse it.
            Case "HEXAGONAL"
                symTable.Rows.Add(1, 0, 0, 0, 1, 0, 0, 0, 1)
                symTable.Rows.Add(0.5, racine3sur2, 0, -racine3sur2, 0.5, 0, 0, 0, 1)
                symTable.Rows.Add(-0.5, racine3sur2, 0, -racine3sur2, -0.5, 0, 0, 0, 1)
                symTable.Rows.Add(-1, 0, 0, 0, -1, 0, 0, 0, 1)
                symTable.Rows.Add(-0.5, -racine3sur2, 0, racine3sur2, -0.5, 0, 0, 0, 1)
                symTable.Rows.Add(0.5, -racine3sur2, 0, racine3sur2, 0.5, 0, 0, 0, 1)
                symTable.Rows.Add(-0.5, racine3sur2, 0, racine3sur2, 0.5, 0, 0, 0, -1)
                symTable.Rows.Add(0.5, racine3sur2, 0, racine3sur2, -0.5, 0, 0, 0, -1)
                symTable.Rows.Add(1, 0, 0, 0, -1, 0, 0, 0, -1)
                symTable.Rows.Add(0.5, -racine3sur2, 0, -racine3sur2, -0.5, 0, 0, 0, -1)
                symTable.Rows.Add(-0.5, -racine3sur2, 0, -racine3sur2, 0.5, 0, 0, 0, -1)
                symTable.Rows.Add(-1, 0, 0, 0, 1, 0, 0, 0, -1)
            Case "Trigonal6m"
                symTable.Rows.Add(1, 0, 0, 0, 1, 0, 0, 0, 1)
                symTable.Rows.Add(-0.5, racine3sur2, 0, -racine3sur2, -0.5, 0, 0, 0, 1)
                symTable.Rows.Add(-0.5, -racine3sur2, 0, racine3sur2, -0.5, 0, 0, 0, 1)
                symTable.Rows.Add(0.5, racine3sur2, 0, -racine3sur2, 0.5, 0, 0, 0, 1)
                symTable.Rows.Add(-1, 0, 0, 0, -1, 0, 0, 0, 1)
                symTable.Rows.Add(0.5, -racine3sur2, 0, racine3sur2, 0.5, 0, 0, 0, 1)
            Case "Trigonal3m"
                symTable.Rows.Add(1, 0, 0, 0, 1, 0, 0, 0, 1)
                symTable.Rows.Add(-0.5, racine3sur2, 0, -racine3sur2, -0.5, 0, 0, 0, 1)
                symTable.Rows.Add(-0.5, -racine3sur2, 0, racine3sur2, -0.5, 0, 0, 0, 1)
                symTable.Rows.Add(-0.5, -racine3sur2, 0, -racine3sur2, 0.5, 0, 0, 0, -1)
                symTable.Rows.Add(1, 0, 0, 0, -1, 0, 0, 0, -1)
                symTable.Rows.Add(-0.5, racine3sur2, 0, racine3sur2, 0.5, 0, 0, 0, -1)
            Case "Trigonal3"
                symTable.Rows.Add(1, 0, 0, 0, 1, 0, 0, 0, 1)
                symTable.Rows.Add(-0.5, racine3sur2, 0, -racine3sur2, -0.5, 0, 0, 0, 1)
                symTable.Rows.Add(-0.5, -racine3sur2, 0, racine3sur2, -0.5, 0, 0, 0, 1)
            ' The first four rows are diagonal sign flips; the other four swap the first two axes
            ' with signs.
            Case "TETRAGONAL"
                symTable.Rows.Add(1, 0, 0, 0, 1, 0, 0, 0, 1)
                symTable.Rows.Add(-1, 0, 0, 0, 1, 0, 0, 0, -1)
                symTable.Rows.Add(1, 0, 0, 0, -1, 0, 0, 0, -1)
                symTable.Rows.Add(-1, 0, 0, 0, -1, 0, 0, 0, 1)
                symTable.Rows.Add(0, 1, 0, -1, 0, 0, 0, 0, 1)
                symTable.Rows.Add(0, -1, 0, 1, 0, 0, 0, 0, 1)
                symTable.Rows.Add(0, 1, 0, 1, 0, 0, 0, 0, -1)
                symTable.Rows.Add(0, -1, 0, -1, 0, 0, 0, 0, -1)
            Case "Quadratique4m"
                symTable.Rows.Add(1, 0, 0, 0, 1, 0, 0, 0, 1)
                symTable.Rows.Add(0, -1, 0, 1, 0, 0, 0, 0, 1)
                symTable.Rows.Add(-1, 0, 0, 0, -1, 0, 0, 0, 1)
                symTable.Rows.Add(0, 1, 0, -1, 0, 0, 0, 0, 1)
            Case "ORTHORHOMBIC"
                symTable.Rows.Add(1, 0, 0, 0, 1, 0, 0, 0, 1)
                symTable.Rows.Add(-1, 0, 0, 0, 1, 0, 0, 0, -1)
                symTable.Rows.Add(1, 0, 0, 0, -1, 0, 0, 0, -1)
                symTable.Rows.Add(-1, 0, 0, 0, -1, 0, 0, 0, 1)
            Case "MONOCLINIC"
                symTable.Rows.Add(1, 0, 0, 0, 1, 0, 0, 0, 1)
                symTable.Rows.Add(-1, 0, 0, 0, 1, 0, 0, 0, -1)
            Case "TRICLINIC"
                symTable.Rows.Add(1, 0, 0, 0, 1, 0, 0, 0, 1)
        End Select

        Return symTable
    End Function

    ''' <summary>
    ''' Every comparison is exact, so a value such as 89.99 fails every check. The branches are
    ''' tested in order and the first match wins. For example, a=b=3.2, c=5.2, alpha=beta=90,
    ''' gamma=120 gives "HEXAGONAL". A cell with a=b=c and three equal angles that are not 90
    ''' matches nothing and returns "unknown".
    ''' </summary>
    Public Function detectsym(ByRef a As Single, ByRef b As Single, ByRef c As Single, ByRef alpha As Single, ByRef beta As Single, ByRef gamma As Single) As String
        Dim symetrie As String = "unknown"
        If (a = b And a = c) AndAlso (alpha = 90 And beta = 90 And gamma = 90) Then
            symetrie = "CUBIC"
        ElseIf (a = b And a <> c And b <> c) AndAlso (alpha = 90 And beta = 90 And gamma = 120) Then
            symetrie = "HEXAGONAL"
        ElseIf (a = b And a <> c) AndAlso (alpha = 90 And beta = 90 And gamma = 90) Then
            symetrie = "TETRAGONAL"
        ElseIf (a <> b And a <> c And b <> c) AndAlso (alpha = 90 And beta = 90 And gamma = 90) Then
            symetrie = "ORTHORHOMBIC"
        ElseIf (a <> b And a <> c And b <> c) AndAlso (alpha = 90 And beta <> 90 And gamma = 90) Then
            symetrie = "MONOCLINIC"
        ElseIf (a <> b And a <> c And b <> c) AndAlso (alpha <> beta And gamma <> beta And gamma <> alpha) AndAlso (alpha <> 90 And beta <> 90) Then
            symetrie = "TRICLINIC"
        End If
        Return symetrie
    End Function

    ''' <summary>
    ''' Values are compared by magnitude and zeros are skipped, so (0, -2, 3, 0) returns 2. If all
    ''' four are zero it throws, since no minimum exists.
    ''' </summary>
    Public Function MinAbsNonZero(a As Single, b As Single, c As Single, d As Single) As Single
        Dim valeurs As Single() = {Math.Abs(a), Math.Abs(b), Math.Abs(c), Math.Abs(d)}
        Dim nonNulles As List(Of Single) = valeurs.Where(Function(x) x > 0).ToList()
        If nonNulles.Count = 0 Then
            Throw New InvalidOperationException("Toutes les valeurs sont nulles.")
        End If
        Return nonNulles.Min()
    End Function

    ''' <summary>
    ''' The Euler angles are in radians and go to EULER in the order f1, f0, f2; only om_deg is in
    ''' degrees. The product is R·Eᵀ, where R is the ROTW matrix for direction (d1, d2, d3). The
    ''' result is in radians, shifted into [0, 2π).
    ''' </summary>
    Public Function tourner_euler(d1 As Single, d2 As Single, d3 As Single, f1 As Single, f0 As Single, f2 As Single, om_deg As Single) As TripletEuler
        Dim matRot(2, 2) As Single
        Dim matEuler(2, 2) As Single
        Dim produit(2, 2) As Single
        Dim omega As Single = CSng(om_deg * Math.PI / 180)
        matRot = Public_Functions.ROTW(d1, d2, d3, omega)
        matEuler = EULER(f1, f0, f2)
        For i As Integer = 0 To 2
            For j As Integer = 0 To 2
                produit(i, j) = 0
                For k As Integer = 0 To 2
                    ' Taking matEuler(j, k) instead of matEuler(k, j) multiplies by the transpose
                    ' of EULER's matrix.
                    produit(i, j) = produit(i, j) + matRot(i, k) * matEuler(j, k)
                Next
            Next
        Next
        Return MatToEul(produit)
    End Function

    ''' <summary>
    ''' Reads angles from a matrix laid out as the transpose of EULER's output. For example, with
    ''' φ1=0.3, Φ=0.5, φ2=0.2, fi2 = Atan2(sin0.2·sin0.5, cos0.2·sin0.5) = 0.2. The clamp below
    ''' writes into the caller's array, because arrays are passed by reference.
    ''' </summary>
    Public Function MatToEul(matrice As Single(,)) As TripletEuler
        ' Single rounding in a matrix product can push the entry just past ±1, where Acos would
        ' return NaN.
        If matrice(2, 2) > 1 Then
            matrice(2, 2) = 1
        End If
        If matrice(2, 2) < -1 Then
            matrice(2, 2) = -1
        End If
        Dim fi As Single = CSng(Math.Acos(matrice(2, 2)))
        Dim sinFi As Single = CSng(Math.Sin(fi))
        Dim fi2 As Single
        Dim fi1 As Single
        ' When Φ is near 0 or π, sinFi is near zero and the divisions below would blow up. Instead
        ' fi2 is fixed at 0, and the combined in-plane turn (φ1+φ2 when Φ=0) is assigned to fi1
        ' from the top-left entries.
        If Math.Abs(matrice(2, 2)) >= 0.9999999 Then
            fi2 = 0
            fi1 = CSng(Math.Atan2(-matrice(0, 1), matrice(0, 0)))
        Else
            fi2 = CSng(Math.Atan2(matrice(2, 0) / sinFi, matrice(2, 1) / sinFi))
            fi1 = CSng(Math.Atan2(matrice(0, 2) / sinFi, -matrice(1, 2) / sinFi))
        End If
        If fi1 < 0 Then
            fi1 = CSng(fi1 + 2 * Math.PI)
        End If
        If fi < 0 Then
            fi = CSng(fi + 2 * Math.PI)
        End If
        If fi2 < 0 Then
            fi2 = CSng(fi2 + 2 * Math.PI)
        End If
        Dim resultat As TripletEuler
        resultat.fi1 = fi1
        resultat.fi = fi
        resultat.fi2 = fi2
        Return resultat
    End Function

    ''' <summary>
    ''' Euclidean length; for example (3, 4, 0) gives 5.
    ''' </summary>
    Public Function Norme(x As Double, y As Double, z As Double) As Double
        Return Math.Sqrt(x * x + y * y + z * z)
    End Function

    Public Function deg2rad(hAngle As Single) As Single
        Return CSng(hAngle * Math.PI / 180)
    End Function

    Public Function rad2deg(hAngle As Single) As Single
        Return CSng(hAngle * 180 / Math.PI)
    End Function

    ''' <summary>
    ''' Result (r, j) is the sum over k of row nn's column (r + 3k) times A(k, j), which is the
    ''' transpose of the stored matrix times A. For example, row (0,1,0,-1,0,0,0,0,1) applied to the
    ''' identity gives [[0,-1,0],[1,0,0],[0,0,1]]. An nn outside the table's rows throws from the
    ''' Rows indexer.
    ''' </summary>
    Public Function MULTMATtable(A As Single(,), MAT As DataTable, nn As Integer) As Array
        Return New Single(,) {
            {MAT.Rows(nn)(0) * A(0, 0) + MAT.Rows(nn)(3) * A(1, 0) + MAT.Rows(nn)(6) * A(2, 0),
             MAT.Rows(nn)(0) * A(0, 1) + MAT.Rows(nn)(3) * A(1, 1) + MAT.Rows(nn)(6) * A(2, 1),
             MAT.Rows(nn)(0) * A(0, 2) + MAT.Rows(nn)(3) * A(1, 2) + MAT.Rows(nn)(6) * A(2, 2)},
            {MAT.Rows(nn)(1) * A(0, 0) + MAT.Rows(nn)(4) * A(1, 0) + MAT.Rows(nn)(7) * A(2, 0),
             MAT.Rows(nn)(1) * A(0, 1) + MAT.Rows(nn)(4) * A(1, 1) + MAT.Rows(nn)(7) * A(2, 1),
             MAT.Rows(nn)(1) * A(0, 2) + MAT.Rows(nn)(4) * A(1, 2) + MAT.Rows(nn)(7) * A(2, 2)},
            {MAT.Rows(nn)(2) * A(0, 0) + MAT.Rows(nn)(5) * A(1, 0) + MAT.Rows(nn)(8) * A(2, 0),
             MAT.Rows(nn)(2) * A(0, 1) + MAT.Rows(nn)(5) * A(1, 1) + MAT.Rows(nn)(8) * A(2, 1),
             MAT.Rows(nn)(2) * A(0, 2) + MAT.Rows(nn)(5) * A(1, 2) + MAT.Rows(nn)(8) * A(2, 2)}}
    End Function

    ''' <summary>
    ''' Builds the Bunge-form orientation matrix from angles in radians; MatToEul recovers the
    ''' angles from its transpose.
    ''' </summary>
    Public Function EULER(FI1 As Single, FI As Single, FI2 As Single) As Array
        Dim matrice(2, 2) As Single
        Dim cosFi As Single = CSng(Math.Cos(FI))
        Dim sinFi As Single = CSng(Math.Sin(FI))
        Dim cosFi1 As Single = CSng(Math.Cos(FI1))
        Dim sinFi1 As Single = CSng(Math.Sin(FI1))
        Dim cosFi2 As Single = CSng(Math.Cos(FI2))
        Dim sinFi2 As Single = CSng(Math.Sin(FI2))
        matrice(0, 0) = cosFi1 * cosFi2 - sinFi1 * sinFi2 * cosFi
        matrice(0, 1) = sinFi1 * cosFi2 + cosFi1 * sinFi2 * cosFi
        matrice(0, 2) = sinFi2 * sinFi
        matrice(1, 0) = -cosFi1 * sinFi2 - sinFi1 * cosFi2 * cosFi
        matrice(1, 1) = -sinFi1 * sinFi2 + cosFi1 * cosFi2 * cosFi
        matrice(1, 2) = cosFi2 * sinFi
        matrice(2, 0) = sinFi1 * sinFi
        matrice(2, 1) = -cosFi1 * sinFi
        matrice(2, 2) = cosFi
        Return matrice
    End Function

    ''' <summary>
    ''' 0 and 1 return 1 because the loop does not run. 20! is the largest factorial a Long holds,
    ''' so larger n overflows.
    ''' </summary>
    Public Function Factorielle(n As Integer) As Long
        If n < 0 Then
            Throw New ArgumentException("La factorielle n'est pas définie pour les entiers négatifs.")
        End If
        Dim resultat As Long = 1
        For i As Integer = 2 To n
            resultat *= i
        Next
        Return resultat
    End Function

    ''' <summary>
    ''' Component j is the sum over k of A(k, j)·B_k, that is, B taken as a row vector times A. For
    ''' example, B=(1,0,0) returns the first row of A.
    ''' </summary>
    Public Function MULT_VEC_by_MAT_TO_VEC_2ondes(B As vecteur, A As Single(,)) As vecteur
        Dim resultat As vecteur
        resultat.X = A(0, 0) * B.X + A(1, 0) * B.Y + A(2, 0) * B.Z
        resultat.Y = A(0, 1) * B.X + A(1, 1) * B.Y + A(2, 1) * B.Z
        resultat.Z = A(0, 2) * B.X + A(1, 2) * B.Y + A(2, 2) * B.Z
        Return resultat
    End Function

    ''' <summary>
    ''' Escape only acts while a band is being created. It drops the unfinished band from Bands,
    ''' clears both band references and the mode, and repaints. In any other mode the key is
    ''' ignored.
    ''' </summary>
    Private Sub PB_KIKU_KeyDown(sender As Object, e As KeyEventArgs) Handles PB_KIKU.KeyDown
        If e.KeyCode = Keys.Escape Then

            ' ActiveBand is removed before being set to Nothing, because the reference is needed
            ' to find it in Bands.
            If Mode = EditMode.CreatingP2 OrElse Mode = EditMode.CreatingWidth Then
                If Not ActiveBand Is Nothing Then
                    Bands.Remove(ActiveBand)
                End If

                ActiveBand = Nothing
                SelectedBand = Nothing
                Mode = EditMode.None
                PB_KIKU.Invalidate()
            End If
        End If
    End Sub

    ''' <summary>
    ''' DoEvents lets the label and panel paint before the caller's long work blocks the UI thread.
    ''' </summary>
    Private Sub debut_PGB_tem(letext As String, lbl_info As Label, Panel_progressbar As Panel, PanBgPGB As Panel, lbl_pgbar As Label, PanFgPGB As Panel, PnPG2 As Panel)
        Me.Cursor = Cursors.WaitCursor
        lbl_info.Text = letext & ", please wait..."
        Panel_progressbar.Visible = True
        Application.DoEvents()
        ' A "Plotting" message hides the bar and percentage label, so only the text and wait
        ' cursor show.
        If letext.StartsWith("Plotting", StringComparison.Ordinal) Then
            PanBgPGB.Visible = False
            lbl_pgbar.Visible = False
        Else
            PanBgPGB.Visible = True
            lbl_pgbar.Visible = True
            PanFgPGB.Width = CInt(PanBgPGB.Width / 40.0F)
            ' The 10-pixel marker placed at x = -5 sits centred on the bar's left edge; the
            ' trailing panel starts at zero width.
            PanFgPGB.Width = 10
            PanFgPGB.Height = 4
            PanFgPGB.Location = New Point(-5, 2)
            PnPG2.Height = 2
            PnPG2.Width = 0
            PnPG2.Visible = True
            PnPG2.Location = New Point(2, 3)
        End If
    End Sub

    ''' <summary>
    ''' Lets pending paints finish before restoring the cursor that debut_PGB_tem set.
    ''' </summary>
    Private Sub fin_PGB_tem()
        Application.DoEvents()
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' i counts from zero, so progress is (i + 1) / lemax. A zero lemax blanks the percentage and
    ''' returns before any division.
    ''' </summary>
    Private Sub active_PGB_tem(i As Single, lemax As Single, lbl_info As Label, Panel_progressbar As Panel, PanBgPGB As Panel, lbl_pgbar As Label, PanFgPGB As Panel, PnPG2 As Panel)
        If lemax = 0 Then
            lbl_pgbar.Text = " "
            Exit Sub
        ElseIf Math.Round(100 * (i + 1) / lemax, 0) = 0 Then
            lbl_pgbar.Text = Math.Min(Math.Round(100 * (i + 1) / lemax, 1), 100).ToString() & "%"
        Else
            lbl_pgbar.Text = Math.Min(Math.Round(100 * (i + 1) / lemax, 0), 100).ToString() & "%"
        End If
        ' The marker is centred on the filled fraction. For example, a 200-pixel bar with i=49 and
        ' lemax=100 puts its left edge at 100 - 5 = 95.
        PanFgPGB.Location = New Point(CInt(CInt(PanBgPGB.Width * (i + 1) / lemax) - PanFgPGB.Width / 2), 2)
        ' Past halfway, the second panel shrinks to the remaining fraction and sits just left of
        ' the marker. Before halfway it grows with the filled fraction from its fixed position.
        If i / lemax > 0.5 Then
            PnPG2.Width = CInt(PanBgPGB.Width * (1 - i / lemax))
            PnPG2.Location = New Point(PanFgPGB.Location.X - PnPG2.Width, 3)
        Else
            PnPG2.Width = CInt(PanBgPGB.Width * (i + 1) / lemax)
        End If
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Without a loaded image, only a notice is shown; every dialog result leaves detection unrun.
    ''' </summary>
    Private Sub btn_findspots_Click(sender As Object, e As EventArgs) Handles btn_findspots.Click
        If image_spots Is Nothing Then
            Dim resultM As DialogResult
            Dim lamsg As String
            lamsg = "Plesae first laod a spot diagram image"
            Dim MyMsgBox As New MessageBox(lamsg, False, False, "info")
            resultM = MyMsgBox.ShowDialog()
            If resultM = DialogResult.Yes Then
            ElseIf resultM = DialogResult.No Then

            Else
                Exit Sub
            End If
        Else
            spots = DetectSpots(image_spots)
            ' Only the 12 largest spots by Diameter are kept (fewer if fewer were found), largest
            ' first.
            Me.spots = spots.OrderByDescending(Function(s) s.Diameter).Take(12).ToList()

            DrawSpotsOnPictureBox(PB_Diff_Diag, spots)

            ' Colouring the buttons marks this step done and indexing as the next step.
            btn_findspots.BackColor = Color.GreenYellow
            btn_indexation_spots.BackColor = Color.DodgerBlue
        End If
    End Sub
End Class
