Imports System.Drawing.Imaging
Imports System.Math

''' <summary>
''' Shared helpers called as Public_Functions.X across the program: orientation and matrix maths
''' (Bunge Euler angles, radians), crystal symmetry, misorientation, IPF and colour bars, array
''' extrema and the progress window. Matrices are 0-based; a "1D" matrix holds the 3x3 row by
''' row in 9 elements.
''' </summary>
Module Public_Functions

    ''' <summary>
    ''' IPF colour of a direction with the polar coordinates of its point in the standard sector:
    ''' theta the azimuth (radians), rho the stereographic radius tan(chi/2).
    ''' </summary>
    Public Structure IPF_couleur_rhotheta
        Dim lacouleur As Color
        Dim rho As Single
        Dim theta As Single
    End Structure

#Region "Matrices and vectors"

    ''' <summary>
    ''' Orientation matrix g of the Bunge angles (phi1, Phi, phi2) in radians, rotations Z X Z.
    ''' g takes sample coordinates to crystal coordinates; its rows are the sample axes seen from
    ''' the crystal and g(2, 2) = cos(Phi).
    ''' </summary>
    Public Function EULER(ByVal FI1 As Single, ByVal FI As Single, ByVal FI2 As Single) As Single(,)
        Return mat1D_to_mat2D(EULER1D(FI1, FI, FI2))
    End Function

    ''' <summary>
    ''' EULER stored row by row in 9 elements.
    ''' </summary>
    Public Function EULER1D(ByVal FI1 As Single, ByVal FI As Single, ByVal FI2 As Single) As Single()
        Dim c1, s1, c, s, c2, s2 As Double
        c1 = Math.Cos(FI1) : s1 = Math.Sin(FI1)
        c = Math.Cos(FI) : s = Math.Sin(FI)
        c2 = Math.Cos(FI2) : s2 = Math.Sin(FI2)
        Return New Single() {c1 * c2 - s1 * s2 * c, s1 * c2 + c1 * s2 * c, s2 * s,
                             -c1 * s2 - s1 * c2 * c, -s1 * s2 + c1 * c2 * c, c2 * s,
                             s1 * s, -c1 * s, c}
    End Function

    ''' <summary>
    ''' Transpose of EULER: crystal coordinates to sample coordinates.
    ''' </summary>
    Public Function EULERtrans(ByVal FI1 As Single, ByVal FI As Single, ByVal FI2 As Single) As Single(,)
        Return Mat_transpose(EULER(FI1, FI, FI2))
    End Function

    Public Function EULERtrans1D(ByVal FI1 As Single, ByVal FI As Single, ByVal FI2 As Single) As Single()
        Return mat2D_to_mat1D(EULERtrans(FI1, FI, FI2))
    End Function

    ''' <summary>
    ''' Bunge angles (each in 0..2*pi) of the transpose of an EULER matrix, i.e. of EULERtrans, as
    ''' the orientation code of the program builds them. Near Phi = 0 or pi only phi1 + phi2 is
    ''' defined; it goes to phi1 and phi2 is 0.
    ''' </summary>
    Public Function MatToEul(ByVal a(,) As Single) As TripletEuler
        Dim t As TripletEuler
        Dim c As Double = Math.Max(-1.0, Math.Min(1.0, CDbl(a(2, 2))))
        t.fi = CSng(Math.Acos(c))
        If Math.Abs(c) >= 0.9999999 Then
            t.fi2 = 0
            t.fi1 = CSng(Math.Atan2(-a(0, 1), a(0, 0)))
        Else
            t.fi1 = CSng(Math.Atan2(a(0, 2), -a(1, 2)))
            t.fi2 = CSng(Math.Atan2(a(2, 0), a(2, 1)))
        End If
        If t.fi1 < 0 Then t.fi1 += CSng(2 * Math.PI)
        If t.fi2 < 0 Then t.fi2 += CSng(2 * Math.PI)
        Return t
    End Function

    ''' <summary>
    ''' MatToEul as an array (phi1, Phi, phi2).
    ''' </summary>
    Public Function MatToEul_tab(ByVal a(,) As Single) As Single()
        Dim t As TripletEuler = MatToEul(a)
        Return New Single() {t.fi1, t.fi, t.fi2}
    End Function

    ''' <summary>
    ''' Unit quaternion (q1 scalar) of Bunge angles, in the layout of QUATERNION2.
    ''' </summary>
    Public Function EulToQuat(ByVal afi1 As Single, ByVal afi As Single, ByVal afi2 As Single) As Weldetec
        Dim q As Weldetec
        Dim fsom As Double = (afi1 + afi2) / 2
        Dim fdif As Double = (afi2 - afi1) / 2
        Dim fm2 As Double = afi / 2
        q.q1 = CSng(Math.Cos(fm2) * Math.Cos(fsom))
        q.q2 = CSng(Math.Sin(fm2) * Math.Cos(fdif))
        q.q3 = CSng(-Math.Sin(fm2) * Math.Sin(fdif))
        q.q4 = CSng(Math.Cos(fm2) * Math.Sin(fsom))
        Return q
    End Function

    ''' <summary>
    ''' Inverse of EulToQuat.
    ''' </summary>
    Private Function QuatToEul(ByVal q As Weldetec) As TripletEuler
        Dim t As TripletEuler
        Dim fsom As Double = Math.Atan2(q.q4, q.q1)
        Dim fdif As Double = Math.Atan2(-q.q3, q.q2)
        t.fi = CSng(2 * Math.Atan2(Math.Sqrt(q.q2 * q.q2 + q.q3 * q.q3), Math.Sqrt(q.q1 * q.q1 + q.q4 * q.q4)))
        If Math.Sqrt(q.q2 * q.q2 + q.q3 * q.q3) < 0.0000001 Then fdif = -fsom
        t.fi1 = CSng(fsom - fdif)
        t.fi2 = CSng(fsom + fdif)
        If t.fi1 < 0 Then t.fi1 += CSng(2 * Math.PI)
        If t.fi2 < 0 Then t.fi2 += CSng(2 * Math.PI)
        If t.fi1 >= 2 * Math.PI Then t.fi1 -= CSng(2 * Math.PI)
        If t.fi2 >= 2 * Math.PI Then t.fi2 -= CSng(2 * Math.PI)
        Return t
    End Function

    ''' <summary>
    ''' Product A.B of two square matrices with indices 0..n.
    ''' </summary>
    Public Function matmul(ByVal A(,) As Single, ByVal B(,) As Single, ByVal n As Integer) As Single(,)
        Dim C(n, n) As Single
        For i = 0 To n
            For j = 0 To n
                Dim s As Double = 0
                For k = 0 To n
                    s += A(i, k) * B(k, j)
                Next
                C(i, j) = CSng(s)
            Next
        Next
        Return C
    End Function

    ''' <summary>
    ''' Transpose of a square matrix with indices 0..n.
    ''' </summary>
    Public Function mattrans(ByVal A(,) As Single, ByVal n As Integer) As Single(,)
        Dim T(n, n) As Single
        For i = 0 To n
            For j = 0 To n
                T(i, j) = A(j, i)
            Next
        Next
        Return T
    End Function

    Public Function Mat_transpose(ByVal A(,) As Single) As Single(,)
        Return mattrans(A, 2)
    End Function

    ''' <summary>
    ''' 3x3 product A.B.
    ''' </summary>
    Public Function MULTMAT(ByVal A(,) As Single, ByVal B(,) As Single) As Single(,)
        Return matmul(A, B, 2)
    End Function

    ''' <summary>
    ''' Product A.v of a square matrix and a vector with indices 0..n.
    ''' </summary>
    Public Function MULTMATVEC(ByVal A(,) As Single, ByVal v() As Single, ByVal n As Integer) As Single()
        Dim r(n) As Single
        For i = 0 To n
            Dim s As Double = 0
            For k = 0 To n
                s += A(i, k) * v(k)
            Next
            r(i) = CSng(s)
        Next
        Return r
    End Function

    ''' <summary>
    ''' S^T.A with S the symmetry operator in row nn of a table of 9 columns (row-major).
    ''' </summary>
    Public Function MULTMATtable(ByVal A(,) As Single, ByVal MAT As DataTable, ByVal nn As Integer) As Single(,)
        Dim R(2, 2) As Single
        Dim row As DataRow = MAT.Rows(nn)
        For i = 0 To 2
            For j = 0 To 2
                R(i, j) = CSng(row(i) * A(0, j) + row(3 + i) * A(1, j) + row(6 + i) * A(2, j))
            Next
        Next
        Return R
    End Function

    ''' <summary>
    ''' S.v with S the symmetry operator in row nn of a table of 9 columns (row-major).
    ''' </summary>
    Public Function MULTVECtable(ByVal v() As Single, ByVal MAT As DataTable, ByVal nn As Integer) As Single()
        Dim row As DataRow = MAT.Rows(nn)
        Dim r(2) As Single
        For i = 0 To 2
            r(i) = CSng(row(3 * i) * v(0) + row(3 * i + 1) * v(1) + row(3 * i + 2) * v(2))
        Next
        Return r
    End Function

    ''' <summary>
    ''' M.v for a 3x3 matrix given as M(3, 3) or row by row in 9 elements.
    ''' </summary>
    Public Function RotVECT(ByVal M As Array, ByVal v As vecteur) As vecteur
        Dim g(2, 2) As Single
        For i = 0 To 8
            g(i \ 3, i Mod 3) = CSng(If(M.Rank = 1, M.GetValue(i), M.GetValue(i \ 3, i Mod 3)))
        Next
        Dim r As vecteur
        r.X = g(0, 0) * v.X + g(0, 1) * v.Y + g(0, 2) * v.Z
        r.Y = g(1, 0) * v.X + g(1, 1) * v.Y + g(1, 2) * v.Z
        r.Z = g(2, 0) * v.X + g(2, 1) * v.Y + g(2, 2) * v.Z
        Return r
    End Function

    ''' <summary>
    ''' Rotation tensor about the axis (d1, d2, d3) by om radians, as VPSC's rotw builds it (the
    ''' frame turns, so a vector's coordinates turn by -om). The axis is normalised first.
    ''' </summary>
    Public Function ROTW(ByVal d1 As Single, ByVal d2 As Single, ByVal d3 As Single, ByVal om As Single) As Single(,)
        Dim n As Double = Math.Sqrt(d1 * d1 + d2 * d2 + d3 * d3)
        Dim x As Double = d1, y As Double = d2, z As Double = d3
        If n > 0 Then x /= n : y /= n : z /= n
        Dim cm As Double = Math.Cos(om), sm As Double = Math.Sin(om)
        Dim G(2, 2) As Single
        G(0, 0) = (1 - x * x) * cm + x * x
        G(0, 1) = x * y * (1 - cm) + z * sm
        G(0, 2) = x * z * (1 - cm) - y * sm
        G(1, 0) = x * y * (1 - cm) - z * sm
        G(1, 1) = (1 - y * y) * cm + y * y
        G(1, 2) = y * z * (1 - cm) + x * sm
        G(2, 0) = x * z * (1 - cm) + y * sm
        G(2, 1) = y * z * (1 - cm) - x * sm
        G(2, 2) = (1 - z * z) * cm + z * z
        Return G
    End Function

    ''' <summary>
    ''' Turns the frame of an orientation matrix by angle radians about the sample axis "X", "Y"
    ''' or "Z": returns mat.R with R = ROTW about that axis.
    ''' </summary>
    Public Function rotate_repere_axe_angle(ByVal angle As Single, ByVal axe As String, ByVal mat(,) As Single) As Single(,)
        Dim R(,) As Single
        Select Case axe.ToUpper
            Case "X" : R = ROTW(1, 0, 0, angle)
            Case "Y" : R = ROTW(0, 1, 0, angle)
            Case Else : R = ROTW(0, 0, 1, angle)
        End Select
        Return matmul(mat, Mat_transpose(R), 2)
    End Function

    ''' <summary>
    ''' Expresses an orientation matrix in the user's display frame: mat.F^T, with F the frame
    ''' rotation mat_rot_frame (row-major) chosen in the settings; while it is unset (all 0), mat
    ''' is returned.
    ''' </summary>
    Public Function rotate_repere_frame_user(ByVal mat(,) As Single) As Single(,)
        If mat_rot_frame Is Nothing OrElse mat_rot_frame.All(Function(x) x = 0) Then Return mat
        Return matmul(mat, Mat_transpose(mat1D_to_mat2D(mat_rot_frame)), 2)
    End Function

    Public Function mat1D_to_mat2D(ByVal m() As Single) As Single(,)
        Dim r(2, 2) As Single
        For i = 0 To 8
            r(i \ 3, i Mod 3) = m(i)
        Next
        Return r
    End Function

    Public Function mat2D_to_mat1D(ByVal m(,) As Single) As Single()
        Dim r(8) As Single
        For i = 0 To 8
            r(i) = m(i \ 3, i Mod 3)
        Next
        Return r
    End Function

    ''' <summary>
    ''' Sets to 0 the elements of a row-major matrix whose size is below tol, and snaps those
    ''' within tol of +/-1 to +/-1.
    ''' </summary>
    Public Function clean_mat_rot(ByVal m() As Single, ByVal tol As Single) As Single()
        Dim r(m.Length - 1) As Single
        For i = 0 To m.Length - 1
            r(i) = m(i)
            If Math.Abs(r(i)) < tol Then r(i) = 0
            If Math.Abs(Math.Abs(r(i)) - 1) < tol Then r(i) = Math.Sign(r(i))
        Next
        Return r
    End Function

    ''' <summary>
    ''' Inverse of a square matrix with indices 0..n+1 by Gauss-Jordan elimination with partial
    ''' pivoting (the fits pass a 1-based n+1 block with (0,0) = 1). A singular matrix gives NaN.
    ''' </summary>
    Public Function inversemat2(ByVal A(,) As Double, ByVal n As Integer) As Double(,)
        n += 1
        Dim M(n, 2 * n + 1) As Double
        For i = 0 To n
            For j = 0 To n
                M(i, j) = A(i, j)
            Next
            M(i, n + 1 + i) = 1
        Next
        For col = 0 To n
            Dim piv As Integer = col
            For i = col + 1 To n
                If Math.Abs(M(i, col)) > Math.Abs(M(piv, col)) Then piv = i
            Next
            For j = 0 To 2 * n + 1
                Dim t As Double = M(col, j) : M(col, j) = M(piv, j) : M(piv, j) = t
            Next
            Dim p As Double = M(col, col)
            For j = 0 To 2 * n + 1
                M(col, j) /= p
            Next
            For i = 0 To n
                If i <> col Then
                    Dim f As Double = M(i, col)
                    For j = 0 To 2 * n + 1
                        M(i, j) -= f * M(col, j)
                    Next
                End If
            Next
        Next
        Dim R(n, n) As Double
        For i = 0 To n
            For j = 0 To n
                R(i, j) = M(i, n + 1 + j)
            Next
        Next
        Return R
    End Function

    Public Function Normalise_Vect(ByVal v As Declaration_indexation.VecteurIndexation) As Declaration_indexation.VecteurIndexation
        Dim n As Double = Math.Sqrt(v.x * v.x + v.y * v.y + v.z * v.z)
        If n > 0 Then
            v.x = CSng(v.x / n) : v.y = CSng(v.y / n) : v.z = CSng(v.z / n)
        End If
        Return v
    End Function

    ''' <summary>
    ''' Unit vector along v (a zero vector is returned as it is).
    ''' </summary>
    Public Function normvec(ByVal v As vecteur) As vecteur
        Return v.Normalize()
    End Function

    ''' <summary>
    ''' Angle in radians (0..pi) between two vectors, from their normalised scalar product.
    ''' </summary>
    Public Function Prod_Scal_Ang(ByVal a As Declaration_indexation.VecteurIndexation, ByVal b As Declaration_indexation.VecteurIndexation) As Single
        Return AngleBetween(a.x, a.y, a.z, b.x, b.y, b.z)
    End Function

    Public Function angle_from_scalar_product_radian(ByVal a As vecteur, ByVal b As vecteur) As Single
        Return AngleBetween(a.X, a.Y, a.Z, b.X, b.Y, b.Z)
    End Function

    Private Function AngleBetween(ax As Double, ay As Double, az As Double, bx As Double, by As Double, bz As Double) As Single
        Dim n As Double = Math.Sqrt(ax * ax + ay * ay + az * az) * Math.Sqrt(bx * bx + by * by + bz * bz)
        If n = 0 Then Return 0
        Return CSng(Math.Acos(Math.Max(-1.0, Math.Min(1.0, (ax * bx + ay * by + az * bz) / n))))
    End Function

#End Region

#Region "Crystal symmetry and misorientation"

    ''' <summary>
    ''' Crystal family from the cell (angles in degrees), as detectsym_3d names it.
    ''' </summary>
    Public Function detectsym(ByRef a As Single, ByRef b As Single, ByRef c As Single, ByRef alpha As Single, ByRef beta As Single, ByRef gamma As Single) As String
        Return detectsym_3d(a, b, c, alpha, beta, gamma)
    End Function

    ''' <summary>
    ''' Rotation operators of a family named as SymMatLoad_3d names them ("Cubic", "CUBICm3",
    ''' "Hexagonal", ...), one row-major 3x3 per row; other crystal system names (Trigonal, or
    ''' names in capitals) as SymMatLoad_general reads them.
    ''' </summary>
    Public Function SymMatLoad(ByRef QuelleSym As String) As DataTable
        Dim table As DataTable = SymMatLoad_3d(QuelleSym)
        If table.Rows.Count = 0 Then table = SymMatLoad_general(QuelleSym)
        Return table
    End Function

    ''' <summary>
    ''' Rotation group of a crystal system name in any case (Trigonal gives 32, the rotations of
    ''' -3m).
    ''' </summary>
    Public Function SymMatLoad_general(ByVal SystemCrist As String) As DataTable
        Select Case (SystemCrist & "").ToUpper
            Case "CUBIC" : Return SymMatLoad_3d("Cubic")
            Case "HEXAGONAL" : Return SymMatLoad_3d("Hexagonal")
            Case "TRIGONAL" : Return SymMatLoad_3d("Trigonal3m")
            Case "TETRAGONAL" : Return SymMatLoad_3d("Tetragonal")
            Case "ORTHORHOMBIC" : Return SymMatLoad_3d("Orthorhombic")
            Case "MONOCLINIC" : Return SymMatLoad_3d("Monoclinic")
            Case Else : Return SymMatLoad_3d("Triclinic")
        End Select
    End Function

    ''' <summary>
    ''' Rotation operators of a phase from its rotation group SYM (Schoenflies: C1, C2, D2, C4,
    ''' D4, C3, D3, C6, D6, T, O); without SYM, from its crystal system.
    ''' </summary>
    Public Function matrices_de_sym(ByVal laphase As Structure_Phase) As DataTable
        Select Case laphase.SYM
            Case "O" : Return SymMatLoad_3d("Cubic")
            Case "T" : Return SymMatLoad_3d("CUBICm3")
            Case "D6" : Return SymMatLoad_3d("Hexagonal")
            Case "C6" : Return SymMatLoad_3d("Trigonal6m")
            Case "D3" : Return SymMatLoad_3d("Trigonal3m")
            Case "C3" : Return SymMatLoad_3d("Trigonal3")
            Case "D4" : Return SymMatLoad_3d("Tetragonal")
            Case "C4" : Return SymMatLoad_3d("Quadratique4m")
            Case "D2" : Return SymMatLoad_3d("Orthorhombic")
            Case "C2" : Return SymMatLoad_3d("Monoclinic")
            Case "C1" : Return SymMatLoad_3d("Triclinic")
            Case Else : Return SymMatLoad_general(laphase.SystemCrist)
        End Select
    End Function

    ''' <summary>
    ''' The operators of matrices_de_sym as unit quaternions (columns 0 to 3, scalar first).
    ''' </summary>
    Public Function quaternions_de_sym(ByVal laphase As Structure_Phase) As DataTable
        Dim mats As DataTable = matrices_de_sym(laphase)
        Dim q As New DataTable("QuatSym")
        For i = 0 To 3
            q.Columns.Add(i, GetType(Single))
        Next
        For Each row As DataRow In mats.Rows
            Dim m(2, 2) As Single
            For i = 0 To 8
                m(i \ 3, i Mod 3) = row(i)
            Next
            Dim t As TripletEuler = MatToEul(Mat_transpose(m))
            Dim w As Weldetec = EulToQuat(t.fi1, t.fi, t.fi2)
            q.Rows.Add(w.q1, w.q2, w.q3, w.q4)
        Next
        Return q
    End Function

    ''' <summary>
    ''' Space group standing for a crystal system (the highest of its Laue class), as
    ''' Structure_Phase.space_group_from_Laue maps it; 0 for an unknown name.
    ''' </summary>
    Public Function space_group_from_crystal_sym(ByVal lasym As String) As Integer
        Dim p As New Structure_Phase
        p.space_group_from_Laue(lasym)
        Return p.Spatial_Grp
    End Function

    ''' <summary>
    ''' Fills les_spaces_groupes (group n at index n - 1) with the crystal system, lattice
    ''' centring, rotation group (Groupe_Ponc1, and SYM in Schoenflies symbols), point group
    ''' (Groupe_Ponc2) and reduced Euler space of the 230 space groups.
    ''' </summary>
    Public Sub read_space_groupe()
        Dim centring As New Dictionary(Of Integer, String)
        For Each n In {5, 8, 9, 12, 15, 20, 21, 35, 36, 37, 63, 64, 65, 66, 67, 68} : centring(n) = "C" : Next
        For Each n In {38, 39, 40, 41} : centring(n) = "A" : Next
        For Each n In {22, 42, 43, 69, 70, 196, 202, 203, 209, 210, 216, 219, 225, 226, 227, 228} : centring(n) = "F" : Next
        For Each n In {23, 24, 44, 45, 46, 71, 72, 73, 74, 79, 80, 82, 87, 88, 97, 98, 107, 108, 109, 110, 119, 120, 121, 122,
                       139, 140, 141, 142, 197, 199, 204, 206, 211, 214, 217, 220, 229, 230} : centring(n) = "I" : Next
        For Each n In {146, 148, 155, 160, 161, 166, 167} : centring(n) = "R" : Next
        ' rotation group in Hermann-Mauguin symbols
        Dim ponc1 As New Dictionary(Of String, String) From {{"C1", "1"}, {"C2", "2"}, {"D2", "222"}, {"C4", "4"}, {"D4", "422"}, {"C3", "3"}, {"D3", "32"}, {"C6", "6"}, {"D6", "622"}, {"T", "23"}, {"O", "432"}}
        Dim p As New Structure_Phase
        For num = 1 To 230
            Dim g As Space_groupe = les_spaces_groupes(num - 1)
            g.Numero = num
            g.Reseau = p.System_from_SpcGrp(num)
            g.Motif = If(centring.ContainsKey(num), centring(num), "P")
            Dim pg As String = "", sy As String = ""
            Dim eul() As Single = {360, 90, 90}
            Dim dmax As Single = 180
            Select Case num
                Case 1 : pg = "1" : sy = "C1"
                Case 2 : pg = "-1" : sy = "C1"
                Case 3 To 5 : pg = "2" : sy = "C2"
                Case 6 To 9 : pg = "m" : sy = "C2"
                Case 10 To 15 : pg = "2/m" : sy = "C2"
                Case 16 To 24 : pg = "222" : sy = "D2"
                Case 25 To 46 : pg = "mm2" : sy = "D2"
                Case 47 To 74 : pg = "mmm" : sy = "D2"
                Case 75 To 80 : pg = "4" : sy = "C4"
                Case 81 To 82 : pg = "-4" : sy = "C4"
                Case 83 To 88 : pg = "4/m" : sy = "C4"
                Case 89 To 98 : pg = "422" : sy = "D4"
                Case 99 To 110 : pg = "4mm" : sy = "D4"
                Case 111 To 122 : pg = "-42m" : sy = "D4"
                Case 123 To 142 : pg = "4/mmm" : sy = "D4"
                Case 143 To 146 : pg = "3" : sy = "C3"
                Case 147 To 148 : pg = "-3" : sy = "C3"
                Case 149 To 155 : pg = "32" : sy = "D3"
                Case 156 To 161 : pg = "3m" : sy = "D3"
                Case 162 To 167 : pg = "-3m" : sy = "D3"
                Case 168 To 173 : pg = "6" : sy = "C6"
                Case 174 : pg = "-6" : sy = "C6"
                Case 175 To 176 : pg = "6/m" : sy = "C6"
                Case 177 To 182 : pg = "622" : sy = "D6"
                Case 183 To 186 : pg = "6mm" : sy = "D6"
                Case 187 To 190 : pg = "-6m2" : sy = "D6"
                Case 191 To 194 : pg = "6/mmm" : sy = "D6"
                Case 195 To 199 : pg = "23" : sy = "T"
                Case 200 To 206 : pg = "m3" : sy = "T"
                Case 207 To 214 : pg = "432" : sy = "O"
                Case 215 To 220 : pg = "-43m" : sy = "O"
                Case Else : pg = "m3m" : sy = "O"
            End Select
            ' Reduced Euler space (phi1, Phi, phi2 in degrees) and largest disorientation angle.
            Select Case sy
                Case "C1" : eul = {360, 180, 360}
                Case "C2" : eul = {360, 180, 180}
                Case "D2" : eul = {360, 90, 180} : dmax = 120
                Case "C4" : eul = {360, 180, 90}
                Case "D4" : eul = {360, 90, 90} : dmax = 98.42
                Case "C3" : eul = {360, 180, 120}
                Case "D3" : eul = {360, 90, 120} : dmax = 104.48
                Case "C6" : eul = {360, 180, 60}
                Case "D6" : eul = {360, 90, 60} : dmax = 93.84
                Case "T" : eul = {360, 90, 180} : dmax = 90
                Case "O" : eul = {360, 90, 90} : dmax = 62.8
            End Select
            g.Groupe_Ponc2 = pg
            g.SYM = sy
            g.Groupe_Ponc1 = ponc1(sy)
            g.flag_ODF = True
            g.eul_max_phi1 = eul(0)
            g.eul_max_phi0 = eul(1)
            g.eul_max_phi2 = eul(2)
            g.maxdeso = dmax
            les_spaces_groupes(num - 1) = g
        Next
    End Sub

    ''' <summary>
    ''' Smallest rotation angle (radians) between two orientation matrices (EULER form) over the
    ''' symmetric equivalents S.mat1 of the first: acos((trace((S.mat1).mat2^T) - 1) / 2).
    ''' </summary>
    Public Function DesoFromMat(ByVal mat1(,) As Single, ByVal mat2(,) As Single, ByVal MAT As DataTable) As Single
        Return DesoMin(mat1, mat2, SymArray(MAT))
    End Function

    ''' <summary>
    ''' The operators of a symmetry table as ops(s, k), element k (row-major) of operator s.
    ''' </summary>
    Private Function SymArray(ByVal MAT As DataTable) As Double(,)
        Dim ops(MAT.Rows.Count - 1, 8) As Double
        For s = 0 To MAT.Rows.Count - 1
            For k = 0 To 8
                ops(s, k) = MAT.Rows(s)(k)
            Next
        Next
        Return ops
    End Function

    Private Function DesoMin(ByVal mat1(,) As Single, ByVal mat2(,) As Single, ByVal ops(,) As Double) As Single
        Dim best As Double = -4
        For s = 0 To ops.GetLength(0) - 1
            Dim tr As Double = 0
            For i = 0 To 2
                For j = 0 To 2
                    tr += (ops(s, 3 * i) * mat1(0, j) + ops(s, 3 * i + 1) * mat1(1, j) + ops(s, 3 * i + 2) * mat1(2, j)) * mat2(i, j)
                Next
            Next
            If tr > best Then best = tr
        Next
        Return CSng(Math.Acos(Math.Max(-1.0, Math.Min(1.0, (best - 1) / 2))))
    End Function

    ''' <summary>
    ''' Disorientation (radians, .deso) and its unnormalised axis (.x .y .z) between two
    ''' row-major orientation matrices, the operators being split over nine arrays (element k of
    ''' operator s in MATk(s)); see DesoFromMatandAXes2_3D. The last argument is accepted from
    ''' the callers and does not change the result.
    ''' </summary>
    Public Function DesoFromMatandAXes2(ByVal SC1() As Single, ByVal SC2() As Single, ByVal MAT0() As Double, ByVal MAT1() As Double, ByVal MAT2() As Double, ByVal MAT3() As Double, ByVal MAT4() As Double, ByVal MAT5() As Double, ByVal MAT6() As Double, ByVal MAT7() As Double, ByVal MAT8() As Double, ByVal nbsym As Integer, Optional ByVal flag As Boolean = False) As quadruplet
        Dim d1(8), d2(8) As Double
        For i = 0 To 8
            d1(i) = SC1(i) : d2(i) = SC2(i)
        Next
        Return DesoFromMatandAXes2_3D(d1, d2, MAT0, MAT1, MAT2, MAT3, MAT4, MAT5, MAT6, MAT7, MAT8, nbsym)
    End Function

    ''' <summary>
    ''' Mean orientation of the first nb quaternions of tabquat: each is replaced by its symmetric
    ''' equivalent (symmetry of phase laphase of lo_EBSD) closest to the first one, the
    ''' quaternions are summed with a common sign and the sum is normalised.
    ''' </summary>
    Public Function moyenneorientation(ByVal tabquat() As Weldetec, ByVal nb As Integer, ByVal laphase As Integer) As TripletEuler
        Dim ref(,) As Single = QuatToMat(tabquat(0))
        Dim syms As DataTable = Nothing
        If laphase > 0 AndAlso lo_EBSD IsNot Nothing AndAlso lo_EBSD.LesMatSyms IsNot Nothing Then syms = lo_EBSD.LesMatSyms(laphase - 1)
        Dim q0 As Weldetec = tabquat(0)
        Dim s1, s2, s3, s4 As Double
        For n = 0 To nb - 1
            Dim g(,) As Single = QuatToMat(tabquat(n))
            Dim best(,) As Single = g
            If syms IsNot Nothing Then
                Dim bt As Double = -4
                For k = 0 To syms.Rows.Count - 1
                    Dim sg(,) As Single = MULTMATtable(g, syms, k)
                    Dim tr As Double = 0
                    For i = 0 To 8
                        tr += sg(i \ 3, i Mod 3) * ref(i \ 3, i Mod 3)
                    Next
                    If tr > bt Then bt = tr : best = sg
                Next
            End If
            Dim t As TripletEuler = MatToEul(Mat_transpose(best))
            Dim q As Weldetec = EulToQuat(t.fi1, t.fi, t.fi2)
            Dim sg2 As Double = If(q.q1 * q0.q1 + q.q2 * q0.q2 + q.q3 * q0.q3 + q.q4 * q0.q4 < 0, -1, 1)
            s1 += sg2 * q.q1 : s2 += sg2 * q.q2 : s3 += sg2 * q.q3 : s4 += sg2 * q.q4
        Next
        Dim nr As Double = Math.Sqrt(s1 * s1 + s2 * s2 + s3 * s3 + s4 * s4)
        Dim m As Weldetec
        m.q1 = CSng(s1 / nr) : m.q2 = CSng(s2 / nr) : m.q3 = CSng(s3 / nr) : m.q4 = CSng(s4 / nr)
        Return QuatToEul(m)
    End Function

    Private Function QuatToMat(ByVal q As Weldetec) As Single(,)
        Dim t As TripletEuler = QuatToEul(q)
        Return EULER(t.fi1, t.fi, t.fi2)
    End Function

    ''' <summary>
    ''' Orthonormal unit vector of hexagonal indices (h k l) taken as a plane ("plan") or a
    ''' direction, c/a given; y_in_a puts the Y axis along a1, otherwise X is along a1.
    ''' </summary>
    Public Function miller_bravais_to_miller(ByVal h As Single, ByVal k As Single, ByVal l As Single, ByVal c_sur_a As Single, ByVal quoi As String, ByVal y_in_a As Boolean) As Declaration_indexation.VecteurIndexation
        Dim v As Declaration_indexation.VecteurIndexation
        Dim s3 As Double = Math.Sqrt(3)
        Dim x, y, z As Double
        If quoi = "plan" Then
            ' reciprocal vector h a1* + k a2* + l c* with a1 along X
            x = h
            y = (h + 2 * k) / s3
            z = l / c_sur_a
        Else
            x = h - k / 2
            y = k * s3 / 2
            z = l * c_sur_a
        End If
        If y_in_a Then
            Dim t As Double = x
            x = -y : y = t
        End If
        v.x = CSng(x) : v.y = CSng(y) : v.z = CSng(z)
        Return Normalise_Vect(v)
    End Function

    ''' <summary>
    ''' Smallest integer indices (each up to 6 in size) whose direction is closest to v.
    ''' </summary>
    Public Function Vect_to_Miller(ByVal v() As Single) As Integer()
        Dim best() As Integer = {0, 0, 1}
        Dim bestc As Double = -2
        Dim n As Double = Math.Sqrt(v(0) * v(0) + v(1) * v(1) + v(2) * v(2))
        If n = 0 Then Return best
        For h = -6 To 6
            For k = -6 To 6
                For l = -6 To 6
                    Dim m As Double = Math.Sqrt(h * h + k * k + l * l)
                    If m > 0 Then
                        Dim c As Double = (h * v(0) + k * v(1) + l * v(2)) / (m * n)
                        If c > bestc + 0.000001 Then bestc = c : best = {h, k, l}
                    End If
                Next
            Next
        Next
        Return best
    End Function

    ''' <summary>
    ''' Vect_to_Miller in the hexagonal cell of laphase: v (orthonormal) is expressed on a1, a2, c
    ''' (a1 along X when repere is 1, along Y otherwise) before rounding.
    ''' </summary>
    Public Function Vect_to_Miller_HEXA(ByVal v() As Single, ByVal repere As Integer, ByVal laphase As Structure_Phase) As Integer()
        Dim x As Double = v(0), y As Double = v(1)
        If repere <> 1 Then x = v(1) : y = -v(0)
        Dim s3 As Double = Math.Sqrt(3)
        Dim a2 As Double = 2 * y / s3
        Dim a1 As Double = x + a2 / 2
        Dim c As Double = v(2) * laphase.latt_a / laphase.latt_c
        Return Vect_to_Miller(New Single() {CSng(a1), CSng(a2), CSng(c)})
    End Function

    ''' <summary>
    ''' Code of the index pattern of a plane family: for h, k, l in turn, 0 for a zero index,
    ''' otherwise the rank (1 to 3) of its size among the distinct sizes with its sign, each
    ''' digit stored as value + 3 in base 7. SymMatLoadIndexation rebuilds a family of that
    ''' pattern.
    ''' </summary>
    Public Function Find_Equi_Code(ByVal fam As Declaration_indexation.plan_famille) As Integer
        Dim idx() As Single = {fam.h, fam.k, fam.l}
        Dim sizes As New List(Of Single)
        For Each x In idx
            If Math.Abs(x) > 0.0001 AndAlso Not sizes.Exists(Function(s) Math.Abs(s - Math.Abs(x)) < 0.0001) Then sizes.Add(Math.Abs(x))
        Next
        sizes.Sort()
        Dim code As Integer = 0
        For Each x In idx
            Dim d As Integer = 0
            If Math.Abs(x) > 0.0001 Then d = (sizes.FindIndex(Function(s) Math.Abs(s - Math.Abs(x)) < 0.0001) + 1) * Math.Sign(x)
            code = code * 7 + d + 3
        Next
        Return code
    End Function

    ''' <summary>
    ''' Operators of the crystal system (SymMatLoad_general) that give distinct planes of a family
    ''' of the pattern equi_code (Find_Equi_Code); a plane and its opposite count as one unless
    ''' avec_signe is not 0. The operators are returned one after the other, 9 values each.
    ''' </summary>
    Public Function SymMatLoadIndexation(ByVal SystemCrist As String, ByVal equi_code As Integer, ByVal avec_signe As Integer) As Single()
        Dim base() As Double = {1, 2.3713, 3.9187}
        Dim hkl(2) As Double
        Dim c As Integer = equi_code
        For i = 2 To 0 Step -1
            Dim d As Integer = (c Mod 7) - 3
            c \= 7
            hkl(i) = If(d = 0, 0, Math.Sign(d) * base(Math.Abs(d) - 1))
        Next
        Dim table As DataTable = SymMatLoad_general(SystemCrist)
        Dim seen As New List(Of Double())
        Dim result As New List(Of Single)
        For Each row As DataRow In table.Rows
            Dim r(2) As Double
            For i = 0 To 2
                r(i) = row(3 * i) * hkl(0) + row(3 * i + 1) * hkl(1) + row(3 * i + 2) * hkl(2)
            Next
            Dim dup As Boolean = seen.Exists(Function(p) (Math.Abs(p(0) - r(0)) + Math.Abs(p(1) - r(1)) + Math.Abs(p(2) - r(2)) < 0.001) OrElse
                                                 (avec_signe = 0 AndAlso Math.Abs(p(0) + r(0)) + Math.Abs(p(1) + r(1)) + Math.Abs(p(2) + r(2)) < 0.001))
            If Not dup Then
                seen.Add(r)
                For i = 0 To 8
                    result.Add(CSng(row(i)))
                Next
            End If
        Next
        Return result.ToArray
    End Function

    ''' <summary>
    ''' Fills les_mackenzie with the distribution of the disorientation angle between random
    ''' orientations for the rotation groups C1, C2, D2, C4, D4, C3, D3, C6, D6, T and O (in this
    ''' order): deso holds 0..180 degrees, freq the fraction of pairs in each 1 degree bin. The
    ''' random orientations come from a fixed seed, so the tables are the same on every call.
    ''' </summary>
    Public Sub read_mackenzie()
        Dim groups() As String = {"Triclinic", "Monoclinic", "Orthorhombic", "Quadratique4m", "Tetragonal", "Trigonal3", "Trigonal3m", "Trigonal6m", "Hexagonal", "CUBICm3", "Cubic"}
        Dim syms() As String = {"C1", "C2", "D2", "C4", "D4", "C3", "D3", "C6", "D6", "T", "O"}
        ReDim les_mackenzie(groups.Length - 1)
        Const nb As Integer = 20000
        For g = 0 To groups.Length - 1
            Dim rnd As New Random(1234)
            Dim ops(,) As Double = SymArray(SymMatLoad_3d(groups(g)))
            Dim freq(180) As Single
            Dim deso(180) As Single
            Dim id(,) As Single = EULER(0, 0, 0)
            For n = 1 To nb
                ' uniform random rotation from a uniform unit quaternion
                Dim u1 As Double = rnd.NextDouble, u2 As Double = rnd.NextDouble * 2 * Math.PI, u3 As Double = rnd.NextDouble * 2 * Math.PI
                Dim q As Weldetec
                q.q1 = CSng(Math.Sqrt(1 - u1) * Math.Sin(u2)) : q.q2 = CSng(Math.Sqrt(1 - u1) * Math.Cos(u2))
                q.q3 = CSng(Math.Sqrt(u1) * Math.Sin(u3)) : q.q4 = CSng(Math.Sqrt(u1) * Math.Cos(u3))
                Dim a As Double = DesoMin(id, QuatToMat(q), ops) * 180 / Math.PI
                freq(Math.Min(180, CInt(Math.Floor(a)))) += 1.0F / nb
            Next
            For i = 0 To 180
                deso(i) = i
            Next
            les_mackenzie(g).SYM = syms(g)
            les_mackenzie(g).deso = deso
            les_mackenzie(g).freq = freq
        Next
    End Sub

    ''' <summary>
    ''' Removes from the boundaries of lo_EBSD (ttheta, AxeDeso1..3) those matching an exclusion
    ''' rule checked in EBSD_Interface: disorientation between NUD_Min_Ex_i and NUD_Max_Ex_i
    ''' degrees about an axis within NUD_TolAx_Ex_i degrees of (NUD_axX_Ex_i, NUD_axY_Ex_i,
    ''' NUD_axZ_Ex_i) or of one of its symmetric equivalents. Removed boundaries get an angle of 0.
    ''' </summary>
    Public Sub excludebound()
        If lo_EBSD Is Nothing OrElse lo_EBSD.ttheta Is Nothing Then Exit Sub
        Dim rules As New List(Of Single())
        With EBSD_Interface
            If .CB_Ex_1.Checked Then rules.Add(New Single() {.NUD_Min_Ex_1.Value, .NUD_Max_Ex_1.Value, .NUD_axX_Ex_1.Value, .NUD_axY_Ex_1.Value, .NUD_axZ_Ex_1.Value, .NUD_TolAx_Ex_1.Value})
            If .CB_Ex_2.Checked Then rules.Add(New Single() {.NUD_Min_Ex_2.Value, .NUD_Max_Ex_2.Value, .NUD_axX_Ex_2.Value, .NUD_axY_Ex_2.Value, .NUD_axZ_Ex_2.Value, .NUD_TolAx_Ex_2.Value})
            If .CB_Ex_3.Checked Then rules.Add(New Single() {.NUD_Min_Ex_3.Value, .NUD_Max_Ex_3.Value, .NUD_axX_Ex_3.Value, .NUD_axY_Ex_3.Value, .NUD_axZ_Ex_3.Value, .NUD_TolAx_Ex_3.Value})
        End With
        For ix = 0 To lo_EBSD.NbpixX - 1
            For iy = 0 To lo_EBSD.NbpixY - 1
                Dim ph As Integer = lo_EBSD.Phase(ix, iy)
                If ph < 1 Then Continue For
                Dim le_i As Integer = iy * lo_EBSD.NbpixX + ix
                For dirn = 0 To 1
                    Dim ang As Double = lo_EBSD.ttheta(le_i, dirn) * 180 / Math.PI
                    If lo_EBSD.ttheta(le_i, dirn) >= 999 Then Continue For
                    Dim ax() As Single = {lo_EBSD.AxeDeso1(le_i, dirn), lo_EBSD.AxeDeso2(le_i, dirn), lo_EBSD.AxeDeso3(le_i, dirn)}
                    For Each r In rules
                        If ang < r(0) OrElse ang > r(1) Then Continue For
                        Dim ref() As Single = {r(2), r(3), r(4)}
                        Dim table As DataTable = lo_EBSD.LesMatSyms(ph - 1)
                        For k = 0 To table.Rows.Count - 1
                            Dim e() As Single = MULTVECtable(ref, table, k)
                            Dim a As Double = AngleBetween(ax(0), ax(1), ax(2), e(0), e(1), e(2)) * 180 / Math.PI
                            If Math.Min(a, 180 - a) <= r(5) Then
                                lo_EBSD.ttheta(le_i, dirn) = 0
                                Exit For
                            End If
                        Next
                    Next
                Next
            Next
        Next
    End Sub

#End Region

#Region "Projections and colours"

    ''' <summary>
    ''' IPF colour and polar position of a unit direction (a, b, c) given in the crystal frame.
    ''' The direction is brought by the nbsym operators (element k of operator s in Sk(s)) and by
    ''' inversion to the upper hemisphere in the standard sector: azimuth 0..pi/n about z, or
    ''' 0..2*pi/n without 2-fold axes normal to z (n the order of the z axis), the cubic
    ''' triangle [001]-[101]-[111] taking the equivalent nearest [001]. Red marks the sector's
    ''' pole [001], green its azimuth-0 edge, blue its other edge.
    ''' </summary>
    Public Function projection_IPF_couleur_NEW(ByVal a As Single, ByVal b As Single, ByVal c As Single, ByVal laphase As Structure_Phase,
                                               ByVal S0() As Double, ByVal S1() As Double, ByVal S2() As Double, ByVal S3() As Double, ByVal S4() As Double,
                                               ByVal S5() As Double, ByVal S6() As Double, ByVal S7() As Double, ByVal S8() As Double, ByVal nbsym As Integer) As IPF_couleur_rhotheta
        Dim nz As Integer = 0
        Dim perp As Boolean = False
        For s = 0 To nbsym - 1
            If Math.Abs(S8(s) - 1) < 0.001 Then nz += 1
            If Math.Abs(S8(s) + 1) < 0.001 Then perp = True
        Next
        If nz = 0 Then nz = 1
        Dim cubic As Boolean = nbsym >= 12 AndAlso Math.Abs(S8(0) - 1) < 0.001 AndAlso (laphase Is Nothing OrElse laphase.SystemCrist = "Cubic")
        Dim tmax As Double = If(perp, Math.PI / nz, 2 * Math.PI / nz)
        Dim bx, by, bz As Double
        bz = -2
        For s = 0 To Math.Max(nbsym, 1) - 1
            Dim x, y, z As Double
            If nbsym = 0 Then
                x = a : y = b : z = c
            Else
                x = S0(s) * a + S1(s) * b + S2(s) * c
                y = S3(s) * a + S4(s) * b + S5(s) * c
                z = S6(s) * a + S7(s) * b + S8(s) * c
            End If
            For Each sg In {1, -1}
                Dim vx As Double = sg * x, vy As Double = sg * y, vz As Double = sg * z
                If vz < -0.000001 Then Continue For
                Dim th As Double = Math.Atan2(vy, vx)
                If th < -0.000001 Then th += 2 * Math.PI
                If th > tmax + 0.000001 Then Continue For
                If vz > bz Then bx = vx : by = vy : bz = vz
            Next
        Next
        Dim r As IPF_couleur_rhotheta
        Dim chi As Double = Math.Acos(Math.Max(-1.0, Math.Min(1.0, bz)))
        Dim theta As Double = Math.Atan2(by, bx)
        If theta < 0 Then theta = 0
        r.rho = CSng(Math.Tan(chi / 2))
        r.theta = CSng(theta)
        ' radius of the sector's outer edge at this azimuth
        Dim rmax As Double = 1
        If cubic Then rmax = Math.Tan(Math.Atan(1 / Math.Max(Math.Cos(theta), Math.Sin(theta))) / 2)
        Dim fr As Double = Math.Min(1, r.rho / rmax)
        Dim ft As Double = Math.Min(1, theta / tmax)
        Dim red As Double = 1 - fr, green As Double = fr * (1 - ft), blue As Double = fr * ft
        Dim mx As Double = Math.Max(red, Math.Max(green, blue))
        If mx <= 0 Then mx = 1
        r.lacouleur = Color.FromArgb(255, CInt(255 * red / mx), CInt(255 * green / mx), CInt(255 * blue / mx))
        Return r
    End Function

    ''' <summary>
    ''' IPF colour of the sample normal direction (Z) for the orientation lephi, with the
    ''' operators of table.
    ''' </summary>
    Public Function faislIPF(ByVal lephi As TripletEuler, ByVal SystemCrist As String, ByVal table As DataTable) As Color
        Dim g() As Single = EULER1D(lephi.fi1, lephi.fi, lephi.fi2)
        Dim n As Integer = table.Rows.Count
        Dim Sk(8)() As Double
        For k = 0 To 8
            ReDim Sk(k)(Math.Max(n, 1) - 1)
            For isym = 0 To n - 1
                Sk(k)(isym) = table.Rows(isym)(k)
            Next
        Next
        Dim p As New Structure_Phase
        p.SystemCrist = SystemCrist
        Return projection_IPF_couleur_NEW(g(2), g(5), g(8), p, Sk(0), Sk(1), Sk(2), Sk(3), Sk(4), Sk(5), Sk(6), Sk(7), Sk(8), n).lacouleur
    End Function

    ''' <summary>
    ''' Stereographic projection of a direction from the south pole: (x, y) / (1 + |z|) for a
    ''' unit vector, the lower hemisphere folded onto the upper one.
    ''' </summary>
    Public Function projection_stereo(ByVal x As Single, ByVal y As Single, ByVal z As Single) As PointF
        Dim n As Double = Math.Sqrt(x * x + y * y + z * z)
        If n = 0 Then Return New PointF(0, 0)
        Dim sg As Double = If(z < 0, -1, 1)
        Return New PointF(CSng(sg * x / n / (1 + Math.Abs(z) / n)), CSng(sg * y / n / (1 + Math.Abs(z) / n)))
    End Function

    ''' <summary>
    ''' Jet colour (blue, cyan, yellow, red, dark red) of lavaleur between aminvalue and amaxvalue,
    ''' as jetcolorbar_3D draws it from dark blue (its first kind).
    ''' </summary>
    Public Function jetcolorbar(ByVal aminvalue As Single, ByVal amaxvalue As Single, ByVal lavaleur As Single) As Color
        Return jetcolorbar_3D(aminvalue, amaxvalue, lavaleur, 1)
    End Function

    ''' <summary>
    ''' Anchor colours of each colour bar the Colorbars window offers, from its low end to its
    ''' high end, spaced evenly.
    ''' </summary>
    Private Function Colorbar_Anchors(ByVal name As String, ByVal color1 As Color, ByVal color2 As Color, ByVal mono As Color) As Color()
        Dim h As Func(Of String, Color) = Function(s) ColorTranslator.FromHtml("#" & s)
        Dim list As String
        Select Case name
            Case "TORVATRO" : list = "00008F 0000FF 00FFFF FFFF00 FF0000 800000"
            Case "TORVATRO_EXT" : list = "000000 00008F 0000FF 00FFFF FFFF00 FF0000 800000 FFFFFF"
            Case "TORVATRO_SPECTRE" : list = "8B00FF 4B0082 0000FF 00FF00 FFFF00 FF7F00 FF0000"
            Case "TORVATRO_SOLAR" : list = "000000 5A0000 B22200 FF6A00 FFC000 FFFF80 FFFFFF"
            Case "TORVATRO_COLORS" : list = "1E90FF 32CD32 FFD700 FF8C00 DC143C 8A2BE2"
            Case "TORVATRO_COLORS_3" : list = "1E90FF 00CED1 ADFF2F FFA500 FF4500"
            Case "ATEXPOSNEG" : list = "0000FF FFFFFF FF0000"
            Case "ATEXPOSNEGII" : list = "00FFFF 0000FF 000000 FF0000 FFFF00"
            Case "ATEXPOSNEGIII" : list = "008000 FFFFFF 800080"
            Case "ATEXPOSNEGIV" : list = "FF8C00 FFFFFF 1E90FF"
            Case "ATEXPOSNEG_EXT" : list = "000080 0000FF FFFFFF FF0000 800000"
            Case "ATEXPOSNEGII_EXT" : list = "FFFFFF 00FFFF 0000FF 000000 FF0000 FFFF00 FFFFFF"
            Case "ATEXPOSNEGIII_EXT" : list = "003300 008000 FFFFFF 800080 330033"
            Case "ATEXPOSNEGIV_EXT" : list = "803300 FF8C00 FFFFFF 1E90FF 000080"
            Case "BLACKANDWHITE" : list = "000000 FFFFFF"
            Case "MATLABJET" : list = "00008F 0000FF 00FFFF FFFF00 FF0000 800000"
            Case "MATLABHSV" : list = "FF0000 FFFF00 00FF00 00FFFF 0000FF FF00FF FF0000"
            Case "MATLABHOT" : list = "0B0000 FF0000 FFFF00 FFFFFF"
            Case "MATLABCOOL" : list = "00FFFF FF00FF"
            Case "MATLABSPRING" : list = "FF00FF FFFF00"
            Case "MATLABSUMMER" : list = "008066 FFFF66"
            Case "MATLABAUTOMN" : list = "FF0000 FFFF00"
            Case "MATLABWINTER" : list = "0000FF 00FF80"
            Case "MATLABBONE" : list = "000000 545474 A8C8C8 FFFFFF"
            Case "MATLABCOPPER" : list = "000000 FF9F65 FFC77F"
            Case "MATLABPINK" : list = "1E0000 C48080 E8D3A8 FFFFFF"
            Case "MATLABPARULA" : list = "352A87 0F5CDD 1481D4 06A4CA 2EB7A4 87BF77 D1BB59 FEC832 F9FB0E"
            Case "MATPLOTLIBTURBO" : list = "30123B 4686FB 1AE4B6 A2FC3C FABA39 E4460A 7A0403"
            Case "MATPLOTLIBCIVIDIS" : list = "00224E 35456C 666970 948E77 C8B866 FEE838"
            Case "MATPLOTLIBINFERNO" : list = "000004 420A68 932667 DD513A FCA50A FCFFA4"
            Case "MATPLOTLIBMAGMA" : list = "000004 3B0F70 8C2981 DE4968 FE9F6D FCFDBF"
            Case "MATPLOTLIBPLASMA" : list = "0D0887 6A00A8 B12A90 E16462 FCA636 F0F921"
            Case "MATPLOTLIBVIRIDIS" : list = "440154 414487 2A788E 22A884 7AD151 FDE725"
            Case "MATPLOTLIBSEISMICPOSNEG" : list = "00004C 0000FF FFFFFF FF0000 800000"
            Case "PRWCOOLTOWARM" : list = "3B4CC0 8DB0FE DDDDDD F49A7B B40426"
            Case "PRWCOOLTOWARMEXT" : list = "1A2466 3B4CC0 8DB0FE DDDDDD F49A7B B40426 5A0213"
            Case "PRWRAINBOWDES" : list = "4E0E9C 2350D8 1FB8B0 7ED34D F3C21E E8581A B0141F"
            Case "PRWCOLDANDHOT" : list = "00FFFF 0000FF 000080 800000 FF0000 FFFF00"
            Case "PRWRAINBOWUNI" : list = "0000FF 00FFFF 00FF00 FFFF00 FF0000"
            Case "PRWLINEARGREEN" : list = "0A2F0A 1E6B2A 3DA84A 8FD98A E8F8E0"
            Case "PRWBGO" : list = "0000FF 00FF00 FF8000"
            Case "PRWBBW" : list = "0000FF 000000 FFFFFF"
            Case "PRWBBRADIATION" : list = "000000 800000 FF3300 FF9900 FFFF66 FFFFFF"
            Case "PRWGRAYANDHOT" : list = "000000 808080 FFFFFF FFFF00 FF0000"
            Case "BLINDLESS__IBM" : list = "648FFF 785EF0 DC267F FE6100 FFB000"
            Case "BLINDLESS_WONG" : list = "0072B2 56B4E9 009E73 F0E442 E69F00 D55E00 CC79A7"
            Case "BLINDLESS__TOL" : list = "332288 88CCEE 44AA99 117733 999933 DDCC77 CC6677 882255"
            Case "CUSTOM" : Return {color1, color2}
            Case "MONOCHROME" : Return {Color.White, mono}
            Case Else : list = "00008F 0000FF 00FFFF FFFF00 FF0000 800000"
        End Select
        Return list.Split(" "c).Select(h).ToArray
    End Function

    ''' <summary>
    ''' Colour bar named as in the Colorbars window: its colours from low to high (reversed on
    ''' request), their positions (intervals, 0 to 1) and horizontal (largeur x hauteur) and
    ''' vertical (hauteur x largeur) images. "sector" makes the images stepped.
    ''' </summary>
    Public Function Get_Colorbars_Structure(ByVal largeur As Integer, ByVal hauteur As Integer, ByVal name As String, ByVal reverse As Boolean,
                                            ByVal color1 As Color, ByVal color2 As Color, ByVal mono As Color, ByVal progression_type As String) As une_colorbar
        Dim cb As une_colorbar
        Dim cols() As Color = Colorbar_Anchors(name, color1, color2, mono)
        If reverse Then Array.Reverse(cols)
        cb.name = name
        cb.Reverse = reverse
        cb.custom_color1 = color1
        cb.custom_color2 = color2
        cb.mono_color = mono
        cb.progression_type = progression_type
        cb.couleurs = cols
        cb.nbinterval = cols.Length - 1
        ReDim cb.intervals(cols.Length - 1)
        For i = 0 To cols.Length - 1
            cb.intervals(i) = CSng(i / Math.Max(1, cols.Length - 1))
        Next
        Dim w As Integer = Math.Max(1, largeur), hh As Integer = Math.Max(1, hauteur)
        Dim bh As New Bitmap(w, hh), bv As New Bitmap(hh, w)
        Using gh As Graphics = Graphics.FromImage(bh), gv As Graphics = Graphics.FromImage(bv)
            For x = 0 To w - 1
                Using br As New SolidBrush(Map_colorbar(0, w - 1, x, cols, cb.intervals, progression_type))
                    gh.FillRectangle(br, x, 0, 1, hh)
                    gv.FillRectangle(br, 0, w - 1 - x, hh, 1)
                End Using
            Next
        End Using
        cb.Image_Colorbar_H = bh
        cb.Image_Colorbar_V = bv
        Return cb
    End Function

    ''' <summary>
    ''' Colour of lavaleur on a colour bar spread from lemin to lemax: linear blend of the two
    ''' anchors around it, or the lower anchor with "sector". Values outside give the end colours.
    ''' </summary>
    Public Function Map_colorbar(ByVal lemin As Single, ByVal lemax As Single, ByVal lavaleur As Single, ByVal couleurs() As Color, ByVal intervals() As Single, ByVal progression_type As String) As Color
        If couleurs Is Nothing OrElse couleurs.Length = 0 Then Return Color.Black
        Dim n As Integer = couleurs.Length - 1
        If n = 0 OrElse lemax = lemin Then Return couleurs(0)
        Dim f As Double = (lavaleur - lemin) / (lemax - lemin)
        If Double.IsNaN(f) OrElse f <= intervals(0) Then Return couleurs(0)
        If f >= intervals(n) Then Return couleurs(n)
        Dim i As Integer = 0
        While i < n - 1 AndAlso f > intervals(i + 1)
            i += 1
        End While
        If progression_type = "sector" Then Return couleurs(i)
        Dim t As Double = (f - intervals(i)) / (intervals(i + 1) - intervals(i))
        Dim c0 As Color = couleurs(i), c1 As Color = couleurs(i + 1)
        Return Color.FromArgb(CInt(c0.A + t * (CInt(c1.A) - c0.A)), CInt(c0.R + t * (CInt(c1.R) - c0.R)), CInt(c0.G + t * (CInt(c1.G) - c0.G)), CInt(c0.B + t * (CInt(c1.B) - c0.B)))
    End Function

    ''' <summary>
    ''' nb iso-levels from lemin to lemax: "Linear" evenly spaced, "Sqrt(2)" / "Sqrt(3)" in
    ''' geometric steps from lemin (from lemax downwards when lemin is not positive), "Fixed" by
    ''' the step pas from lemin.
    ''' </summary>
    Public Function actualiselevel(ByVal nb As Integer, ByVal lemax As Single, ByVal lemin As Single, ByVal pas As Single, ByVal evol As String) As Single()
        Dim lev(Math.Max(nb, 1) - 1) As Single
        Select Case evol
            Case "Sqrt(2)", "Sqrt(3)"
                Dim r As Double = If(evol = "Sqrt(2)", Math.Sqrt(2), Math.Sqrt(3))
                Dim start As Double = If(lemin > 0, lemin, lemax / r ^ (nb - 1))
                For i = 0 To nb - 1
                    lev(i) = CSng(start * r ^ i)
                Next
            Case "Fixed"
                For i = 0 To nb - 1
                    lev(i) = lemin + i * pas
                Next
            Case Else
                For i = 0 To nb - 1
                    lev(i) = CSng(lemin + (lemax - lemin) * i / Math.Max(1, nb - 1))
                Next
        End Select
        Return lev
    End Function

    ''' <summary>
    ''' Sets the alpha of every pixel of the bitmap to alpha (0 transparent, 255 opaque).
    ''' </summary>
    Public Sub SetTransparency(ByRef bitmap As Bitmap, ByVal alpha As Byte)
        If bitmap Is Nothing Then Exit Sub
        For x = 0 To bitmap.Width - 1
            For y = 0 To bitmap.Height - 1
                Dim c As Color = bitmap.GetPixel(x, y)
                bitmap.SetPixel(x, y, Color.FromArgb(alpha, c))
            Next
        Next
    End Sub

#End Region

#Region "Arrays"

    Public Function Minifromarray(ByVal array(,) As Single) As Single
        Dim m As Single = Single.MaxValue
        For Each v As Single In array
            m = Math.Min(m, v)
        Next
        Return m
    End Function

    Public Function Maxifromarray(ByVal array(,) As Single) As Single
        Dim m As Single = Single.MinValue
        For Each v As Single In array
            m = Math.Max(m, v)
        Next
        Return m
    End Function

    Public Function Minifromarray1D(ByVal array() As Single) As Single
        Dim m As Single = Single.MaxValue
        For Each v As Single In array
            m = Math.Min(m, v)
        Next
        Return m
    End Function

    Public Function Maxifromarray1D(ByVal array() As Single) As Single
        Dim m As Single = Single.MinValue
        For Each v As Single In array
            m = Math.Max(m, v)
        Next
        Return m
    End Function

    Public Function Minifromarray1DInt(ByVal array() As Integer) As Integer
        Return array.Min
    End Function

    Public Function Maxifromarray1DInt(ByVal array() As Integer) As Integer
        Return array.Max
    End Function

    Public Function MinifromarrayDouble(ByVal array(,) As Double) As Double
        Return array.Cast(Of Double).Min
    End Function

    Public Function MaxifromarrayDouble(ByVal array(,) As Double) As Double
        Return array.Cast(Of Double).Max
    End Function

    Public Function Minifromarray_Dble(ByVal array(,) As Double) As Double
        Return MinifromarrayDouble(array)
    End Function

    Public Function Maxifromarray_Dble(ByVal array(,) As Double) As Double
        Return MaxifromarrayDouble(array)
    End Function

    Public Function Minifromarray_UInt(ByVal array(,) As UInteger) As UInteger
        Return array.Cast(Of UInteger).Min
    End Function

    Public Function Maxifromarray_UInt(ByVal array(,) As UInteger) As UInteger
        Return array.Cast(Of UInteger).Max
    End Function

    Public Function Maxifromarray4Dsingle(ByVal array(,,,) As Single) As Single
        Return array.Cast(Of Single).Max
    End Function

    ''' <summary>
    ''' Mean of a map over each grain (igrain(x, y) the grain of a pixel, grains 1 to nbgrain):
    ''' element g of the result is the mean of the map's values over grain g (0 for none).
    ''' </summary>
    Public Function average_per_grain_2D_nbgrain(ByVal donnees(,) As Single) As Single()
        Dim sum(nbgrain) As Double, cnt(nbgrain) As Integer
        For x = 0 To donnees.GetLength(0) - 1
            For y = 0 To donnees.GetLength(1) - 1
                Dim g As Integer = igrain(x, y)
                If g > 0 AndAlso g <= nbgrain Then sum(g) += donnees(x, y) : cnt(g) += 1
            Next
        Next
        Dim r(nbgrain) As Single
        For g = 1 To nbgrain
            If cnt(g) > 0 Then r(g) = CSng(sum(g) / cnt(g))
        Next
        Return r
    End Function

    ''' <summary>
    ''' Where point p lies against the polygon of the first nb points of pts: 1 inside, 0 on an
    ''' edge, -1 outside (even-odd crossing rule).
    ''' </summary>
    Public Function intpoly(ByVal nb As Integer, ByVal p As PointF, ByVal pts() As PointF) As Integer
        Dim inside As Boolean = False
        For i = 0 To nb - 1
            Dim a As PointF = pts(i), b As PointF = pts((i + 1) Mod nb)
            Dim cross As Double = (b.X - a.X) * (p.Y - a.Y) - (b.Y - a.Y) * (p.X - a.X)
            If Math.Abs(cross) < 0.000001 AndAlso p.X >= Math.Min(a.X, b.X) AndAlso p.X <= Math.Max(a.X, b.X) AndAlso
               p.Y >= Math.Min(a.Y, b.Y) AndAlso p.Y <= Math.Max(a.Y, b.Y) Then Return 0
            If (a.Y > p.Y) <> (b.Y > p.Y) AndAlso p.X < a.X + (p.Y - a.Y) * (b.X - a.X) / (b.Y - a.Y) Then inside = Not inside
        Next
        Return If(inside, 1, -1)
    End Function

    ''' <summary>
    ''' Least-squares polynomial of degree deg through the first nb points, coefficients highest
    ''' power first (coefficient deg - j multiplies x^j).
    ''' </summary>
    Public Function fitpoly(ByVal points As List(Of PointF), ByVal deg As Integer, ByVal nb As Integer) As Double()
        Dim A(deg, deg) As Double, B(deg) As Double
        For n = 0 To Math.Min(nb, points.Count) - 1
            Dim x As Double = points(n).X
            For i = 0 To deg
                B(i) += points(n).Y * x ^ i
                For j = 0 To deg
                    A(i, j) += x ^ (i + j)
                Next
            Next
        Next
        Dim inv(,) As Double = inversemat2(A, deg - 1)
        Dim c(deg) As Double
        For j = 0 To deg
            Dim s As Double = 0
            For k = 0 To deg
                s += inv(j, k) * B(k)
            Next
            c(deg - j) = s
        Next
        Return c
    End Function

#End Region

#Region "Windows"

    ''' <summary>
    ''' Opens the progress window with letext; with N_step > 0 it also shows step I_step of
    ''' N_step. Texts starting with "Plotting" show no percentage.
    ''' </summary>
    Public Sub debut_PGB(ByVal letext As String, Optional ByVal I_step As Integer = 0, Optional ByVal N_step As Integer = 0)
        Try
            ProgressBar.lbl_info.Text = letext & ", please wait..."
            ProgressBar.lbl_pgbar.Visible = Not letext.StartsWith("Plotting")
            ProgressBar.lbl_pgbar.Text = "0%"
            ProgressBar.lbl_decompte.Visible = N_step > 0
            If N_step > 0 Then ProgressBar.lbl_decompte.Text = "Current step: " & I_step.ToString & "/" & N_step.ToString
            If Not ProgressBar.Visible Then ProgressBar.Show()
            ProgressBar.BringToFront()
            Cursor.Current = Cursors.WaitCursor
            Application.DoEvents()
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Shows the progress (i + 1) / lemax as a percentage.
    ''' </summary>
    Public Sub active_PGB(ByVal i As Single, ByVal lemax As Single, Optional ByVal I_step As Integer = 0, Optional ByVal N_step As Integer = 0)
        Try
            If lemax = 0 Then
                ProgressBar.lbl_pgbar.Text = " "
            ElseIf Math.Round(100 * (i + 1) / lemax, 0) = 0 Then
                ProgressBar.lbl_pgbar.Text = Math.Min(Math.Round(100 * (i + 1) / lemax, 1), 100).ToString & "%"
            Else
                ProgressBar.lbl_pgbar.Text = Math.Min(Math.Round(100 * (i + 1) / lemax, 0), 100).ToString & "%"
            End If
            If N_step > 0 Then ProgressBar.lbl_decompte.Text = "Current step: " & I_step.ToString & "/" & N_step.ToString
            Application.DoEvents()
        Catch ex As Exception
        End Try
    End Sub

    Public Sub fin_PGB()
        Try
            ProgressBar.Hide()
            Cursor.Current = Cursors.Default
            Application.DoEvents()
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Progress window without percentage, for tasks of unknown length.
    ''' </summary>
    Public Sub debut_PGB_indet(ByVal letext As String)
        Try
            ProgressBar_Indet.lbl_pgb_indet.Text = letext & ", please wait..."
            ProgressBar_Indet.Panel_pgb_indet.Visible = True
            ProgressBar_Indet.Show()
            Cursor.Current = Cursors.WaitCursor
            Application.DoEvents()
        Catch ex As Exception
        End Try
    End Sub

    Public Sub fin_PGB_indet()
        Try
            ProgressBar_Indet.Hide()
            Cursor.Current = Cursors.Default
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Shows limage in picBox scaled to fit it with its aspect ratio, nearest-neighbour (map
    ''' pixels stay sharp); as the background image when fond is True.
    ''' </summary>
    Private Sub FitImage(ByVal limage As Image, ByVal picBox As PictureBox, ByVal pSizeMode As PictureBoxSizeMode, ByVal fond As Boolean)
        If limage Is Nothing OrElse picBox Is Nothing Then Exit Sub
        picBox.SizeMode = pSizeMode
        If picBox.Width = 0 OrElse picBox.Height = 0 Then Exit Sub
        Dim ratio As Double = Math.Max(limage.Width / picBox.Width, limage.Height / picBox.Height)
        Dim bmp As New Bitmap(Math.Max(1, CInt(limage.Width / ratio)), Math.Max(1, CInt(limage.Height / ratio)))
        Using g As Graphics = Graphics.FromImage(bmp)
            g.InterpolationMode = Drawing2D.InterpolationMode.NearestNeighbor
            g.PixelOffsetMode = Drawing2D.PixelOffsetMode.Half
            g.DrawImage(limage, 0, 0, bmp.Width, bmp.Height)
        End Using
        If fond Then picBox.BackgroundImage = bmp Else picBox.Image = bmp
    End Sub

    Public Sub AutosizeImage(ByVal ImagePath As String, ByVal picBox As PictureBox, Optional ByVal pSizeMode As PictureBoxSizeMode = PictureBoxSizeMode.CenterImage)
        Using img As Image = Image.FromFile(ImagePath)
            FitImage(img, picBox, pSizeMode, False)
        End Using
    End Sub

    Public Sub AutosizeImage_EBSDmap(ByVal limage As Image, ByVal picBox As PictureBox, Optional ByVal pSizeMode As PictureBoxSizeMode = PictureBoxSizeMode.CenterImage)
        FitImage(limage, picBox, pSizeMode, False)
    End Sub

    Public Sub AutosizeImagePF(ByVal limage As Image, ByVal picBox As PictureBox, Optional ByVal pSizeMode As PictureBoxSizeMode = PictureBoxSizeMode.CenterImage)
        FitImage(limage, picBox, pSizeMode, False)
    End Sub

    Public Sub AutosizeImagebackground(ByVal limage As Image, ByVal picBox As PictureBox, Optional ByVal pSizeMode As PictureBoxSizeMode = PictureBoxSizeMode.CenterImage)
        picBox.BackgroundImage = Nothing
        FitImage(limage, picBox, pSizeMode, True)
    End Sub

    ''' <summary>
    ''' Folds a small panel to its reduced height, or unfolds it to its normal height.
    ''' </summary>
    Public Sub repli_Petit_Panel(ByVal lepanel As Panel, ByVal taille As Taille)
        If lepanel.Height > taille.reduite Then
            lepanel.Height = CInt(taille.reduite)
        Else
            lepanel.Height = CInt(taille.normale)
        End If
    End Sub

    ''' <summary>
    ''' Colours the visible buttons of a menu panel along the TORVATRO_COLORS_3 bar, as
    ''' MAIN.color_bouton_menu does; the button at position actif (in the panel's order) is
    ''' shown opaque as the current tab.
    ''' </summary>
    Public Sub color_bouton_menu(ByVal lepanel As Panel, ByVal actif As Integer)
        Try
            Dim cb As une_colorbar = Get_Colorbars_Structure(300, 100, "TORVATRO_COLORS_3", Colorbars.CB_colorbar_reverse.Checked, Colorbars.btn_color1.BackColor, Colorbars.btn_color2.BackColor, Colorbars.btn_monochrome.BackColor, "linear")
            colorbar_bouton = cb
            Dim buttons As List(Of Button) = lepanel.Controls.OfType(Of Button).Where(Function(b) b.Visible AndAlso b.Name <> "").ToList
            For i = 0 To buttons.Count - 1
                Dim couleur As Color = Map_colorbar(-0.5, buttons.Count - 1, i, cb.couleurs, cb.intervals, cb.progression_type)
                buttons(i).BackColor = Color.FromArgb(If(i = actif, 255, 24), couleur)
                buttons(i).ForeColor = Color.GhostWhite
                buttons(i).FlatAppearance.BorderColor = Color.FromArgb(64, couleur)
                buttons(i).FlatAppearance.MouseOverBackColor = Color.FromArgb(255, couleur)
            Next
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Shares the panel's width among its visible buttons, each between widthmin and widthmax.
    ''' </summary>
    Public Sub resize_bouton_menu_horizontal(ByVal lepanel As Panel, ByVal widthmin As Integer, ByVal widthmax As Integer)
        Dim buttons As List(Of Button) = lepanel.Controls.OfType(Of Button).Where(Function(b) b.Visible).ToList
        If buttons.Count = 0 Then Exit Sub
        Dim w As Integer = CInt(lepanel.ClientSize.Width / buttons.Count) - buttons(0).Margin.Horizontal
        w = Math.Max(widthmin, Math.Min(widthmax, w))
        For Each b In buttons
            b.Width = w
        Next
    End Sub

    ''' <summary>
    ''' Fills a combo box with the chemical symbols of the periodic table.
    ''' </summary>
    Public Sub rempli_CB_atom(ByVal lacombo As ComboBox)
        Dim s As String = "H He Li Be B C N O F Ne Na Mg Al Si P S Cl Ar K Ca Sc Ti V Cr Mn Fe Co Ni Cu Zn Ga Ge As Se Br Kr " &
            "Rb Sr Y Zr Nb Mo Tc Ru Rh Pd Ag Cd In Sn Sb Te I Xe Cs Ba La Ce Pr Nd Pm Sm Eu Gd Tb Dy Ho Er Tm Yb Lu Hf Ta W Re " &
            "Os Ir Pt Au Hg Tl Pb Bi Po At Rn Fr Ra Ac Th Pa U Np Pu Am Cm Bk Cf Es Fm Md No Lr"
        lacombo.Items.Clear()
        lacombo.Items.AddRange(s.Split(" "c))
    End Sub

    ''' <summary>
    ''' True when a process of that name (without extension) is running.
    ''' </summary>
    Public Function CheckIfRunning(ByVal nom As String) As Boolean
        Return Process.GetProcessesByName(nom).Length > 0
    End Function

    ''' <summary>
    ''' Grey level (0 to 255, mean of R, G, B) of each pixel of a bitmap file, indexed (x, y).
    ''' </summary>
    Public Function readbitmap2(ByVal chemin As String) As Single(,)
        Using bmp As New Bitmap(chemin)
            Dim r(bmp.Width - 1, bmp.Height - 1) As Single
            For x = 0 To bmp.Width - 1
                For y = 0 To bmp.Height - 1
                    Dim c As Color = bmp.GetPixel(x, y)
                    r(x, y) = (CInt(c.R) + c.G + c.B) / 3.0F
                Next
            Next
            Return r
        End Using
    End Function

    ''' <summary>
    ''' Reads the properties block of a phase file (phases\TORVATRO_name.xml, as phases_test writes it):
    ''' name, comments, source and temperature_K, then one tag per row of Cijkl (_11_to_16 ...),
    ''' Mech_loss, Therm_Exp, Therm_Con, Elec_Resi (_11_to_13 ...) and piez_elec (_11_to_16 ...),
    ''' numbers separated by blanks. Nothing when the file has no properties block or is unreadable.
    ''' </summary>
    Public Function properties_from_fichier_material(ByVal fichier As String) As Structure_properties
        Try
            Dim texte As String = IO.File.ReadAllText(fichier)
            Dim bloc As String = read_xml_balise("properties", 0, texte)
            If bloc = "" Then Return Nothing
            Dim p As New Structure_properties
            p.Nom = read_xml_balise("name", 0, texte) : p.Comment = read_xml_balise("comments", 0, texte)
            p.source = read_xml_balise("source", 0, texte) : p.temperature = read_xml_balise("temperature_K", 0, texte)
            Dim fill As Action(Of String, Single(,)) = Sub(balise, m)
                                                           Dim tenseur As String = read_xml_balise(balise, 0, bloc)
                                                           For r = 0 To m.GetLength(0) - 1
                                                               Dim ligne() As String = read_xml_balise("_" & (r + 1) & "1_to_" & (r + 1) & m.GetLength(1), 0, tenseur).Split({" "c, ControlChars.Tab}, StringSplitOptions.RemoveEmptyEntries)
                                                               For c = 0 To m.GetLength(1) - 1
                                                                   m(r, c) = Single.Parse(ligne(c), Globalization.CultureInfo.InvariantCulture)
                                                               Next
                                                           Next
                                                       End Sub
            fill("Elastic_Constants", p.Cijkl) : fill("Mechanical_Loss_Coefficients_tan_delta", p.Mech_loss)
            fill("Thermal_Expansion_coefficients_ustrain_per_C", p.Therm_Exp) : fill("Thermal_Conductivity_W_per_m_per_C", p.Therm_Con)
            fill("Electrical_Resistivity_uohm_cm", p.Elec_Resi) : fill("piezo_electric", p.piez_elec)
            Return p
        Catch ex As Exception
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Draws the split boundaries into a 32-bit ARGB byte buffer (taille2X x taille2Y pixels, ifois
    ''' pixels per map cell): cells with split(x, y) = 2 (consistent) in couleur1, 1 (inconsistent)
    ''' in couleur2, along their right edge when bound(x, y) is 1, bottom edge when 2, both
    ''' otherwise, thickness pixels wide.
    ''' </summary>
    Public Sub plotlesTALLAZA_split_coherent(ByRef Bytes() As Byte, ByVal taille2X As Integer, ByVal taille2Y As Integer, ByVal ifois As Integer,
                                             ByVal couleur1 As Color, ByVal couleur2 As Color, ByVal thickness As Integer, ByVal bound(,) As Integer, ByVal split(,) As Integer)
        Dim th As Integer = Math.Max(1, Math.Min(thickness, ifois))
        For cx = 0 To split.GetLength(0) - 1
            For cy = 0 To split.GetLength(1) - 1
                If split(cx, cy) = 0 Then Continue For
                Dim col As Color = If(split(cx, cy) = 2, couleur1, couleur2)
                For dx = 0 To ifois - 1
                    For dy = 0 To ifois - 1
                        Dim right As Boolean = dx >= ifois - th AndAlso bound(cx, cy) <> 2
                        Dim bottom As Boolean = dy >= ifois - th AndAlso bound(cx, cy) <> 1
                        If Not (right Or bottom) Then Continue For
                        Dim px As Integer = cx * ifois + dx, py As Integer = cy * ifois + dy
                        If px >= taille2X OrElse py >= taille2Y Then Continue For
                        Dim o As Integer = 4 * (py * taille2X + px)
                        Bytes(o) = col.B : Bytes(o + 1) = col.G : Bytes(o + 2) = col.R : Bytes(o + 3) = 255
                    Next
                Next
            Next
        Next
    End Sub

#End Region

#Region "Moved here from TEM_Condition_2_Ondes (DirectionToCartesian, PlaneNormalToCartesian, GetUniquePlanes)"

    ''' <summary>
    ''' Converts direction [u v w] to a unit Cartesian vector by scaling each index with the
    ''' matching lattice parameters.
    ''' </summary>
    Public Function Miller_To_Ortho_DIRECTION(ByVal u As Single, ByVal v As Single, ByVal w As Single, Lo_Phase As Structure_Phase, Conv_Hexa As Integer) As vecteur

        Dim CartesianU, CartesianV, CartesianW As Double
        Dim Norme As Single


        Dim latticeVectorA = Lo_Phase.latt_a
        Dim latticeVectorB = Lo_Phase.Latt_b
        Dim latticeVectorC = Lo_Phase.latt_c

        Dim latticeCellAngleA = Lo_Phase.latt_al * PI / 180
        Dim latticeCellAngleB = Lo_Phase.latt_be * PI / 180
        Dim latticeCellAngleG = Lo_Phase.latt_ga * PI / 180

        Select Case Lo_Phase.SystemCrist
            Case "Cubic"
                CartesianU = latticeVectorA * u
                CartesianV = latticeVectorA * v
                CartesianW = latticeVectorA * w

            Case "Tetragonal"
                CartesianU = latticeVectorA * u
                CartesianV = latticeVectorA * v
                CartesianW = latticeVectorC * w

            Case "Orthorhombic"
                CartesianU = latticeVectorA * u
                CartesianV = latticeVectorB * v
                CartesianW = latticeVectorC * w

            Case "Hexagonal"

                ' Conv_Hexa = 1 puts a along X. Any other value swaps the X and Y components.
                ' Example: [0 1 0] gives (a/2, 0.866·a, 0), which normalises to (0.5, 0.866, 0).
                If Conv_Hexa = 1 Then
                    CartesianU = latticeVectorA * (u + v / 2)
                    CartesianV = latticeVectorA * (Sqrt(3) / 2) * v
                    CartesianW = latticeVectorC * w
                Else
                    CartesianU = latticeVectorA * (Sqrt(3) / 2) * v
                    CartesianV = latticeVectorA * (u + v / 2)
                    CartesianW = latticeVectorC * w
                End If

            Case "Trigonal"

                If Conv_Hexa = 1 Then
                    CartesianU = latticeVectorA * (u + v / 2)
                    CartesianV = latticeVectorA * (Sqrt(3) / 2) * v
                    CartesianW = latticeVectorC * w
                Else
                    CartesianU = latticeVectorA * (Sqrt(3) / 2) * v
                    CartesianV = latticeVectorA * (u + v / 2)
                    CartesianW = latticeVectorC * w

                End If
            Case "Monoclinic"
                ' a lies along X, b along Y, and c in the XZ plane at beta from a. With beta = 90°
                ' this reduces to the Orthorhombic case.
                CartesianU = latticeVectorA * u + latticeVectorC * w * Math.Cos(latticeCellAngleB)
                CartesianV = latticeVectorB * v
                CartesianW = latticeVectorC * w * Math.Sin(latticeCellAngleB)

            Case "Triclinic"
                ' a lies along X and b lies in the XY plane at gamma from a. c takes the remaining
                ' direction fixed by alpha and beta.
                Dim ca = latticeCellAngleA, cb = latticeCellAngleB, cg = latticeCellAngleG
                Dim latA = latticeVectorA, latB = latticeVectorB, latC = latticeVectorC

                Dim cos_alpha = Cos(ca), cos_beta = Cos(cb), cos_gamma = Cos(cg)
                Dim sin_alpha = Sin(ca), sin_beta = Sin(cb), sin_gamma = Sin(cg)

                ' Calcul des composantes cartésiennes
                CartesianU = latA * u + latB * cos_gamma * v + latC * cos_beta * w
                CartesianV = latB * sin_gamma * v + latC * (cos_alpha - cos_beta * cos_gamma) / sin_gamma * w
                ' The square root is the cell volume divided by abc. It is 1 when all angles are
                ' 90°, and it becomes NaN if the three angles cannot form a cell.
                CartesianW = latC * Sqrt(1 - cos_alpha ^ 2 - cos_beta ^ 2 - cos_gamma ^ 2 + 2 * cos_alpha * cos_beta * cos_gamma) / sin_gamma * w
        End Select

        ' There is no zero guard here. [0 0 0], or a system not listed above, leaves all
        ' components at 0, so the division is 0 by 0 and the components come back as NaN.
        Norme = Math.Sqrt(CartesianU * CartesianU + CartesianV * CartesianV + CartesianW * CartesianW)
        CartesianU /= Norme
        CartesianV /= Norme
        CartesianW /= Norme
        Return New vecteur With {.X = CartesianU, .Y = CartesianV, .Z = CartesianW}
    End Function

    ''' <summary>
    ''' Converts plane (h k l) to a unit Cartesian normal through reciprocal-lattice components.
    ''' Unknown systems throw.
    ''' </summary>
    Public Function calculnormal(ByVal h As Single, ByVal k As Single, ByVal l As Single, Lo_Phase As Structure_Phase, Conv_Hexa As Integer) As vecteur

        Dim KxC, KyC, KzC As Double
        Dim Norme As Single

        Dim latticeVectorA = Lo_Phase.latt_a
        Dim latticeVectorB = Lo_Phase.Latt_b
        Dim latticeVectorC = Lo_Phase.latt_c

        Dim latticeCellAngleA = Lo_Phase.latt_al * PI / 180
        Dim latticeCellAngleB = Lo_Phase.latt_be * PI / 180
        Dim latticeCellAngleG = Lo_Phase.latt_ga * PI / 180

        Select Case Lo_Phase.SystemCrist
            Case "Cubic"
                KxC = h / latticeVectorA
                KyC = k / latticeVectorA
                KzC = l / latticeVectorA

            Case "Tetragonal"
                KxC = h / latticeVectorA
                KyC = k / latticeVectorA
                KzC = l / latticeVectorC

            Case "Orthorhombic"

                KxC = h / latticeVectorA
                KyC = k / latticeVectorB
                KzC = l / latticeVectorC

            Case "Hexagonal"
                ' Conv_Hexa = 1 example: (1 0 0) gives (1/a, 0, 0), which normalises to (1, 0, 0).
                ' (0 1 0) gives (1/(2a), 0.866/a, 0), which normalises to (0.5, 0.866, 0). Any
                ' other Conv_Hexa value swaps X and Y.
                If Conv_Hexa = 1 Then
                    KxC = (2 * h + k) / (2 * latticeVectorA)
                    KyC = Sqrt(3) * k / (2 * latticeVectorA)
                    KzC = l / latticeVectorC

                Else
                    KxC = (Sqrt(3) * k / (2 * latticeVectorA))
                    KyC = ((2 * h + k) / (2 * latticeVectorA))
                    KzC = l / latticeVectorC

                End If
            Case "Trigonal"


                If Conv_Hexa = 1 Then
                    KxC = ((2 * h + k) / (2 * latticeVectorA))
                    KyC = ((Sqrt(3) * k / (2 * latticeVectorA)))
                    KzC = l / latticeVectorC
                Else
                    KxC = (Sqrt(3) * k / (2 * latticeVectorA))
                    KyC = ((2 * h + k) / (2 * latticeVectorA))
                    KzC = l / latticeVectorC

                End If
            Case "Monoclinic"
                ' With beta = 90° the sine is 1 and the cosine is 0. The result then reduces to
                ' (h/a, k/b, l/c), as in the Orthorhombic case.
                Dim denom_m = Sin(latticeCellAngleB)
                Dim cosBeta_m = Cos(latticeCellAngleB)
                Dim V_m = latticeVectorA * latticeVectorB * latticeVectorC * denom_m
                Dim a_star_x = latticeVectorB * latticeVectorC * denom_m / V_m
                Dim b_star_x = latticeVectorA * latticeVectorC / V_m
                Dim c_star_x = latticeVectorA * latticeVectorB * denom_m / V_m

                KxC = a_star_x * h - c_star_x * l * cosBeta_m
                KyC = b_star_x * k
                KzC = c_star_x * l * denom_m
            Case "Triclinic"
                Dim ca_t = latticeCellAngleA, cb_t = latticeCellAngleB, cg_t = latticeCellAngleG
                Dim CA = latticeVectorA, cb = latticeVectorB, cc = latticeVectorC

                Dim cos_alpha = Cos(ca_t), cos_beta = Cos(cb_t), cos_gamma = Cos(cg_t)
                Dim sin_alpha = Sin(ca_t), sin_beta = Sin(cb_t), sin_gamma = Sin(cg_t)

                ' V_t is the cell volume. With all angles at 90° it equals a·b·c.
                Dim V_t = CA * cb * cc * Sqrt(1 - cos_alpha ^ 2 - cos_beta ^ 2 - cos_gamma ^ 2 + 2 * cos_alpha * cos_beta * cos_gamma)

                Dim a_star_y = cb * cc * sin_alpha / V_t
                Dim b_star_y = CA * cc * sin_beta / V_t
                Dim c_star_y = CA * cb * sin_gamma / V_t

                KxC = a_star_y * h + b_star_y * k * cos_gamma + c_star_y * l * cos_beta
                KyC = b_star_y * k * sin_gamma + c_star_y * l * (cos_alpha - cos_beta * cos_gamma) / sin_gamma
                KzC = c_star_y * l * Sqrt(1 - cos_alpha ^ 2 - cos_beta ^ 2 - cos_gamma ^ 2 + 2 * cos_alpha * cos_beta * cos_gamma) / sin_gamma

            Case Else
                ' An unknown system throws here, where calculnormal2ondes shows a message and
                ' returns (1, 0, 0).
                Throw New ArgumentException($"Système cristallin inconnu : {Lo_Phase.SystemCrist}")
        End Select

        Norme = Math.Sqrt(KxC * KxC + KyC * KyC + KzC * KzC)
        KxC /= Norme
        KyC /= Norme
        KzC /= Norme

        Return New vecteur With {.X = KxC, .Y = KyC, .Z = KzC}
    End Function

    Public Function GetUniquePlanes(h As Single, k As Single, l As Single, pointGroup As String) As List(Of plan)
        ' Raw entries may repeat; repeats are removed only after the Select, so each case can add
        ' freely.
        Dim result As New List(Of plan)
        Dim signs As Single() = {1, -1}

        Select Case pointGroup
            Case "1 (C1)", "-1 (CI)", "1", "-1"
                ' Pas de symétrie : une seule solution possible (identique)
                result.Add(New plan With {.H = h, .K = k, .L = l})

            Case "2 (C2)", "M (CS)", "2/M (C2H)", "2", "m", "2/m"
                ' Deux solutions
                result.Add(New plan With {.H = h, .K = k, .L = l})
                ' A twofold rotation about K sends (h,k,l) to (-h,k,-l); K is unchanged.
                result.Add(New plan With {.H = -h, .K = k, .L = -l})

            Case "222 (D2)", "222"
                result.Add(New plan With {.H = h, .K = k, .L = l})
                result.Add(New plan With {.H = -h, .K = -k, .L = l})
                result.Add(New plan With {.H = -h, .K = k, .L = -l})
                result.Add(New plan With {.H = h, .K = -k, .L = -l})

            Case "MM2 (C2V)", "mm2"
                result.Add(New plan With {.H = h, .K = k, .L = l})
                result.Add(New plan With {.H = -h, .K = k, .L = l})
                result.Add(New plan With {.H = h, .K = -k, .L = l})
                result.Add(New plan With {.H = -h, .K = -k, .L = l})

            Case "MMM (D2H)", "mmm"
                result.Add(New plan With {.H = h, .K = k, .L = l})
                result.Add(New plan With {.H = -h, .K = k, .L = l})
                result.Add(New plan With {.H = h, .K = -k, .L = l})
                result.Add(New plan With {.H = -h, .K = -k, .L = l})
                result.Add(New plan With {.H = h, .K = k, .L = -l})
                result.Add(New plan With {.H = -h, .K = k, .L = -l})
                result.Add(New plan With {.H = h, .K = -k, .L = -l})
                result.Add(New plan With {.H = -h, .K = -k, .L = -l})

            Case "4 (C4)", "-4 (S4)", "4/M (C4H)", "4", "-4", "4/m"
                result.Add(New plan With {.H = h, .K = k, .L = l})
                ' Fourfold rotation about L, applied repeatedly: (1,2,l) gives (-2,1,l), (-1,-2,l)
                ' and (2,-1,l).
                result.Add(New plan With {.H = -k, .K = h, .L = l})
                result.Add(New plan With {.H = -h, .K = -k, .L = l})
                result.Add(New plan With {.H = k, .K = -h, .L = l})

            Case "422 (D4)", "4MM (C4V)", "-42M (D2D)", "422", "4mm", "-42m"
                ' Four sign pairs, each with H and K in both orders: eight entries before
                ' duplicates are removed.
                For Each sign As Single In signs
                    For Each sign2 As Single In signs
                        ' Second case: permute H and K
                        result.Add(New plan With {.H = sign * h, .K = sign2 * k, .L = l})
                        result.Add(New plan With {.H = sign * k, .K = sign2 * h, .L = l})
                    Next
                Next

            Case "4/MMM (D4H)", "4/mmm"
                ' As the tetragonal case above, with L also negated: sixteen entries before
                ' duplicates are removed.
                For Each sign As Single In signs
                    For Each sign2 As Single In signs
                        result.Add(New plan With {.H = sign * h, .K = sign2 * k, .L = l})
                        result.Add(New plan With {.H = sign * k, .K = sign2 * h, .L = l})
                        result.Add(New plan With {.H = sign * h, .K = sign2 * k, .L = -l})
                        result.Add(New plan With {.H = sign * k, .K = sign2 * h, .L = -l})
                    Next
                Next

            Case "3 (C3)", "-3 (S6)", "3", "-3"
                ' Fourth Miller-Bravais index, so that h + k + i = 0. Only positions 0, 1 and 3
                ' become H, K, L, so i itself is dropped. Example: h=1, k=0 gives i=-1, and the
                ' row (k, i, h, l) yields the plane (0,-1,l).
                Dim i As Single = -(h + k)
                ' Three cyclic orders of (h, k, i) and their full inversions, six rows in all.
                Dim cyclicPermutations = New Single()() {
                    New Single() {h, k, i, l},
                    New Single() {k, i, h, l},
                    New Single() {i, h, k, l},
                    New Single() {-h, -k, -i, -l},
                    New Single() {-k, -i, -h, -l},
                    New Single() {-i, -h, -k, -l}
                }
                For Each perm In cyclicPermutations
                    result.Add(New plan With {.H = perm(0), .K = perm(1), .L = perm(3)})
                Next

            Case "32 (D3)", "3M (C3V)", "32", "3m"
                Dim i As Single = -(h + k)
                Dim cyclicPermutations = New Single()() {
                    New Single() {h, k, i, l},
                    New Single() {k, i, h, l},
                    New Single() {i, h, k, l},
                    New Single() {-h, -k, -i, -l},
                    New Single() {-k, -i, -h, -l},
                    New Single() {-i, -h, -k, -l}
                }
                For Each perm In cyclicPermutations
                    result.Add(New plan With {.H = perm(0), .K = perm(1), .L = perm(3)})
                Next

            Case "-3M (D3D)", "-3m"
                Dim i As Single = -(h + k)
                Dim cyclicPermutations = New Single()() {
                    New Single() {h, k, i, l},
                    New Single() {k, i, h, l},
                    New Single() {i, h, k, l},
                    New Single() {h, k, i, -l},
                    New Single() {k, i, h, -l},
                    New Single() {i, h, k, -l},
                    New Single() {-h, -k, -i, l},
                    New Single() {-k, -i, -h, l},
                    New Single() {-i, -h, -k, l},
                    New Single() {-h, -k, -i, -l},
                    New Single() {-k, -i, -h, -l},
                    New Single() {-i, -h, -k, -l}
                }
                For Each perm In cyclicPermutations
                    result.Add(New plan With {.H = perm(0), .K = perm(1), .L = perm(3)})
                Next

            Case "6 (C6)", "-6 (C3H)", "6", "-6"
                Dim i As Single = -(h + k)
                Dim cyclicPermutations = New Single()() {
                    New Single() {h, k, i, l},
                    New Single() {k, i, h, l},
                    New Single() {i, h, k, l},
                    New Single() {-h, -k, -i, l},
                    New Single() {-k, -i, -h, l},
                    New Single() {-i, -h, -k, l}
                }
                For Each perm In cyclicPermutations
                    result.Add(New plan With {.H = perm(0), .K = perm(1), .L = perm(3)})
                Next

            Case "622 (D6)", "6MM (C6V)", "-6M2 (D3H)", "622", "6mm", "-6m2"
                Dim i As Single = -(h + k)
                Dim cyclicPermutations = New Single()() {
                    New Single() {h, k, i, l},
                    New Single() {k, i, h, l},
                    New Single() {i, h, k, l},
                    New Single() {-h, -k, -i, l},
                    New Single() {-k, -i, -h, l},
                    New Single() {-i, -h, -k, l}
                }
                For Each perm In cyclicPermutations
                    result.Add(New plan With {.H = perm(0), .K = perm(1), .L = perm(3)})
                Next

            Case "6/MMM (D6H)", "6/mmm", "6/M (C6H)", "6/m"
                Dim i As Single = -(h + k)
                Dim cyclicPermutations = New Single()() {
                    New Single() {h, k, i, l},
                    New Single() {k, i, h, l},
                    New Single() {i, h, k, l},
                    New Single() {h, k, i, -l},
                    New Single() {k, i, h, -l},
                    New Single() {i, h, k, -l},
                    New Single() {-h, -k, -i, l},
                    New Single() {-k, -i, -h, l},
                    New Single() {-i, -h, -k, l},
                    New Single() {-h, -k, -i, -l},
                    New Single() {-k, -i, -h, -l},
                    New Single() {-i, -h, -k, -l}
                }
                For Each perm In cyclicPermutations
                    result.Add(New plan With {.H = perm(0), .K = perm(1), .L = perm(3)})
                Next

            Case "23 (T)", "M-3 (TH)", "432 (O)", "-43M (TD)", "M-3M (OH)", "23", "m3", "432", "-43m", "m3m"
                ' Eight sign combinations times six orderings of (h, k, l) give 48 entries. Zero
                ' indices and the any-order duplicate rule below collapse many of them.
                For Each sign As Single In signs
                    For Each sign2 As Single In signs
                        For Each sign3 As Single In signs
                            Dim permutations = New Single()() {
                                New Single() {h, k, l},
                                New Single() {h, l, k},
                                New Single() {k, h, l},
                                New Single() {k, l, h},
                                New Single() {l, h, k},
                                New Single() {l, k, h}
                            }
                            For Each perm In permutations
                                result.Add(New plan With {.H = sign * perm(0), .K = sign2 * perm(1), .L = sign3 * perm(2)})
                            Next
                        Next
                    Next
                Next

            ' An unrecognized symbol returns only the input plane.
            Case Else
                result.Add(New plan With {.H = h, .K = k, .L = l})
        End Select

        ' Élimination des doublons
        Dim uniquePlanes As New List(Of plan)

        ' A plane is skipped when its three indices, taken in any order, equal a plane already
        ' kept; signs must still match. Example: (1,2,3) is kept, a later (2,1,3) is dropped, and
        ' (-1,2,3) is kept. The first occurrence wins, so the input plane always comes first in
        ' the returned list.
        For Each plane In result
            ' Comparaison dans un ordre spécifique
            If Not uniquePlanes.Any(Function(existing) (plane.H = existing.H AndAlso plane.K = existing.K AndAlso plane.L = existing.L) OrElse
                                        (plane.H = existing.H AndAlso plane.K = existing.L AndAlso plane.L = existing.K) OrElse
                                        (plane.H = existing.K AndAlso plane.K = existing.L AndAlso plane.L = existing.H) OrElse
                                        (plane.H = existing.K AndAlso plane.K = existing.H AndAlso plane.L = existing.L) OrElse
                                        (plane.H = existing.L AndAlso plane.K = existing.H AndAlso plane.L = existing.K) OrElse
                                        (plane.H = existing.L AndAlso plane.K = existing.K AndAlso plane.L = existing.H)) Then
                uniquePlanes.Add(plane)
            End If
        Next

        Return uniquePlanes
    End Function

#End Region

End Module
