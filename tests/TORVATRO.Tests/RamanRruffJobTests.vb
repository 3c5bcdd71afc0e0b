Imports System.IO

' Raman job (MAIN ▸ Import data ▸ Raman ▸ RRUFF): one spectrum read by the RRUFF reader, saved
' to .h5atex and opened in Raman_Form as a one-pixel map.
Public Class RamanRruffJobTests

    <Fact>
    Public Sub RruffSpectrumOpensInTheRamanWindow()
        TORVATRO.ModulepublicDeclarations.mypath = AppDomain.CurrentDomain.BaseDirectory.TrimEnd("/"c, "\"c)
        TORVATRO.ModulepublicDeclarations.labels_clusters_couleurs = New Drawing.Color(23) {}
        Dim dir = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(dir)
        Dim f = Path.Combine(dir, "R050031.txt")
        ' RRUFF layout: "##" header lines, "shift, count" pairs, then "##END=".
        Dim lignes As New List(Of String) From {"##NAMES=Quartz", "##RRUFFID=R050031", "##LOCALITY=Brazil"}
        For k = 0 To 99
            Dim s = 150 + 10 * k
            lignes.Add(s & ", " & CInt(10 + 500 * Math.Exp(-((s - 460) / 15) ^ 2) + 200 * Math.Exp(-((s - 800) / 15) ^ 2) + 100 * Math.Exp(-((s - 1080) / 15) ^ 2)))
        Next
        lignes.Add("##END=")
        File.WriteAllLines(f, lignes)
        Dim lu As New TORVATRO.RAMA
        Assert.True(lu.Import_RRUFF_txt(f))
        Assert.Equal(100, lu.Nb_schift)

        TORVATRO.ModulepublicDeclarations.DirName_TORVATRO = dir
        TORVATRO.ModulepublicDeclarations.FileSansExt = "R050031"
        Dim hdf = GetType(TORVATRO.ModulepublicDeclarations).Assembly.GetType("TORVATRO.TORVATRO_HDF5", True)
        hdf.GetMethod("Save_un_dataset_h5").Invoke(Nothing, {lu, False})
        Dim fautes As New List(Of String)
        Dim garde As Threading.ThreadExceptionEventHandler = Sub(o, ev) fautes.Add(ev.Exception.ToString)
        AddHandler Windows.Forms.Application.ThreadException, garde
        TORVATRO.ModulepublicDeclarations.H5_data_set_to_be_open = "1_RAMA"
        Using principal As New TORVATRO.MAIN
            principal.open_un_dataset_dun_fichier_h5(Path.Combine(dir, "R050031.h5atex"))
            RemoveHandler Windows.Forms.Application.ThreadException, garde
            Assert.True(fautes.Count = 0, String.Join(vbLf, fautes))
            Dim fenetre = Windows.Forms.Application.OpenForms.OfType(Of TORVATRO.Raman_Form).Single()
            Assert.True(fenetre.Visible)
            fenetre.Close()
        End Using
        Directory.Delete(dir, True)
    End Sub
End Class
