' Writes a report of the open EBSD data set. do_un_rapport takes the ticked maps that are already
' computed and saves each one as a PNG in a report folder beside the data. When CB_word_doc is
' ticked, it also lays the maps out in a Word document and exports that document to PDF.
' ouvrepresentation separately starts a PowerPoint presentation with one title slide. The
' class-level fields DIR_REPORT, word_doc, paracorps, ppt_app, ppt_doc and ppt_nbslide hold the
' state these steps share.
Imports System.IO

Partial Public Class report_EBSD

    ''' <summary>
    ''' EBSD report of the open data set, in DIR_REPORT (the folder "name_report" beside the data):
    ''' one PNG per ticked map that the EBSD window holds (maps not yet computed there are left
    ''' out), and with CB_word_doc a Word document giving the data set and each map with its
    ''' title and comment, saved as PDF.
    ''' </summary>
    Private Sub do_un_rapport()
        DIR_REPORT = Path.Combine(DirName_TORVATRO, FileSansExt & "_report")
        ' CreateDirectory does nothing when the folder already exists, so a rerun writes into the
        ' same folder.
        Directory.CreateDirectory(DIR_REPORT)
        ' The three IPF boxes all pair with map_IPF, so the same map can appear up to three times
        ' in this list.
        Dim choix As New List(Of KeyValuePair(Of CheckBox, MAP)) From {
            New KeyValuePair(Of CheckBox, MAP)(CB_band_Contrast, map_BC), New KeyValuePair(Of CheckBox, MAP)(CB_Band_slope, map_BS),
            New KeyValuePair(Of CheckBox, MAP)(CB_MAD, map_MAD), New KeyValuePair(Of CheckBox, MAP)(CB_phase, map_PH),
            New KeyValuePair(Of CheckBox, MAP)(CB_Euler, map_Euler), New KeyValuePair(Of CheckBox, MAP)(CB_rep_orient_ipfx, map_IPF),
            New KeyValuePair(Of CheckBox, MAP)(CB_rep_orient_ipfy, map_IPF), New KeyValuePair(Of CheckBox, MAP)(CB_rep_orient_ipfz, map_IPF),
            New KeyValuePair(Of CheckBox, MAP)(CB_rep_orient_tex_comp, map_COMPO), New KeyValuePair(Of CheckBox, MAP)(CB_rep_bound_all, map_BOUND),
            New KeyValuePair(Of CheckBox, MAP)(CB_rep_bound_part, map_BOUNDPAR), New KeyValuePair(Of CheckBox, MAP)(CB_rep_bound_cust, map_BOUNDCOL),
            New KeyValuePair(Of CheckBox, MAP)(CB_rep_bound_CSL, map_CSL), New KeyValuePair(Of CheckBox, MAP)(CB_rep_grain_detect, map_GRAIN),
            New KeyValuePair(Of CheckBox, MAP)(CB_rep_twin_detect, map_Twin), New KeyValuePair(Of CheckBox, MAP)(CB_rep_Grain_int, map_GRAV_D),
            New KeyValuePair(Of CheckBox, MAP)(CB_rep_gnd_norm, map_KAM), New KeyValuePair(Of CheckBox, MAP)(CB_rep_prop_elas, map_prop_Young),
            New KeyValuePair(Of CheckBox, MAP)(CB_rep_prop_th_exp, map_prop_TE), New KeyValuePair(Of CheckBox, MAP)(CB_rep_prop_ther_cond, map_prop_TC),
            New KeyValuePair(Of CheckBox, MAP)(CB_rep_prop_elec_res, map_prop_ER), New KeyValuePair(Of CheckBox, MAP)(CB_rep_prop_mech_loss, map_prop_ML)}
        ' A ticked box whose map is Nothing is dropped, and Distinct keeps one copy of a repeated
        ' map, so ticking both ipfx and ipfz gives a single IPF entry.
        Dim les_maps As List(Of MAP) = choix.Where(Function(c) c.Key.Checked And c.Value IsNot Nothing).Select(Function(c) c.Value).Distinct.ToList

        If CB_word_doc.Checked Then
            word_doc = New Microsoft.Office.Interop.Word.Document
            word_doc.PageSetup.Orientation = Microsoft.Office.Interop.Word.WdOrientation.wdOrientPortrait
            ajoute_une_ligne("TORVATRO EBSD report - " & FileSansExt & " - " & Date.Now.ToString("dd.MM.yyyy"))
            ajoute_une_ligne(NomUTILISATEUR & " " & NomUTILISATEUR2)
            ajoute_une_ligne("Map: " & lo_EBSD.NbpixX & " x " & lo_EBSD.NbpixY & " points, steps " & lo_EBSD.stepX & " x " & lo_EBSD.stepY & " µm, " & lo_EBSD.Nbphase & " phase(s)")
        End If
        For k = 0 To les_maps.Count - 1
            ' Files are numbered from 01 in list order, and characters not allowed in file names
            ' are replaced by splitting the title and rejoining with underscores, e.g. title "A/B"
            ' as the first map gives "01_A_B.png".
            Dim fichier As String = Path.Combine(DIR_REPORT, (k + 1).ToString("00") & "_" & String.Join("_", les_maps(k).titre.Split(Path.GetInvalidFileNameChars)) & ".png")
            ' The PNG must be written before the Word block, because AddPicture reads the image
            ' back from this file.
            EBSD_Interface.savemapasclipboard2(les_maps(k), True, False).Save(fichier, Imaging.ImageFormat.Png)
            If CB_word_doc.Checked Then
                ajoute_une_ligne(les_maps(k).titre)
                paracorps = word_doc.Paragraphs.Add
                paracorps.Range.InlineShapes.AddPicture(fichier)
                ajoute_une_ligne(les_maps(k).COMMENTAIRE)
            End If
        Next
        If CB_word_doc.Checked Then
            word_doc.ExportAsFixedFormat(Path.Combine(DIR_REPORT, FileSansExt & "_report.pdf"), Microsoft.Office.Interop.Word.WdExportFormat.wdExportFormatPDF)
            ' The Word document is closed without saving once the PDF has been exported.
            word_doc.Close(SaveChanges:=False)
        End If
    End Sub

    ''' <summary>
    ''' Opens a new PowerPoint presentation whose first slide (title, data file, date and user)
    ''' the map slides are duplicated from.
    ''' </summary>
    Private Sub ouvrepresentation()
        ppt_app = New Microsoft.Office.Interop.PowerPoint.Application
        ppt_doc = ppt_app.Presentations.Add()
        Dim titre = ppt_doc.Slides.Add(1, Microsoft.Office.Interop.PowerPoint.PpSlideLayout.ppLayoutBlank)
        Dim lignes() As String = {"TORVATRO EBSD report", FileSansExt, Date.Now.ToString("dd.MM.yyyy") & " - " & NomUTILISATEUR & " " & NomUTILISATEUR2}
        For i = 0 To lignes.Length - 1
            ' Each line gets a full-width box 60 points high, the first at 150 and each next one
            ' 80 points lower, e.g. the third at 310.
            titre.Shapes.AddTextbox(Microsoft.Office.Core.MsoTextOrientation.msoTextOrientationHorizontal, 0, 150 + 80 * i, ppt_doc.PageSetup.SlideWidth, 60).TextFrame.TextRange.Text = lignes(i)
        Next
        ' Counts the one slide the presentation now holds.
        ppt_nbslide = 1
    End Sub

End Class
