Imports System.Drawing
Imports System.Reflection

' The orientation maths the EBSD jobs rest on (Public_Functions): Bunge Euler angles to a matrix and
' back, the cubic disorientation of the Sigma 3 twin, the IPF colours of the cubic standard
' triangle and the ends of a colour bar. The module is Friend, so it is reached by reflection.
Public Class PublicFunctionsTests

    Private Shared ReadOnly Prog As Assembly = GetType(TORVATRO.ModulepublicDeclarations).Assembly
    Private Const Deg As Double = Math.PI / 180

    Private Shared Function Run(method As String, ParamArray args As Object()) As Object
        Dim m = Prog.GetType("TORVATRO.Public_Functions", True).GetMethods(BindingFlags.Public Or BindingFlags.Static).
            First(Function(mi) mi.Name = method AndAlso mi.GetParameters().Length = args.Length)
        Return m.Invoke(Nothing, args)
    End Function

    ' The cubic operators split over nine arrays, as desoaxecarte hands them to DesoFromMatandAXes2.
    Private Shared Function CubicColumns(ByRef nb As Integer) As Double()()
        Dim table = Run("SymMatLoad", "Cubic")
        nb = table.Rows.Count
        Dim cols(8)() As Double
        For k = 0 To 8
            ReDim cols(k)(nb - 1)
            For s = 0 To nb - 1
                cols(k)(s) = CDbl(table.Rows(s)(k))
            Next
        Next
        Return cols
    End Function

    <Fact>
    Public Sub EulerAngles_ToMatrixAndBack()
        Dim g As Single(,) = Run("EULER", CSng(30 * Deg), CSng(40 * Deg), CSng(50 * Deg))
        ' Bunge ZXZ: g(2, 2) = cos(Phi), g(2, 0) = sin(phi1) sin(Phi), g(0, 2) = sin(phi2) sin(Phi)
        Assert.Equal(Math.Cos(40 * Deg), g(2, 2), 5)
        Assert.Equal(Math.Sin(30 * Deg) * Math.Sin(40 * Deg), g(2, 0), 5)
        Assert.Equal(Math.Sin(50 * Deg) * Math.Sin(40 * Deg), g(0, 2), 5)
        Dim back = Run("MatToEul", Run("EULERtrans", CSng(30 * Deg), CSng(40 * Deg), CSng(50 * Deg)))
        Assert.Equal(30.0, back.fi1 / Deg, 3)
        Assert.Equal(40.0, back.fi / Deg, 3)
        Assert.Equal(50.0, back.fi2 / Deg, 3)
    End Sub

    <Fact>
    Public Sub Sigma3Twin_Is60DegreesAbout111()
        Dim nb As Integer
        Dim c = CubicColumns(nb)
        Dim twin As Single(,) = Run("ROTW", 1.0F, 1.0F, 1.0F, CSng(60 * Deg))
        Dim ident As Single() = Run("EULER1D", 0.0F, 0.0F, 0.0F)
        Dim q = Run("DesoFromMatandAXes2", ident, Run("mat2D_to_mat1D", twin), c(0), c(1), c(2), c(3), c(4), c(5), c(6), c(7), c(8), nb, False)
        Assert.Equal(60.0, q.deso / Deg, 2)
        Assert.Equal(CDbl(q.x), CDbl(q.y), 4)
        Assert.Equal(CDbl(q.x), CDbl(q.z), 4)
    End Sub

    ' A 90 degree turn about [001] maps the cube on itself: no disorientation is left once the
    ' symmetric equivalents are searched.
    <Fact>
    Public Sub CubicSymmetry_Removes90DegreesAbout001()
        Dim table = Run("SymMatLoad", "Cubic")
        Dim a As Single = Run("DesoFromMat", Run("EULER", 0.0F, 0.0F, 0.0F), Run("EULER", CSng(90 * Deg), 0.0F, 0.0F), table)
        Assert.Equal(0.0, a, 3)
    End Sub

    <Fact>
    Public Sub CubicIPF_CornersAreRedGreenBlue()
        Dim nb As Integer
        Dim c = CubicColumns(nb)
        Dim r2 As Single = CSng(1 / Math.Sqrt(2)), r3 As Single = CSng(1 / Math.Sqrt(3))
        Dim phase = Activator.CreateInstance(Prog.GetType("TORVATRO.Structure_Phase", True))
        phase.SystemCrist = "Cubic"
        Dim col = Function(x As Single, y As Single, z As Single) CType(Run("projection_IPF_couleur_NEW", x, y, z, phase, c(0), c(1), c(2), c(3), c(4), c(5), c(6), c(7), c(8), nb).lacouleur, Color)
        Assert.Equal(Color.FromArgb(255, 255, 0, 0), col(0, 0, 1))
        Assert.Equal(Color.FromArgb(255, 0, 255, 0), col(0, r2, r2))
        Assert.Equal(Color.FromArgb(255, 0, 0, 255), col(-r3, r3, -r3))
    End Sub

    <Fact>
    Public Sub ColourBar_EndsAndReverse()
        Dim bar = Run("Get_Colorbars_Structure", 300, 100, "BLACKANDWHITE", False, Color.Red, Color.Blue, Color.Black, "linear")
        Dim at = Function(b As Object, v As Single) CType(Run("Map_colorbar", 0.0F, 10.0F, v, b.couleurs, b.intervals, "linear"), Color).ToArgb
        Assert.Equal(Color.Black.ToArgb, at(bar, 0))
        Assert.Equal(Color.White.ToArgb, at(bar, 10))
        Assert.Equal(Color.White.ToArgb, at(bar, 25))
        Dim rev = Run("Get_Colorbars_Structure", 300, 100, "BLACKANDWHITE", True, Color.Red, Color.Blue, Color.Black, "linear")
        Assert.Equal(Color.White.ToArgb, at(rev, 0))
    End Sub

    ' MOD_Statistic's maximum of a 2D integer array returns the largest element exactly, also above
    ' 2^24 and at Integer.MaxValue.
    <Fact>
    Public Sub MaximumOfA2DIntegerArrayIsExact()
        Dim maxi = Prog.GetType("TORVATRO.MOD_Statistic", True).GetMethod("Max_from_Int2D")
        Assert.Equal(16777217, CInt(maxi.Invoke(Nothing, {New Integer(,) {{1, 16777217}, {3, 4}}})))
        Assert.Equal(Integer.MaxValue, CInt(maxi.Invoke(Nothing, {New Integer(,) {{Integer.MaxValue, 0}}})))
    End Sub

    ' Total-variation denoising (Public_Denoising) as the EBSD map's TVD filter runs it on Phi1, Phi0
    ' and Phi2, with the window's lambda, tau and iteration count: a lone high pixel on a flat map is
    ' pulled down toward its neighbours, not raised.
    <Fact>
    Public Sub TotalVariationDenoise_LowersALonePeak()
        Dim f(4, 4) As Single
        For i = 0 To 4
            For j = 0 To 4
                f(i, j) = 1
            Next
        Next
        f(2, 2) = 2
        Dim tvd = Prog.GetType("TORVATRO.Public_Denoising", True).GetMethod("TotalVariationDenoise2D_Array")
        Dim u As Single(,) = tvd.Invoke(Nothing, {f, 0.1F, 0.125F, 100})
        Assert.InRange(u(2, 2), 1.0F, 1.95F)
    End Sub

End Class
