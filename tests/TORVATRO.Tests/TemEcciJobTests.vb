Imports System.Reflection
Imports System.Windows.Forms
Imports System.Windows.Forms.DataVisualization.Charting

' MAIN ▸ Tools: the ECCI conditions and the TEM aligner with their default phases
' (Fe alpha at 25 kV, CoCrV on the nominal 200 kV microscope), the conditions read under the mouse.
Public Class TemEcciJobTests

    Public Sub New()
        TORVATRO.ModulepublicDeclarations.mypath = AppDomain.CurrentDomain.BaseDirectory.TrimEnd("/"c, "\"c)
        TORVATRO.ModulepublicDeclarations.labels_clusters_couleurs = Enumerable.Repeat(Drawing.Color.OrangeRed, 24).ToArray()
    End Sub

    Private Shared Function Ctrl(Of T As Control)(f As Control, nom As String) As T
        Return CType(f.Controls.Find(nom, True)(0), T)
    End Function

    Private Shared Sub Souris(c As Control, x As Single, y As Single)
        GetType(Control).GetMethod("OnMouseMove", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(c, {New MouseEventArgs(MouseButtons.None, 0, CInt(x), CInt(y), 0)})
    End Sub

    ' Only {1 1 0} is kept (Bragg angle 1.09° at 25 kV); each tilt curve is offset by its own plane's
    ' Bragg angle, so a redraw gives the same curve.
    <Fact>
    Public Sub EcciConditionsOfFe110UnderTheMouse()
        Dim fenetre As New TORVATRO.ECCI_Diffraction_Condition
        fenetre.Show()
        Application.DoEvents()
        Dim arbre = Ctrl(Of TreeView)(fenetre, "TreeView_reflectors")
        For Each n As TreeNode In arbre.Nodes
            n.Checked = (n.Index = 0)
        Next
        Dim graphe = Ctrl(Of Chart)(fenetre, "Chart1")
        Dim avant = graphe.Series(0).Points(100).YValues(0)
        Ctrl(Of Button)(fenetre, "Calculer").PerformClick()
        Dim p = graphe.Series(0).Points(100)
        Assert.Equal(avant, p.YValues(0))
        graphe.Refresh()
        Souris(graphe, graphe.ChartAreas(0).AxisX.ValueToPixelPosition(p.XValue), graphe.ChartAreas(0).AxisY.ValueToPixelPosition(p.YValues(0)))
        Assert.Equal({0, 1, 1}, Ctrl(Of Label)(fenetre, "lbl_g").Text.Trim("("c, ")"c).Split(" "c).Select(Function(v) Math.Abs(CInt(v))).OrderBy(Function(v) v).ToArray)
        Assert.Equal("1.09°", Ctrl(Of Label)(fenetre, "lbl_braggg").Text)
        fenetre.Close()
    End Sub

    ' With the first reflector unticked, the second one gets its own family's d_hkl and structure
    ' factor; a plane added to the list keeps the d_hkl worked out for it, with no family of its own.
    <Fact>
    Public Sub EcciTickedAndAddedPlanesGetTheirOwnDSpacing()
        Dim fenetre As New TORVATRO.ECCI_Diffraction_Condition
        fenetre.Show()
        Application.DoEvents()
        Dim prive = BindingFlags.NonPublic Or BindingFlags.Instance
        For Each n As TreeNode In Ctrl(Of TreeView)(fenetre, "TreeView_reflectors").Nodes
            n.Checked = (n.Index = 1)
        Next
        Ctrl(Of NumericUpDown)(fenetre, "NUD_H").Value = 1
        Ctrl(Of NumericUpDown)(fenetre, "NUD_K").Value = 1
        Ctrl(Of NumericUpDown)(fenetre, "NUD_L").Value = 2
        GetType(TORVATRO.ECCI_Diffraction_Condition).GetMethod("btn_add_to_list_Click", prive).Invoke(fenetre, {fenetre, EventArgs.Empty})
        GetType(TORVATRO.ECCI_Diffraction_Condition).GetMethod("read_donnees", prive).Invoke(fenetre, Nothing)
        Dim d = CType(GetType(TORVATRO.ECCI_Diffraction_Condition).GetField("plan_dhkl", prive).GetValue(fenetre), Single())
        Dim f = CType(GetType(TORVATRO.ECCI_Diffraction_Condition).GetField("plan_Fact_Struct", prive).GetValue(fenetre), Single())
        Dim famille = TORVATRO.Declaration_indexation.les_phases(0).famille(1)
        Assert.Equal(famille.d_hkl, d(0))
        Assert.Equal(famille.Struct_Fact, f(0))
        Assert.Equal(CDbl(Ctrl(Of NumericUpDown)(fenetre, "NUD_aa").Value) / Math.Sqrt(6), d(1), 5)
        Assert.Equal(0.0F, f(1))
        fenetre.Close()
    End Sub

    ' (3 3 1) of CoCrV (a = 0.359 nm): d = a / √19, Bragg angle 0.87° at 200 kV, 18.43° of one tilt.
    <Fact>
    Public Sub TemTwoBeamConditionsOfCoCrV331UnderTheMouse()
        Dim fenetre As New TORVATRO.TEM_Condition_2_Ondes
        fenetre.Show()
        Application.DoEvents()
        Dim plans = CType(GetType(TORVATRO.TEM_Condition_2_Ondes).GetField("les_plans", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(fenetre), List(Of TORVATRO.TEM_Condition_2_Ondes.un_plan))
        Dim plan = plans.First(Function(q) q.h_int = 3 And q.k_int = 3 And q.l_int = 1)
        Souris(Ctrl(Of PictureBox)(fenetre, "PB_FDP"), plan.PF_pt1.X, plan.PF_pt1.Y)
        Assert.Equal("(3 3 1)", Ctrl(Of Label)(fenetre, "lbl_g").Text)
        Assert.Equal("0.87°", Ctrl(Of Label)(fenetre, "lbl_braggg").Text)
        Assert.Equal("18.43°", Ctrl(Of Label)(fenetre, "lbl_ALPHA_ONLY").Text)
        fenetre.Close()
    End Sub

    ' ---- ECCI_Diffraction_Condition.PhaseUpdateAndSymmetry.vb and ECCI_Diffraction_Condition.KikuchiPatternSimulation.vb ----
    ' Ferrite stretched to a tetragonal cell (c = 0.35 nm, I4/mmm, 139), as a user phase would be.
    Private Shared Function FenetreTetragonale() As TORVATRO.ECCI_Diffraction_Condition
        Dim fenetre As New TORVATRO.ECCI_Diffraction_Condition
        fenetre.Show()
        Application.DoEvents()
        TORVATRO.ModulepublicDeclarations.la_phase_courante.latt_c = 0.35F
        TORVATRO.ModulepublicDeclarations.la_phase_courante.Spatial_Grp = 139
        GetType(TORVATRO.ECCI_Diffraction_Condition).GetMethod("actualise_la_phase", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(fenetre, Nothing)
        Return fenetre
    End Function

    ' In a tetragonal cell {110} and {101}, {200} and {002} are distinct families: both stay ticked.
    ' Only a parallel family of the same scaled length, as {202} to {101}, is unticked.
    <Fact>
    Public Sub EcciTetragonalFamiliesOfOtherDirectionsStayTicked()
        Dim fenetre = FenetreTetragonale()
        Dim noeuds = Ctrl(Of TreeView)(fenetre, "TreeView_reflectors").Nodes.Cast(Of TreeNode)()
        Dim coche = Function(hkl As String) noeuds.First(Function(n) n.Text.StartsWith("( " & hkl & " )")).Checked
        Assert.True(coche("1 0 1"))
        Assert.True(coche("1 1 0"))
        Assert.True(coche("0 0 2"))
        Assert.True(coche("2 0 0"))
        Assert.False(coche("2 0 2"))
        fenetre.Close()
    End Sub

    ' The Pattern button of a tetragonal phase draws the bands of the ticked planes' symmetry images.
    <Fact>
    Public Sub EcciPatternOfATetragonalPhaseIsDrawn()
        Dim fenetre = FenetreTetragonale()
        fenetre.Tra_kikuchi()
        Assert.NotNull(Ctrl(Of PictureBox)(fenetre, "PB_pattern_sim").BackgroundImage)
        fenetre.Close()
    End Sub

    ' With no reflector ticked the Pattern button draws the centre cross alone.
    <Fact>
    Public Sub EcciPatternWithNoReflectorTickedIsDrawn()
        Dim fenetre As New TORVATRO.ECCI_Diffraction_Condition
        fenetre.Show()
        Application.DoEvents()
        For Each n As TreeNode In Ctrl(Of TreeView)(fenetre, "TreeView_reflectors").Nodes
            n.Checked = False
        Next
        fenetre.Tra_kikuchi()
        Assert.NotNull(Ctrl(Of PictureBox)(fenetre, "PB_pattern_sim").BackgroundImage)
        fenetre.Close()
    End Sub

    ' ---- TEM_Condition_2_Ondes.SpotBandClassesDrawing.vb ----
    ' Two white spots on a black pattern: Otsu's level 0 is the top of the black class, so only the
    ' two spots are objects (not the whole image as one blob).
    <Fact>
    Public Sub TemSpotsOnABlackPatternAreFoundApart()
        Using fenetre As New TORVATRO.TEM_Condition_2_Ondes, image As New Drawing.Bitmap(64, 64)
            Using g = Drawing.Graphics.FromImage(image)
                g.Clear(Drawing.Color.Black)
                g.FillRectangle(Drawing.Brushes.White, 10, 10, 5, 5)
                g.FillRectangle(Drawing.Brushes.White, 40, 30, 5, 5)
            End Using
            Dim taches = fenetre.DetectSpots(image)
            Assert.Equal(2, taches.Count)
            Assert.Equal(12.0, taches(0).Center.X, 3)
        End Using
    End Sub

    ' ---- TEM_Condition_2_Ondes.UniqueDirections.vb ----
    ' The zone axes equivalent to [1 2 3] in point group 222 are its images by the three two-fold axes.
    <Fact>
    Public Sub TemZoneAxesOfA222PhaseAreItsTwoFoldImages()
        Using fenetre As New TORVATRO.TEM_Condition_2_Ondes
            Dim axes = fenetre.GetUniqueDirections(1, 2, 3, "222").Select(Function(v) v.X & " " & v.Y & " " & v.Z)
            Assert.Equal({"1 2 3", "-1 -2 3", "-1 2 -3", "1 -2 -3"}, axes)
        End Using
    End Sub

    ' ---- TEM_Condition_2_Ondes.StereoProjectionTiltAngles.vb ----
    ' Zone-axis mode with every reflector unticked: the plane list is empty, yet each direction of
    ' the [1 1 1] family is still marked on the pole figure.
    <Fact>
    Public Sub TemZoneAxesAreMarkedWithNoReflectorTicked()
        Dim fenetre As New TORVATRO.TEM_Condition_2_Ondes
        fenetre.Show()
        Application.DoEvents()
        For Each item As ListViewItem In Ctrl(Of ListView)(fenetre, "ListView_reflectors").Items
            item.Checked = False
        Next
        Ctrl(Of RadioButton)(fenetre, "RB_ZONES_AXIS").Checked = True
        Dim prive = BindingFlags.NonPublic Or BindingFlags.Instance
        Dim points = CType(GetType(TORVATRO.TEM_Condition_2_Ondes).GetField("la_dir_ZA_PF", prive).GetValue(fenetre), List(Of Drawing.PointF))
        Dim directions = CType(GetType(TORVATRO.TEM_Condition_2_Ondes).GetField("la_dir_ZA_integer", prive).GetValue(fenetre), List(Of TORVATRO.vecteur))
        Assert.NotEmpty(directions)
        Assert.Equal(directions.Count, points.Count)
        fenetre.Close()
    End Sub

    ' ---- TEM_Condition_2_Ondes.PoleFigureMouseMove.vb and TEM_Condition_2_Ondes.BraggAngle.vb ----
    ' Under the default double tilt (3 3 1) is reached by one tilt alone: the rotation and tilt it
    ' cannot use stay "-". They were shown as 0°, a stage position the user could not set.
    <Fact>
    Public Sub TemTwoBeamUnusedAnglesOfCoCrV331StayDashes()
        Dim fenetre As New TORVATRO.TEM_Condition_2_Ondes
        fenetre.Show()
        Application.DoEvents()
        Dim plans = CType(GetType(TORVATRO.TEM_Condition_2_Ondes).GetField("les_plans", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(fenetre), List(Of TORVATRO.TEM_Condition_2_Ondes.un_plan))
        Dim plan = plans.First(Function(q) q.h_int = 3 And q.k_int = 3 And q.l_int = 1)
        Souris(Ctrl(Of PictureBox)(fenetre, "PB_FDP"), plan.PF_pt1.X, plan.PF_pt1.Y)
        Assert.Equal("18.43°", Ctrl(Of Label)(fenetre, "lbl_ALPHA_ONLY").Text)
        Assert.Equal("-", Ctrl(Of Label)(fenetre, "lbl_ROT").Text)
        Assert.Equal("-", Ctrl(Of Label)(fenetre, "lbl_TILT").Text)
        fenetre.Close()
    End Sub

    ' A rotation-tilt holder: the tilt that brings each plane in Bragg condition is swept over the
    ' rotation, and every step gives a number (the dot product of the scaled normal gave NaN).
    <Fact>
    Public Sub TemRotationTiltSweepGivesNoNaN()
        Dim fenetre As New TORVATRO.TEM_Condition_2_Ondes
        fenetre.Show()
        Application.DoEvents()
        Ctrl(Of RadioButton)(fenetre, "RB_Condition_ROTATION_TILT").Checked = True
        Dim tilt = CType(GetType(TORVATRO.TEM_Condition_2_Ondes).GetField("tilt", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(fenetre), Single())
        Assert.DoesNotContain(tilt, Function(v) Single.IsNaN(v))
        fenetre.Close()
    End Sub

    ' Monoclinic (1 0 0) with a = 0.5 nm and beta = 120°: d = a sin(beta) = 0.433 nm, so at 200 kV
    ' the Bragg angle is 0.1659°, not the 0.1437° of d = a.
    <Fact>
    Public Sub TemBraggAngleOfAMonoclinicPlaneUsesSinBeta()
        Dim fenetre As New TORVATRO.TEM_Condition_2_Ondes
        Assert.Equal(0.1659, fenetre.BraggAngle(1, 0, 0, 0.5, 0.6, 0.7, 90, 120, 90, 0.002508, "Monoclinic"), 4)
        fenetre.Dispose()
    End Sub

    ' ---- ECCI_Diffraction_Condition.PhaseUpdateAndSymmetry.vb (as TEM_Condition_2_Ondes.SymmetryEulerMath.vb) ----
    ' A cell with a, b, c all different, alpha = gamma = 90 and beta = 120 is monoclinic.
    <Fact>
    Public Sub EcciCellWithBeta120IsMonoclinic()
        Dim fenetre As New TORVATRO.ECCI_Diffraction_Condition
        fenetre.Show()
        Application.DoEvents()
        Ctrl(Of NumericUpDown)(fenetre, "NUD_aa").Value = 0.5D
        Ctrl(Of NumericUpDown)(fenetre, "NUD_bb").Value = 0.6D
        Ctrl(Of NumericUpDown)(fenetre, "NUD_cc").Value = 0.7D
        Ctrl(Of NumericUpDown)(fenetre, "NUD_al").Value = 90
        Ctrl(Of NumericUpDown)(fenetre, "NUD_be").Value = 120
        Ctrl(Of NumericUpDown)(fenetre, "NUD_ga").Value = 90
        Ctrl(Of Button)(fenetre, "Calculer").PerformClick()
        Assert.Equal("MONOCLINIC", Ctrl(Of Label)(fenetre, "lbl_sym").Text)
        fenetre.Close()
    End Sub

End Class
