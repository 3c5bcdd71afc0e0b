Imports System.IO
Imports System.Reflection
Imports System.Windows.Forms

' Image tools of MAIN ▸ Tools (internal length by FFT, digital image correlation, flow lines,
' movie maker), run from their windows' own buttons, the dialogs answered as a user does.
Partial Public Class ImageToolsJobTests
    Implements IDisposable

    Private Shared ReadOnly Programme As Assembly = GetType(TORVATRO.ModulepublicDeclarations).Assembly
    Private ReadOnly vus As New List(Of String)
    Private ReadOnly fautes As New List(Of String)
    Private ReadOnly dossier As String = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString("N"))
    Private ReadOnly minuterie As New Timer With {.Interval = 200}
    Private ReadOnly garde As Threading.ThreadExceptionEventHandler = Sub(o, ev) fautes.Add(ev.Exception.ToString)
    ' The name the next file dialog gets.
    Private aChoisir As String

    Public Sub New()
        TORVATRO.ModulepublicDeclarations.mypath = AppDomain.CurrentDomain.BaseDirectory.TrimEnd("/"c, "\"c)
        TORVATRO.ModulepublicDeclarations.labels_clusters_couleurs = New Drawing.Color(23) {}
        Directory.CreateDirectory(dossier)
        ' The unlicensed edition's mark over the maps, as MAIN builds it when data is loaded.
        Dim main = Programme.GetType("TORVATRO.MAIN")
        main.GetMethod("faislemask", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(Runtime.Serialization.FormatterServices.GetUninitializedObject(main), Nothing)
        AddHandler Application.ThreadException, garde
        AddHandler minuterie.Tick, AddressOf Repond
        minuterie.Start()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        minuterie.Stop()
        RemoveHandler Application.ThreadException, garde
        For Each f In Application.OpenForms.Cast(Of Form).ToList()
            f.Close()
        Next
        Directory.Delete(dossier, True)
    End Sub

    ' The program's default instance of a form (My.Forms), as MAIN names them.
    Private Shared Function Defaut(nom As String) As Form
        Dim formes = Programme.GetType("TORVATRO.My.MyProject").GetProperty("Forms", BindingFlags.NonPublic Or BindingFlags.Static).GetValue(Nothing)
        Return CType(formes.GetType().GetProperty(nom).GetValue(formes), Form)
    End Function

    ' MAIN's button for the window: the window it shows.
    Private Shared Function Ouvre(bouton As String, nom As String) As Form
        Dim main = Defaut("MAIN")
        main.GetType().GetMethod(bouton, BindingFlags.NonPublic Or BindingFlags.Public Or BindingFlags.Instance).Invoke(main, {Nothing, EventArgs.Empty})
        Application.DoEvents()
        Return Application.OpenForms.Cast(Of Form).Single(Function(f) f.Name = nom)
    End Function

    Private Shared Function Ctrl(Of T As Control)(f As Control, nom As String) As T
        Return CType(f.Controls.Find(nom, True)(0), T)
    End Function

    Private Sub Clique(f As Form, nom As String)
        Ctrl(Of Button)(f, nom).PerformClick()
        Application.DoEvents()
    End Sub

    ' Answers the modal dialogs: a file dialog gets aChoisir, the program's messages get OK,
    ' Mono's message boxes are closed; each text is kept in vus.
    Private Sub Repond(sender As Object, e As EventArgs)
        Const champs = BindingFlags.NonPublic Or BindingFlags.Instance
        For Each f In Application.OpenForms.Cast(Of Form).ToList()
            If f.GetType().Name = "DialogForm" Then
                Dim dlg = f.GetType().GetField("owner", champs).GetValue(f)
                ' Mono's file dialog makes the thumbnails of the listed images on a thread that holds
                ' a lock while it hands each one over; closing the dialog meanwhile waits on that lock
                ' for ever. The thread is stopped first, and the dialog answered at a later tick.
                Dim vue = GetType(FileDialog).GetField("mwfFileView", champs).GetValue(dlg)
                Dim vignettes = vue.GetType().GetField("thumbCreator", champs).GetValue(vue)
                Dim arret = If(vignettes Is Nothing, Nothing, vignettes.GetType().GetField("stopped", champs))
                If arret IsNot Nothing AndAlso Not CBool(arret.GetValue(vignettes)) Then
                    arret.SetValue(vignettes, True)
                    Continue For
                End If
                CType(GetType(FileDialog).GetField("fileNameComboBox", champs).GetValue(dlg), ComboBox).Text = aChoisir
                CType(GetType(FileDialog).GetField("openSaveButton", champs).GetValue(dlg), Button).PerformClick()
            ElseIf TypeOf f Is TORVATRO.MessageBox Then
                vus.Add(Ctrl(Of Label)(f, "Label_info").Text)
                Ctrl(Of Button)(f, "btn_OK").PerformClick()
            ElseIf f.GetType().Name = "MessageBoxForm" Then
                vus.Add(CStr(f.GetType().GetField("msgbox_text", champs).GetValue(f)))
                f.Close()
            End If
        Next
    End Sub

    ' A grey 24-bit BMP whose level at (x, y) is niveau(x, y).
    Private Function Image(nom As String, l As Integer, h As Integer, niveau As Func(Of Integer, Integer, Integer)) As String
        Dim f = Path.Combine(dossier, nom)
        Using b As New Drawing.Bitmap(l, h, Drawing.Imaging.PixelFormat.Format24bppRgb)
            For x = 0 To l - 1
                For y = 0 To h - 1
                    Dim v = niveau(x, y)
                    b.SetPixel(x, y, Drawing.Color.FromArgb(v, v, v))
                Next
            Next
            b.Save(f, Drawing.Imaging.ImageFormat.Bmp)
        End Using
        Return f
    End Function

    Private Sub PasDeFaute()
        Assert.True(fautes.Count = 0, String.Join(vbLf, fautes))
        Assert.False(vus.Any(Function(v) v.Contains("rror") OrElse v.Contains("could not")), String.Join(" | ", vus))
    End Sub

    ' An image of period 16 px, 256 px wide, opened and computed: the rotationally
    ' averaged spectrum peaks (beyond the lowest frequencies) at 1/16 px⁻¹.
    <Fact>
    Public Sub Longueur_interne_d_une_image_periodique()
        Dim f = Ouvre("btn_Internal_length_FFT_Click", "Internal_Length_FFT_Images")
        aChoisir = Image("periode16.bmp", 256, 256, Function(x, y) CInt(128 + 60 * Math.Cos(2 * Math.PI * x / 16) + 60 * Math.Cos(2 * Math.PI * y / 16)))
        Ctrl(Of TextBox)(f, "TB_pixel_size").Text = "1"
        Clique(f, "btn_open")
        Clique(f, "btn_compute")
        PasDeFaute()
        Dim grille = Ctrl(Of DataGridView)(f, "DataGridView1")
        Dim lignes = Enumerable.Range(0, grille.RowCount).Select(Function(i) {CDbl(grille.Rows(i).Cells(0).Value), CDbl(grille.Rows(i).Cells(1).Value)}).ToList()
        Dim pic = lignes.Skip(4).OrderByDescending(Function(p) p(1)).First()
        Assert.InRange(1 / pic(0), 15.0, 17.0)
    End Sub
End Class
Partial Public Class ImageToolsJobTests
    ' DIC: a reference image and the same pattern shifted 3 px in x are loaded, the calculation
    ' started: the images go to DIC_REF.bin / DIC_TGT.bin and dic.ctl lists one line per subset.
    <Fact>
    Public Sub Correlation_d_images_ecrit_ses_sous_domaines()
        Dim f = Ouvre("Btn_DIC_Click", "DIC")
        Dim motif As Func(Of Integer, Integer, Integer) = Function(x, y) CInt(128 + 50 * Math.Sin(x / 3.0) * Math.Cos(y / 5.0))
        aChoisir = Image("ref.bmp", 120, 100, motif)
        Clique(f, "btn_data1")
        aChoisir = Image("tgt.bmp", 120, 100, Function(x, y) motif(x - 3, y))
        Clique(f, "btn_data2")
        Ctrl(Of TabControl)(f, "TabControl1").SelectedIndex = 1
        Clique(f, "btn_run_DIC")
        PasDeFaute()
        Dim dossierProg = TORVATRO.ModulepublicDeclarations.mypath
        Assert.Equal(120 * 100 * 4, New FileInfo(Path.Combine(dossierProg, "DIC_TGT.bin")).Length)
        Dim ctl = File.ReadAllLines(Path.Combine(dossierProg, "dic.ctl"))
        Dim nb = CInt(ctl(11).Split(" "c)(0))
        Assert.True(nb > 0)
        Assert.Equal(12 + nb, ctl.Length)
    End Sub

    ' The rolling flow lines with the window's values, written to a .vel file for VPSC.
    <Fact>
    Public Sub Gradients_de_vitesse_du_laminage()
        Dim f = Ouvre("btn_flowlines_Click", "Flowlines")
        aChoisir = Path.Combine(dossier, "laminage.vel")
        Clique(f, "btn_refresh")
        PasDeFaute()
        ' One line per increment; the flow keeps the volume (L11 + L22 + L33 = 0) and stretches
        ' along the rolling direction at the entry.
        Dim vel = File.ReadAllLines(aChoisir)
        Dim nb = CInt(vel(2))
        Assert.Equal(3 + nb, vel.Length)
        Dim L = vel(3).Split({" "c}, StringSplitOptions.RemoveEmptyEntries).Select(Function(v) CDbl(v)).ToArray()
        Assert.True(L(2) > 0)
        Assert.Equal(0.0, L(2) + L(6) + L(10), 8)
    End Sub

    ' Three images become an mp4 of three frames.
    <Fact>
    Public Sub Film_de_trois_images()
        Dim f = Ouvre("btn_Movie_Click", "Video_Maker")
        For k = 1 To 3
            Dim pas = k
            aChoisir = Image("im" & k & ".bmp", 64, 48, Function(x, y) (x * pas) Mod 256)
            Clique(f, "btn_add_images")
        Next
        aChoisir = Path.Combine(dossier, "film.mp4")
        Clique(f, "btn_make_movie")
        PasDeFaute()
        Assert.Equal(3, Ctrl(Of ListBox)(f, "ListBox_images").Items.Count)
        Assert.True(New FileInfo(aChoisir).Length > 0)
    End Sub
End Class

' --- DIC.vb: the trim window typed before an image is loaded ---
Partial Public Class ImageToolsJobTests
    ' With no image the width and height left beside X1 = 5 and Y1 = 5 are none: the window's
    ' size boxes fall to 0 and no error is raised.
    <Fact>
    Public Sub Correlation_d_images_taille_du_cadre_avant_l_image()
        Dim f = Ouvre("Btn_DIC_Click", "DIC")
        Ctrl(Of NumericUpDown)(f, "NUD_trim_X1").Value = 5
        Ctrl(Of NumericUpDown)(f, "NUD_trim_Y1").Value = 5
        Ctrl(Of NumericUpDown)(f, "NUD_trim_X2").Value = 10
        Ctrl(Of NumericUpDown)(f, "NUD_trim_Y2").Value = 10
        Application.DoEvents()
        PasDeFaute()
        Assert.Equal({0D, 0D}, {Ctrl(Of NumericUpDown)(f, "NUD_trim_X2").Value, Ctrl(Of NumericUpDown)(f, "NUD_trim_Y2").Value})
    End Sub
End Class
' --- end DIC.vb ---

' --- selectionuser.vb and tab_control_custom.vb ---
Partial Public Class ImageToolsJobTests
    ' The selection (10, 10, 100, 100) dragged by its left handle 15 px past the box's left edge
    ' stops at the edge, and its right edge stays at 110.
    <Fact>
    Public Sub Selection_tiree_par_la_gauche_au_dela_du_bord()
        TORVATRO.ModulepublicDeclarations.flagtrim = False
        TORVATRO.ModulepublicDeclarations.flagtrimcancel = False
        Dim boite As New PictureBox With {.Size = New Drawing.Size(300, 300)}
        Dim selection As New TORVATRO.UserRect(New Drawing.Rectangle(10, 10, 100, 100))
        selection.SetPictureBox(boite)
        Dim souris = Sub(evenement As String, x As Integer)
                         boite.GetType().GetMethod(evenement, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(boite, {New MouseEventArgs(MouseButtons.Left, 1, x, 60, 0)})
                     End Sub
        souris("OnMouseDown", 10)
        souris("OnMouseMove", -5)
        souris("OnMouseUp", -5)
        Dim rect = CType(GetType(TORVATRO.UserRect).GetField("rect", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(selection), Drawing.Rectangle)
        Assert.Equal(New Drawing.Rectangle(0, 10, 110, 100), rect)
    End Sub

    ' Each of the two buttons of the custom tab control shows its own page.
    <Fact>
    Public Sub Onglets_choisis_par_les_deux_boutons()
        Dim f = CType(Activator.CreateInstance(Programme.GetType("TORVATRO.tab_control_custom", True)), Form)
        f.Show()
        Application.DoEvents()
        Dim onglets = Ctrl(Of TabControl)(f, "TabControl1")
        Clique(f, "Button2")
        Assert.Equal("TabPage2", onglets.SelectedTab.Name)
        Clique(f, "Button1")
        Assert.Equal("TabPage1", onglets.SelectedTab.Name)
        PasDeFaute()
    End Sub

    ' ECAE flow lines: the selected flowline of 100 increments is plotted with its own 100 points,
    ' not with the 500 points the nine main lines leave in the arrays.
    <Fact>
    Public Sub Ligne_ECAE_choisie_de_cent_increments()
        Dim f = Ouvre("btn_flowlines_Click", "Flowlines")
        Ctrl(Of NumericUpDown)(f, "nud_nbinc_ecae").Value = 100
        Application.DoEvents()
        PasDeFaute()
        Dim graphe = Ctrl(Of DataVisualization.Charting.Chart)(f, "Chart08")
        Assert.Equal(100, graphe.Series(0).Points.Count)
    End Sub

    ' Rolling: the flattened roll radius comes from the force per unit width, so the same pass on a
    ' strip 1 mm or 25 mm wide gives the same radius, larger than the 40 mm of the 80 mm roll.
    <Fact>
    Public Sub Rayon_aplati_du_laminage_independant_de_la_largeur()
        Dim f = Ouvre("btn_flowlines_Click", "Flowlines")
        Ctrl(Of TextBox)(f, "TB_LargeTole").Text = "1"
        Dim etroit = Ctrl(Of Label)(f, "lbl_rayondef").Text
        Ctrl(Of TextBox)(f, "TB_LargeTole").Text = "25"
        Application.DoEvents()
        PasDeFaute()
        Assert.True(CDbl(etroit) > 40, etroit)
        Assert.Equal(etroit, Ctrl(Of Label)(f, "lbl_rayondef").Text)
    End Sub
    ' In a 256 px image the 64 x 64 area picked from the size list is centred in the
    ' image; toggling the absolute value then offers every size up to the image's again.
    <Fact>
    Public Sub Longueur_interne_zone_choisie_dans_la_liste_des_tailles()
        Dim f = Ouvre("btn_Internal_length_FFT_Click", "Internal_Length_FFT_Images")
        aChoisir = Image("zone.bmp", 256, 256, Function(x, y) (x + y) Mod 256)
        Clique(f, "btn_open")
        Ctrl(Of ComboBox)(f, "CB_Size").SelectedItem = "64 x 64"
        Assert.Equal(96D, Ctrl(Of NumericUpDown)(f, "NUD_X_PD2").Value)
        Ctrl(Of CheckBox)(f, "CB_absolute_value").Checked = False
        Assert.Equal(4, Ctrl(Of ComboBox)(f, "CB_Size").Items.Count)
        PasDeFaute()
    End Sub

    ' A JPEG 250 px wide (rows padded to 752 bytes), dark left half, bright right half,
    ' is read unsheared: row 200 is still dark at x 10 and bright at x 240.
    <Fact>
    Public Sub Longueur_interne_d_un_JPEG_de_largeur_non_multiple_de_quatre()
        Dim f = Ouvre("btn_Internal_length_FFT_Click", "Internal_Length_FFT_Images")
        aChoisir = Path.Combine(dossier, "moitie.jpg")
        Using b As New Drawing.Bitmap(Image("moitie.bmp", 250, 256, Function(x, y) If(x < 125, 30, 220)))
            b.Save(aChoisir, Drawing.Imaging.ImageFormat.Jpeg)
        End Using
        Clique(f, "btn_open")
        PasDeFaute()
        Dim lu = CType(f.GetType().GetField("image_to_test_ini", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(f), Single(,))
        Assert.InRange(lu(10, 200), 0, 80)
        Assert.InRange(lu(240, 200), 170, 255)
    End Sub
    ' The three-point bilinear rescale the binning filter uses, 2 x 2 to 4 x 4 over a
    ' ramp 0 at y 0 and 10 at y 1: the samples half-way between the rows are 5.
    <Fact>
    Public Sub Reechantillonnage_trois_points_entre_deux_lignes()
        Dim img As Single(,) = {{0, 10}, {0, 10}}
        Dim sortie = CType(Programme.GetType("TORVATRO.MOD_Image", True).GetMethod("ImgProcessing___RescaleImage_Sng2D").Invoke(Nothing, {img, 4, 4, "BILINEAR_3PTS"}), Single(,))
        Assert.Equal(5.0, sortie(0, 1), 3)
        Assert.Equal(5.0, sortie(1, 1), 3)
    End Sub

    ' A red map one pixel high (a line scan) fitted into a 200 x 100 box comes out
    ' 200 x 1 and red, instead of failing on a bitmap zero pixels high.
    <Fact>
    Public Sub Carte_d_une_seule_ligne_ajustee_a_sa_boite()
        Using boite As New PictureBox With {.Size = New Drawing.Size(200, 100)}, carte As New Drawing.Bitmap(400, 1)
            For x = 0 To 399
                carte.SetPixel(x, 0, Drawing.Color.Red)
            Next
            Programme.GetType("TORVATRO.MOD_Interface", True).GetMethod("PicBox___Image_Zoom_and_TopLeftAlignment").Invoke(Nothing, {boite, carte, Drawing.Drawing2D.InterpolationMode.NearestNeighbor})
            Assert.Equal(New Drawing.Size(200, 1), boite.Image.Size)
            Assert.Equal(Drawing.Color.Red.ToArgb(), CType(boite.Image, Drawing.Bitmap).GetPixel(100, 0).ToArgb())
        End Using
    End Sub
End Class
' --- end ---
