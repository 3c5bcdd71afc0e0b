Imports System.IO

' Raman job (MAIN ▸ Import data ▸ Raman ▸ HORIBA): the program's HORIBA reader takes a text map,
' Save_un_dataset_h5 writes it to a .h5atex file and Raman_Form opens on the dataset read back.
Public Class RamanJobTests

    ' A 3 x 2 map with coordinates (first line starts with two tabs, rows are y, x, then one
    ' count per shift) over 100 shifts, 400-1390 cm-1; each pixel has three Gaussian peaks.
    <Fact>
    Public Sub HoribaMapOpensInTheRamanWindow()
        TORVATRO.ModulepublicDeclarations.mypath = AppDomain.CurrentDomain.BaseDirectory.TrimEnd("/"c, "\"c)
        ' MAIN's start-up fills the family palette the window colours its buttons from.
        TORVATRO.ModulepublicDeclarations.labels_clusters_couleurs = New Drawing.Color(23) {}
        Dim dir = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(dir)
        Dim f = Path.Combine(dir, "map.txt")
        Dim shifts = Enumerable.Range(0, 100).Select(Function(k) 400 + 10 * k).ToArray()
        Dim lignes As New List(Of String) From {vbTab & vbTab & String.Join(vbTab, shifts)}
        For y = 0 To 1
            For x = 0 To 2
                Dim h = 100 + 10 * x
                lignes.Add(y & vbTab & x & vbTab & String.Join(vbTab, shifts.Select(Function(s) CInt(10 + h * Math.Exp(-((s - 700) / 20) ^ 2) + 60 * Math.Exp(-((s - 900) / 20) ^ 2) + 30 * Math.Exp(-((s - 1100) / 20) ^ 2)))))
            Next
        Next
        File.WriteAllLines(f, lignes)
        Dim lu As New TORVATRO.RAMA
        Assert.True(lu.import_RAMAN_HORIBA_txt(f))
        Assert.Equal(6, lu.Nbpix)
        Assert.Equal(3, lu.NbpixX)

        TORVATRO.ModulepublicDeclarations.DirName_TORVATRO = dir
        TORVATRO.ModulepublicDeclarations.FileSansExt = "map"
        Dim hdf = GetType(TORVATRO.ModulepublicDeclarations).Assembly.GetType("TORVATRO.TORVATRO_HDF5", True)
        hdf.GetMethod("Save_un_dataset_h5").Invoke(Nothing, {lu, False})
        ' MAIN opens the dataset the way its file list does after the save.
        Dim fautes As New List(Of String)
        Dim garde As Threading.ThreadExceptionEventHandler = Sub(o, ev) fautes.Add(ev.Exception.ToString)
        AddHandler Windows.Forms.Application.ThreadException, garde
        TORVATRO.ModulepublicDeclarations.H5_data_set_to_be_open = "1_RAMA"
        Using principal As New TORVATRO.MAIN
            principal.open_un_dataset_dun_fichier_h5(Path.Combine(dir, "map.h5atex"))
            RemoveHandler Windows.Forms.Application.ThreadException, garde
            Assert.True(fautes.Count = 0, String.Join(vbLf, fautes))
            Assert.Equal(6, TORVATRO.ModulepublicDeclarations.lo_RAMA.Nbpix)
            Dim fenetre = Windows.Forms.Application.OpenForms.OfType(Of TORVATRO.Raman_Form).Single()
            Assert.True(fenetre.Visible)
            fenetre.Close()
        End Using
        Directory.Delete(dir, True)
    End Sub
End Class
