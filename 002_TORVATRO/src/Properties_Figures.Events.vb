' Event handlers of the pole-figure window for the level settings, the zoom buttons and the export
' of images. A level change passes the two level spin boxes to actualise_Panel_levels, maximum
' first, and Trace_Figure then redraws. Every export goes through Image_Figure, whether to a file,
' the clipboard, the report or the printer. Image_Figure reads the panel settings with
' Read_Plot_Param_PF and lets the figure plot into a fresh bitmap. Single-figure actions pick
' their figure through Figure_Courante, which follows the thumbnail last clicked.
Imports System.Drawing.Imaging

Partial Public Class Properties_Figures
    Inherits System.Windows.Forms.Form

#Region "levels"

    Private Sub Btn_ADPlevel_Click(sender As Object, e As EventArgs) Handles Btn_ADPlevel.Click
        actualise_Panel_levels(CSng(NUD_maxlevel.Value), CSng(NUD_minlevel.Value))
        Trace_Figure()
    End Sub

    ''' <summary>
    ''' Levels back to the span of all figures, floored at 1 and 0.7 as in Routine_EXE.
    ''' </summary>
    Private Sub Btn_Reset_Levels_Click(sender As Object, e As EventArgs) Handles Btn_Reset_Levels.Click
        ' The first figure replaces both starting values. For example, figures spanning 0.2 to
        ' 3.456 and 0.9 to 2.1 end with 3.46 as the maximum and 0.7 as the minimum, because 0.2
        ' falls below the 0.7 floor.
        Dim max_loc As Single = -1000.0
        Dim min_loc As Single = 1000.0
        For Each PF As Pole_Figure In Lo_XIPF_Properties.Les_figure_pole
            If max_loc < PF.Intens_Max Then max_loc = PF.Intens_Max
            If min_loc > PF.Intens_Min Then min_loc = PF.Intens_Min
        Next
        NUD_maxlevel.Value = Math.Round(Math.Max(1, max_loc), 2)
        NUD_minlevel.Value = Math.Round(Math.Max(0.7, min_loc), 2)
        actualise_Panel_levels(CSng(NUD_maxlevel.Value), CSng(NUD_minlevel.Value))
        Trace_Figure()
    End Sub

    Private Sub Levels_Changed(sender As Object, e As EventArgs) Handles NUD_nblevel.ValueChanged, CB_evol_Textures.SelectedIndexChanged, CB_levelcolor_Textures.SelectedIndexChanged
        ' These events can fire while the form is still being set up, before it has a handle or
        ' any figure data, and the guard skips the redraw then.
        If Not IsHandleCreated OrElse Lo_XIPF_Properties Is Nothing Then Exit Sub
        actualise_Panel_levels(CSng(NUD_maxlevel.Value), CSng(NUD_minlevel.Value))
        Trace_Figure()
    End Sub

    ''' <summary>
    ''' Colour of one level; Read_Plot_Param_PF reads it from the button at the next drawing.
    ''' </summary>
    Private Sub Button_Level_Click(sender As Object, e As EventArgs) Handles Button1.Click, Button2.Click, Button3.Click, Button4.Click, Button5.Click, Button6.Click, Button7.Click, Button8.Click, Button9.Click, Button10.Click, Button11.Click, Button12.Click
        ' Cancelling the dialog keeps the old colour. No redraw happens here, so the new colour
        ' shows at the next Trace_Figure.
        If ColorDialog1.ShowDialog() = DialogResult.OK Then
            CType(sender, Button).BackColor = ColorDialog1.Color
        End If
    End Sub

#End Region

#Region "tool strip and size"

    Private Sub Properties_Figures_Resize(sender As Object, e As EventArgs) Handles Me.Resize
        Rize_Done = True
    End Sub

    Private Sub ToolStripBtn_Redraw_Click(sender As Object, e As EventArgs) Handles ToolStripBtn_Redraw.Click
        Trace_Figure()
    End Sub

    Private Sub ToolStripButton_Xray_Zoom_Plus_Click(sender As Object, e As EventArgs) Handles ToolStripButton_Xray_Zoom_Plus.Click
        ' The factor goes up in steps of 0.1 and is capped at 5.0, so 4.95 becomes 5.0 rather than
        ' 5.05.
        Xray_Zoom_Factor = CSng(Math.Min(Xray_Zoom_Factor + 0.1, 5.0))
        Trace_Figure()
    End Sub

    Private Sub ToolStripButton_Xray_Zoom_moins_Click(sender As Object, e As EventArgs) Handles ToolStripButton_Xray_Zoom_moins.Click
        Xray_Zoom_Factor = CSng(Math.Max(Xray_Zoom_Factor - 0.1, 0.2))
        Trace_Figure()
    End Sub

    Private Sub ToolStripButton_Xray_Zoom_Resize_Click(sender As Object, e As EventArgs) Handles ToolStripButton_Xray_Zoom_Resize.Click
        Xray_Zoom_Factor = 1.0
        Taille_Initiale()
        Trace_Figure()
    End Sub

#End Region

#Region "images"

    ''' <summary>
    ''' Figure lafig (0-based) drawn at the size of its picture box.
    ''' </summary>
    Private Function Image_Figure(lafig As Integer) As Bitmap
        Read_Plot_Param_PF(lafig)
        ' The bitmap takes the size of the control at the same position in FlowLayoutPanel1, so
        ' those controls must be in the order of Les_figure_pole. Each side is floored at 1
        ' because a Bitmap cannot have a zero width or height.
        Dim laimage As New Bitmap(Math.Max(1, FlowLayoutPanel1.Controls(lafig).Width), Math.Max(1, FlowLayoutPanel1.Controls(lafig).Height), PixelFormat.Format32bppArgb)
        ' The figure keeps this Graphics in Le_graphics and plot_Graphics draws through it, so the
        ' bitmap holds the picture once the call returns.
        Lo_XIPF_Properties.Les_figure_pole(lafig).Le_graphics = Graphics.FromImage(laimage)
        Lo_XIPF_Properties.Les_figure_pole(lafig).plot_Graphics()
        Return laimage
    End Function

    Private Function Images_Figures() As List(Of Bitmap)
        Dim les_images As New List(Of Bitmap)
        For ifig As Integer = 0 To Lo_XIPF_Properties.Les_figure_pole.Count - 1
            les_images.Add(Image_Figure(ifig))
        Next
        Return les_images
    End Function

    ''' <summary>
    ''' All figures side by side in rows, as they stand in the window.
    ''' </summary>
    Private Function Image_Toutes_Figures() As Bitmap
        Dim les_images As List(Of Bitmap) = Images_Figures()
        ' The column count is as many images as fit across the panel, kept between 1 and the
        ' figure count. A 500-pixel panel with 160-pixel images and 7 figures gives ncol 3 and
        ' nlin Ceiling(7/3) = 3.
        Dim ncol As Integer = Math.Max(1, Math.Min(les_images.Count, FlowLayoutPanel1.Width \ Math.Max(1, les_images(0).Width)))
        Dim nlin As Integer = CInt(Math.Ceiling(les_images.Count / ncol))
        Dim lebmp As New Bitmap(les_images(0).Width * ncol, les_images(0).Height * nlin, PixelFormat.Format32bppArgb)
        Using g As Graphics = Graphics.FromImage(lebmp)
            For i As Integer = 0 To les_images.Count - 1
                ' Image i goes to column i Mod ncol and row i \ ncol, both counted from 0, on a
                ' grid sized by the first image. With ncol 3, image 4 lands in column 1, row 1.
                g.DrawImage(les_images(i), (i Mod ncol) * les_images(0).Width, (i \ ncol) * les_images(0).Height)
            Next
        End Using
        Return lebmp
    End Function

    Private Function Figure_Courante() As Integer
        ' The value is clamped to a valid 0-based index: a La_Figure_Marque of 0 gives 0, and 20
        ' with 18 figures gives 17.
        Return Math.Max(0, Math.Min(La_Figure_Marque - 1, Lo_XIPF_Properties.Les_figure_pole.Count - 1))
    End Function

    Private Function Demande_Fichier(nom As String) As String
        SaveFileDialog_PF.Filter = "Png files (*.png)|*.png"
        SaveFileDialog_PF.InitialDirectory = DirName_TORVATRO
        SaveFileDialog_PF.FileName = nom & ".png"
        If SaveFileDialog_PF.ShowDialog() = DialogResult.OK Then Return SaveFileDialog_PF.FileName
        Return ""
    End Function

    Private Sub toolstrip_btn_save_Click(sender As Object, e As EventArgs) Handles toolstrip_btn_save.Click
        ' The suggested name carries the 1-based figure number, for example FileSansExt followed
        ' by _PF3 for index 2.
        Dim nom As String = Demande_Fichier(FileSansExt & "_PF" & (Figure_Courante() + 1).ToString)
        If nom <> "" Then Image_Figure(Figure_Courante()).Save(nom, ImageFormat.Png)
    End Sub

    Private Sub ToolStrip_clipboard_Click(sender As Object, e As EventArgs) Handles ToolStrip_clipboard.Click
        Clipboard.SetImage(Image_Figure(Figure_Courante()))
    End Sub

    Private Sub Save_All_to_One_Click(sender As Object, e As EventArgs) Handles Save_All_to_One.Click, ToolStrip_btn_save_all.Click
        Dim nom As String = Demande_Fichier(FileSansExt & "_PF_all")
        If nom <> "" Then Image_Toutes_Figures().Save(nom, ImageFormat.Png)
    End Sub

    ''' <summary>
    ''' One file per figure: the chosen name followed by _1, _2 ...
    ''' </summary>
    Private Sub Save_All_to_several_Click(sender As Object, e As EventArgs) Handles Save_All_to_several.Click
        Dim nom As String = Demande_Fichier(FileSansExt & "_PF")
        If nom = "" Then Exit Sub
        Dim les_images As List(Of Bitmap) = Images_Figures()
        For i As Integer = 0 To les_images.Count - 1
            ' ChangeExtension with Nothing strips the extension, so a chosen run_PF.png yields
            ' run_PF_1.png, run_PF_2.png and so on.
            les_images(i).Save(IO.Path.ChangeExtension(nom, Nothing) & "_" & (i + 1).ToString & ".png", ImageFormat.Png)
        Next
    End Sub

    Private Sub ToolStrip_Add_Report_Click(sender As Object, e As EventArgs) Handles ToolStrip_Add_Report.Click
        Ajoute_image_au_rapport(Image_Figure(Figure_Courante()), "Pole figure: " & FileSansExt)
    End Sub

    Private Sub ToolStrip_Add_Report_all_Click(sender As Object, e As EventArgs) Handles ToolStrip_Add_Report_all.Click
        Ajoute_Images_Report(Images_Figures(), "Pole figures: " & FileSansExt)
    End Sub

    ''' <summary>
    ''' The figure being shown, on the printed page.
    ''' </summary>
    Private Sub PrintDocument1_PrintPage(sender As Object, e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage
        ' The bitmap is drawn at its own size at the top-left corner of the margins, not scaled to
        ' fit the page.
        e.Graphics.DrawImage(Image_Figure(Figure_Courante()), e.MarginBounds.Location)
    End Sub

#End Region

End Class
