Imports System.Drawing
Imports System.Reflection
Imports System.Windows.Forms

' 3-D EBSD data, boundaries painted on EBSD maps,
' triple points of a grain map and window settings kept as XML. The program's modules are Friend,
' so they are reached by reflection.
Public Class Ebsd3DBoundariesAndSettingsTests

    Private Shared ReadOnly Prog As Assembly = GetType(TORVATRO.ModulepublicDeclarations).Assembly

    Private Shared Function Run(moduleName As String, method As String, ParamArray args As Object()) As Object
        Dim m = Prog.GetType("TORVATRO." & moduleName, True).GetMethods(BindingFlags.Public Or BindingFlags.NonPublic Or BindingFlags.Static).
            First(Function(mi) mi.Name = method AndAlso mi.GetParameters().Length = args.Length)
        Return m.Invoke(Nothing, args)
    End Function

    Private Shared Function Global_(name As String) As FieldInfo
        Return Prog.GetType("TORVATRO.ModulepublicDeclarations", True).GetField(name, BindingFlags.Public Or BindingFlags.NonPublic Or BindingFlags.Static)
    End Function

    ' A 3 x 2 x 2 cubic volume whose first column of voxels is turned 10 degrees about Z: the
    ' misorientations with the +X, +Y and +Z neighbours are found voxel by voxel.
    <Fact>
    Public Sub E3D_MisorientationsFoundBetweenVoxels()
        Dim e3d = Activator.CreateInstance(Prog.GetType("TORVATRO.E_3D", True))
        e3d.NbpixX = 3 : e3d.NbpixY = 2 : e3d.NbpixZ = 2 : e3d.Nbphase = 1
        Dim cubic = Run("Modulepublicfunction", "SymMatLoad_3d", "Cubic")
        Dim tables = Array.CreateInstance(cubic.GetType(), 1)
        tables.SetValue(cubic, 0)
        e3d.LesMatSyms = tables
        Dim ph(11), p1(11), zero(11) As Single
        For i = 0 To 11
            ph(i) = 1
            If i Mod 3 <> 0 Then p1(i) = CSng(10 * Math.PI / 180)
        Next
        e3d.phas = ph : e3d.phi1 = p1 : e3d.phi0 = zero : e3d.phi2 = zero
        Global_("lo_E_3D").SetValue(Nothing, e3d)

        Run("graindetect", "calculdisor")

        Assert.Equal(12, CInt(e3d.NbPix))
        Assert.Equal(10.0, e3d.ttheta3DX(0, 1, 1) * 180 / Math.PI, 3)
        Assert.Equal(0.0, CDbl(e3d.ttheta3DX(1, 1, 1)), 3)
        Assert.Equal(0.0, CDbl(e3d.ttheta3DZ(0, 0, 0)), 3)
    End Sub

    ' The IPF colour of a 3-D point: a point of phase 0 is black, one of another phase than the
    ' chosen one white.
    <Fact>
    Public Sub E3D_IpfColourOfPhaseZeroIsBlack()
        Dim e3d = Activator.CreateInstance(Prog.GetType("TORVATRO.E_3D", True))
        Dim cubic = Run("Modulepublicfunction", "SymMatLoad_3d", "Cubic")
        Dim tables = Array.CreateInstance(cubic.GetType(), 1)
        tables.SetValue(cubic, 0)
        e3d.LesMatSyms = tables
        Global_("lo_E_3D").SetValue(Nothing, e3d)

        Dim noir = CType(Run("Modulepublicfunction", "jetIPF", 0.0F, 1.0F, 0.1F, 0.2F, 0.3F, 0.0F, 0.0F, 1.0F, "Cubic"), Color)
        Dim blanc = CType(Run("Modulepublicfunction", "jetIPF", 1.0F, 2.0F, 0.1F, 0.2F, 0.3F, 0.0F, 0.0F, 1.0F, "Cubic"), Color)
        Assert.Equal(Color.Black.ToArgb(), noir.ToArgb())
        Assert.Equal(Color.White.ToArgb(), blanc.ToArgb())
    End Sub

    ' A 4 x 3 map drawn 2 pixels per point, with a 20 degree boundary between columns 1 and 2
    ' and a 2 degree one under point (3, 0).
    <Fact>
    Public Sub BoundaryMap_PaintsOnlyBoundariesInTheAngleRange()
        Dim ebsd = Activator.CreateInstance(Prog.GetType("TORVATRO.EBSD", True))
        ebsd.NbpixX = 4 : ebsd.NbpixY = 3
        Dim phase(3, 2), ttheta(11, 1) As Single
        For x = 0 To 3 : For y = 0 To 2 : phase(x, y) = 1 : Next : Next
        For y = 0 To 2 : ttheta(y * 4 + 1, 0) = CSng(20 * Math.PI / 180) : Next
        ttheta(3, 1) = CSng(2 * Math.PI / 180)
        ebsd.Phase = phase : ebsd.ttheta = ttheta
        Global_("lo_EBSD").SetValue(Nothing, ebsd)

        Dim buf(8 * 6 * 4 - 1) As Byte
        Dim args As Object() = {buf, 8, 6, 15.0F, 180.0F, 2, Color.Red, 1}
        Run("Module_TALLAZA_maps", "plotlesTALLAZA3_NEW", args)
        buf = CType(args(0), Byte())

        Dim painted = Function(x As Integer, y As Integer) buf((y * 8 + x) * 4 + 3) = 255 AndAlso buf((y * 8 + x) * 4 + 2) = 255
        Assert.True(painted(3, 0) AndAlso painted(4, 5))
        Assert.False(painted(2, 0) OrElse painted(5, 5) OrElse painted(6, 1) OrElse painted(7, 2))
    End Sub

    ' An X-plane slice of a 1 x 2 x 3 volume, one pixel per voxel, with a 30 degree boundary
    ' between Y 0 and Y 1 in the top layer (Z 2): its pixel is painted black.
    <Fact>
    Public Sub E3D_XPlaneSliceDrawsTheYBoundaryOfTheTopLayer()
        Dim e3d = Activator.CreateInstance(Prog.GetType("TORVATRO.E_3D", True))
        e3d.NbpixX = 1 : e3d.NbpixY = 2 : e3d.NbpixZ = 3
        Dim tx(0, 1, 2), ty(0, 1, 2), tz(0, 1, 2) As Single
        ty(0, 0, 2) = CSng(30 * Math.PI / 180)
        e3d.ttheta3DX = tx : e3d.ttheta3DY = ty : e3d.ttheta3DZ = tz
        Global_("lo_E_3D").SetValue(Nothing, e3d)

        Dim buf = Enumerable.Repeat(CByte(255), 2 * 3 * 4).ToArray()
        Dim args As Object() = {buf, 2, 3, 1, "Black", "X", 0}
        Run("Modulepublicfunction", "plotlesTALLAZA2D", args)
        buf = CType(args(0), Byte())

        Assert.Equal(0, CInt(buf((2 * 2 + 0) * 4)))
    End Sub

    ' Grains 1, 2 and 3 meet at the corner between the four upper-left points.
    <Fact>
    Public Sub TriplePoints_FoundWhereThreeGrainsMeet()
        Dim igrain(,) As Integer = {{1, 3, 3}, {2, 3, 3}, {2, 2, 2}}
        Global_("igrain").SetValue(Nothing, igrain)
        Global_("nbgrain").SetValue(Nothing, 3)

        Run("Common_Functions", "triple")

        Assert.Equal(1, CInt(Global_("nbtriple").GetValue(Nothing)))
        Assert.Equal(1, CType(Global_("itripleplot").GetValue(Nothing), Integer(,))(0, 0))
        Assert.Equal({0, 1, 1, 1}, CType(Global_("nbtriplegrain").GetValue(Nothing), Integer()))
    End Sub

    ' Settings written the way EBSD_Interface saves its options are read back into fresh
    ' controls of the same names.
    <Fact>
    Public Sub WindowSettings_WrittenAsXmlAndReadBack()
        Dim cb As New CheckBox With {.Name = "CB_show_legende", .Checked = True}
        Dim nud As New NumericUpDown With {.Name = "NUD_Size_Bound_Global", .DecimalPlaces = 1, .Value = 3.5D}
        Dim tb As New TextBox With {.Name = "TB_Grid_Step", .Text = "25"}
        Dim bt As New Button With {.Name = "btn_legende_color", .BackColor = Color.FromArgb(255, 10, 20, 30)}
        Dim text = CStr(Run("Module_XML_Balise", "write_xml_balise", "EBSD_Options", 0)) &
                   CStr(Run("Module_XML_Balise", "write_xml_balise_CB", cb, 1)) & CStr(Run("Module_XML_Balise", "write_xml_balise_NUD", nud, 1)) &
                   CStr(Run("Module_XML_Balise", "write_xml_balise_TB", tb, 1)) & CStr(Run("Module_XML_Balise", "write_xml_balise_btn_color", bt, 1)) &
                   CStr(Run("Module_XML_Balise", "write_xml_balise", "/EBSD_Options", 0))

        Dim cb2 As New CheckBox With {.Name = "CB_show_legende"}
        Dim nud2 As New NumericUpDown With {.Name = "NUD_Size_Bound_Global", .DecimalPlaces = 1}
        Dim tb2 As New TextBox With {.Name = "TB_Grid_Step"}
        Dim bt2 As New Button With {.Name = "btn_legende_color"}
        Run("Module_XML_Balise", "read_xml_balise_CB", cb2, text)
        Run("Module_XML_Balise", "read_xml_balise_NUD", nud2, text)
        Run("Module_XML_Balise", "read_xml_balise_TB", tb2, text)
        Run("Module_XML_Balise", "read_xml_balise_btn_color", bt2, text)

        Assert.True(cb2.Checked)
        Assert.Equal(3.5D, nud2.Value)
        Assert.Equal("25", tb2.Text)
        Assert.Equal(bt.BackColor.ToArgb(), bt2.BackColor.ToArgb())
        Assert.StartsWith("<EBSD_Options>" & vbCrLf & vbTab & "<CB_show_legende>True</CB_show_legende>", text)
    End Sub

    ' In a phase file the atoms are tagged <atom id="n">; a missing tag reads as "".
    <Fact>
    Public Sub PhaseFileTags_NthOccurrenceWithAttributesAndMissingTag()
        Dim xml = "<material>" & vbCrLf & vbTab & "<a>3.6</a>" & vbCrLf & "<atom id=""1""><atome_name>Fe</atome_name></atom>" & vbCrLf &
                  "<atom id=""2""><atome_name>C</atome_name></atom></material>"
        Assert.Equal("3.6", Run("Module_XML_Balise", "read_xml_balise", "a", 0, xml))
        Assert.Equal("C", Run("Module_XML_Balise", "read_xml_balise", "atome_name", 0, Run("Module_XML_Balise", "read_xml_balise", "atom", 2, xml)))
        Assert.Equal("", Run("Module_XML_Balise", "read_xml_balise", "b", 0, xml))
    End Sub

End Class
