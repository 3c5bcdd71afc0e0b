' The test writes a three-point orientation list of one ferrite phase to a temporary .h5atex file
' with the program's own HDF5 writer, reached by reflection, and closes the file. MAIN then opens
' the dataset named by H5_data_set_to_be_open, which must show the ORIENTATION_LIST window and
' leave lo_ORLI with three points. Clicking that window's pole-figure button must open
' Pole_Figures with an image in its first picture box. Exceptions raised on the UI thread are
' collected and checked only after every form is closed and the file is deleted.
Imports System.Threading
Imports System.Windows.Forms

' An orientation list written to .h5atex by the program's own writer, opened as MAIN opens
' a dataset, shows in ORIENTATION_LIST, whose Pole Figures button then computes its first figure.
Public Class OrientationListJobTests

    <Fact>
    Public Sub OrliDatasetOpensInOrientationListAndDrawsItsPoleFigures()
        Dim programme = GetType(TORVATRO.ModulepublicDeclarations).Assembly
        Dim hdf5 = programme.GetType("TORVATRO.TORVATRO_HDF5", True)
        TORVATRO.ModulepublicDeclarations.mypath = AppDomain.CurrentDomain.BaseDirectory.TrimEnd("/"c, "\"c)
        TORVATRO.ModulepublicDeclarations.labels_clusters_couleurs = Enumerable.Repeat(Drawing.Color.OrangeRed, 24).ToArray()
        Dim path = IO.Path.Combine(IO.Path.GetTempPath(), Guid.NewGuid().ToString("N") & ".h5atex")
        Dim phase As New TORVATRO.Structure_Phase With {.Nom = "Ferrite", .formule = "Fe", .temperature = "20", .Spatial_Grp = 229,
            .latt_a = 2.866F, .Latt_b = 2.866F, .latt_c = 2.866F, .latt_al = 90, .latt_be = 90, .latt_ga = 90}
        ' Each angle, volume fraction and C1 to C5 array holds nbpoint_orli = 3 entries, and the
        ' fractions sum to 0.2 + 0.3 + 0.5 = 1.
        Dim liste As New TORVATRO.ORLI With {.nbpoint_orli = 3, .Origine = "test", .phi1 = {0.1F, 1, 2}, .phi0 = {0.5F, 0.7F, 0.2F},
            .phi2 = {0.3F, 0.4F, 1.2F}, .volfrac = {0.2F, 0.3F, 0.5F}, .C1 = {1, 1, 1}, .C2 = {0, 0, 0}, .C3 = {0, 0, 0}, .C4 = {0, 0, 0}, .C5 = {0, 0, 0}, .laphase = phase}
        Dim fileId As Long = CLng(programme.GetType("TORVATRO.HDF5Compat", True).GetMethod("H5FCreateUTF8").Invoke(Nothing, {path, 2UL, 0L, 0L}))
        ' The header is written before the list, and every object on fileId is closed before MAIN
        ' reopens the path.
        hdf5.GetMethod("write_enetete_dans_H5atex").Invoke(Nothing, {fileId})
        hdf5.GetMethod("write_torvatro_hdf5_ORLI").Invoke(Nothing, {fileId, liste, -1})
        programme.GetType("TORVATRO.h5_function_viewer", True).GetMethod("H5_CloseAllObjects").Invoke(Nothing, {fileId})

        Dim fautes As New List(Of String)
        Dim garde As ThreadExceptionEventHandler = Sub(s, e) fautes.Add(e.Exception.ToString)
        AddHandler Application.ThreadException, garde
        Try
            ' This must be set before the open call, which reads it.
            TORVATRO.ModulepublicDeclarations.H5_data_set_to_be_open = "1_ORLI"
            Dim main As New TORVATRO.MAIN()
            main.open_un_dataset_dun_fichier_h5(path)
            Application.DoEvents()
            Dim fenetre = Application.OpenForms.Cast(Of Form).Single(Function(f) f.Name = "ORIENTATION_LIST")
            Assert.Equal(3, TORVATRO.ModulepublicDeclarations.lo_ORLI.nbpoint_orli)
            CType(fenetre.Controls.Find("btn_PolFig", True).Single(), Button).PerformClick()
            Application.DoEvents()
            Dim figures = Application.OpenForms.Cast(Of Form).Single(Function(f) f.Name = "Pole_Figures")
            Dim premiere = CType(figures.Controls.Find("Pict_PF_1", True).Single(), PictureBox)
            ' The figure counts whether it was drawn as Image or as BackgroundImage.
            Dim figure = If(premiere.Image, premiere.BackgroundImage)
            Assert.NotNull(figure)
        Finally
            RemoveHandler Application.ThreadException, garde
            For Each f In Application.OpenForms.Cast(Of Form).ToList()
                f.Close()
            Next
            IO.File.Delete(path)
        End Try
        ' Checked after the Finally, so cleanup runs first; the message lists every collected
        ' exception.
        Assert.True(fautes.Count = 0, String.Join(vbLf, fautes))
    End Sub

End Class
