Imports System.IO
Imports System.Reflection
Imports System.Windows.Forms

' A KU Velvitec .pvh file of C(l,m,n) coefficients imported from MAIN's
' "Orientation Density Function" button into an .h5atex file and opened in ODF_CLMN, which exports,
' rotates and plots it. The program's dialogs are modal: a timer answers them (the next file name
' for a file dialog, Yes to "do you want to open it", No otherwise) and keeps their text.
<Collection("Fenetres modales")>
Public Class OdfClmnJobTests

    Private Const Tous As BindingFlags = BindingFlags.Instance Or BindingFlags.Public Or BindingFlags.NonPublic

    ' Cubic, real parts only, sample index n in steps of 2, even l up to 8: 3 + 4 + 5 values after c0.
    Private Shared ReadOnly Valeurs As String() = {"1.2", "0.4", "-0.2", "-0.8", "0.3", "0.1", "-0.1", "0.9", "-0.2", "0.15", "0.05", "-0.05"}
    Private Shared ReadOnly Coefficients As String = "cube texture sample" & vbLf & "    8    1    4    2   12    0" & vbLf & " 1.0" & vbLf & String.Join(vbLf, Valeurs) & vbLf

    Friend Shared Iterator Function Descendants(c As Control) As IEnumerable(Of Control)
        For Each k As Control In c.Controls
            Yield k
            For Each d In Descendants(k)
                Yield d
            Next
        Next
    End Function

    Friend Shared Function Repond(fichiers As Queue(Of String), dit As List(Of String)) As Timer
        Dim vus As New HashSet(Of Form)
        Dim t As New Timer With {.Interval = 400}
        AddHandler t.Tick,
            Sub()
                For Each f In Application.OpenForms.Cast(Of Form)().Where(Function(x) x.Modal).ToArray()
                    If vus.Add(f) Then Continue For
                    Dim cs = Descendants(f).ToList()
                    Dim nom = cs.OfType(Of ComboBox)().FirstOrDefault(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown)
                    Dim ok = cs.OfType(Of Button)().FirstOrDefault(Function(b) {"Open", "Save"}.Contains(b.Text.Replace("&", "")))
                    If nom IsNot Nothing AndAlso ok IsNot Nothing AndAlso fichiers.Count > 0 Then
                        nom.Text = fichiers.Dequeue()
                        ok.PerformClick()
                    Else
                        Dim textes = cs.Select(Function(c) c.Text).Concat(f.GetType().GetFields(Tous).Where(Function(x) x.FieldType Is GetType(String)).Select(Function(x) CStr(x.GetValue(f)))).Where(Function(s) Not String.IsNullOrEmpty(s)).ToList()
                        dit.AddRange(textes)
                        f.DialogResult = If(textes.Any(Function(s) s.Contains("do you want to open it")), DialogResult.Yes, DialogResult.No)
                        f.Close()
                    End If
                Next
            End Sub
        t.Start()
        Return t
    End Function

    ' Runs a job in a fresh folder holding cube.pvh, as the current directory (the exports write
    ' there), with MAIN's start-up globals set, and fails on any fault the windows raise.
    Private Shared Sub Dans_Un_Dossier(job As Action(Of String))
        TORVATRO.ModulepublicDeclarations.mypath = AppDomain.CurrentDomain.BaseDirectory.TrimEnd("/"c, "\"c)
        TORVATRO.ModulepublicDeclarations.labels_clusters_couleurs = Enumerable.Repeat(Drawing.Color.OrangeRed, 24).ToArray()
        Dim dossier = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(dossier)
        File.WriteAllText(Path.Combine(dossier, "cube.pvh"), Coefficients)
        Dim fautes As New List(Of String)
        Dim garde As Threading.ThreadExceptionEventHandler = Sub(s, e) fautes.Add(e.Exception.ToString)
        AddHandler Application.ThreadException, garde
        Dim courant = Environment.CurrentDirectory
        Try
            Environment.CurrentDirectory = dossier
            job(dossier)
        Finally
            Environment.CurrentDirectory = courant
            RemoveHandler Application.ThreadException, garde
            For Each f In Application.OpenForms.Cast(Of Form).ToList()
                f.Close()
            Next
            Directory.Delete(dossier, True)
        End Try
        Assert.True(fautes.Count = 0, String.Join(vbLf, fautes))
    End Sub

    <Fact>
    Public Sub PvhCoefficientsImportIntoH5atexAndOpenInOdfClmn()
        Dans_Un_Dossier(
            Sub(dossier)
                Dim h5 = Path.Combine(dossier, "cube.h5atex")
                Dim dit As New List(Of String)
                Dim main As New TORVATRO.MAIN()
                Using t = Repond(New Queue(Of String)({Path.Combine(dossier, "cube.pvh"), h5}), dit)
                    main.GetType().GetMethod("Btn_Open_CLMN_Click", Tous).Invoke(main, {Nothing, EventArgs.Empty})
                    Application.DoEvents()
                End Using
                Assert.DoesNotContain(dit, Function(s) s.Contains("could not be properly read"))
                Assert.True(File.Exists(h5))
                Assert.Single(Application.OpenForms.Cast(Of Form), Function(f) f.Name = "ODF_CLMN")
                ' Flat index l - 1 + (jk - 1) * 46 + n * 2116; n > 0 is stored divided by sqrt(2).
                Dim odf = TORVATRO.ModulepublicDeclarations.lo_CLMN
                Assert.Equal(8, odf.lmaxpp)
                Assert.Equal(1.2F, odf.CLMN_R(3), 5)
                Assert.Equal(0.4F / Math.Sqrt(2), odf.CLMN_R(3 + 2 * 2116), 5)
                Assert.Equal("Cubic", odf.la_phase.SystemCrist)
            End Sub)
    End Sub

    <Fact>
    Public Sub OdfClmnExportsRotatesAndPlotsPoleFigures()
        Dans_Un_Dossier(
            Sub(dossier)
                Dim programme = GetType(TORVATRO.ModulepublicDeclarations).Assembly
                Dim lecteur As New TORVATRO.KU_Velvitec_File
                lecteur.Read_pvh(Path.Combine(dossier, "cube.pvh"))
                Dim h5 = Path.Combine(dossier, "cube.h5atex")
                Dim fileId As Long = CLng(programme.GetType("TORVATRO.HDF5Compat", True).GetMethod("H5FCreateUTF8").Invoke(Nothing, {h5, 2UL, 0L, 0L}))
                Dim hdf5 = programme.GetType("TORVATRO.TORVATRO_HDF5", True)
                hdf5.GetMethod("write_enetete_dans_H5atex").Invoke(Nothing, {fileId})
                hdf5.GetMethod("write_torvatro_hdf5_CLMN").Invoke(Nothing, {fileId, lecteur.Convert_to_CLMN(), -1})
                programme.GetType("TORVATRO.h5_function_viewer", True).GetMethod("H5_CloseAllObjects").Invoke(Nothing, {fileId})

                TORVATRO.ModulepublicDeclarations.H5_data_set_to_be_open = "1_CLMN"
                Dim main As New TORVATRO.MAIN()
                main.open_un_dataset_dun_fichier_h5(h5)
                Application.DoEvents()
                ' The rotation reopens the rotated data set in a new ODF_CLMN, so each control is
                ' looked up in the window open at the time.
                Dim controle = Function(nom As String) Application.OpenForms("ODF_CLMN").Controls.Find(nom, True).Single()
                Dim dit As New List(Of String)
                Dim rot = Path.Combine(dossier, "rot.h5atex")
                Using t = Repond(New Queue(Of String)({rot}), dit)
                    CType(controle("BTN_CLMN_Export"), Button).PerformClick()
                    CType(controle("NUD_CLMN_Rot_Angle"), NumericUpDown).Value = 30
                    CType(controle("BTN_CLMN_Rot"), Button).PerformClick()
                    Application.DoEvents()
                    CType(controle("TEX_Btn_Plot_PF"), Button).PerformClick()
                    Application.DoEvents()
                End Using

                ' The KU ASCII export gives back the imported values, the binary one is written too.
                Dim export = File.ReadAllLines(Path.Combine(dossier, "CASC.001")).Skip(3).Select(Function(s) Single.Parse(s, Globalization.CultureInfo.InvariantCulture))
                Assert.Equal(Valeurs.Select(Function(s) Single.Parse(s, Globalization.CultureInfo.InvariantCulture)), export)
                Assert.True(File.Exists(Path.Combine(dossier, "C.001")))
                ' 30 degrees about the sample Z axis keeps the n = 0 terms and turns the n = 2 term
                ' by 60 degrees in the complex plane.
                Assert.True(File.Exists(rot))
                Dim tourne = TORVATRO.ModulepublicDeclarations.lo_CLMN
                Assert.Equal(1.2F, tourne.CLMN_R(3), 4)
                Dim re = tourne.CLMN_R(3 + 2 * 2116), im = tourne.CLMN_I(3 + 2 * 2116)
                Assert.Equal(0.4 / Math.Sqrt(2), Math.Sqrt(re * re + im * im), 4)
                Assert.Equal(60, Math.Abs(Math.Atan2(im, re) * 180 / Math.PI), 2)
                Dim figures = Application.OpenForms.Cast(Of Form).Single(Function(f) f.Name = "Pole_Figures")
                Dim premiere = CType(figures.Controls.Find("Pict_PF_1", True).Single(), PictureBox)
                Assert.NotNull(If(premiere.Image, premiere.BackgroundImage))
            End Sub)
    End Sub

    ' The texture index of a uniform ODF on the orthotropic grid (phi1 0 to 360, Phi and
    ' phi2 0 to 90 degrees by 5) is 1, whichever of the accepted spellings of ORTH is given.
    <Theory>
    <InlineData("ORTH")>
    <InlineData("orth")>
    Public Sub UniformOdfHasTextureIndexOne(symetrie As String)
        Dim tf = Activator.CreateInstance(GetType(TORVATRO.ModulepublicDeclarations).Assembly.GetType("TORVATRO.Texturex_Fortran", True), True)
        Dim pose = Sub(champ As String, valeur As Object) tf.GetType().GetField(champ, Tous).SetValue(tf, valeur)
        Dim uniforme(73, 19, 19) As Double
        For i = 1 To 73
            For j = 1 To 19
                For k = 1 To 19
                    uniforme(i, j, k) = 1.0
                Next
            Next
        Next
        pose("TSymE", symetrie) : pose("la_Phase", New TORVATRO.Structure_Phase With {.SYM = "O"})
        pose("nb_phi1", 73) : pose("nb_phi", 19) : pose("nb_phi2", 19) : pose("Angular_Step", 5.0) : pose("Angular_Step_rad", 5 * Math.PI / 180)
        pose("lmaxi", 7) : pose("Lmaxp", 8) : pose("Lmaxp_Sup", 8) : pose("MulZ", 4)
        For Each t In {"css1", "css2", "pcss1", "pcss2"}
            pose(t, New Double(0, 0, 0, 0) {})
        Next
        pose("fgt", uniforme) : pose("fgt_Chapo", New Double(73, 19, 19) {})

        tf.GetType().GetMethod("FTEXCT", Tous).Invoke(tf, Nothing)

        Assert.Equal(1.0, CDbl(tf.GetType().GetField("TIndex", Tous).GetValue(tf)), 6)
    End Sub

    ' 13 grains with room for 10 are subsampled with a stride of 2, which gives grains 1,
    ' 3, ..., 13: seven orientations, the last one the 13th grain.
    <Fact>
    Public Sub GrainsAboveTheLimitAreSubsampledIntoArraysThatHoldThem()
        Dim tf = Activator.CreateInstance(GetType(TORVATRO.ModulepublicDeclarations).Assembly.GetType("TORVATRO.Texturex_Fortran", True), True)
        Dim pose = Sub(champ As String, valeur As Object) tf.GetType().GetField(champ, Tous).SetValue(tf, valeur)
        Dim angles = Enumerable.Range(0, 14).Select(Function(i) i * 0.01).ToArray()
        pose("Nboimax", 10) : pose("Boxing", 0) : pose("Lmaxp", 8) : pose("lmaxi", 7) : pose("Nb_Phase_i", 13)
        pose("Phi1_Phase", angles) : pose("Phi_Phase", angles.Clone()) : pose("Phi2_Phase", angles.Clone()) : pose("POIDS", Enumerable.Repeat(1.0, 14).ToArray())
        Dim args As Object() = {0}

        tf.GetType().GetMethod("LecCri", Tous).Invoke(tf, args)

        Assert.Equal(7, CInt(args(0)))
        Assert.Equal(0.13, CType(tf.GetType().GetField("Phi1", Tous).GetValue(tf), Double())(7), 9)
    End Sub

    ' Axial sample symmetry about Z keeps the n = 0 coefficients of a monoclinic (C2)
    ' grain and clears the others, so the n = 0 column of degree 2 is that of the unsymmetrised set.
    <Fact>
    Public Sub AxialSampleSymmetryKeepsTheZeroSampleOrder()
        Dim colonne = Function(symetrie As String) As Double()
                          Dim tf = Activator.CreateInstance(GetType(TORVATRO.ModulepublicDeclarations).Assembly.GetType("TORVATRO.Texturex_Fortran", True), True)
                          Dim pose = Sub(champ As String, valeur As Object) tf.GetType().GetField(champ, Tous).SetValue(tf, valeur)
                          pose("TSymE", symetrie) : pose("MulZ", 2) : pose("Boxing", 0) : pose("Lmaxp", 4) : pose("lmaxi", 3) : pose("Phi0", 5.0)
                          pose("Nb_Phase_i", 1) : pose("Phi1_Phase", New Double() {0, 0.3}) : pose("Phi_Phase", New Double() {0, 0.5}) : pose("Phi2_Phase", New Double() {0, 0.2}) : pose("POIDS", New Double() {0, 1})
                          TORVATRO.ModulepublicDeclarations.Texturex_Succes = True
                          tf.GetType().GetMethod("Grain_Basse_Sym_Cyclique", Tous).Invoke(tf, Nothing)
                          Dim c = CType(tf.GetType().GetField("Coef_C_Cyclique", Tous).GetValue(tf), Double(,,))
                          Return Enumerable.Range(0, 3).Select(Function(k) c(2, k, 4)).ToArray()
                      End Function
        Dim triclinique = colonne("TRIC")

        Assert.Contains(triclinique, Function(v) Math.Abs(v) > 0.01)
        Assert.Equal(triclinique, colonne("AXIZ"))
    End Sub

    ' A phi2 fibre from 0 to 120 degrees in a box whose phi1 limit is 90 keeps its 121-point
    ' profile, and a uniform ODF has a mean density of 1 along it.
    <Fact>
    Public Sub Phi2FibreLongerThanThePhi1LimitIsProfiled()
        Dim tf = Activator.CreateInstance(GetType(TORVATRO.ModulepublicDeclarations).Assembly.GetType("TORVATRO.Texturex_Fortran", True), True)
        Dim pose = Sub(champ As String, valeur As Object) tf.GetType().GetField(champ, Tous).SetValue(tf, valeur)
        pose("Phi1_limite", 90.0F) : pose("Phi_limite", 90.0F) : pose("Phi2_limite", 120.0F)
        pose("lmin", 2) : pose("Lmaxp", 4) : pose("MulZ", 2) : pose("Nb_Fract_Vol", 1)
        CType(tf.GetType().GetField("Type_composante", Tous).GetValue(tf), Char())(1) = "e"c
        Dim composante = CType(tf.GetType().GetField("Composante_Fract_Vol", Tous).GetValue(tf), Single(,))
        For Each colonne In {({3, 45.0F}), ({4, 45.0F}), ({6, 120.0F}), ({7, 2.0F})}
            composante(1, CInt(colonne(0))) = colonne(1)
        Next
        tf.GetType().GetMethod("Calcul_Qlmn", Tous).Invoke(tf, Nothing)

        tf.GetType().GetMethod("Cvol_fibre_Euler_num", Tous).Invoke(tf, Nothing)

        Assert.Equal(121, CType(tf.GetType().GetField("Nb_Points_Fibre", Tous).GetValue(tf), Integer())(1))
        Assert.Equal(1.0, composante(1, 9), 5)
    End Sub

End Class
