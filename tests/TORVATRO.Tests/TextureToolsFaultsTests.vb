Imports System.IO
Imports System.Reflection
Imports System.Windows.Forms

' From MAIN's Tools: the "Textures Correlation" window answering a file that lacks
' the chosen data type and saving its chart from the chart's menu, and the Calculator's Miller,
' axis-angle and Miller-Bravais conversions. TextureToolsJobTests writes the orientation lists and
' OdfClmnJobTests' timer answers the dialogs.
<Collection("Fenetres modales")>
Public Class TextureToolsFaultsTests

    Private Const Tous As BindingFlags = BindingFlags.Instance Or BindingFlags.Public Or BindingFlags.NonPublic

    Private Shared Function Ouvre(bouton As String, fenetre As String) As Form
        Dim main As New TORVATRO.MAIN()
        main.GetType().GetMethod(bouton, Tous).Invoke(main, {Nothing, EventArgs.Empty})
        Application.DoEvents()
        Return Application.OpenForms(fenetre)
    End Function

    ' Types the boxes of the Calculator, clicks a Convert button and reads result boxes as numbers.
    Private Shared Function Calcule(bouton As String, saisies As String, resultats As String) As Double()
        Dim f = Ouvre("btn_tools_calculator_Click", "PROF_Fit_Param")
        For Each s In saisies.Split(" "c)
            f.Controls.Find(s.Split("="c)(0), True).Single().Text = s.Split("="c)(1)
        Next
        CType(f.Controls.Find(bouton, True).Single(), Button).PerformClick()
        Dim r = resultats.Split(" "c).Select(Function(n) CDbl(f.Controls.Find(n, True).Single().Text)).ToArray()
        f.Close()
        Return r
    End Function

    ' The default type CLMN with a file holding only an orientation list: the reader's message,
    ' and slot 1 stays empty, so loading slot 2 does not enable the correlation.
    <Fact>
    Public Sub CorrelationAnswersAMissingDataTypeWithItsMessageAlone()
        TextureToolsJobTests.Dans_Un_Dossier(
            Sub(dossier)
                Dim a = Path.Combine(dossier, "a.h5atex")
                TextureToolsJobTests.Ecrit_Orli(a, {0.1F, 1, 2}, {1, 1, 1})
                Dim dit As New List(Of String)
                Ouvre("btn_tools_compare_Click", "COMPARE")
                CType(TextureToolsJobTests.Controle("COMPARE", "Combo_dataset_type_2"), ComboBox).SelectedItem = "ORLI"
                Using t = OdfClmnJobTests.Repond(New Queue(Of String)({a, a}), dit)
                    CType(TextureToolsJobTests.Controle("COMPARE", "btn_data1"), Button).PerformClick()
                    CType(TextureToolsJobTests.Controle("COMPARE", "btn_data2"), Button).PerformClick()
                    Application.DoEvents()
                End Using
                Assert.Contains("There is no CLMN dataset present in this project file", dit)
                Assert.False(CType(TextureToolsJobTests.Controle("COMPARE", "Btn_Compare_Exe"), Button).Enabled)
            End Sub)
    End Sub

    ' A right click on the correlation chart opens its menu; "Save graphic as image" writes the png.
    <Fact>
    Public Sub CorrelationChartIsSavedFromItsMenu()
        TextureToolsJobTests.Dans_Un_Dossier(
            Sub(dossier)
                Dim a = Path.Combine(dossier, "a.h5atex"), png = Path.Combine(dossier, "chart.png")
                TextureToolsJobTests.Ecrit_Orli(a, {0.1F, 1, 2}, {1, 1, 1})
                Dim dit As New List(Of String)
                Ouvre("btn_tools_compare_Click", "COMPARE")
                CType(TextureToolsJobTests.Controle("COMPARE", "Combo_dataset_type_1"), ComboBox).SelectedItem = "ORLI"
                CType(TextureToolsJobTests.Controle("COMPARE", "Combo_dataset_type_2"), ComboBox).SelectedItem = "ORLI"
                CType(TextureToolsJobTests.Controle("COMPARE", "NUD_rang_pair_Compare"), NumericUpDown).Value = 8
                CType(TextureToolsJobTests.Controle("COMPARE", "NUD_rang_impair_Compare"), NumericUpDown).Value = 7
                Using t = OdfClmnJobTests.Repond(New Queue(Of String)({a, a, png}), dit)
                    CType(TextureToolsJobTests.Controle("COMPARE", "btn_data1"), Button).PerformClick()
                    CType(TextureToolsJobTests.Controle("COMPARE", "btn_data2"), Button).PerformClick()
                    CType(TextureToolsJobTests.Controle("COMPARE", "Btn_Compare_Exe"), Button).PerformClick()
                    TextureToolsJobTests.Controle("COMPARE", "Chart3_compare").ContextMenuStrip.Items("ToolStrip_Compare_Save").PerformClick()
                    Application.DoEvents()
                End Using
                Assert.True(File.Exists(png))
            End Sub)
    End Sub

    ' (2 -1 2)[2 2 -1] has phi1 outside -90..90 degrees.
    <Fact>
    Public Sub CalculatorGivesTheEulerAnglesOfMillerIndices()
        Dim r = Calcule("btn_From_Miller", "TB_Mh=2 TB_Mk=-1 TB_Ml=2 TB_Mu=2 TB_Mv=2 TB_Mw=-1", "TB_P1_R TB_P0_R TB_P2_R")
        Assert.Equal({206.57, 48.19, 116.57}, r)
    End Sub

    ' The axis (1,1,1) typed as it is, at 60 degrees: the quaternion of 60 degrees about <111>.
    <Fact>
    Public Sub CalculatorTurnsAboutTheTypedAxis()
        Dim r = Calcule("btn_From_AA", "TB_AA1=1 TB_AA2=1 TB_AA3=1 TB_AA4=60", "TB_q1_R TB_q2_R TB_q3_R TB_q4_R")
        Assert.Equal({0.866, 0.289, 0.289, 0.289}, r.Select(Function(q) Math.Abs(q)))
    End Sub

    ' With x // a1: [2 -1 -1 0] along x, [1 1 -2 0] 60 degrees from it; the plane (0 1 -1 0) has its
    ' normal along y.
    <Fact>
    Public Sub CalculatorConvertsMillerBravaisIndicesToCartesian()
        Dim r = Calcule("btn_millerbravais_to_cart", "tb_calc_u=2 tb_calc_v=-1 tb_calc_w=0 tb_calc_h=0 tb_calc_k=1 tb_calc_l=0", "tb_calc_dx tb_calc_dy tb_calc_px tb_calc_py")
        Assert.Equal({1.0, 0, 0, 1}, r)
        ' (1 0 -1 1) with c/a = 1.624: its normal lies 61.9 degrees from c.
        r = Calcule("btn_millerbravais_to_cart", "tb_calc_u=1 tb_calc_v=1 tb_calc_w=0 tb_calc_h=1 tb_calc_k=0 tb_calc_l=1 tb_calc_ca=1.624", "tb_calc_dx tb_calc_dy tb_calc_pz")
        Assert.Equal({0.5, 0.866, 0.471}, r)
    End Sub

    ' --- COMPARE.OdfComparison.vb: two coefficient sets of different ranks ---
    ' The same coefficients saved twice, with odd ranks 7 and 5: the rank message alone, and no
    ' correlation is computed or shown.
    <Fact>
    Public Sub CorrelationOfCoefficientSetsOfDifferentRanksStopsAtItsMessage()
        TextureToolsJobTests.Dans_Un_Dossier(
            Sub(dossier)
                Dim pvh = Path.Combine(dossier, "cube.pvh")
                File.WriteAllText(pvh, "cube texture sample" & vbLf & "    8    1    4    2   12    0" & vbLf & " 1.0" & vbLf & "1.2" & vbLf & "0.4" & vbLf & "-0.2" & vbLf & "-0.8" & vbLf &
                                  "0.3" & vbLf & "0.1" & vbLf & "-0.1" & vbLf & "0.9" & vbLf & "-0.2" & vbLf & "0.15" & vbLf & "0.05" & vbLf & "-0.05" & vbLf)
                Dim programme = GetType(TORVATRO.ModulepublicDeclarations).Assembly
                Dim hdf5 = programme.GetType("TORVATRO.TORVATRO_HDF5", True)
                Dim fichiers As New Queue(Of String)
                For Each impair In {7, 5}
                    Dim lecteur As New TORVATRO.KU_Velvitec_File
                    lecteur.Read_pvh(pvh)
                    Dim odf = lecteur.Convert_to_CLMN()
                    odf.lmaxi = impair
                    Dim h5 = Path.Combine(dossier, "cube" & impair & ".h5atex")
                    Dim fileId As Long = CLng(programme.GetType("TORVATRO.HDF5Compat", True).GetMethod("H5FCreateUTF8").Invoke(Nothing, {h5, 2UL, 0L, 0L}))
                    hdf5.GetMethod("write_enetete_dans_H5atex").Invoke(Nothing, {fileId})
                    hdf5.GetMethod("write_torvatro_hdf5_CLMN").Invoke(Nothing, {fileId, odf, -1})
                    programme.GetType("TORVATRO.h5_function_viewer", True).GetMethod("H5_CloseAllObjects").Invoke(Nothing, {fileId})
                    fichiers.Enqueue(h5)
                Next
                Dim dit As New List(Of String)
                Ouvre("btn_tools_compare_Click", "COMPARE")
                Dim indice = TextureToolsJobTests.Controle("COMPARE", "Label332").Text
                Using t = OdfClmnJobTests.Repond(fichiers, dit)
                    CType(TextureToolsJobTests.Controle("COMPARE", "btn_data1"), Button).PerformClick()
                    CType(TextureToolsJobTests.Controle("COMPARE", "btn_data2"), Button).PerformClick()
                    CType(TextureToolsJobTests.Controle("COMPARE", "Btn_Compare_Exe"), Button).PerformClick()
                    Application.DoEvents()
                End Using
                Assert.Contains(dit, Function(s) s.Contains("ranks have to be equal"))
                Assert.DoesNotContain(dit, Function(s) s.Contains("severe error"))
                Assert.Equal(indice, TextureToolsJobTests.Controle("COMPARE", "Label332").Text)
            End Sub)
    End Sub
    ' --- end COMPARE.OdfComparison.vb ---

    ' --- PROF_Fit_Param.QuatRodriguesMatrixConversions.vb ---
    ' The quaternion (0, 1, 0, 0), a half-turn about x, gives the axis (1, 0, 0) and 180 degrees,
    ' not a zero axis and angle.
    <Fact>
    Public Sub CalculatorGivesTheAxisOfAHalfTurn()
        Dim r = Calcule("btn_From_Quat", "TB_q1=0 TB_q2=1 TB_q3=0 TB_q4=0", "TB_AA1_R TB_AA2_R TB_AA3_R TB_AA4_R")
        Assert.Equal({1.0, 0, 0, 180}, r)
    End Sub

    ' --- Texturex_Fortran.LogInputAndSymmetries.vb ---
    ' Logging on and a log folder that does not exist: texture.log and then texture_1.log fail,
    ' each with its message answered OK, and the calculation stops there. (A third message would
    ' make the folder, so that a retry loop ends.)
    <Fact>
    Public Sub TextureLogThatCannotBeOpenedStopsAfterTheAlternativeName()
        Dim dossier = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(Path.Combine(dossier, "user"))
        File.WriteAllText(Path.Combine(dossier, "user", "Texture_Options.xml"), "<Log_File>1</Log_File>")
        Dim chemin = TORVATRO.ModulepublicDeclarations.mypath, logs = TORVATRO.ModulepublicDeclarations.DirName_TORVATRO
        TORVATRO.ModulepublicDeclarations.mypath = dossier
        TORVATRO.ModulepublicDeclarations.DirName_TORVATRO = Path.Combine(dossier, "log")
        Dim messages = 0
        Dim t As New Timer With {.Interval = 300}
        AddHandler t.Tick, Sub()
                               For Each f In Application.OpenForms.OfType(Of TORVATRO.MessageBox)().ToArray()
                                   messages += 1
                                   If messages = 3 Then Directory.CreateDirectory(Path.Combine(dossier, "log"))
                                   CType(f.Controls.Find("btn_OK", True).Single(), Button).PerformClick()
                               Next
                           End Sub
        Dim tf = Activator.CreateInstance(GetType(TORVATRO.ModulepublicDeclarations).Assembly.GetType("TORVATRO.Texturex_Fortran", True), True)
        t.Start()
        Try
            tf.GetType().GetMethod("Ouvrir_Fichier_Log", Tous).Invoke(tf, Nothing)
        Finally
            t.Dispose()
            CType(tf.GetType().GetField("IMP", Tous).GetValue(tf), StreamWriter)?.Close()
            TORVATRO.ModulepublicDeclarations.mypath = chemin
            TORVATRO.ModulepublicDeclarations.DirName_TORVATRO = logs
            Directory.Delete(dossier, True)
        End Try
        Assert.Equal(2, messages)
        Assert.False(TORVATRO.ModulepublicDeclarations.Texturex_Succes)
    End Sub

End Class
