' Opens an orientation list through MAIN and the ORIENTATION_LIST Sections button, then drives the
' Euler_Sections window and its classes. Ouvre_Liste writes a three-orientation list to a
' temporary .h5atex file and loads it, and each window test clicks Sections on that list. The
' window tests hook Application.ThreadException, so failures inside event handlers are recorded
' rather than lost. Their Finally blocks close every open form and delete the file before the
' collected failures are asserted. The remaining tests call the section and conversion routines
' directly, with no window.
Imports System.Threading
Imports System.Windows.Forms

' ORIENTATION_LIST's Sections button opens Euler_Sections on an orientation list written
' by the program's own .h5atex writer; the sections are drawn, a fibre component shows, and two
' left clicks on a section give the profile in the open instantgraph window.
Public Class EulerSectionsJobTests

    ''' <summary>
    ''' Builds the file with the program's own HDF5 writers, reached by reflection: create, header,
    ''' list, then close everything before MAIN reopens it. The returned path is for the caller to
    ''' delete.
    ''' </summary>
    Private Shared Function Ouvre_Liste(groupe_spatial As Integer) As String
        Dim programme = GetType(TORVATRO.ModulepublicDeclarations).Assembly
        Dim hdf5 = programme.GetType("TORVATRO.TORVATRO_HDF5", True)
        ' mypath holds the base directory without a trailing separator. The cluster colour table
        ' gets 24 entries.
        TORVATRO.ModulepublicDeclarations.mypath = AppDomain.CurrentDomain.BaseDirectory.TrimEnd("/"c, "\"c)
        TORVATRO.ModulepublicDeclarations.labels_clusters_couleurs = Enumerable.Repeat(Drawing.Color.OrangeRed, 24).ToArray()
        Dim path = IO.Path.Combine(IO.Path.GetTempPath(), Guid.NewGuid().ToString("N") & ".h5atex")
        Dim phase As New TORVATRO.Structure_Phase With {.Nom = "Ferrite", .formule = "Fe", .temperature = "20", .Spatial_Grp = groupe_spatial,
            .latt_a = 2.866F, .Latt_b = 2.866F, .latt_c = 2.866F, .latt_al = 90, .latt_be = 90, .latt_ga = 90}
        ' The three orientations have volume fractions 0.2, 0.3 and 0.5, which sum to 1.
        Dim liste As New TORVATRO.ORLI With {.nbpoint_orli = 3, .Origine = "test", .phi1 = {0.1F, 1, 2}, .phi0 = {0.5F, 0.7F, 0.2F},
            .phi2 = {0.3F, 0.4F, 1.2F}, .volfrac = {0.2F, 0.3F, 0.5F}, .C1 = {1, 1, 1}, .C2 = {0, 0, 0}, .C3 = {0, 0, 0}, .C4 = {0, 0, 0}, .C5 = {0, 0, 0}, .laphase = phase}
        Dim fileId As Long = CLng(programme.GetType("TORVATRO.HDF5Compat", True).GetMethod("H5FCreateUTF8").Invoke(Nothing, {path, 2UL, 0L, 0L}))
        hdf5.GetMethod("write_enetete_dans_H5atex").Invoke(Nothing, {fileId})
        hdf5.GetMethod("write_torvatro_hdf5_ORLI").Invoke(Nothing, {fileId, liste, -1})
        programme.GetType("TORVATRO.h5_function_viewer", True).GetMethod("H5_CloseAllObjects").Invoke(Nothing, {fileId})
        ' The dataset name must be set before opening, because open_un_dataset_dun_fichier_h5
        ' takes only the path.
        TORVATRO.ModulepublicDeclarations.H5_data_set_to_be_open = "1_ORLI"
        Dim main As New TORVATRO.MAIN()
        main.open_un_dataset_dun_fichier_h5(path)
        ' Lets the windows opened by the load handle their pending messages before the caller
        ' looks for them.
        Application.DoEvents()
        Return path
    End Function

    ''' <summary>
    ''' Single throws InvalidOperationException when no undisposed form has that name, or when more
    ''' than one does. The failed-initialisation test uses this to prove a window is absent.
    ''' </summary>
    Private Shared Function Fenetre(nom As String) As Form
        Return Application.OpenForms.Cast(Of Form).Single(Function(f) f.Name = nom AndAlso Not f.IsDisposed)
    End Function

    <Fact>
    Public Sub SectionsAreDrawnShowAFibreAndAClickedLineGoesToTheProfileWindow()
        Dim fautes As New List(Of String)
        ' Exceptions raised inside UI event handlers go to this handler and are collected. They
        ' are asserted only after the Finally block, so the forms are closed and the file deleted
        ' even when something failed.
        Dim garde As ThreadExceptionEventHandler = Sub(s, e) fautes.Add(e.Exception.ToString)
        AddHandler Application.ThreadException, garde
        Dim path = Ouvre_Liste(229)
        Try
            CType(Fenetre("ORIENTATION_LIST").Controls.Find("btn_Sections", True).Single(), Button).PerformClick()
            Application.DoEvents()
            Dim sections = Fenetre("Euler_Sections")
            Dim premiere = CType(sections.Controls.Find("Pict_ODF_1", True).Single(), PictureBox)
            Dim avant = premiere.Image
            Assert.NotNull(avant)
            Dim outils = CType(sections.Controls.Find("ToolStrip2", True).Single(), ToolStrip)
            ' lo_Components is shared state read by the Compo button. The Finally block resets it
            ' to an empty list so later tests do not draw this fibre.
            TORVATRO.ModulepublicDeclarations.lo_Components = New List(Of TORVATRO.Texture_Component) From {
                New TORVATRO.Texture_Component With {.Nom = "fibre", .Symbole = "F", .Couleur = Drawing.Color.Blue, .Checked = True,
                    .Fibre = True, .Miller_Fibre = True, .hkl = {1, 1, 1}, .uvw = {1, -1, 0}, .pas_omega = 10}}
            outils.Items("ToolStrip_Compo").PerformClick()
            ' Trace_Figure swallows a failure and keeps the old picture: a new one means the fibre was drawn.
            Assert.NotSame(avant, premiere.Image)

            ' With instant plot on, each left click on a section is taken as a profile end. Clicks
            ' at (30, 20) and (200, 40) define a line whose profile should fill more than ten
            ' rows.
            outils.Items("ToolStrip_InstantPlot").PerformClick()
            Application.DoEvents()
            ' OnMouseDown is protected, so it is invoked by reflection to raise the picture box's
            ' MouseDown handlers as a real click would.
            Dim clic = GetType(Control).GetMethod("OnMouseDown", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
            clic.Invoke(premiere, {New MouseEventArgs(MouseButtons.Left, 1, 30, 20, 0)})
            clic.Invoke(premiere, {New MouseEventArgs(MouseButtons.Left, 1, 200, 40, 0)})
            Dim profil = CType(Fenetre("instantgraph").Controls.Find("DataGridView1", True).Single(), DataGridView)
            Assert.True(profil.RowCount > 10)
        Finally
            TORVATRO.ModulepublicDeclarations.lo_Components = New List(Of TORVATRO.Texture_Component)
            RemoveHandler Application.ThreadException, garde
            For Each f In Application.OpenForms.Cast(Of Form).ToList()
                f.Close()
            Next
            IO.File.Delete(path)
        End Try
        Assert.True(fautes.Count = 0, String.Join(vbLf, fautes))
    End Sub

    ' A failure inside InitVal_ODF disposes the window; Load must then leave instead of reaching
    ' its disposed controls. A space group past the table's end makes InitVal_ODF fail.
    <Fact>
    Public Sub FailedInitialisationClosesTheWindowWithoutDisposedObjectError()
        Dim fautes As New List(Of String)
        Dim garde As ThreadExceptionEventHandler = Sub(s, e) fautes.Add(e.Exception.ToString)
        AddHandler Application.ThreadException, garde
        Dim path = Ouvre_Liste(229)
        ' A failed initialisation may show a modal message box that would block PerformClick.
        ' Every 300 ms this timer closes any modal form so the click returns.
        Dim ferme As New Windows.Forms.Timer With {.Interval = 300}
        AddHandler ferme.Tick, Sub()
                                   For Each f In Application.OpenForms.Cast(Of Form).Where(Function(x) x.Modal).ToList()
                                       f.Close()
                                   Next
                               End Sub
        Try
            ' lo_ORLI is the list Ouvre_Liste just loaded. Its space group is raised to 300 after
            ' loading, so only the Sections window's initialisation sees it.
            TORVATRO.ModulepublicDeclarations.lo_ORLI.laphase.Spatial_Grp = 300
            ferme.Start()
            CType(Fenetre("ORIENTATION_LIST").Controls.Find("btn_Sections", True).Single(), Button).PerformClick()
            Application.DoEvents()
            ' Passes only if no undisposed Euler_Sections form is left after the failure.
            Assert.Throws(Of InvalidOperationException)(Function() Fenetre("Euler_Sections"))
        Finally
            ferme.Stop()
            RemoveHandler Application.ThreadException, garde
            For Each f In Application.OpenForms.Cast(Of Form).ToList()
                f.Close()
            Next
            IO.File.Delete(path)
        End Try
        Assert.True(fautes.Count = 0, String.Join(vbLf, fautes))
    End Sub

    ' Reference frame drawing.
    ' A sample name wider than the zoomed-out reference tile at any size is drawn at the writing
    ' size; the shrinking font must not reach size 0, whose Font fails into the plotting error box.
    <Fact>
    Public Sub LongSampleNameDrawsTheZoomedOutReferenceFrameWithoutError()
        Dim dit As New List(Of String)
        Dim path = Ouvre_Liste(229)
        Dim nom = TORVATRO.ModulepublicDeclarations.FileSansExt
        Try
            ' 16 repetitions of a 15-character text give a 240-character name. FileSansExt is
            ' restored in Finally because other tests read it.
            TORVATRO.ModulepublicDeclarations.FileSansExt = String.Concat(Enumerable.Repeat("ferrite_rolled_", 16))
            ' dit is passed to OdfClmnJobTests.Repond with an empty answer queue, and is searched
            ' for the plotting error text after the clicks.
            Using t = OdfClmnJobTests.Repond(New Queue(Of String), dit)
                CType(Fenetre("ORIENTATION_LIST").Controls.Find("btn_Sections", True).Single(), Button).PerformClick()
                Application.DoEvents()
                Dim outils = CType(Fenetre("Euler_Sections").Controls.Find("ToolStrip2", True).Single(), ToolStrip)
                ' Five zoom-outs make the reference tile small enough that the font-shrinking loop
                ' would otherwise go down to size 0.
                For k = 1 To 5
                    outils.Items("ToolStripButton_ODF_Zoom_moins").PerformClick()
                    Application.DoEvents()
                Next
            End Using
        Finally
            TORVATRO.ModulepublicDeclarations.FileSansExt = nom
            For Each f In Application.OpenForms.Cast(Of Form).ToList()
                f.Close()
            Next
            IO.File.Delete(path)
        End Try
        Assert.DoesNotContain(dit, Function(s) s.Contains("Error during plotting"))
    End Sub

    ' The gradient of a uniform section has no largest norm; its arrows came out NaN
    ' long and the drawing stopped on the integer conversion, keeping the old pictures.
    <Fact>
    Public Sub GradientOfAUniformSectionIsDrawn()
        Dim fautes As New List(Of String)
        Dim garde As ThreadExceptionEventHandler = Sub(s, e) fautes.Add(e.Exception.ToString)
        AddHandler Application.ThreadException, garde
        Dim path = Ouvre_Liste(229)
        Try
            CType(Fenetre("ORIENTATION_LIST").Controls.Find("btn_Sections", True).Single(), Button).PerformClick()
            Application.DoEvents()
            Dim sections = Fenetre("Euler_Sections")
            Dim premiere = CType(sections.Controls.Find("Pict_ODF_1", True).Single(), PictureBox)
            Dim avant = premiere.Image
            ' Every section gets the same value 1 everywhere, so the gradient is zero at each
            ' point and its largest norm is 0.
            For Each section In TORVATRO.ModulepublicDeclarations.lo_ODF_Sections.Les_Sections
                For i = 0 To section.F_de_G.GetUpperBound(0)
                    For j = 0 To section.F_de_G.GetUpperBound(1)
                        section.F_de_G(i, j) = 1
                    Next
                Next
            Next
            CType(sections.Controls.Find("CB_show_gradient", True).Single(), CheckBox).Checked = True
            CType(sections.Controls.Find("ToolStrip2", True).Single(), ToolStrip).Items("ToolStrip_Compo").PerformClick()
            ' The drawing keeps the old picture when it fails, so a new Image object shows the
            ' gradient was drawn.
            Assert.NotSame(avant, premiere.Image)
        Finally
            RemoveHandler Application.ThreadException, garde
            For Each f In Application.OpenForms.Cast(Of Form).ToList()
                f.Close()
            Next
            IO.File.Delete(path)
        End Try
        Assert.True(fautes.Count = 0, String.Join(vbLf, fautes))
    End Sub

    ' A Phi of 180° whose cosine rounds just below -1 gave NaN Euler angles.
    <Fact>
    Public Sub EulerAnglesOfAPhiOf180WithRoundingAreDefined()
        ' MatToEul_local is private, so it is reached by reflection on a fresh Une_Euler_Section.
        Dim conversion = GetType(TORVATRO.Une_Euler_Section).GetMethod("MatToEul_local", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
        ' The last diagonal term is cos(Phi) just below -1. An arc cosine of it without clamping
        ' is NaN, and Phi is expected to be π.
        Dim matrice As Single(,) = {{1, 0, 0}, {0, -1, 0}, {0, 0, -1.0000001F}}
        Dim angles = CType(conversion.Invoke(New TORVATRO.Une_Euler_Section(), {matrice}), TORVATRO.TripletEuler)
        Assert.Equal(Math.PI, angles.fi, 5)
    End Sub

    ' The mean section of the fixed-Phi2 cuts counted its Phi1 points with the Phi2 step;
    ' a finer Phi2 step ran it past the end of fgt.
    <Fact>
    Public Sub MeanSectionAtFixedPhi2CountsPhi1WithItsOwnStep()
        ' Type 2 cuts at fixed Phi2. Phi1 runs to 90 at a step of 10, giving Nb_Phi1 = 10, while
        ' Phi2 at a step of 5 gives Nb_Phi2 = 19. So a Phi1 count taken from the Phi2 step would
        ' not be 10.
        Dim coupes As New TORVATRO.Euler_Section With {.Type = 2, .Pas_Phi1 = 10, .Pas_Phi0 = 10, .Pas_Phi2 = 5,
            .Phi1_Limit = 90, .Phi0_Limit = 90, .Phi2_Limit = 90, .Nb_Phi1 = 10, .Nb_Phi0 = 10, .Nb_Phi2 = 19}
        ReDim coupes.fgt(10, 10, 19)
        ' Point (3, 4) holds k in cut k. The mean over the 19 cuts is (1 + ... + 19) / 19 = 190 /
        ' 19 = 10, the value asserted for the mean section.
        For k = 1 To 19
            coupes.fgt(3, 4, k) = k
        Next
        ' The mean section is appended after the individual cuts, which is why Last() is read.
        coupes.Prepare_Sections()
        Dim moyenne = coupes.Les_Sections.Last()
        Assert.Equal(10, moyenne.Nb_Ang1)
        Assert.Equal(10.0F, moyenne.F_de_G(3, 4))
    End Sub

    ' Moving over a section while the profile window was never opened must not create
    ' that window unseen.
    <Fact>
    Public Sub MovingOverASectionDoesNotCreateTheProfileWindow()
        Dim path = Ouvre_Liste(229)
        ' My.MyProject.Forms is reached by reflection. m_instantgraph is the backing field of the
        ' default instance; reading the field creates no form, while reading the Forms property
        ' would.
        Dim formes = GetType(TORVATRO.MAIN).Assembly.GetType("TORVATRO.My.MyProject").GetProperty("Forms", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Static).GetValue(Nothing)
        Dim graphe = formes.GetType().GetField("m_instantgraph")
        Try
            CType(Fenetre("ORIENTATION_LIST").Controls.Find("btn_Sections", True).Single(), Button).PerformClick()
            Application.DoEvents()
            ' Clearing the field puts the window in the never-opened state.
            graphe.SetValue(formes, Nothing)
            Dim bouge = GetType(Control).GetMethod("OnMouseMove", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
            ' Moves over the first and the 68th section, raising MouseMove with no button pressed.
            For Each nom In {"Pict_ODF_1", "Pict_ODF_68"}
                bouge.Invoke(Fenetre("Euler_Sections").Controls.Find(nom, True).Single(), {New MouseEventArgs(MouseButtons.None, 0, 30, 20, 0)})
            Next
            Assert.Null(graphe.GetValue(formes))
        Finally
            For Each f In Application.OpenForms.Cast(Of Form).ToList()
                f.Close()
            Next
            IO.File.Delete(path)
        End Try
    End Sub

    ' A profile whose first pixel lies within one grid step of the section origin, where the
    ' intensity is 0, is sampled (the first sample matched the zero start values and the routine
    ' left with no profile), and the chart's X axis reaches the last kept sample.
    <Fact>
    Public Sub ProfileStartingAtTheSectionOriginIsSampledToItsLastPoint()
        Dim fautes As New List(Of String)
        Dim garde As ThreadExceptionEventHandler = Sub(s, e) fautes.Add(e.Exception.ToString)
        AddHandler Application.ThreadException, garde
        Dim path = Ouvre_Liste(229)
        Try
            CType(Fenetre("ORIENTATION_LIST").Controls.Find("btn_Sections", True).Single(), Button).PerformClick()
            Application.DoEvents()
            Dim sections = Fenetre("Euler_Sections")
            Dim premiere = CType(sections.Controls.Find("Pict_ODF_1", True).Single(), PictureBox)
            CType(sections.Controls.Find("ToolStrip2", True).Single(), ToolStrip).Items("ToolStrip_InstantPlot").PerformClick()
            Application.DoEvents()
            ' Get_Status_Info needs the current cylindrical-sections setting to map pixels to
            ' angles.
            Dim cylindre = CType(sections.Controls.Find("CB_Cylindrical_Sections", True).Single(), CheckBox).Checked
            Dim section = TORVATRO.ModulepublicDeclarations.lo_ODF_Sections.Les_Sections(0)
            ' An empty section: the intensity is 0 everywhere, at the origin too.
            Array.Clear(section.F_de_G, 0, section.F_de_G.Length)
            ' Stays at (0, 0) when no pixel matches, which the assertion below rejects.
            Dim depart As Drawing.Point = Nothing
            For x = 1 To premiere.Width - 1
                For y = 1 To premiere.Height - 1
                    Dim a1, a2, intens As Single
                    section.Get_Status_Info(cylindre, x, y, a1, a2, intens)
                    ' The scan keeps the last pixel whose two angles are both within one Pas_Ang1
                    ' of the origin, bounded below by -0.9, and whose intensity rounds to 0. In
                    ' the cleared section every intensity is 0, so the origin test does the
                    ' selecting.
                    If a1 > -0.9 AndAlso a2 > -0.9 AndAlso Math.Abs(a1) < section.Pas_Ang1 AndAlso Math.Abs(a2) < section.Pas_Ang1 AndAlso Math.Round(intens, 2) = 0 Then depart = New Drawing.Point(x, y)
                Next
            Next
            Assert.NotEqual(New Drawing.Point(0, 0), depart)
            Dim clic = GetType(Control).GetMethod("OnMouseDown", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
            clic.Invoke(premiere, {New MouseEventArgs(MouseButtons.Left, 1, depart.X, depart.Y, 0)})
            ' The second click is 150 pixels to the right on the same row, giving a horizontal
            ' profile starting next to the origin.
            clic.Invoke(premiere, {New MouseEventArgs(MouseButtons.Left, 1, depart.X + 150, depart.Y, 0)})
            Dim profil = Fenetre("instantgraph")
            Dim table = CType(profil.Controls.Find("DataGridView1", True).Single(), DataGridView)
            ' A profile that stopped on its first sample leaves the table without a value in its
            ' third column.
            Assert.NotNull(table.Rows(0).Cells(2).Value)
            Dim graphe = CType(profil.Controls.Find("Chart1", True).Single(), DataVisualization.Charting.Chart)
            ' The X axis must reach the last kept sample, so its maximum equals the row count.
            Assert.Equal(table.RowCount, CInt(graphe.ChartAreas(0).AxisX.Maximum))
        Finally
            RemoveHandler Application.ThreadException, garde
            For Each f In Application.OpenForms.Cast(Of Form).ToList()
                f.Close()
            Next
            IO.File.Delete(path)
        End Try
        Assert.True(fautes.Count = 0, String.Join(vbLf, fautes))
    End Sub

    ' At a Phi of 0 the first Euler angle came back mirrored, 330 degrees for 30.
    <Fact>
    Public Sub EulerAnglesOfAPhiOfZeroKeepTheFirstAngle()
        Dim conversion = GetType(TORVATRO.Une_Euler_Section).GetMethod("MatToEul_local", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
        Dim c As Single = CSng(Math.Cos(Math.PI / 6))
        ' A rotation of 30° about z, with cosine c and sine 0.5. Phi is 0, so phi1 should come
        ' back as π/6 rather than its mirror, 330°.
        Dim matrice As Single(,) = {{c, 0.5F, 0}, {-0.5F, c, 0}, {0, 0, 1}}
        Dim angles = CType(conversion.Invoke(New TORVATRO.Une_Euler_Section(), {matrice}), TORVATRO.TripletEuler)
        Assert.Equal(Math.PI / 6, angles.fi1, 5)
    End Sub

End Class
