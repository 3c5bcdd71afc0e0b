Imports System.Globalization

''' <summary>
''' Shared helpers of the maps, statistics and orientation code: text formatting, file names,
''' statistics, colour scales and small vector/matrix operations.
''' </summary>
Module Common_Functions

#Region "Text and file names"

    ''' <summary>
    ''' Pads letexte with spaces to a fixed width: a positive largeur pads on the right (left
    ''' aligned), a negative one on the left (right aligned). Longer texts are kept whole.
    ''' </summary>
    Public Function Fill_Space(ByVal largeur As Integer, ByVal letexte As String) As String
        If largeur >= 0 Then Return letexte.PadRight(largeur)
        Return letexte.PadLeft(-largeur)
    End Function

    ''' <summary>
    ''' Short text of a value: at most six significant digits, in scientific notation when the
    ''' value is very large or very small.
    ''' </summary>
    Public Function Single_to_string_max(ByVal lavaleur As Single) As String
        Return lavaleur.ToString("G6")
    End Function

    ''' <summary>
    ''' Writes lavaleur as a mantissa with nb decimals times a power of ten, the exponent in
    ''' superscript digits: 12345 with nb 2 gives "1.23×10⁴".
    ''' </summary>
    Public Function SciE_to_10power(ByVal lavaleur As Single, ByVal nb As Integer) As String
        If lavaleur = 0 Or Single.IsNaN(lavaleur) Or Single.IsInfinity(lavaleur) Then Return lavaleur.ToString
        Dim exposant As Integer = CInt(Math.Floor(Math.Log10(Math.Abs(lavaleur))))
        Dim mantisse As Double = Math.Round(lavaleur / 10 ^ exposant, nb)
        If Math.Abs(mantisse) >= 10 Then
            mantisse /= 10
            exposant += 1
        End If
        Dim exposants As String = "⁰¹²³⁴⁵⁶⁷⁸⁹"
        Dim texte_exp As String = If(exposant < 0, "⁻", "")
        For Each chiffre As Char In Math.Abs(exposant).ToString
            texte_exp &= exposants(AscW(chiffre) - AscW("0"c))
        Next
        Return mantisse.ToString("F" & nb.ToString) & "×10" & texte_exp
    End Function

    ''' <summary>
    ''' Name of a new file next to fichier: its extension (e.g. ".ebsd.torvatro") is replaced by
    ''' suffixe and the first number giving a file that does not exist yet, then the extension:
    ''' "C:\d\s1.ebsd.torvatro" with "_SUB_" gives "C:\d\s1_SUB_1.ebsd.torvatro".
    ''' </summary>
    Public Function cree_nom_de_fichier_suffix(ByVal fichier As String, ByVal extension As String, ByVal suffixe As String) As String
        Dim racine As String = fichier
        If racine.EndsWith(extension, StringComparison.OrdinalIgnoreCase) Then racine = racine.Substring(0, racine.Length - extension.Length)
        Dim n As Integer = 1
        While System.IO.File.Exists(racine & suffixe & n.ToString & extension)
            n += 1
        End While
        Return racine & suffixe & n.ToString & extension
    End Function

    ''' <summary>
    ''' False when the path holds a character outside printable ASCII (accents, symbols...), which
    ''' the external tools reading the files do not accept; the callers go on only on True.
    ''' </summary>
    Public Function checkspecialchar(ByVal lechemin As String) As Boolean
        For Each c As Char In lechemin
            If AscW(c) < 32 Or AscW(c) > 126 Then Return False
        Next
        Return True
    End Function

#End Region

#Region "Statistics"

    ''' <summary>
    ''' Mean and (population) standard deviation over every element of the array.
    ''' </summary>
    Public Function average1D(ByVal tableau As Array) As moy_ecartype
        Return moyenne_ecart_de(tableau)
    End Function

    Public Function average1DINT(ByVal tableau As Array) As moy_ecartype
        Return moyenne_ecart_de(tableau)
    End Function

    Public Function average2D(ByVal tableau As Array) As moy_ecartype
        Return moyenne_ecart_de(tableau)
    End Function

    Private Function moyenne_ecart_de(ByVal tableau As Array) As moy_ecartype
        Dim resultat As moy_ecartype
        If tableau Is Nothing OrElse tableau.Length = 0 Then Return resultat
        Dim somme, somme2 As Double
        For Each v In tableau
            somme += CDbl(v)
            somme2 += CDbl(v) ^ 2
        Next
        Dim moy As Double = somme / tableau.Length
        resultat.moy = CSng(moy)
        resultat.ecartype = CSng(Math.Sqrt(Math.Max(0, somme2 / tableau.Length - moy * moy)))
        Return resultat
    End Function

    Public Function Minifromarray1Ddouble(ByVal tableau() As Double) As Double
        Return tableau.Min
    End Function

    Public Function Maxifromarray1Ddouble(ByVal tableau() As Double) As Double
        Return tableau.Max
    End Function

    ''' <summary>
    ''' Smallest non-zero value of the array (0 when every value is 0).
    ''' </summary>
    Public Function Minifromarray_SANS_ZEROS(ByVal tableau As Array) As Single
        Dim mini As Single = Single.MaxValue
        For Each v In tableau
            If CSng(v) <> 0 And CSng(v) < mini Then mini = CSng(v)
        Next
        Return If(mini = Single.MaxValue, 0, mini)
    End Function

    Public Function Minifromarray1D_SANS_ZEROS(ByVal tableau As Array) As Single
        Return Minifromarray_SANS_ZEROS(tableau)
    End Function

    ''' <summary>
    ''' Copies a 2-D array into a 1-D one, the first index running fastest.
    ''' </summary>
    Public Function Table_2D_to_1D_single(ByVal tableau(,) As Single) As Single()
        Dim nx As Integer = tableau.GetLength(0), ny As Integer = tableau.GetLength(1)
        Dim resultat(nx * ny - 1) As Single
        For j = 0 To ny - 1
            For i = 0 To nx - 1
                resultat(j * nx + i) = tableau(i, j)
            Next
        Next
        Return resultat
    End Function

#End Region

#Region "Maps and colour scales"

    ''' <summary>
    ''' Records the range and mean of a freshly made map as its own (leMinDelaMap, leMaxDelaMap,
    ''' lamoyDelaMap), so that a later change of scale can come back to them.
    ''' </summary>
    Public Sub affectemap(ByRef lamap As MAP)
        lamap.leMinDelaMap = lamap.leMin
        lamap.leMaxDelaMap = lamap.leMax
        lamap.lamoyDelaMap = lamap.lamoy
    End Sub

    ''' <summary>
    ''' Colours of the fixed map scales.
    ''' </summary>
    Public Function Map_get_couleurs(ByVal lenom As String, ByVal lacouleur As Color) As Color()
        Select Case lenom
            Case "Gray Scale", "Black and White"
                Return {Color.Black, Color.White}
            Case "White and Black"
                Return {Color.White, Color.Black}
            Case "Rainbow Torvatro"
                Return {Color.FromArgb(255, 0, 0, 128), Color.FromArgb(255, 0, 0, 255), Color.FromArgb(255, 0, 255, 255), Color.FromArgb(255, 0, 255, 0),
                        Color.FromArgb(255, 255, 255, 0), Color.FromArgb(255, 255, 128, 0), Color.FromArgb(255, 255, 0, 0)}
            Case Else
                Return {Color.Black, lacouleur}
        End Select
    End Function

    ''' <summary>
    ''' "lineaire_n": the n positions, evenly spaced from 0 to 1, of the colours of a scale.
    ''' </summary>
    Public Function Map_get_intervals(ByVal letype As String) As Single()
        Dim n As Integer = CInt(letype.Substring(letype.LastIndexOf("_"c) + 1))
        Dim resultat(n - 1) As Single
        For i = 0 To n - 1
            resultat(i) = CSng(i / Math.Max(n - 1, 1))
        Next
        Return resultat
    End Function

    Private Function fraction(ByVal aminvalue As Single, ByVal amaxvalue As Single, ByVal lavaleur As Single) As Single
        If amaxvalue = aminvalue Then Return 0
        Return CSng(Math.Min(1, Math.Max(0, (lavaleur - aminvalue) / (amaxvalue - aminvalue))))
    End Function

    ''' <summary>
    ''' Gray level from black (minimum) to white (maximum).
    ''' </summary>
    Public Function graycolorbar(ByVal aminvalue As Single, ByVal amaxvalue As Single, ByVal lavaleur As Single) As Color
        Dim g As Integer = CInt(255 * fraction(aminvalue, amaxvalue, lavaleur))
        Return Color.FromArgb(255, g, g, g)
    End Function

    ''' <summary>
    ''' Gray scale for a white background ("fond blanc"): white at the minimum, black at the
    ''' maximum.
    ''' </summary>
    Public Function graycolorbar_FB(ByVal aminvalue As Single, ByVal amaxvalue As Single, ByVal lavaleur As Single) As Color
        Dim g As Integer = 255 - CInt(255 * fraction(aminvalue, amaxvalue, lavaleur))
        Return Color.FromArgb(255, g, g, g)
    End Function

    ''' <summary>
    ''' Contour lines: light gray (200) at the lowest level to black at the highest, so every
    ''' line stays visible on a white figure.
    ''' </summary>
    Public Function graycolorbar_Contour(ByVal aminvalue As Single, ByVal amaxvalue As Single, ByVal lavaleur As Single) As Color
        Dim g As Integer = 200 - CInt(200 * fraction(aminvalue, amaxvalue, lavaleur))
        Return Color.FromArgb(255, g, g, g)
    End Function

    ''' <summary>
    ''' Contour lines for a dark background: dark gray (55) at the lowest level to white.
    ''' </summary>
    Public Function graycolorbar_Contour_FB(ByVal aminvalue As Single, ByVal amaxvalue As Single, ByVal lavaleur As Single) As Color
        Dim g As Integer = 55 + CInt(200 * fraction(aminvalue, amaxvalue, lavaleur))
        Return Color.FromArgb(255, g, g, g)
    End Function

    ''' <summary>
    ''' Classic four-segment jet: blue, cyan, green, yellow, red.
    ''' </summary>
    Public Function jetcolorbarold(ByVal aminvalue As Single, ByVal amaxvalue As Single, ByVal lavaleur As Single) As Color
        Dim t As Single = fraction(aminvalue, amaxvalue, lavaleur)
        Dim r, g, b As Single
        If t < 0.25 Then
            r = 0 : g = 4 * t : b = 1
        ElseIf t < 0.5 Then
            r = 0 : g = 1 : b = 1 - 4 * (t - 0.25)
        ElseIf t < 0.75 Then
            r = 4 * (t - 0.5) : g = 1 : b = 0
        Else
            r = 1 : g = 1 - 4 * (t - 0.75) : b = 0
        End If
        Return Color.FromArgb(255, CInt(255 * r), CInt(255 * g), CInt(255 * b))
    End Function

    ''' <summary>
    ''' Jet scale for a white background: white at the minimum, then blue to red.
    ''' </summary>
    Public Function jetcolorbarfb(ByVal aminvalue As Single, ByVal amaxvalue As Single, ByVal lavaleur As Single) As Color
        If fraction(aminvalue, amaxvalue, lavaleur) <= 0 Then Return Color.White
        Return jetcolorbarold(aminvalue, amaxvalue, lavaleur)
    End Function

    ''' <summary>
    ''' The "jet" scale: dark blue, blue, cyan, yellow, red, dark red.
    ''' </summary>
    Public Function jetcolorbarJET(ByVal aminvalue As Single, ByVal amaxvalue As Single, ByVal lavaleur As Single) As Color
        Dim t As Single = fraction(aminvalue, amaxvalue, lavaleur)
        Dim r As Single = Math.Min(1, Math.Max(0, Math.Min(4 * t - 1.5, -4 * t + 4.5)))
        Dim g As Single = Math.Min(1, Math.Max(0, Math.Min(4 * t - 0.5, -4 * t + 3.5)))
        Dim b As Single = Math.Min(1, Math.Max(0, Math.Min(4 * t + 0.5, -4 * t + 2.5)))
        Return Color.FromArgb(255, CInt(255 * r), CInt(255 * g), CInt(255 * b))
    End Function

    ''' <summary>
    ''' Colour of a point near an ideal component: the component's colour at deviation
    ''' minbound, fading as the deviation reaches maxbound, to black (type 0, "From Black"), to
    ''' white (1, "From White"), to transparent (2) or not at all (3, "No Variation").
    ''' </summary>
    Public Function degradecolorbarideal(ByVal minbound As Single, ByVal maxbound As Single, ByVal ladeso As Single, ByVal lacouleur As Color, ByVal letype As Integer) As Color
        Dim t As Single = fraction(minbound, maxbound, ladeso)
        Select Case letype
            Case 1
                Return Color.FromArgb(255, CInt(lacouleur.R + (255 - lacouleur.R) * t), CInt(lacouleur.G + (255 - lacouleur.G) * t), CInt(lacouleur.B + (255 - lacouleur.B) * t))
            Case 2
                Return Color.FromArgb(CInt(255 * (1 - t)), lacouleur.R, lacouleur.G, lacouleur.B)
            Case 3
                Return lacouleur
            Case Else
                Return Color.FromArgb(255, CInt(lacouleur.R * (1 - t)), CInt(lacouleur.G * (1 - t)), CInt(lacouleur.B * (1 - t)))
        End Select
    End Function

#End Region

#Region "Vectors, matrices and orientations"

    Public Function Norm_vect(ByVal v As VecteurIndexation) As Single
        Return CSng(Math.Sqrt(v.x * v.x + v.y * v.y + v.z * v.z))
    End Function

    ''' <summary>
    ''' Cosine of the angle between a and b (scalar product of the normalised vectors).
    ''' </summary>
    Public Function Prod_Scal_Norm(ByVal a As VecteurIndexation, ByVal b As VecteurIndexation) As Single
        Dim na As Single = Norm_vect(a), nb As Single = Norm_vect(b)
        If na = 0 Or nb = 0 Then Return 0
        Return (a.x * b.x + a.y * b.y + a.z * b.z) / (na * nb)
    End Function

    ''' <summary>
    ''' mat (3x3) times v.
    ''' </summary>
    Public Function Prod_Mat_Vect(ByVal mat(,) As Single, ByVal v As VecteurIndexation) As VecteurIndexation
        Dim r As VecteurIndexation
        r.x = mat(0, 0) * v.x + mat(0, 1) * v.y + mat(0, 2) * v.z
        r.y = mat(1, 0) * v.x + mat(1, 1) * v.y + mat(1, 2) * v.z
        r.z = mat(2, 0) * v.x + mat(2, 1) * v.y + mat(2, 2) * v.z
        Return r
    End Function

    ''' <summary>
    ''' A 3x3 matrix stored row by row in nine values, times v.
    ''' </summary>
    Public Function Prod_Mat_Vect1D(ByVal mat As Array, ByVal v As VecteurIndexation) As VecteurIndexation
        Dim r As VecteurIndexation
        r.x = CSng(mat(0) * v.x + mat(1) * v.y + mat(2) * v.z)
        r.y = CSng(mat(3) * v.x + mat(4) * v.y + mat(5) * v.z)
        r.z = CSng(mat(6) * v.x + mat(7) * v.y + mat(8) * v.z)
        Return r
    End Function

    ''' <summary>
    ''' Orientation matrix g of the Euler angles (Bunge, radians), row by row in nine values, in
    ''' double precision.
    ''' </summary>
    Public Function EULER1D_DP(ByVal FI1 As Double, ByVal FI As Double, ByVal FI2 As Double) As Double()
        Dim CFI As Double = Math.Cos(FI), SFI As Double = Math.Sin(FI)
        Dim CFI1 As Double = Math.Cos(FI1), SFI1 As Double = Math.Sin(FI1)
        Dim CFI2 As Double = Math.Cos(FI2), SFI2 As Double = Math.Sin(FI2)
        Return {CFI1 * CFI2 - SFI1 * SFI2 * CFI, SFI1 * CFI2 + CFI1 * SFI2 * CFI, SFI2 * SFI,
                -CFI1 * SFI2 - SFI1 * CFI2 * CFI, -SFI1 * SFI2 + CFI1 * CFI2 * CFI, CFI2 * SFI,
                SFI1 * SFI, -CFI1 * SFI, CFI}
    End Function

    ''' <summary>
    ''' Transpose of the orientation matrix (crystal to sample), row by row in nine values.
    ''' </summary>
    Public Function EULER1Dtrans(ByVal FI1 As Single, ByVal FI As Single, ByVal FI2 As Single) As Single()
        Dim g() As Double = EULER1D_DP(FI1, FI, FI2)
        Return {CSng(g(0)), CSng(g(3)), CSng(g(6)), CSng(g(1)), CSng(g(4)), CSng(g(7)), CSng(g(2)), CSng(g(5)), CSng(g(8))}
    End Function

    ''' <summary>
    ''' Inverse of the n x n matrix held in indices 1 to n of a (index 0 unused, as in the
    ''' callers), by Gauss-Jordan elimination with partial pivoting. The result has the same
    ''' layout.
    ''' </summary>
    Public Function inversemat(ByVal a(,) As Single, ByVal n As Integer) As Single(,)
        Dim m(n, 2 * n) As Double
        For i = 1 To n
            For j = 1 To n
                m(i, j) = a(i, j)
            Next
            m(i, n + i) = 1
        Next
        For col = 1 To n
            Dim pivot As Integer = col
            For i = col + 1 To n
                If Math.Abs(m(i, col)) > Math.Abs(m(pivot, col)) Then pivot = i
            Next
            If m(pivot, col) = 0 Then Throw New ArithmeticException("Singular matrix")
            For j = 1 To 2 * n
                Dim tmp As Double = m(col, j) : m(col, j) = m(pivot, j) : m(pivot, j) = tmp
            Next
            Dim p As Double = m(col, col)
            For j = 1 To 2 * n
                m(col, j) /= p
            Next
            For i = 1 To n
                If i <> col And m(i, col) <> 0 Then
                    Dim f As Double = m(i, col)
                    For j = 1 To 2 * n
                        m(i, j) -= f * m(col, j)
                    Next
                End If
            Next
        Next
        Dim inv(n, n) As Single
        For i = 1 To n
            For j = 1 To n
                inv(i, j) = CSng(m(i, n + j))
            Next
        Next
        Return inv
    End Function

#End Region

#Region "Quaternions, rotations and grains"

    ''' <summary>
    ''' Product of two quaternions (q1 is the scalar part): the rotation a followed by b.
    ''' </summary>
    Public Function Prod_Quat(ByVal a As Weldetec, ByVal b As Weldetec) As Weldetec
        Dim r As Weldetec
        r.q1 = a.q1 * b.q1 - a.q2 * b.q2 - a.q3 * b.q3 - a.q4 * b.q4
        r.q2 = a.q1 * b.q2 + a.q2 * b.q1 + a.q3 * b.q4 - a.q4 * b.q3
        r.q3 = a.q1 * b.q3 - a.q2 * b.q4 + a.q3 * b.q1 + a.q4 * b.q2
        r.q4 = a.q1 * b.q4 + a.q2 * b.q3 - a.q3 * b.q2 + a.q4 * b.q1
        Return r
    End Function

    ''' <summary>
    ''' Inverse of a unit quaternion (its conjugate).
    ''' </summary>
    Public Function Inv_Quat(ByVal q As Weldetec) As Weldetec
        Dim r As Weldetec
        r.q1 = q.q1 : r.q2 = -q.q2 : r.q3 = -q.q3 : r.q4 = -q.q4
        Return r
    End Function

    ''' <summary>
    ''' Bunge Euler angles (radians, phi1 and phi2 in 0..2 pi) of a quaternion written as
    ''' q1 = cos(Phi/2) cos((phi1+phi2)/2), q2 = sin(Phi/2) cos((phi1-phi2)/2),
    ''' q3 = sin(Phi/2) sin((phi1-phi2)/2), q4 = cos(Phi/2) sin((phi1+phi2)/2). The quaternion
    ''' is normalised first (averaged quaternions are not unit ones).
    ''' </summary>
    Public Function QuatToEul(ByVal q As Weldetec) As TripletEuler
        Dim n As Double = Math.Sqrt(q.q1 ^ 2 + q.q2 ^ 2 + q.q3 ^ 2 + q.q4 ^ 2)
        Dim e As TripletEuler
        If n = 0 Then Return e
        Dim a As Double = q.q1 / n, b As Double = q.q2 / n, c As Double = q.q3 / n, d As Double = q.q4 / n
        Dim somme As Double = Math.Atan2(d, a)      ' (phi1+phi2)/2
        Dim diff As Double = Math.Atan2(c, b)       ' (phi1-phi2)/2
        e.fi = CSng(2 * Math.Atan2(Math.Sqrt(b * b + c * c), Math.Sqrt(a * a + d * d)))
        If Math.Sqrt(b * b + c * c) < 0.000001 Then diff = 0
        If Math.Sqrt(a * a + d * d) < 0.000001 Then somme = 0
        Dim p1 As Double = somme + diff, p2 As Double = somme - diff
        e.fi1 = CSng((p1 + 4 * Math.PI) Mod (2 * Math.PI))
        e.fi2 = CSng((p2 + 4 * Math.PI) Mod (2 * Math.PI))
        Return e
    End Function

    ''' <summary>
    ''' Orientation matrix (crystal to sample, the layout MatToEul reads) of a quaternion, through
    ''' its Euler angles so that MatToEul(QuatToMat(q)) gives QuatToEul(q).
    ''' </summary>
    Public Function QuatToMat(ByVal q As Weldetec) As Single(,)
        Dim e As TripletEuler = QuatToEul(q)
        Dim g() As Double = EULER1D_DP(e.fi1, e.fi, e.fi2)
        Dim m(2, 2) As Single
        For i = 0 To 2
            For j = 0 To 2
                m(i, j) = CSng(g(j * 3 + i))
            Next
        Next
        Return m
    End Function

    ''' <summary>
    ''' Rotation matrix of the rotation by axeangle(3) radians about the axis axeangle(0..2)
    ''' (the axis need not be unit).
    ''' </summary>
    Public Function axeangle_to_mat(ByVal axeangle() As Single) As Double(,)
        Dim n As Double = Math.Sqrt(axeangle(0) ^ 2 + axeangle(1) ^ 2 + axeangle(2) ^ 2)
        Dim x As Double = axeangle(0) / n, y As Double = axeangle(1) / n, z As Double = axeangle(2) / n
        Dim c As Double = Math.Cos(axeangle(3)), s As Double = Math.Sin(axeangle(3)), t As Double = 1 - c
        Return {{t * x * x + c, t * x * y - s * z, t * x * z + s * y},
                {t * x * y + s * z, t * y * y + c, t * y * z - s * x},
                {t * x * z - s * y, t * y * z + s * x, t * z * z + c}}
    End Function

    ''' <summary>
    ''' Copy of an EBSD data set. Its arrays are shared with the original, so a caller changing
    ''' the copy's data gives it new arrays, as the callers do.
    ''' </summary>
    Public Function copy_ebsd_object(ByVal lebsd As EBSD) As EBSD
        Return CType(lebsd.Clone, EBSD)
    End Function

    ''' <summary>
    ''' True when the lattice parameters give a crystal system the program handles.
    ''' </summary>
    Public Function detectsym_bonne(ByVal a As Single, ByVal b As Single, ByVal c As Single, ByVal alpha As Single, ByVal beta As Single, ByVal gamma As Single) As Boolean
        Return detectsym_3d(a, b, c, alpha, beta, gamma) IsNot Nothing
    End Function

    ''' <summary>
    ''' Gaussian kernel density of the values at each point of the support; it integrates to 1.
    ''' </summary>
    Public Function KernelDensityEstimation(ByVal valeurs() As Single, ByVal support() As Double, ByVal bandwidth As Double) As Double()
        Dim kde(support.Length - 1) As Double
        If valeurs.Length = 0 Or bandwidth <= 0 Then Return kde
        Dim norme As Double = 1 / (valeurs.Length * bandwidth * Math.Sqrt(2 * Math.PI))
        For i = 0 To support.Length - 1
            Dim somme As Double = 0
            For Each v In valeurs
                somme += Math.Exp(-0.5 * ((support(i) - v) / bandwidth) ^ 2)
            Next
            kde(i) = somme * norme
        Next
        Return kde
    End Function

#End Region

#Region "Windows"

    ''' <summary>
    ''' Shows an image in a picture box with the given size mode.
    ''' </summary>
    Public Sub Image_to_PB(ByVal limage As Image, ByVal lePB As PictureBox, ByVal lemode As PictureBoxSizeMode)
        lePB.SizeMode = lemode
        lePB.Image = limage
    End Sub

    ''' <summary>
    ''' Fits the visible buttons of a side menu to the height available: each keeps the menu's
    ''' width and gets an equal share of the height (at most 100 px, their designed height). With
    ''' mode 2 hauteur_max is the form's height, less 40 px of border; otherwise the menu's own
    ''' height, capped at hauteur_max.
    ''' </summary>
    Public Sub resize_bouton_menu(ByVal lemenu As FlowLayoutPanel, ByVal mode As Integer, ByVal hauteur_max As Integer)
        Dim boutons = lemenu.Controls.OfType(Of Button).Where(Function(b) b.Visible).ToList
        If boutons.Count = 0 Then Exit Sub
        Dim dispo As Integer = If(mode = 2, hauteur_max - 40, Math.Min(hauteur_max, lemenu.Height))
        Dim hauteur As Integer = Math.Max(20, Math.Min(100, dispo \ boutons.Count - 6))
        For Each b In boutons
            b.Height = hauteur
            b.Width = lemenu.ClientSize.Width - b.Margin.Horizontal
        Next
    End Sub

    ''' <summary>
    ''' Fills the combo box with the materials that have a file mypath\phases\TORVATRO_name.xml
    ''' holding physical properties (a properties block).
    ''' </summary>
    Public Sub init_CBox_list_materials_properties(ByVal laCB As ComboBox)
        laCB.Items.Clear()
        Dim dossier As String = mypath & "\phases"
        If Not System.IO.Directory.Exists(dossier) Then Exit Sub
        For Each fichier In System.IO.Directory.GetFiles(dossier, "TORVATRO_*.xml").OrderBy(Function(f) f)
            If System.IO.File.ReadAllText(fichier).Contains("<properties>") Then
                Dim nom As String = System.IO.Path.GetFileNameWithoutExtension(fichier)
                laCB.Items.Add(nom.Substring("TORVATRO_".Length))
            End If
        Next
    End Sub

    ''' <summary>
    ''' Colour of a chemical element (charge and digits ignored) in the Jmol scheme, or in the
    ''' RasMol CPK scheme when lascheme is "RASMOL". Unknown elements are deep pink.
    ''' </summary>
    Public Function get_atom_color(ByVal lesymbole As String, ByVal lascheme As String) As Color
        Dim el As String = New String(lesymbole.Where(Function(ch) Char.IsLetter(ch)).ToArray)
        If el.Length > 2 Then el = el.Substring(0, 2)
        If el.Length = 2 AndAlso Not couleurs_jmol.ContainsKey(el) Then el = el.Substring(0, 1)
        Dim table As Dictionary(Of String, String) = If(lascheme = "RASMOL", couleurs_rasmol, couleurs_jmol)
        If table.ContainsKey(el) Then Return ColorTranslator.FromHtml("#" & table(el))
        Return Color.FromArgb(255, 255, 20, 147)
    End Function

    Private ReadOnly couleurs_jmol As New Dictionary(Of String, String) From {
        {"H", "FFFFFF"}, {"He", "D9FFFF"}, {"Li", "CC80FF"}, {"Be", "C2FF00"}, {"B", "FFB5B5"}, {"C", "909090"}, {"N", "3050F8"},
        {"O", "FF0D0D"}, {"F", "90E050"}, {"Ne", "B3E3F5"}, {"Na", "AB5CF2"}, {"Mg", "8AFF00"}, {"Al", "BFA6A6"}, {"Si", "F0C8A0"},
        {"P", "FF8000"}, {"S", "FFFF30"}, {"Cl", "1FF01F"}, {"Ar", "80D1E3"}, {"K", "8F40D4"}, {"Ca", "3DFF00"}, {"Sc", "E6E6E6"},
        {"Ti", "BFC2C7"}, {"V", "A6A6AB"}, {"Cr", "8A99C7"}, {"Mn", "9C7AC7"}, {"Fe", "E06633"}, {"Co", "F090A0"}, {"Ni", "50D050"},
        {"Cu", "C88033"}, {"Zn", "7D80B0"}, {"Ga", "C28F8F"}, {"Ge", "668F8F"}, {"As", "BD80E3"}, {"Se", "FFA100"}, {"Br", "A62929"},
        {"Kr", "5CB8D1"}, {"Rb", "702EB0"}, {"Sr", "00FF00"}, {"Y", "94FFFF"}, {"Zr", "94E0E0"}, {"Nb", "73C2C9"}, {"Mo", "54B5B5"},
        {"Tc", "3B9E9E"}, {"Ru", "248F8F"}, {"Rh", "0A7D8C"}, {"Pd", "006985"}, {"Ag", "C0C0C0"}, {"Cd", "FFD98F"}, {"In", "A67573"},
        {"Sn", "668080"}, {"Sb", "9E63B5"}, {"Te", "D47A00"}, {"I", "940094"}, {"Xe", "429EB0"}, {"Cs", "57178F"}, {"Ba", "00C900"},
        {"La", "70D4FF"}, {"Hf", "4DC2FF"}, {"Ta", "4DA6FF"}, {"W", "2194D6"}, {"Re", "267DAB"}, {"Os", "266696"}, {"Ir", "175487"},
        {"Pt", "D0D0E0"}, {"Au", "FFD123"}, {"Hg", "B8B8D0"}, {"Tl", "A6544D"}, {"Pb", "575961"}, {"Bi", "9E4FB5"}, {"U", "008FFF"}}

    Private ReadOnly couleurs_rasmol As New Dictionary(Of String, String) From {
        {"H", "FFFFFF"}, {"He", "FFC0CB"}, {"Li", "B22222"}, {"B", "00FF00"}, {"C", "C8C8C8"}, {"N", "8F8FFF"}, {"O", "F00000"},
        {"F", "DAA520"}, {"Na", "0000FF"}, {"Mg", "228B22"}, {"Al", "808090"}, {"Si", "DAA520"}, {"P", "FFA500"}, {"S", "FFC832"},
        {"Cl", "00FF00"}, {"Ca", "808090"}, {"Ti", "808090"}, {"Cr", "808090"}, {"Mn", "808090"}, {"Fe", "FFA500"}, {"Ni", "A52A2A"},
        {"Cu", "A52A2A"}, {"Zn", "A52A2A"}, {"Br", "A52A2A"}, {"Ag", "808090"}, {"I", "A020F0"}, {"Ba", "FFA500"}, {"Au", "DAA520"}}

#End Region

#Region "Double precision and general matrices"

    ''' <summary>
    ''' Orientation matrix g of the Euler angles (Bunge, radians), 3x3, double precision.
    ''' </summary>
    Public Function EULER_DP(ByVal FI1 As Double, ByVal FI As Double, ByVal FI2 As Double) As Double(,)
        Dim g() As Double = EULER1D_DP(FI1, FI, FI2)
        Return {{g(0), g(1), g(2)}, {g(3), g(4), g(5)}, {g(6), g(7), g(8)}}
    End Function

    Public Function EULERtrans_DP(ByVal FI1 As Double, ByVal FI As Double, ByVal FI2 As Double) As Double(,)
        Return Mat_transpose_DP(EULER_DP(FI1, FI, FI2))
    End Function

    ''' <summary>
    ''' a times b for square matrices with indices 0 to n.
    ''' </summary>
    Public Function matmul_DP(ByVal a(,) As Double, ByVal b(,) As Double, ByVal n As Integer) As Double(,)
        Dim c(n, n) As Double
        For i = 0 To n
            For j = 0 To n
                For k = 0 To n
                    c(i, j) += a(i, k) * b(k, j)
                Next
            Next
        Next
        Return c
    End Function

    Public Function MULTMAT_DOUBLE(ByVal a(,) As Double, ByVal b(,) As Double) As Double(,)
        Return matmul_DP(a, b, 2)
    End Function

    ''' <summary>
    ''' Matrix product in the column-first layout of the PCA code (a(i, j) read as row j, column
    ''' i): the product a x b of that layout, that is b times a in (row, column) indexing. The
    ''' number of columns of b must equal the number of rows of a.
    ''' </summary>
    Public Function matmul_GEN2(ByVal a(,) As Double, ByVal b(,) As Double) As Double(,)
        Dim m As Integer = b.GetLength(0), n As Integer = b.GetLength(1), p As Integer = a.GetLength(1)
        Dim c(m - 1, p - 1) As Double
        For i = 0 To m - 1
            For k = 0 To n - 1
                Dim bik As Double = b(i, k)
                If bik = 0 Then Continue For
                For j = 0 To p - 1
                    c(i, j) += bik * a(k, j)
                Next
            Next
        Next
        Return c
    End Function

    ''' <summary>
    ''' Eigenvalues (largest first) and unit eigenvectors (one per row of vecteurs, in the same
    ''' order) of a symmetric matrix, with each eigenvalue's share of their sum in percent.
    ''' </summary>
    Public Sub diagonalise_symetrique(ByVal m(,) As Double, ByRef valeurs() As Double, ByRef vecteurs(,) As Double, ByRef pourcentages() As Double)
        Dim n As Integer = m.GetLength(0)
        Dim evd = MathNet.Numerics.LinearAlgebra.Double.DenseMatrix.OfArray(m).Evd(MathNet.Numerics.LinearAlgebra.Symmetricity.Symmetric)
        Dim ordre = Enumerable.Range(0, n).OrderByDescending(Function(k) evd.EigenValues(k).Real).ToArray
        ReDim valeurs(n - 1) : ReDim vecteurs(n - 1, n - 1) : ReDim pourcentages(n - 1)
        For r = 0 To n - 1
            valeurs(r) = evd.EigenValues(ordre(r)).Real
            For c = 0 To n - 1
                vecteurs(r, c) = evd.EigenVectors(c, ordre(r))
            Next
        Next
        Dim total As Double = valeurs.Sum
        For r = 0 To n - 1
            pourcentages(r) = If(total = 0, 0, 100 * valeurs(r) / total)
        Next
    End Sub

    Public Function Mat_transpose_DP(ByVal a(,) As Double) As Double(,)
        Dim t(a.GetLength(1) - 1, a.GetLength(0) - 1) As Double
        For i = 0 To a.GetLength(0) - 1
            For j = 0 To a.GetLength(1) - 1
                t(j, i) = a(i, j)
            Next
        Next
        Return t
    End Function

    ''' <summary>
    ''' Transpose of a square matrix (3x3 rotations, 6x6 Voigt matrices).
    ''' </summary>
    Public Function matriceMTrans(ByVal a(,) As Single) As Single(,)
        Dim n As Integer = a.GetLength(0)
        Dim t(n - 1, n - 1) As Single
        For i = 0 To n - 1
            For j = 0 To n - 1
                t(j, i) = a(i, j)
            Next
        Next
        Return t
    End Function

    Public Function matriceGTrans(ByVal a(,) As Single) As Single(,)
        Return matriceMTrans(a)
    End Function

    ''' <summary>
    ''' A 3x3 matrix row by row in nine values.
    ''' </summary>
    Public Function mat2D_to_mat1D_DP(ByVal a(,) As Double) As Double()
        Return {a(0, 0), a(0, 1), a(0, 2), a(1, 0), a(1, 1), a(1, 2), a(2, 0), a(2, 1), a(2, 2)}
    End Function

    ''' <summary>
    ''' A 3x3 matrix given row by row in nine doubles, times v.
    ''' </summary>
    Public Function Prod_Mat_Vect1D_double(ByVal mat() As Double, ByVal v As VecteurIndexation) As VecteurIndexation
        Dim r As VecteurIndexation
        r.x = CSng(mat(0) * v.x + mat(1) * v.y + mat(2) * v.z)
        r.y = CSng(mat(3) * v.x + mat(4) * v.y + mat(5) * v.z)
        r.z = CSng(mat(6) * v.x + mat(7) * v.y + mat(8) * v.z)
        Return r
    End Function

    ''' <summary>
    ''' Inverse of a 3x3 matrix (indices 0 to 2), by its adjugate.
    ''' </summary>
    Public Function InverseMatrice(ByVal a(,) As Single) As Single(,)
        Dim det As Double = a(0, 0) * (a(1, 1) * a(2, 2) - a(1, 2) * a(2, 1)) - a(0, 1) * (a(1, 0) * a(2, 2) - a(1, 2) * a(2, 0)) + a(0, 2) * (a(1, 0) * a(2, 1) - a(1, 1) * a(2, 0))
        If det = 0 Then Throw New ArithmeticException("Singular matrix")
        Dim r(2, 2) As Single
        For i = 0 To 2
            For j = 0 To 2
                Dim i1 As Integer = (j + 1) Mod 3, i2 As Integer = (j + 2) Mod 3
                Dim j1 As Integer = (i + 1) Mod 3, j2 As Integer = (i + 2) Mod 3
                r(i, j) = CSng((a(i1, j1) * a(i2, j2) - a(i1, j2) * a(i2, j1)) / det)
            Next
        Next
        Return r
    End Function

    ''' <summary>
    ''' Row vector v times the 3x3 matrix mat.
    ''' </summary>
    Public Function MULT_VEC_by_MAT_TO_VEC(ByVal v As vecteur, ByVal mat(,) As Single) As vecteur
        Dim r As vecteur
        r.X = v.X * mat(0, 0) + v.Y * mat(1, 0) + v.Z * mat(2, 0)
        r.Y = v.X * mat(0, 1) + v.Y * mat(1, 1) + v.Z * mat(2, 1)
        r.Z = v.X * mat(0, 2) + v.Y * mat(1, 2) + v.Z * mat(2, 2)
        Return r
    End Function

    ''' <summary>
    ''' The 3x3 matrix mat times the column vector v.
    ''' </summary>
    Public Function MULTMATVEC_TO_VEC(ByVal mat(,) As Single, ByVal v As vecteur) As vecteur
        Dim r As vecteur
        r.X = mat(0, 0) * v.X + mat(0, 1) * v.Y + mat(0, 2) * v.Z
        r.Y = mat(1, 0) * v.X + mat(1, 1) * v.Y + mat(1, 2) * v.Z
        r.Z = mat(2, 0) * v.X + mat(2, 1) * v.Y + mat(2, 2) * v.Z
        Return r
    End Function

    ''' <summary>
    ''' Cross product a x b.
    ''' </summary>
    Public Function Prod_Vect(ByVal a As VecteurIndexation, ByVal b As VecteurIndexation) As VecteurIndexation
        Dim r As VecteurIndexation
        r.x = a.y * b.z - a.z * b.y
        r.y = a.z * b.x - a.x * b.z
        r.z = a.x * b.y - a.y * b.x
        Return r
    End Function

    Public Function Prod_Vect2(ByVal a As vecteur, ByVal b As vecteur) As vecteur
        Dim r As vecteur
        r.X = a.Y * b.Z - a.Z * b.Y
        r.Y = a.Z * b.X - a.X * b.Z
        r.Z = a.X * b.Y - a.Y * b.X
        Return r
    End Function

    Public Function Produit_Vectoriel(ByVal a As vecteur, ByVal b As vecteur) As vecteur
        Return Prod_Vect2(a, b)
    End Function

    ''' <summary>
    ''' Triple product a . (b x c).
    ''' </summary>
    Public Function Produit_Triple(ByVal a As VecteurIndexation, ByVal b As VecteurIndexation, ByVal c As VecteurIndexation) As Single
        Dim bc As VecteurIndexation = Prod_Vect(b, c)
        Return a.x * bc.x + a.y * bc.y + a.z * bc.z
    End Function

    ''' <summary>
    ''' Angle (radians) between a and b.
    ''' </summary>
    Public Function Prod_Scalaire_angle(ByVal a As vecteur, ByVal b As vecteur) As Single
        Dim na As Double = Math.Sqrt(a.X ^ 2 + a.Y ^ 2 + a.Z ^ 2), nb As Double = Math.Sqrt(b.X ^ 2 + b.Y ^ 2 + b.Z ^ 2)
        If na = 0 Or nb = 0 Then Return 0
        Return CSng(Math.Acos(Math.Max(-1, Math.Min(1, (a.X * b.X + a.Y * b.Y + a.Z * b.Z) / (na * nb)))))
    End Function

    ''' <summary>
    ''' Unit vector, in the orthonormal frame of the crystal (x along a when x_in_a, else y along
    ''' a; z along c), of the hexagonal direction given by its Miller-Bravais indices [u v t w]
    ''' (t = -(u+v), so only u, v and w are given).
    ''' </summary>
    Public Function HEXAGONAL_direction_MB4_to_M3(ByVal u As Single, ByVal v As Single, ByVal w As Single, ByVal laphase As Structure_Phase, ByVal x_in_a As Boolean) As vecteur
        ' three-index direction [U V W] = [2u+v, u+2v, w]
        Dim U3 As Double = 2 * u + v, V3 As Double = u + 2 * v, W3 As Double = w
        Dim a As Double = laphase.latt_a, c As Double = laphase.latt_c
        Dim x, y As Double
        If x_in_a Then
            x = U3 * a - V3 * a / 2 : y = V3 * a * Math.Sqrt(3) / 2
        Else
            x = -V3 * a * Math.Sqrt(3) / 2 : y = U3 * a - V3 * a / 2
        End If
        Dim z As Double = W3 * c
        Dim n As Double = Math.Sqrt(x * x + y * y + z * z)
        Dim r As vecteur
        If n = 0 Then Return r
        r.X = CSng(x / n) : r.Y = CSng(y / n) : r.Z = CSng(z / n)
        Return r
    End Function

    ''' <summary>
    ''' Misorientation of two orientation matrices (nine doubles, row by row) with the crystal
    ''' symmetry operators split element-wise over MAT0..MAT8, as DesoFromMatandAXes2_3D; with
    ''' echange the two orientations are swapped, which gives the axis in the frame of the other
    ''' crystal (the angle is the same).
    ''' </summary>
    Public Function DesoFromMatandAXes2_DP(ByVal SC1() As Double, ByVal SC2() As Double, ByVal MAT0() As Double, ByVal MAT1() As Double, ByVal MAT2() As Double, ByVal MAT3() As Double, ByVal MAT4() As Double, ByVal MAT5() As Double, ByVal MAT6() As Double, ByVal MAT7() As Double, ByVal MAT8() As Double, ByVal nbsym As Integer, ByVal echange As Boolean) As quadruplet
        If echange Then Return DesoFromMatandAXes2_3D(SC2, SC1, MAT0, MAT1, MAT2, MAT3, MAT4, MAT5, MAT6, MAT7, MAT8, nbsym)
        Return DesoFromMatandAXes2_3D(SC1, SC2, MAT0, MAT1, MAT2, MAT3, MAT4, MAT5, MAT6, MAT7, MAT8, nbsym)
    End Function

#End Region

#Region "Map operators and statistics"

    Public Function YES_NO_if_1_ou_0(ByVal lavaleur As Boolean) As String
        Return If(lavaleur, "Yes", "No")
    End Function

    Public Function absolutevalue1D(ByVal tableau() As Single) As Single()
        Return tableau.Select(Function(v) Math.Abs(v)).ToArray
    End Function

    ''' <summary>
    ''' Derivative of a map along an axis of the sample frame. leframe ("6_XG_YB_ZS" ...) gives
    ''' where the sample axes point on the image: XD/XG, X to the right/left, XB/XH, X down/up
    ''' (and the same for Y). The scheme is "forward", "backward" or "centered"; at the map edges
    ''' the one-sided difference that exists is used.
    ''' </summary>
    Private Function gradient_repere(ByVal data(,) As Single, ByVal schema As String, ByVal lepas As Single, ByVal leframe As String, ByVal laxe As String) As Single(,)
        Dim pos As Integer = leframe.IndexOf("_" & laxe) + 2
        Dim sens As Char = If(pos >= 2 And pos < leframe.Length, leframe(pos), "D"c)
        Dim horizontal As Boolean = (sens = "D"c Or sens = "G"c)
        Dim signe As Integer = If(sens = "D"c Or sens = "B"c, 1, -1)
        Dim nx As Integer = data.GetLength(0), ny As Integer = data.GetLength(1)
        Dim res(nx - 1, ny - 1) As Single
        For i = 0 To nx - 1
            For j = 0 To ny - 1
                Dim n As Integer = If(horizontal, nx, ny), k As Integer = If(horizontal, i, j)
                Dim avant As Boolean = (schema = "backward" Or schema = "centered") And k > 0
                Dim apres As Boolean = (schema = "forward" Or schema = "centered") And k < n - 1
                If Not avant And Not apres Then
                    avant = k > 0 : apres = k < n - 1 And Not avant
                End If
                Dim f0 As Single = data(i, j)
                Dim fm As Single = If(avant, If(horizontal, data(i - 1, j), data(i, j - 1)), f0)
                Dim fp As Single = If(apres, If(horizontal, data(i + 1, j), data(i, j + 1)), f0)
                Dim h As Single = lepas * ((If(avant, 1, 0)) + (If(apres, 1, 0)))
                res(i, j) = If(h = 0, 0, signe * (fp - fm) / h)
            Next
        Next
        Return res
    End Function

    Public Function X_GRAD(ByVal data(,) As Single, ByVal schema As String, ByVal lepas As Single, ByVal leframe As String) As Single(,)
        Return gradient_repere(data, schema, lepas, leframe, "X")
    End Function

    Public Function Y_GRAD(ByVal data(,) As Single, ByVal schema As String, ByVal lepas As Single, ByVal leframe As String) As Single(,)
        Return gradient_repere(data, schema, lepas, leframe, "Y")
    End Function

    ''' <summary>
    ''' Five-point Laplacian with spacing h in both directions; at the edges the missing
    ''' neighbour is replaced by the point itself.
    ''' </summary>
    Public Function LAPLACIAN(ByVal data(,) As Single, ByVal h As Single) As Single(,)
        Dim nx As Integer = data.GetLength(0), ny As Integer = data.GetLength(1)
        Dim res(nx - 1, ny - 1) As Single
        For i = 0 To nx - 1
            For j = 0 To ny - 1
                Dim f As Single = data(i, j)
                Dim s As Single = If(i > 0, data(i - 1, j), f) + If(i < nx - 1, data(i + 1, j), f) + If(j > 0, data(i, j - 1), f) + If(j < ny - 1, data(i, j + 1), f)
                res(i, j) = (s - 4 * f) / (h * h)
            Next
        Next
        Return res
    End Function

    ''' <summary>
    ''' Mean of the values over each detected grain (igrain); pixels outside any grain (label 0)
    ''' get 0. valeur(x, y) gives the value of pixel (x, y).
    ''' </summary>
    Private Function moyennes_par_grain(ByVal valeur As Func(Of Integer, Integer, Single)) As Double()
        Dim nbg As Integer = 0
        For Each g In igrain
            If g > nbg Then nbg = g
        Next
        Dim somme(nbg), nb(nbg) As Double
        For x = 0 To igrain.GetLength(0) - 1
            For y = 0 To igrain.GetLength(1) - 1
                somme(igrain(x, y)) += valeur(x, y)
                nb(igrain(x, y)) += 1
            Next
        Next
        For g = 0 To nbg
            somme(g) = If(g = 0 Or nb(g) = 0, 0, somme(g) / nb(g))
        Next
        Return somme
    End Function

    ''' <summary>
    ''' Map (pixel i = y*NbpixX + x) whose every pixel holds the mean of its grain.
    ''' </summary>
    Public Function average_per_grain_1D(ByVal map1D() As Single) As Single()
        Dim nx As Integer = igrain.GetLength(0)
        Dim moy() As Double = moyennes_par_grain(Function(x, y) map1D(y * nx + x))
        Dim res(map1D.Length - 1) As Single
        For x = 0 To nx - 1
            For y = 0 To igrain.GetLength(1) - 1
                res(y * nx + x) = CSng(moy(igrain(x, y)))
            Next
        Next
        Return res
    End Function

    Public Function average_per_grain_2D_to_1D(ByVal data(,) As Single) As Single()
        Dim nx As Integer = igrain.GetLength(0)
        Dim moy() As Double = moyennes_par_grain(Function(x, y) data(x, y))
        Dim res(nx * igrain.GetLength(1) - 1) As Single
        For x = 0 To nx - 1
            For y = 0 To igrain.GetLength(1) - 1
                res(y * nx + x) = CSng(moy(igrain(x, y)))
            Next
        Next
        Return res
    End Function

    Public Function average_per_grain_2D(ByVal data(,) As Single) As Single(,)
        Dim moy() As Double = moyennes_par_grain(Function(x, y) data(x, y))
        Dim res(data.GetLength(0) - 1, data.GetLength(1) - 1) As Single
        For x = 0 To igrain.GetLength(0) - 1
            For y = 0 To igrain.GetLength(1) - 1
                res(x, y) = CSng(moy(igrain(x, y)))
            Next
        Next
        Return res
    End Function

    ''' <summary>
    ''' Mean of the map over the pixels of grain legrain.
    ''' </summary>
    Public Function average_ONE_grain_2D_nbgrain(ByVal data(,) As Single, ByVal legrain As Integer) As Single
        Dim somme As Double = 0, nb As Integer = 0
        For x = 0 To igrain.GetLength(0) - 1
            For y = 0 To igrain.GetLength(1) - 1
                If igrain(x, y) = legrain Then
                    somme += data(x, y)
                    nb += 1
                End If
            Next
        Next
        Return If(nb = 0, 0, CSng(somme / nb))
    End Function

    ''' <summary>
    ''' Statistics of a list of values: mean, standard deviation, minimum, maximum, median, mode
    ''' (centre of the fullest of 100 classes), skewness and excess kurtosis.
    ''' </summary>
    Private Function statistiques(ByVal valeurs As List(Of Single)) As moy_ecartype
        Dim r As moy_ecartype
        If valeurs.Count = 0 Then Return r
        Dim n As Integer = valeurs.Count
        Dim moy As Double = valeurs.Average(Function(v) CDbl(v))
        Dim m2, m3, m4 As Double
        For Each v In valeurs
            Dim d As Double = v - moy
            m2 += d * d : m3 += d * d * d : m4 += d * d * d * d
        Next
        m2 /= n : m3 /= n : m4 /= n
        r.moy = CSng(moy)
        r.ecartype = CSng(Math.Sqrt(m2))
        r.lemin = valeurs.Min
        r.lemax = valeurs.Max
        If m2 > 0 Then
            r.skewness = CSng(m3 / m2 ^ 1.5)
            r.kurtosis = CSng(m4 / (m2 * m2) - 3)
        End If
        Dim tries = valeurs.OrderBy(Function(v) v).ToList
        r.mediane = If(n Mod 2 = 1, tries(n \ 2), (tries(n \ 2 - 1) + tries(n \ 2)) / 2)
        Dim largeur As Single = (r.lemax - r.lemin) / 100
        If largeur > 0 Then
            Dim classes(99) As Integer
            For Each v In valeurs
                classes(Math.Min(99, CInt(Math.Floor((v - r.lemin) / largeur)))) += 1
            Next
            Dim kmax As Integer = Array.IndexOf(classes, classes.Max)
            r.mode = r.lemin + (kmax + 0.5F) * largeur
        Else
            r.mode = r.lemin
        End If
        Return r
    End Function

    ''' <summary>
    ''' Statistics of a map over its indexed points (phase not 0).
    ''' </summary>
    Public Function average2D_nonindex(ByVal data(,) As Single, ByVal phase(,) As Single) As moy_ecartype
        Dim valeurs As New List(Of Single)
        For x = 0 To data.GetLength(0) - 1
            For y = 0 To data.GetLength(1) - 1
                If phase(x, y) <> 0 Then valeurs.Add(data(x, y))
            Next
        Next
        Return statistiques(valeurs)
    End Function

    Public Function average2D_nonindex_from_listval(ByVal listeval As List(Of Single), ByVal listephase As List(Of Integer)) As moy_ecartype
        Dim valeurs As New List(Of Single)
        For i = 0 To listeval.Count - 1
            If listephase(i) <> 0 Then valeurs.Add(listeval(i))
        Next
        Return statistiques(valeurs)
    End Function

    ''' <summary>
    ''' Shannon entropy (bits) of the distribution of the map values in 100 classes between their
    ''' minimum and maximum; with seulement_indexes only the indexed points (lo_EBSD.Phase not 0)
    ''' count.
    ''' </summary>
    Public Function entropy_from_map(ByVal lamap As MAP, ByVal seulement_indexes As Boolean) As Single
        Dim valeurs As New List(Of Single)
        Dim data(,) As Single = lamap.lesdonneesdelamap
        For x = 0 To data.GetLength(0) - 1
            For y = 0 To data.GetLength(1) - 1
                If Not seulement_indexes OrElse lo_EBSD.Phase(x, y) <> 0 Then valeurs.Add(data(x, y))
            Next
        Next
        If valeurs.Count = 0 Then Return 0
        Dim vmin As Single = valeurs.Min, largeur As Single = (valeurs.Max - vmin) / 100
        If largeur = 0 Then Return 0
        Dim classes(99) As Integer
        For Each v In valeurs
            classes(Math.Min(99, CInt(Math.Floor((v - vmin) / largeur)))) += 1
        Next
        Dim entropie As Double = 0
        For Each c In classes
            If c > 0 Then
                Dim p As Double = c / valeurs.Count
                entropie -= p * Math.Log(p, 2)
            End If
        Next
        Return CSng(entropie)
    End Function

#End Region

#Region "Images and lists"

    ''' <summary>
    ''' The image scaled to fit within largeur x hauteur, keeping its proportions.
    ''' </summary>
    Public Function Resize_une_image(ByVal limage As Image, ByVal largeur As Integer, ByVal hauteur As Integer) As Bitmap
        Dim ratio As Double = Math.Min(largeur / limage.Width, hauteur / limage.Height)
        Return Resize_une_image_sans_respecter_ratio(limage, Math.Max(1, CInt(limage.Width * ratio)), Math.Max(1, CInt(limage.Height * ratio)))
    End Function

    ''' <summary>
    ''' The image stretched to largeur x hauteur.
    ''' </summary>
    Public Function Resize_une_image_sans_respecter_ratio(ByVal limage As Image, ByVal largeur As Integer, ByVal hauteur As Integer) As Bitmap
        Dim bmp As New Bitmap(largeur, hauteur, Imaging.PixelFormat.Format32bppArgb)
        Using g As Graphics = Graphics.FromImage(bmp)
            g.InterpolationMode = Drawing2D.InterpolationMode.HighQualityBicubic
            g.DrawImage(limage, 0, 0, largeur, hauteur)
        End Using
        Return bmp
    End Function

    ''' <summary>
    ''' The image as PNG in base-64 text, and back.
    ''' </summary>
    Public Function ImageToString(ByVal limage As Image) As String
        Using ms As New System.IO.MemoryStream
            limage.Save(ms, Imaging.ImageFormat.Png)
            Return Convert.ToBase64String(ms.ToArray)
        End Using
    End Function

    Public Function StringToImage(ByVal texte As String) As Image
        Dim ms As New System.IO.MemoryStream(Convert.FromBase64String(texte))
        Return Image.FromStream(ms)
    End Function

    ''' <summary>
    ''' The items once each, in their first order (empty entries left out).
    ''' </summary>
    Public Function RemoveDuplicatedItems(ByVal items() As String) As String()
        Return items.Where(Function(s) Not String.IsNullOrEmpty(s)).Distinct.ToArray
    End Function

#End Region

#Region "Small types and conversions"

    ''' <summary>
    ''' Size of a NORDIF pattern folder grid (number of patterns along x and y).
    ''' </summary>
    Public Structure Range_x_y
        Dim x As Integer
        Dim y As Integer
    End Structure

    ''' <summary>
    ''' Normal of a detected band (Hough peak) in the detector frame.
    ''' </summary>
    Public Structure Decl_VecBande
        Dim x As Single
        Dim y As Single
        Dim z As Single
    End Structure

    ''' <summary>
    ''' Position (column, row) of a point of a map.
    ''' </summary>
    Public Structure ObjCoord
        Dim x As Integer
        Dim y As Integer
    End Structure

    ''' <summary>
    ''' One Kikuchi pattern read from an HDF5 file: bytes for 8-bit patterns, singles otherwise.
    ''' </summary>
    Public Class Image_LaGrosseDonneeDImage
        Public data_Byte(,) As Byte
        Public data_SNG(,) As Single
    End Class

    ''' <summary>
    ''' Length of the extension (with its dot) of the files opened in Jalrotec: ".dat", ".jalrotec"
    ''' and ".xrdml", as Extract_OpenDialogInfo_from_fullpath expects.
    ''' </summary>
    Public Enum type_FILE_OpenDialogInfo
        COMPO = 4
        PARAM = 9
        XRDML2 = 6
    End Enum

    ''' <summary>
    ''' Symmetry operator number k (row by row, nine values) of a list holding them one after
    ''' the other.
    ''' </summary>
    Public Function extract_from_1D_sym1D(ByVal lessym() As Single, ByVal k As Integer) As Single()
        Dim op(8) As Single
        Array.Copy(lessym, k * 9, op, 0, 9)
        Return op
    End Function

    ''' <summary>
    ''' A path as the zero-terminated ANSI string the vendor library expects.
    ''' </summary>
    Public Function str2char(ByVal letexte As String) As Byte()
        Dim octets() As Byte = System.Text.Encoding.Default.GetBytes(letexte)
        ReDim Preserve octets(octets.Length)
        Return octets
    End Function

    ''' <summary>
    ''' Ratio of the variance to the mean of the values inside each grain, as a map (pixel i =
    ''' y*NbpixX + x); pixels outside any grain, or of a grain with a zero mean, get 0.
    ''' </summary>
    Public Function varianc_over_average_per_grain_2D_to_1D(ByVal data(,) As Single) As Single()
        Dim nx As Integer = igrain.GetLength(0)
        Dim moy() As Double = moyennes_par_grain(Function(x, y) data(x, y))
        Dim moy2() As Double = moyennes_par_grain(Function(x, y) data(x, y) * data(x, y))
        Dim res(nx * igrain.GetLength(1) - 1) As Single
        For x = 0 To nx - 1
            For y = 0 To igrain.GetLength(1) - 1
                Dim g As Integer = igrain(x, y)
                If g > 0 AndAlso moy(g) <> 0 Then res(y * nx + x) = CSng((moy2(g) - moy(g) ^ 2) / moy(g))
            Next
        Next
        Return res
    End Function

    ''' <summary>
    ''' Shows a map as the background of a picture box, scaled to fit the box and keeping its
    ''' proportions (no smoothing, each map point stays a square). In AutoSize mode the box takes
    ''' the size of the scaled image; CenterImage centres it.
    ''' </summary>
    Public Sub AutosizeImage_EBSDmap_BKG(ByVal limage As Image, ByVal lePB As PictureBox, ByVal lemode As PictureBoxSizeMode)
        If limage Is Nothing Then
            lePB.BackgroundImage = Nothing
            Exit Sub
        End If
        Dim ratio As Double = Math.Min(lePB.ClientSize.Width / limage.Width, lePB.ClientSize.Height / limage.Height)
        If ratio <= 0 Then Exit Sub
        Dim bmp As New Bitmap(Math.Max(1, CInt(limage.Width * ratio)), Math.Max(1, CInt(limage.Height * ratio)), Imaging.PixelFormat.Format32bppArgb)
        Using g As Graphics = Graphics.FromImage(bmp)
            g.InterpolationMode = Drawing2D.InterpolationMode.NearestNeighbor
            g.PixelOffsetMode = Drawing2D.PixelOffsetMode.Half
            g.DrawImage(limage, 0, 0, bmp.Width, bmp.Height)
        End Using
        lePB.BackgroundImage = bmp
        lePB.BackgroundImageLayout = If(lemode = PictureBoxSizeMode.CenterImage, ImageLayout.Center, ImageLayout.None)
        If lemode = PictureBoxSizeMode.AutoSize Then lePB.Size = bmp.Size
    End Sub

#End Region

#Region "More conversions"

    ''' <summary>
    ''' Shows an image as the background of a picture box: in AutoSize mode at its own size (the
    ''' box takes it), otherwise stretched to the box keeping its proportions.
    ''' </summary>
    Public Sub Image_to_PB_background(ByVal limage As Image, ByVal lePB As PictureBox, ByVal lemode As PictureBoxSizeMode)
        lePB.BackgroundImage = limage
        If lemode = PictureBoxSizeMode.AutoSize Then
            lePB.BackgroundImageLayout = ImageLayout.None
            If limage IsNot Nothing Then lePB.Size = limage.Size
        Else
            lePB.BackgroundImageLayout = ImageLayout.Zoom
        End If
    End Sub

    ''' <summary>
    ''' Gray image (black at minimum, white at maximum) of a Taille_X x Taille_Y map stored in one
    ''' dimension, row after row ("H") or column after column ("V").
    ''' </summary>
    Public Function Image_from_TAB_1D_Double(ByVal tableau() As Double, ByVal Taille_X As Integer, ByVal Taille_Y As Integer, ByVal minimum As Single, ByVal maximum As Single, ByVal sens As String) As Bitmap
        Return Image_from_TAB_1D_single(tableau.Select(Function(v) CSng(v)).ToArray, Taille_X, Taille_Y, minimum, maximum, sens)
    End Function

    Public Function Image_from_TAB_1D_single(ByVal tableau() As Single, ByVal Taille_X As Integer, ByVal Taille_Y As Integer, ByVal minimum As Single, ByVal maximum As Single, ByVal sens As String) As Bitmap
        Dim bmp As New Bitmap(Taille_X, Taille_Y, Imaging.PixelFormat.Format32bppArgb)
        For y = 0 To Taille_Y - 1
            For x = 0 To Taille_X - 1
                Dim v As Single = If(sens = "V", tableau(x * Taille_Y + y), tableau(y * Taille_X + x))
                bmp.SetPixel(x, y, graycolorbar(minimum, maximum, v))
            Next
        Next
        Return bmp
    End Function

    ''' <summary>
    ''' The extension of a file name, without its dot ("" when there is none).
    ''' </summary>
    Public Function GetFileExtension(ByVal lefichier As String) As String
        Return System.IO.Path.GetExtension(lefichier).TrimStart("."c)
    End Function

    ''' <summary>
    ''' n well separated colours, hues spread evenly around the colour wheel.
    ''' </summary>
    Public Function GenerateColors(ByVal n As Integer) As Color()
        Dim couleurs(Math.Max(n, 0) - 1) As Color
        For i = 0 To n - 1
            Dim h As Double = 6.0 * i / n
            Dim f As Double = h - Math.Floor(h)
            Dim q As Integer = CInt(255 * (1 - f)), t As Integer = CInt(255 * f)
            Select Case CInt(Math.Floor(h))
                Case 0 : couleurs(i) = Color.FromArgb(255, 255, t, 0)
                Case 1 : couleurs(i) = Color.FromArgb(255, q, 255, 0)
                Case 2 : couleurs(i) = Color.FromArgb(255, 0, 255, t)
                Case 3 : couleurs(i) = Color.FromArgb(255, 0, q, 255)
                Case 4 : couleurs(i) = Color.FromArgb(255, t, 0, 255)
                Case Else : couleurs(i) = Color.FromArgb(255, 255, 0, q)
            End Select
        Next
        Return couleurs
    End Function

    ''' <summary>
    ''' Product of two 3x3 matrices given row by row in nine values.
    ''' </summary>
    Public Function Multiply1DTo2D(ByVal a() As Single, ByVal b() As Single) As Double(,)
        Dim c(2, 2) As Double
        For i = 0 To 2
            For j = 0 To 2
                For k = 0 To 2
                    c(i, j) += CDbl(a(i * 3 + k)) * b(k * 3 + j)
                Next
            Next
        Next
        Return c
    End Function

    Public Function EULERtransS1D_to_D2D(ByVal FI1 As Single, ByVal FI As Single, ByVal FI2 As Single) As Double(,)
        Return EULERtrans_DP(FI1, FI, FI2)
    End Function

    ''' <summary>
    ''' Euler angles {phi1, Phi, phi2} (radians, 0..2 pi) of an orientation matrix in the layout of
    ''' EULERtrans (crystal to sample), as MatToEul reads it.
    ''' </summary>
    Public Function MatToEul_2D_Double(ByVal m(,) As Double) As Single()
        Dim c As Double = Math.Max(-1, Math.Min(1, m(2, 2)))
        Dim fi As Double = Math.Acos(c)
        Dim fi1, fi2 As Double
        If Math.Abs(c) >= 0.9999999 Then
            fi2 = 0
            fi1 = Math.Atan2(-m(0, 1), m(0, 0))
        Else
            fi2 = Math.Atan2(m(2, 0), m(2, 1))
            fi1 = Math.Atan2(m(0, 2), -m(1, 2))
        End If
        If fi1 < 0 Then fi1 += 2 * Math.PI
        If fi2 < 0 Then fi2 += 2 * Math.PI
        Return {CSng(fi1), CSng(fi), CSng(fi2)}
    End Function

    ''' <summary>
    ''' Misorientation angle (radians) of two orientation matrices (nine values each) with the
    ''' first nbsym symmetry operators split element-wise over matsym0..matsym8.
    ''' </summary>
    Public Function DesoFromMatnew(ByVal mat1() As Single, ByVal mat2() As Single, ByVal matsym0() As Double, ByVal matsym1() As Double, ByVal matsym2() As Double, ByVal matsym3() As Double, ByVal matsym4() As Double, ByVal matsym5() As Double, ByVal matsym6() As Double, ByVal matsym7() As Double, ByVal matsym8() As Double, ByVal nbsym As Integer) As Single
        Dim sc1() As Double = mat1.Select(Function(v) CDbl(v)).ToArray
        Dim sc2() As Double = mat2.Select(Function(v) CDbl(v)).ToArray
        Return CSng(DesoFromMatandAXes2_3D(sc1, sc2, matsym0, matsym1, matsym2, matsym3, matsym4, matsym5, matsym6, matsym7, matsym8, nbsym).deso)
    End Function

    ''' <summary>
    ''' Mean orientation of a set of quaternions: each is put in the hemisphere of the first
    ''' (q and -q are the same rotation), the sum is normalised and turned into Euler angles.
    ''' The set is expected to hold equivalents already brought together by the crystal
    ''' symmetry (lasym).
    ''' </summary>
    Public Function moyenne_quat(ByVal les_quat() As Weldetec, ByVal lasym As String) As TripletEuler
        Dim somme As Weldetec
        If les_quat Is Nothing OrElse les_quat.Length = 0 Then Return QuatToEul(somme)
        Dim q0 As Weldetec = les_quat(0)
        For Each q In les_quat
            Dim s As Integer = If(q.q1 * q0.q1 + q.q2 * q0.q2 + q.q3 * q0.q3 + q.q4 * q0.q4 < 0, -1, 1)
            somme.q1 += s * q.q1 : somme.q2 += s * q.q2 : somme.q3 += s * q.q3 : somme.q4 += s * q.q4
        Next
        Return QuatToEul(somme)
    End Function

    ''' <summary>
    ''' The image turned a quarter turn clockwise (for vertical legends).
    ''' </summary>
    Public Function rotate_image(ByVal limage As Image) As Image
        Dim bmp As New Bitmap(limage)
        bmp.RotateFlip(RotateFlipType.Rotate90FlipNone)
        Return bmp
    End Function

    ''' <summary>
    ''' File name, with its leading path separator, with every other character outside letters, digits, '.', '-' and '_' replaced by '_'.
    ''' </summary>
    Public Function replace_checkspecialchar(ByVal lenom As String) As String
        Return New String(lenom.Select(Function(c) If(AscW(c) < 128 AndAlso (Char.IsLetterOrDigit(c) Or c = "."c Or c = "-"c Or c = "_"c Or c = "\"c Or c = "/"c), c, "_"c)).ToArray)
    End Function

    ''' <summary>
    ''' Mean, variance and standard deviation of tab(0..arraysize): the sum by arraysize + 1, the
    ''' squared deviations by arraysize, as in the forms' calcecartype.
    ''' </summary>
    Public Function calcecartype(ByVal tab() As Single, ByVal arraysize As Integer) As statis
        Dim result As statis
        Dim moy As Double = 0, var As Double = 0
        For t As Integer = 0 To arraysize
            moy += tab(t)
        Next
        moy /= (arraysize + 1)
        For t As Integer = 0 To arraysize
            var += (tab(t) - moy) ^ 2
        Next
        var /= arraysize
        result.Moyenne = CSng(moy)
        result.Variance = CSng(var)
        result.Ecartype = CSng(Math.Sqrt(var))
        Return result
    End Function

    ''' <summary>
    ''' calcecartype of row L of a table: its first n values tab(L, 0..n-1), population form.
    ''' </summary>
    Public Function calcecartype2(ByVal tab(,) As Single, ByVal n As Integer, ByVal L As Integer) As statis
        Dim result As statis
        If n <= 0 Then Return result
        Dim moy As Double = 0, var As Double = 0
        For t = 0 To n - 1
            moy += tab(L, t)
        Next
        moy /= n
        For t = 0 To n - 1
            var += (tab(L, t) - moy) ^ 2
        Next
        var /= n
        result.Moyenne = CSng(moy)
        result.Variance = CSng(var)
        result.Ecartype = CSng(Math.Sqrt(var))
        Return result
    End Function

#End Region

#Region "Arrow fields (quiver) on map layers"

    ''' <summary>
    ''' Draws one arrow per point: from lespoints(i) along lesvecteurs(i) ("cartesien": dx, dy;
    ''' otherwise length and angle in radians), both already in layer pixels (background-image
    ''' pixels times lescale), shifted by (x0, y0); lescale only sets the pen width. The head is
    ''' two strokes at 25 degrees, a quarter of the arrow long.
    ''' </summary>
    Private Sub dessine_fleches(ByVal lespoints As IList, ByVal letype As String, ByVal lesvecteurs As IList, ByVal lescouleurs As IList, ByVal g As Graphics, ByVal x0 As Single, ByVal y0 As Single, ByVal lescale As Single)
        g.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias
        For i = 0 To Math.Min(lespoints.Count, lesvecteurs.Count) - 1
            Dim dx As Single = lesvecteurs(i).X, dy As Single = lesvecteurs(i).Y
            If letype <> "cartesien" Then
                Dim longueur As Single = dx
                dx = CSng(longueur * Math.Cos(dy)) : dy = CSng(longueur * Math.Sin(dy))
            End If
            Dim xa As Single = x0 + lespoints(i).X, ya As Single = y0 + lespoints(i).Y
            Dim xb As Single = xa + dx, yb As Single = ya + dy
            Dim couleur As Color = If(lescouleurs IsNot Nothing AndAlso i < lescouleurs.Count, CType(lescouleurs(i), Color), Color.White)
            Using crayon As New Pen(couleur, Math.Max(1, lescale / 2))
                g.DrawLine(crayon, xa, ya, xb, yb)
                Dim angle As Double = Math.Atan2(yb - ya, xb - xa)
                Dim tete As Double = Math.Sqrt((xb - xa) ^ 2 + (yb - ya) ^ 2) / 4
                For Each cote In {-1, 1}
                    Dim a As Double = angle + Math.PI - cote * 25 * Math.PI / 180
                    g.DrawLine(crayon, xb, yb, CSng(xb + tete * Math.Cos(a)), CSng(yb + tete * Math.Sin(a)))
                Next
            End Using
        Next
    End Sub

    ''' <summary>
    ''' Boundary normals, in white.
    ''' </summary>
    Public Sub QUIVERnormal(ByVal lespoints As IList, ByVal letype As String, ByVal lesvecteurs As IList, ByVal g As Graphics, ByVal x0 As Single, ByVal y0 As Single, ByVal lescale As Single)
        dessine_fleches(lespoints, letype, lesvecteurs, Nothing, g, x0, y0, lescale)
    End Sub

    ''' <summary>
    ''' Misorientation axes, each arrow in its own colour.
    ''' </summary>
    Public Sub QUIVERaxis_graphics_AXIS(ByVal lespoints As IList, ByVal letype As String, ByVal lesvecteurs As IList, ByVal lescouleurs As IList, ByVal g As Graphics, ByVal x0 As Single, ByVal y0 As Single, ByVal lescale As Single)
        dessine_fleches(lespoints, letype, lesvecteurs, lescouleurs, g, x0, y0, lescale)
    End Sub

    ''' <summary>
    ''' Gradient of a map, each arrow in its own colour.
    ''' </summary>
    Public Sub QUIVERaxis_graphics_GRADIENT(ByVal lespoints As IList, ByVal letype As String, ByVal lesvecteurs As IList, ByVal lescouleurs As IList, ByVal g As Graphics, ByVal x0 As Single, ByVal y0 As Single, ByVal lescale As Single)
        dessine_fleches(lespoints, letype, lesvecteurs, lescouleurs, g, x0, y0, lescale)
    End Sub

    ''' <summary>
    ''' Weighted Burgers vectors, each arrow in its own colour.
    ''' </summary>
    Public Sub QUIVERaxis_graphics_WBV(ByVal lespoints As IList, ByVal letype As String, ByVal lesvecteurs As IList, ByVal lescouleurs As IList, ByVal g As Graphics, ByVal x0 As Single, ByVal y0 As Single, ByVal lescale As Single)
        dessine_fleches(lespoints, letype, lesvecteurs, lescouleurs, g, x0, y0, lescale)
    End Sub

#End Region

#Region "Panels and contour lines"

    ''' <summary>
    ''' Folds the panel to its reduced height, or unfolds it to hauteur (instead of its usual
    ''' height) when it is folded.
    ''' </summary>
    Public Sub repli_Petit_Panel_spec(ByVal lepanel As Panel, ByVal lataille As Taille, ByVal hauteur As Integer)
        If lepanel.Height > lataille.reduite Then
            lepanel.Height = CInt(lataille.reduite)
        Else
            lepanel.Height = hauteur
        End If
    End Sub

    ''' <summary>
    ''' Contour lines of a map (marching squares) drawn on the picture box: for each level, the
    ''' segments where the map crosses it, linearly interpolated between map points, in the
    ''' level's colour. Map point (x, y) is shown at ((x + 0.5) * mupic, (y + 0.5) * mupic).
    ''' </summary>
    Public Sub isoline(ByVal data(,) As Single, ByVal levels() As Single, ByVal couleurs() As Color, ByVal lePB As PictureBox, ByVal mupic As Single)
        Dim g As Graphics = lePB.CreateGraphics
        g.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias
        Dim nx As Integer = data.GetLength(0), ny As Integer = data.GetLength(1)
        For n = 0 To levels.Length - 1
            Dim niveau As Single = levels(n)
            Using crayon As New Pen(couleurs(n), 1.5F)
                For x = 0 To nx - 2
                    For y = 0 To ny - 2
                        ' corners in turn: (x,y) (x+1,y) (x+1,y+1) (x,y+1)
                        Dim cx() As Integer = {x, x + 1, x + 1, x}
                        Dim cy() As Integer = {y, y, y + 1, y + 1}
                        Dim coupes As New List(Of PointF)
                        For k = 0 To 3
                            Dim v1 As Single = data(cx(k), cy(k)), v2 As Single = data(cx((k + 1) Mod 4), cy((k + 1) Mod 4))
                            If (v1 < niveau) <> (v2 < niveau) Then
                                Dim t As Single = (niveau - v1) / (v2 - v1)
                                coupes.Add(New PointF((cx(k) + t * (cx((k + 1) Mod 4) - cx(k)) + 0.5F) * mupic,
                                                      (cy(k) + t * (cy((k + 1) Mod 4) - cy(k)) + 0.5F) * mupic))
                            End If
                        Next
                        For k = 0 To coupes.Count - 2 Step 2
                            g.DrawLine(crayon, coupes(k), coupes(k + 1))
                        Next
                    Next
                Next
            End Using
        Next
        g.Dispose()
    End Sub

#End Region

#Region "Boundary geometry"

    ''' <summary>
    ''' Angle (radians, 0 to pi) between two vectors; 0 when one of them is null.
    ''' </summary>
    Public Function AngleBetween(ByVal a As vecteur, ByVal b As vecteur) As Double
        Return Prod_Scalaire_angle(a, b)
    End Function

    ''' <summary>
    ''' Unit normal at each point of a boundary: the direction of least spread (principal axes of
    ''' the covariance) of the points within demi_largeur places on either side in the list,
    ''' turned to point away from the centre of all the points. Index-aligned with lespoints.
    ''' </summary>
    Public Function ComputeNormalsOriented(ByVal lespoints As List(Of Point2D), ByVal demi_largeur As Integer) As List(Of Point2D)
        Dim normales As New List(Of Point2D)
        If lespoints Is Nothing OrElse lespoints.Count = 0 Then Return normales
        Dim cx As Double = lespoints.Average(Function(p) p.X), cy As Double = lespoints.Average(Function(p) p.Y)
        For k = 0 To lespoints.Count - 1
            Dim debut As Integer = Math.Max(0, k - demi_largeur), fin As Integer = Math.Min(lespoints.Count - 1, k + demi_largeur)
            Dim mx, my, sxx, syy, sxy As Double
            mx = 0 : my = 0 : sxx = 0 : syy = 0 : sxy = 0
            For i = debut To fin
                mx += lespoints(i).X : my += lespoints(i).Y
            Next
            Dim n As Integer = fin - debut + 1
            mx /= n : my /= n
            For i = debut To fin
                Dim dx As Double = lespoints(i).X - mx, dy As Double = lespoints(i).Y - my
                sxx += dx * dx : syy += dy * dy : sxy += dx * dy
            Next
            ' direction of the line (largest spread), then the normal at right angles to it
            Dim theta As Double = 0.5 * Math.Atan2(2 * sxy, sxx - syy)
            Dim nx As Double = -Math.Sin(theta), ny As Double = Math.Cos(theta)
            If nx * (lespoints(k).X - cx) + ny * (lespoints(k).Y - cy) < 0 Then
                nx = -nx : ny = -ny
            End If
            normales.Add(New Point2D(nx, ny))
        Next
        Return normales
    End Function

#End Region

#Region "Triple points"

    ''' <summary>
    ''' Finds the triple (and quadruple) points of the grain map igrain: the corner shared by
    ''' pixels (i, j), (i+1, j), (i, j+1) and (i+1, j+1) when three (four) different grains meet
    ''' there (label 0, outside any grain, does not count). Fills itriple (number of grains there),
    ''' itripleplot (1 triple, 2 quadruple), nbtriple and, for each grain, the number and the
    ''' pixel positions (i, j) of its triple points.
    ''' </summary>
    Public Sub triple()
        Dim nx As Integer = igrain.GetLength(0), ny As Integer = igrain.GetLength(1)
        ReDim itriple(nx - 1, ny - 1)
        ReDim itripleplot(nx - 1, ny - 1)
        nbtriple = 0
        ReDim nbtriplegrain(nbgrain)
        ReDim triplelistgrain_X(nbgrain)
        ReDim triplelistgrain_Y(nbgrain)
        For g = 0 To nbgrain
            triplelistgrain_X(g) = New List(Of Integer)
            triplelistgrain_Y(g) = New List(Of Integer)
        Next
        For i = 0 To nx - 2
            For j = 0 To ny - 2
                Dim grains = New Integer() {igrain(i, j), igrain(i + 1, j), igrain(i, j + 1), igrain(i + 1, j + 1)}.Where(Function(g) g > 0).Distinct.ToList
                If grains.Count >= 3 Then
                    itriple(i, j) = grains.Count
                    itripleplot(i, j) = grains.Count - 2
                    nbtriple += 1
                    For Each g In grains
                        If g <= nbgrain Then
                            nbtriplegrain(g) += 1
                            triplelistgrain_X(g).Add(i)
                            triplelistgrain_Y(g).Add(j)
                        End If
                    Next
                End If
            Next
        Next
    End Sub

#End Region

    ''' <summary>
    ''' Bitmap of a colour array (colour(x, y)), each point drawn as an ifois x ifois square, saved
    ''' to lefichier (format from its extension) and returned.
    ''' </summary>
    Public Function faitunemapcolor(ByVal couleurs(,) As Color, ByVal ifois As Integer, ByVal lefichier As String) As Bitmap
        Dim nx As Integer = couleurs.GetLength(0), ny As Integer = couleurs.GetLength(1)
        Dim bmp As New Bitmap(nx * ifois, ny * ifois, Imaging.PixelFormat.Format32bppArgb)
        Using g As Graphics = Graphics.FromImage(bmp)
            For x = 0 To nx - 1
                For y = 0 To ny - 1
                    Using pinceau As New SolidBrush(couleurs(x, y))
                        g.FillRectangle(pinceau, x * ifois, y * ifois, ifois, ifois)
                    End Using
                Next
            Next
        End Using
        Dim format As Imaging.ImageFormat = If(lefichier.EndsWith(".png", StringComparison.OrdinalIgnoreCase), Imaging.ImageFormat.Png, Imaging.ImageFormat.Bmp)
        bmp.Save(lefichier, format)
        Return bmp
    End Function

#Region "Misorientations and symmetry"

    ''' <summary>
    ''' Misorientation (angle and axis, as DesoFromMatandAXes3D) of two 3x3 orientation matrices
    ''' with the symmetry operators of the table.
    ''' </summary>
    Public Function DesoFromMatandAXes(ByVal mat1(,) As Single, ByVal mat2(,) As Single, ByVal lessym As DataTable) As quadruplet
        Dim sc1(8), sc2(8) As Single
        For i = 0 To 2
            For j = 0 To 2
                sc1(i * 3 + j) = mat1(i, j) : sc2(i * 3 + j) = mat2(i, j)
            Next
        Next
        Return DesoFromMatandAXes3D(sc1, sc2, lessym)
    End Function

    ''' <summary>
    ''' Misorientation across an interphase boundary: the smallest rotation between the two
    ''' orientations (nine values each) over the symmetry operators of both phases (set 1 split
    ''' element-wise over h1..w1 for nbsym1 operators, set 2 likewise).
    ''' </summary>
    Public Function DesoFromMatandAXes2_OR(ByVal SC1() As Single, ByVal SC2() As Single,
                                           ByVal h1() As Double, ByVal k1() As Double, ByVal l1() As Double, ByVal h2() As Double, ByVal k2() As Double, ByVal l2() As Double, ByVal u1() As Double, ByVal v1() As Double, ByVal w1() As Double, ByVal nbsym1 As Integer,
                                           ByVal h1b() As Double, ByVal k1b() As Double, ByVal l1b() As Double, ByVal h2b() As Double, ByVal k2b() As Double, ByVal l2b() As Double, ByVal u1b() As Double, ByVal v1b() As Double, ByVal w1b() As Double, ByVal nbsym2 As Integer) As quadruplet
        Dim g1() As Double = SC1.Select(Function(v) CDbl(v)).ToArray
        Dim best As quadruplet
        best.deso = Double.MaxValue
        For s = 0 To nbsym2 - 1
            ' second orientation with operator s of its own phase: S^T g2
            Dim op() As Double = {h1b(s), k1b(s), l1b(s), h2b(s), k2b(s), l2b(s), u1b(s), v1b(s), w1b(s)}
            Dim g2(8) As Double
            For i = 0 To 2
                For j = 0 To 2
                    g2(i * 3 + j) = op(0 * 3 + i) * SC2(0 * 3 + j) + op(1 * 3 + i) * SC2(1 * 3 + j) + op(2 * 3 + i) * SC2(2 * 3 + j)
                Next
            Next
            Dim q As quadruplet = DesoFromMatandAXes2_3D(g1, g2, h1, k1, l1, h2, k2, l2, u1, v1, w1, nbsym1)
            If q.deso < best.deso Then best = q
        Next
        Return best
    End Function

    ''' <summary>
    ''' The symmetry operators of the phase followed by the same operators with the opposite sign
    ''' (the inversion applied to each), as rows of nine values.
    ''' </summary>
    Public Function matrices_de_sym_and_negative(ByVal laphase As Structure_Phase) As DataTable
        Dim table As DataTable = matrices_de_sym(laphase).Copy
        Dim n As Integer = table.Rows.Count
        For r = 0 To n - 1
            Dim ligne(8) As Object
            For c = 0 To 8
                ligne(c) = -CDbl(table.Rows(r)(c))
            Next
            table.Rows.Add(ligne)
        Next
        Return table
    End Function

    ''' <summary>
    ''' 6x6 matrix turning Voigt-notation stresses (and, as P C P^T, stiffnesses) by the rotation
    ''' a (3x3).
    ''' </summary>
    Public Function matriceP(ByVal a(,) As Single) As Single(,)
        Dim p(5, 5) As Single
        For i = 0 To 2
            p(i, 0) = a(i, 0) ^ 2 : p(i, 1) = a(i, 1) ^ 2 : p(i, 2) = a(i, 2) ^ 2
            p(i, 3) = 2 * a(i, 1) * a(i, 2) : p(i, 4) = 2 * a(i, 2) * a(i, 0) : p(i, 5) = 2 * a(i, 0) * a(i, 1)
        Next
        ' rows 4 to 6: the pairs (2,3), (3,1) and (1,2)
        Dim paires(,) As Integer = {{1, 2}, {2, 0}, {0, 1}}
        For r = 0 To 2
            Dim i As Integer = paires(r, 0), k As Integer = paires(r, 1)
            p(3 + r, 0) = a(i, 0) * a(k, 0) : p(3 + r, 1) = a(i, 1) * a(k, 1) : p(3 + r, 2) = a(i, 2) * a(k, 2)
            p(3 + r, 3) = a(i, 1) * a(k, 2) + a(i, 2) * a(k, 1)
            p(3 + r, 4) = a(i, 2) * a(k, 0) + a(i, 0) * a(k, 2)
            p(3 + r, 5) = a(i, 0) * a(k, 1) + a(i, 1) * a(k, 0)
        Next
        Return p
    End Function

    ''' <summary>
    ''' Space group number 0: none given (it is then found from the lattice).
    ''' </summary>
    Public Enum sgGrp_Elements
        aucune = 0
    End Enum

    ''' <summary>
    ''' Channel of a 2-D X-ray frame shown in colour: 1 is the intensity.
    ''' </summary>
    Public Enum Color_Channels
        color_Intensity = 1
    End Enum

#End Region

#Region "Linear algebra of the Fortran ports (indices from 1)"

    ''' <summary>
    ''' LU decomposition in place of the n x n matrix a (indices 1 to n), with partial pivoting
    ''' scaled by each row's largest element. indx records the row swaps and d is +1 or -1 after
    ''' an even or odd number of them. LUBKSB then solves a x = b.
    ''' </summary>
    Public Sub LUDCMP(ByRef a(,) As Double, ByVal n As Integer, ByRef indx() As Integer, ByRef d As Double)
        Dim echelle(n) As Double
        d = 1
        For i = 1 To n
            Dim grand As Double = 0
            For j = 1 To n
                grand = Math.Max(grand, Math.Abs(a(i, j)))
            Next
            If grand = 0 Then Throw New ArithmeticException("Singular matrix")
            echelle(i) = 1 / grand
        Next
        For k = 1 To n
            Dim pivot As Integer = k, meilleur As Double = -1
            For i = k To n
                If echelle(i) * Math.Abs(a(i, k)) > meilleur Then meilleur = echelle(i) * Math.Abs(a(i, k)) : pivot = i
            Next
            If pivot <> k Then
                For j = 1 To n
                    Dim t As Double = a(pivot, j) : a(pivot, j) = a(k, j) : a(k, j) = t
                Next
                echelle(pivot) = echelle(k)
                d = -d
            End If
            indx(k) = pivot
            If a(k, k) = 0 Then a(k, k) = 1.0E-20
            For i = k + 1 To n
                a(i, k) /= a(k, k)
                For j = k + 1 To n
                    a(i, j) -= a(i, k) * a(k, j)
                Next
            Next
        Next
    End Sub

    ''' <summary>
    ''' Solves a x = b with the LU decomposition from LUDCMP; b is replaced by x.
    ''' </summary>
    Public Sub LUBKSB(ByRef a(,) As Double, ByVal n As Integer, ByRef indx() As Integer, ByRef b() As Double)
        For i = 1 To n
            Dim t As Double = b(indx(i)) : b(indx(i)) = b(i) : b(i) = t
        Next
        For i = 2 To n
            For j = 1 To i - 1
                b(i) -= a(i, j) * b(j)
            Next
        Next
        For i = n To 1 Step -1
            For j = i + 1 To n
                b(i) -= a(i, j) * b(j)
            Next
            b(i) /= a(i, i)
        Next
    End Sub

    ''' <summary>
    ''' Eigenvalues (ascending, in wi) and eigenvectors (columns of vecteurs) of the symmetric
    ''' nd x nd matrix given column by column in ain, by Jacobi rotations; indices from 1. ain,
    ''' nm, matz and wr are left as they are; ierr is 0, or 1 when the rotations do not converge.
    ''' </summary>
    Public Sub eigrs(ByRef ain() As Double, ByVal nd As Integer, ByVal nm As Integer, ByRef wi() As Double, ByRef vecteurs(,) As Double, ByVal matz As Integer, ByRef wr() As Double, ByRef ierr As Integer)
        Dim a(nd, nd) As Double
        For j = 1 To nd
            For i = 1 To nd
                a(i, j) = ain((j - 1) * nd + i)
                vecteurs(i, j) = If(i = j, 1, 0)
            Next
        Next
        ierr = 1
        For balayage = 1 To 100
            Dim horsdiag As Double = 0
            For p = 1 To nd - 1
                For q = p + 1 To nd
                    horsdiag += a(p, q) ^ 2
                Next
            Next
            If horsdiag < 1.0E-30 Then ierr = 0 : Exit For
            For p = 1 To nd - 1
                For q = p + 1 To nd
                    If a(p, q) = 0 Then Continue For
                    Dim theta As Double = (a(q, q) - a(p, p)) / (2 * a(p, q))
                    Dim t As Double = Math.Sign(theta + 1.0E-300) / (Math.Abs(theta) + Math.Sqrt(theta * theta + 1))
                    Dim c As Double = 1 / Math.Sqrt(t * t + 1), s As Double = t * c
                    For k = 1 To nd
                        Dim akp As Double = a(k, p), akq As Double = a(k, q)
                        a(k, p) = c * akp - s * akq : a(k, q) = s * akp + c * akq
                    Next
                    For k = 1 To nd
                        Dim apk As Double = a(p, k), aqk As Double = a(q, k)
                        a(p, k) = c * apk - s * aqk : a(q, k) = s * apk + c * aqk
                    Next
                    For k = 1 To nd
                        Dim vkp As Double = vecteurs(k, p), vkq As Double = vecteurs(k, q)
                        vecteurs(k, p) = c * vkp - s * vkq : vecteurs(k, q) = s * vkp + c * vkq
                    Next
                Next
            Next
        Next
        ' ascending order
        For i = 1 To nd
            wi(i) = a(i, i)
        Next
        For i = 1 To nd - 1
            Dim kmin As Integer = i
            For k = i + 1 To nd
                If wi(k) < wi(kmin) Then kmin = k
            Next
            If kmin <> i Then
                Dim t As Double = wi(i) : wi(i) = wi(kmin) : wi(kmin) = t
                For r = 1 To nd
                    t = vecteurs(r, i) : vecteurs(r, i) = vecteurs(r, kmin) : vecteurs(r, kmin) = t
                Next
            End If
        Next
    End Sub

#End Region

#Region "Calibration files"

    ''' <summary>
    ''' Writes a projection-geometry calibration in the layout HR_EBSD___Write_CALI uses (and
    ''' HR_EBSD___Read_CALI reads): the tags "HREBSD" and "CALIBRATION_FILE", the version, the
    ''' data file's ID code, the three averages, the map size, then PCx, PCy and DD of every map
    ''' point (x fastest).
    ''' </summary>
    Public Sub write_calibration(ByVal lefichier As String, ByVal lacali As structure_calibration)
        Dim nx As Integer = lacali.Map_NbPixX, ny As Integer = lacali.Map_NbPixY
        Dim pcx(nx * ny - 1), pcy(nx * ny - 1), dd(nx * ny - 1) As Single
        For y = 0 To ny - 1
            For x = 0 To nx - 1
                pcx(y * nx + x) = lacali.PCX_pix(x, y)
                pcy(y * nx + x) = lacali.PCY_pix(x, y)
                dd(y * nx + x) = lacali.DD_pix(x, y)
            Next
        Next
        If System.IO.File.Exists(lefichier) Then System.IO.File.Delete(lefichier)
        Dim num As Integer = FreeFile()
        FileOpen(num, lefichier, OpenMode.Binary)
        Try
            FilePut(num, "HREBSD")
            FilePut(num, "CALIBRATION_FILE")
            FilePut(num, lacali.CurrentVersion)
            FilePut(num, lacali.lecodefichier)
            FilePut(num, New Single() {lacali.PCX_avrg, lacali.PCY_avrg, lacali.DD_avrg})
            FilePut(num, nx)
            FilePut(num, ny)
            FilePut(num, pcx)
            FilePut(num, pcy)
            FilePut(num, dd)
        Finally
            FileClose(num)
        End Try
    End Sub

    ''' <summary>
    ''' Reads a calibration file written by write_calibration or HR_EBSD___Write_CALI. A file
    ''' without the two tags gives a calibration with calibration_OK False.
    ''' </summary>
    Public Function read_calibration(ByVal lefichier As String) As structure_calibration
        Dim lacali As structure_calibration
        Dim num As Integer = FreeFile()
        FileOpen(num, lefichier, OpenMode.Binary, OpenAccess.Read)
        Try
            Dim tag1(5), tag2(15) As Char
            For i = 0 To 5 : FileGet(num, tag1(i)) : Next
            For i = 0 To 15 : FileGet(num, tag2(i)) : Next
            If New String(tag1) <> "HREBSD" OrElse New String(tag2) <> "CALIBRATION_FILE" Then Return lacali
            FileGet(num, lacali.CurrentVersion)
            FileGet(num, lacali.lecodefichier)
            FileGet(num, lacali.PCX_avrg)
            FileGet(num, lacali.PCY_avrg)
            FileGet(num, lacali.DD_avrg)
            FileGet(num, lacali.Map_NbPixX)
            FileGet(num, lacali.Map_NbPixY)
            Dim nx As Integer = lacali.Map_NbPixX, ny As Integer = lacali.Map_NbPixY
            Dim pcx(nx * ny - 1), pcy(nx * ny - 1), dd(nx * ny - 1) As Single
            FileGet(num, pcx)
            FileGet(num, pcy)
            FileGet(num, dd)
            ReDim lacali.PCX_pix(nx - 1, ny - 1)
            ReDim lacali.PCY_pix(nx - 1, ny - 1)
            ReDim lacali.DD_pix(nx - 1, ny - 1)
            For y = 0 To ny - 1
                For x = 0 To nx - 1
                    lacali.PCX_pix(x, y) = pcx(y * nx + x)
                    lacali.PCY_pix(x, y) = pcy(y * nx + x)
                    lacali.DD_pix(x, y) = dd(y * nx + x)
                Next
            Next
            lacali.calibration_OK = True
        Finally
            FileClose(num)
        End Try
        Return lacali
    End Function

    ''' <summary>
    ''' Gray levels (mean of R, G and B) of a pattern bitmap, row after row (x fastest).
    ''' </summary>
    Public Function get_data_from_bmp(ByVal bmp As Bitmap) As Double()
        Dim data(bmp.Width * bmp.Height - 1) As Double
        For y = 0 To bmp.Height - 1
            For x = 0 To bmp.Width - 1
                Dim c As Color = bmp.GetPixel(x, y)
                data(y * bmp.Width + x) = (CDbl(c.R) + c.G + c.B) / 3
            Next
        Next
        Return data
    End Function

#End Region

    ''' <summary>
    ''' Rotation that best turns the three plane normals (plane n given by hkl.hn, .kn, .ln read
    ''' as in Indexation_Module: h1 h2 h3 the first plane, k1 k2 k3 the second, l1 l2 l3 the
    ''' third) onto the three band normals (p, q, r), in the least-squares sense (singular value
    ''' decomposition of their correlation, Kabsch). Unlike Trouve_la_Matrice_2_sans_SVD the
    ''' result is always a rotation.
    ''' </summary>
    Public Function Trouve_la_Matrice_2_avec_SVD(ByVal hkl As nonuplet_plan, ByVal pqr As nonuplet_bande) As Single(,)
        Dim plans()() As Double = {New Double() {hkl.h1, hkl.h2, hkl.h3}, New Double() {hkl.k1, hkl.k2, hkl.k3}, New Double() {hkl.l1, hkl.l2, hkl.l3}}
        Dim bandes()() As Double = {New Double() {pqr.p1, pqr.p2, pqr.p3}, New Double() {pqr.q1, pqr.q2, pqr.q3}, New Double() {pqr.r1, pqr.r2, pqr.r3}}
        Dim h(2, 2) As Double
        For n = 0 To 2
            Dim np As Double = Math.Sqrt(plans(n).Sum(Function(v) v * v)), nb As Double = Math.Sqrt(bandes(n).Sum(Function(v) v * v))
            For i = 0 To 2
                For j = 0 To 2
                    h(i, j) += bandes(n)(i) / nb * plans(n)(j) / np
                Next
            Next
        Next
        Dim svd = MathNet.Numerics.LinearAlgebra.Double.DenseMatrix.OfArray(h).Svd(True)
        Dim u = svd.U, vt = svd.VT
        Dim d(,) As Double = {{1, 0, 0}, {0, 1, 0}, {0, 0, Math.Sign((u * vt).Determinant())}}
        Dim r = u * MathNet.Numerics.LinearAlgebra.Double.DenseMatrix.OfArray(d) * vt
        Dim res(2, 2) As Single
        For i = 0 To 2
            For j = 0 To 2
                res(i, j) = CSng(r(i, j))
            Next
        Next
        Return res
    End Function

    ''' <summary>
    ''' Map point (column, row) under the mouse at (ex, ey) in a box of largeur x hauteur pixels
    ''' showing the nx x ny map stretched over the whole box (so the steps do not change the
    ''' answer); kept within the map.
    ''' </summary>
    Public Function trouve_le_num_pixel_dans_image(ByVal largeur As Integer, ByVal hauteur As Integer, ByVal nx As Integer, ByVal ny As Integer, ByVal stepx As Single, ByVal stepy As Single, ByVal ex As Integer, ByVal ey As Integer) As Point
        Dim x As Integer = CInt(Math.Floor(ex * nx / Math.Max(largeur, 1)))
        Dim y As Integer = CInt(Math.Floor(ey * ny / Math.Max(hauteur, 1)))
        Return New Point(Math.Max(0, Math.Min(nx - 1, x)), Math.Max(0, Math.Min(ny - 1, y)))
    End Function

    ''' <summary>
    ''' Direct lattice vectors a, b, c in the orthonormal crystal frame (x along a, z along c*;
    ''' lengths as given, angles in degrees).
    ''' </summary>
    Private Function base_directe(ByVal a As Double, ByVal b As Double, ByVal c As Double, ByVal al As Double, ByVal be As Double, ByVal ga As Double) As Double()()
        Dim ca As Double = Math.Cos(al * Math.PI / 180), cb As Double = Math.Cos(be * Math.PI / 180)
        Dim cg As Double = Math.Cos(ga * Math.PI / 180), sg As Double = Math.Sin(ga * Math.PI / 180)
        Dim cy As Double = (ca - cb * cg) / sg
        Return {New Double() {a, 0, 0}, New Double() {b * cg, b * sg, 0}, New Double() {c * cb, c * cy, c * Math.Sqrt(Math.Max(0, 1 - cb * cb - cy * cy))}}
    End Function

    Private Function unitaire(ByVal v() As Double) As vecteur
        Dim n As Double = Math.Sqrt(v(0) ^ 2 + v(1) ^ 2 + v(2) ^ 2)
        Dim r As vecteur
        If n = 0 Then Return r
        r.X = CSng(v(0) / n) : r.Y = CSng(v(1) / n) : r.Z = CSng(v(2) / n)
        Return r
    End Function

    ''' <summary>
    ''' Unit normal of the plane (h k l) of a crystal, in its orthonormal frame (x along a, z
    ''' along c*): h a* + k b* + l c*.
    ''' </summary>
    Public Function calculnormal_texgen(ByVal lasym As String, ByVal a As Single, ByVal b As Single, ByVal c As Single, ByVal al As Single, ByVal be As Single, ByVal ga As Single, ByVal h As Single, ByVal k As Single, ByVal l As Single) As vecteur
        Dim d = base_directe(a, b, c, al, be, ga)
        Dim croix = Function(u() As Double, v() As Double) New Double() {u(1) * v(2) - u(2) * v(1), u(2) * v(0) - u(0) * v(2), u(0) * v(1) - u(1) * v(0)}
        Dim bc = croix(d(1), d(2)), ca = croix(d(2), d(0)), ab = croix(d(0), d(1))
        ' the common 1/V of the reciprocal vectors does not change the direction
        Return unitaire({h * bc(0) + k * ca(0) + l * ab(0), h * bc(1) + k * ca(1) + l * ab(1), h * bc(2) + k * ca(2) + l * ab(2)})
    End Function

    ''' <summary>
    ''' Unit vector of the direction [u v w] of a crystal in the same frame: u a + v b + w c.
    ''' </summary>
    Public Function Ladirection_cristal(ByVal lasym As String, ByVal a As Single, ByVal b As Single, ByVal c As Single, ByVal al As Single, ByVal be As Single, ByVal ga As Single, ByVal u As Single, ByVal v As Single, ByVal w As Single) As vecteur
        Dim d = base_directe(a, b, c, al, be, ga)
        Return unitaire({u * d(0)(0) + v * d(1)(0) + w * d(2)(0), u * d(0)(1) + v * d(1)(1) + w * d(2)(1), u * d(0)(2) + v * d(1)(2) + w * d(2)(2)})
    End Function

    ''' <summary>
    ''' Symmetric deviatoric 3x3 tensor t (indices 1 to 3) of its five components v (indices 1
    ''' to 5) in the basis the VPSC port uses: v1 = (t22 - t11)/sqrt2, v2 = t33 sqrt3/sqrt2,
    ''' v3, v4, v5 = (t23, t13, t12) sqrt2.
    ''' </summary>
    Public Sub conv(ByVal v() As Double, ByRef t(,) As Double)
        Dim r2 As Double = Math.Sqrt(2), r6 As Double = Math.Sqrt(6)
        t(1, 1) = -v(1) / r2 - v(2) / r6
        t(2, 2) = v(1) / r2 - v(2) / r6
        t(3, 3) = 2 * v(2) / r6
        t(2, 3) = v(3) / r2 : t(3, 2) = t(2, 3)
        t(1, 3) = v(4) / r2 : t(3, 1) = t(1, 3)
        t(1, 2) = v(5) / r2 : t(2, 1) = t(1, 2)
    End Sub

    ''' <summary>
    ''' Misorientation (degrees) between two orientations given by their Euler angles in degrees,
    ''' for the crystal system code_sym (1 cubic, 2 hexagonal, 3 tetragonal, 4 orthorhombic; any
    ''' other code uses no symmetry): the smallest rotation from the first orientation to the
    ''' second over the symmetry operators. num_sym returns the operator (from 1) giving it.
    ''' </summary>
    Public Sub Angle_Desorientation_2(ByVal code_sym As Integer, ByVal phi1a As Double, ByVal phia As Double, ByVal phi2a As Double,
                                      ByVal phi1b As Double, ByVal phib As Double, ByVal phi2b As Double, ByRef deso As Double, ByRef num_sym As Integer)
        Dim noms() As String = {"Triclinic", "Cubic", "Hexagonal", "Tetragonal", "Orthorhombic"}
        Dim nom As String = If(code_sym >= 1 And code_sym <= 4, noms(code_sym), noms(0))
        Dim ops As DataTable = SymMatLoad_3d(nom)
        Dim d2r As Double = Math.PI / 180
        Dim ga() As Double = EULER1D_DP(phi1a * d2r, phia * d2r, phi2a * d2r)
        Dim gb() As Double = EULER1D_DP(phi1b * d2r, phib * d2r, phi2b * d2r)
        Dim meilleur As Double = -2
        num_sym = 1
        For s = 0 To ops.Rows.Count - 1
            ' trace of (S ga) gb^T = 1 + 2 cos(angle)
            Dim trace As Double = 0
            For i = 0 To 2
                For j = 0 To 2
                    Dim sga As Double = 0
                    For k = 0 To 2
                        sga += CDbl(ops.Rows(s)(i * 3 + k)) * ga(k * 3 + j)
                    Next
                    trace += sga * gb(i * 3 + j)
                Next
            Next
            If trace > meilleur Then meilleur = trace : num_sym = s + 1
        Next
        deso = Math.Acos(Math.Max(-1, Math.Min(1, (meilleur - 1) / 2))) / d2r
    End Sub

#Region "Optical microscopy report pages"

    Private Sub rapport_ligne(ByVal doc As Microsoft.Office.Interop.Word._Document, ByVal texte As String)
        Dim para = doc.Paragraphs.Add
        para.Range.Text = texte
        para.Range.InsertParagraphAfter()
    End Sub

    ''' <summary>
    ''' Title page of the optical microscopy report: sample, author, company, microscope and date.
    ''' </summary>
    Public Sub rapport_opti_page_de_garde(ByVal doc As Microsoft.Office.Interop.Word._Document)
        rapport_ligne(doc, "Optical microscopy report")
        rapport_ligne(doc, "Sample: " & lo_OPTI.Nom_Echantillon)
        rapport_ligne(doc, "Author: " & lo_OPTI.Nom_Auteur)
        rapport_ligne(doc, "Company: " & lo_OPTI.Compagny)
        rapport_ligne(doc, "Microscope: " & lo_OPTI.Microscope.Nom)
        rapport_ligne(doc, "Date: " & Date.Now.ToString("dd.MM.yyyy"))
    End Sub

    ''' <summary>
    ''' Page of one image: the image in gray levels (minimum black, maximum white), with its
    ''' objective, pixel size, size, comment and processing history.
    ''' </summary>
    Public Sub rapport_opti_carto(ByVal doc As Microsoft.Office.Interop.Word._Document, ByVal limage As OPTI.Opti_Image)
        rapport_ligne(doc, "Image")
        rapport_ligne(doc, "Objective: " & limage.Objectif.Texte & " (x" & limage.Objectif.Grandissement.ToString & "), pixel " & limage.Objectif.Taille_Pixel_X.ToString & " x " & limage.Objectif.Taille_Pixel_Y.ToString)
        rapport_ligne(doc, "Size: " & limage.Nbpix_X.ToString & " x " & limage.Nbpix_Y.ToString & " pixels")
        If limage.Commentaire <> "" Then rapport_ligne(doc, "Comment: " & limage.Commentaire)
        If limage.Traitement <> "" Then rapport_ligne(doc, "Processing: " & limage.Traitement)
        If limage.L_Image IsNot Nothing AndAlso limage.Nbpix_X > 0 AndAlso limage.Nbpix_Y > 0 Then
            Dim bmp As New Bitmap(limage.Nbpix_X, limage.Nbpix_Y, Imaging.PixelFormat.Format32bppArgb)
            For y = 0 To limage.Nbpix_Y - 1
                For x = 0 To limage.Nbpix_X - 1
                    bmp.SetPixel(x, y, graycolorbar(limage.Min_Val, limage.Max_Val, limage.L_Image(y * limage.Nbpix_X + x)))
                Next
            Next
            Dim fichier As String = System.IO.Path.Combine(System.IO.Path.GetTempPath(), "opti_report_image.png")
            bmp.Save(fichier, Imaging.ImageFormat.Png)
            doc.Paragraphs.Add.Range.InlineShapes.AddPicture(fichier)
        End If
    End Sub

    ''' <summary>
    ''' Page of the line-intercept results of an image: for each method computed, the number of
    ''' lines, the mean intercepted fraction and the mean grain size index G.
    ''' </summary>
    Public Sub rapport_opti_intercepts(ByVal doc As Microsoft.Office.Interop.Word._Document, ByVal limage As OPTI.Opti_Image)
        rapport_ligne(doc, "Intercepts")
        Dim methodes() As String = {"Lines", "Heyn", "Hillard", "Abrams", "Heyn-Abrams", "Snyder 0°", "Snyder 45°", "Snyder 90°", "Snyder 135°"}
        Dim resultats() As OPTI.Opti_Intercepts = {limage.Intercepts, limage.Intercepts_Heyn, limage.Intercepts_Hillard, limage.Intercepts_Abrams, limage.Intercepts_Heyn_Abrams,
                                                   limage.Intercepts_Snyder_0, limage.Intercepts_Snyder_45, limage.Intercepts_Snyder_90, limage.Intercepts_Snyder_135}
        Dim aucun As Boolean = True
        For n = 0 To methodes.Length - 1
            If resultats(n).Calcul_fait Then
                aucun = False
                rapport_ligne(doc, methodes(n) & ": " & resultats(n).Nb_lignes.ToString & " lines, mean intercepted fraction " & resultats(n).A_l_moyen.ToString("0.###") & ", G = " & resultats(n).indice_G_moyen.ToString("0.##"))
            End If
        Next
        If aucun Then rapport_ligne(doc, "No intercept measurement.")
    End Sub

    ''' <summary>
    ''' Page of the planimetry result of an image: number of grains, mean grain area and G.
    ''' </summary>
    Public Sub rapport_opti_planimetrie(ByVal doc As Microsoft.Office.Interop.Word._Document, ByVal limage As OPTI.Opti_Image)
        rapport_ligne(doc, "Planimetry")
        With limage.Planimetrie
            If .Calcul_fait Then
                rapport_ligne(doc, "Grains: " & .Nb_grain.ToString & ", mean grain area " & .Surf_Moyenne_Grain.ToString("0.###") & ", G = " & .Indice_G.ToString("0.##"))
            Else
                rapport_ligne(doc, "No planimetry measurement.")
            End If
        End With
    End Sub

#End Region

End Module
