' Builds the print-resolution PNG images for a report: tiled pole-figure sheets of three kinds, a
' grid of ODF sections with an optional reference frame, and a bar chart of component volume
' fractions. Make_Images drives the work. It calls Plot_PF_Papier for each pole figure and
' Trace_Euler_Papier for each shown ODF section, and pastes each returned bitmap into a larger
' canvas. Both drawing helpers scale up the object's pens, fonts and sizes, raise Color_Fill by 10
' and switch the shared colorbar name to its print variant. They draw, then undo the Color_Fill,
' palette and colour changes. The form-level La_Section_Marque flag must be 1220 while the
' reference frame is drawn, and it is set back to 1 afterwards.
Imports HDF5DotNet
Imports PureHDF
Imports System.Management
Imports PureHDF.VOL.Native
Imports System.Windows
Imports System.Runtime.InteropServices
Imports System.Math
Imports System.Data.SqlTypes
Imports System.Data.SqlClient
Imports System.Linq
Imports System.Windows.Forms.DataVisualization.Charting
Imports Microsoft.Win32

Partial Public Class Jalrotec
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Writes five PNG files, one after another, to the FichPath_* paths, reusing FdP and g for
    ''' each image: the EXP, COR and REC pole-figure sheets, the ODF section grid and the volume
    ''' chart.
    ''' </summary>
    Private Sub Make_Images()
        'creer les images textures des figures de pole, avec les différents types, et juste celles de grain
        'create the textured pole figure images

        Dim nb_x As Integer = 4 'nb de figures par ligne

        Dim nb_y As Integer = 1 'nb de figures par colonne
        Dim i As Integer
        Dim FdP As Bitmap
        Dim FdPParties As Bitmap
        Dim g As Graphics
        ' The parameters of both pole-figure collections are re-read first, so the sheets use the
        ' stored settings rather than whatever the screen last changed.
        Read_parametres_POLE_FIGURES(Lo_xipf_JALROTEC)
        Read_parametres_POLE_FIGURES(Lo_xipf_trace_PF_JALROTEC)
        FdP = New Bitmap(la_taille_FdP_Print.Width * nb_x, la_taille_FdP_Print.Height * nb_y, Imaging.PixelFormat.Format32bppArgb)
        g = Graphics.FromImage(FdP)

        i = 0
        For Each MY_PF In Lo_xipf_JALROTEC.Les_figure_pole
            If MY_PF.PF_Type = "EXP" Then
                i += 1
                ' The division by Norme is done in place on the figure's Levels and is not undone,
                ' so every call of Make_Images divides the EXP levels again.
                For j = 0 To MY_PF.Nb_Niveaux - 1
                    MY_PF.Levels(j) = MY_PF.Levels(j) / MY_PF.Norme
                Next
                FdPParties = Plot_PF_Papier(MY_PF, False)
                ' i counts only figures of the matching type, so a figure's slot follows its rank
                ' among matches rather than its place in the list; the row is Int((i - 1) / nb_x),
                ' e.g. the fifth match gives Int(4 / 4) = 1. The canvas is nb_x × nb_y slots,
                ' which is four with nb_y = 1.
                g.DrawImage(FdPParties, New Rectangle((i - 1) Mod nb_x * FdPParties.Width, Int((i - 1) / nb_x) * FdPParties.Height, FdPParties.Width, FdPParties.Height))
            End If
        Next MY_PF
        FdP.Save(FichPath_FDP_RAW, Drawing.Imaging.ImageFormat.Png)
        g.Dispose()
        FdP.Dispose()

        FdP = New Bitmap(la_taille_FdP_Print.Width * nb_x, la_taille_FdP_Print.Height * nb_y, Imaging.PixelFormat.Format32bppArgb)
        g = Graphics.FromImage(FdP)

        i = 0
        For Each MY_PF In Lo_xipf_JALROTEC.Les_figure_pole
            If MY_PF.PF_Type = "COR" Then
                i += 1
                FdPParties = Plot_PF_Papier(MY_PF, False)
                g.DrawImage(FdPParties, New Rectangle((i - 1) Mod nb_x * FdPParties.Width, Int((i - 1) / nb_x) * FdPParties.Height, FdPParties.Width, FdPParties.Height))
            End If
        Next MY_PF
        FdP.Save(FichPath_FDP_COR, Drawing.Imaging.ImageFormat.Png)
        g.Dispose()
        FdP.Dispose()

        FdP = New Bitmap(la_taille_FdP_Print.Width * nb_x, la_taille_FdP_Print.Height * nb_y, Imaging.PixelFormat.Format32bppArgb)
        g = Graphics.FromImage(FdP)

        i = 0
        ' REC figures come from the trace collection, not from Lo_xipf_JALROTEC like the EXP and
        ' COR sheets.
        For Each MY_PF In Lo_xipf_trace_PF_JALROTEC.Les_figure_pole
            If MY_PF.PF_Type = "REC" Then
                i += 1
                FdPParties = Plot_PF_Papier(MY_PF, False)
                g.DrawImage(FdPParties, New Rectangle((i - 1) Mod nb_x * FdPParties.Width, Int((i - 1) / nb_x) * FdPParties.Height, FdPParties.Width, FdPParties.Height))
            End If
        Next MY_PF
        FdP.Save(FichPath_FDP_REC, Drawing.Imaging.ImageFormat.Png)
        g.Dispose()
        FdP.Dispose()

        'Creer l'image de reference ODF pour le rapport

        Dim fact_Eul_p As Single
        fact_Eul_p = le_facteur_Euler_Print
        Dim ODF As Bitmap
        Dim i_e As Integer = -1
        Dim nb_x_ODF As Integer = 4
        Dim nb_y_ODF As Integer = 5

        ' Slot size comes from the first section only, so the grid assumes every shown section has
        ' the same angle limits as item 0.
        Dim sec0 = lo_ODF_Sections_JALROTEC.Les_Sections.Item(0)
        Dim slot_W As Single = sec0.Ang1_Limit * fact_Eul_p
        Dim slot_H As Single = sec0.Ang2_Limit * fact_Eul_p
        ' This mirrors the cylindrical sizing in Trace_Euler_Papier. For example, Ang1_Limit 360
        ' and Ang2_Limit 90 with a factor of 2 give square slots of CInt(90 × 1.5 × 2) = 270
        ' pixels instead of 720 × 180.
        If CB_Cylindrical_Sections.Checked AndAlso (sec0.Ang1_Limit <= 90 OrElse sec0.Ang1_Limit > 180) Then
            slot_W = CInt(sec0.Ang2_Limit * 1.5 * fact_Eul_p)
            slot_H = slot_W
        End If
        FdP = New Bitmap(slot_W * nb_x_ODF, slot_H * nb_y_ODF, Imaging.PixelFormat.Format32bppArgb)

        g = Graphics.FromImage(FdP)

        i_e = 0
        ' Only sections with Affiche_section set take a slot; the canvas holds 4 × 5 = 20 slots.
        For Each myECHSECToDF In lo_ODF_Sections_JALROTEC.Les_Sections
            If myECHSECToDF.Affiche_section Then
                i_e += 1
                ODF = New Bitmap(myECHSECToDF.Ang1_Limit * fact_Eul_p, myECHSECToDF.Ang2_Limit * fact_Eul_p, Imaging.PixelFormat.Format32bppArgb)
                ODF = Trace_Euler_Papier(myECHSECToDF)
                g.DrawImage(ODF, New Rectangle((i_e - 1) Mod nb_x_ODF * ODF.Width, Int((i_e - 1) / nb_x_ODF) * ODF.Height, ODF.Width, ODF.Height))
            End If

        Next
        ' Setting La_Section_Marque to 1220 makes Trace_Euler_Papier call Plot_Reference instead
        ' of Plot_section. The reference frame then takes the next free slot after the shown
        ' sections.
        If lo_ODF_Sections_JALROTEC.Les_Sections.Item(0).Affiche_Repere Then
            ODF = New Bitmap(lo_ODF_Sections_JALROTEC.Les_Sections.Item(0).Ang1_Limit * fact_Eul_p, lo_ODF_Sections_JALROTEC.Les_Sections.Item(0).Ang2_Limit * fact_Eul_p, Imaging.PixelFormat.Format32bppArgb)
            La_Section_Marque = 1220
            ODF = Trace_Euler_Papier(lo_ODF_Sections_JALROTEC.Les_Sections.Item(0))
            i_e += 1
            g.DrawImage(ODF, New Rectangle((i_e - 1) Mod nb_x_ODF * ODF.Width, Int((i_e - 1) / nb_x_ODF) * ODF.Height, ODF.Width, ODF.Height))
        End If
        ' The flag is reset to 1 whether or not the reference was drawn, so later section drawing
        ' takes the normal branch.
        La_Section_Marque = 1

        FdP.Save(FichPath_EULER_S, Drawing.Imaging.ImageFormat.Png)
        g.Dispose()
        FdP.Dispose()

        FdP = New Bitmap(la_taille_FdP_Print.Width * nb_x, la_taille_FdP_Print.Height * nb_y, Imaging.PixelFormat.Format32bppArgb)
        g = Graphics.FromImage(FdP)

        Dim myChart As New Chart
        myChart.Height = 1000
        myChart.Width = 1500
        myChart.Series.Clear()
        myChart.Legends.Clear()
        myChart.Series.Add(0)
        myChart.ChartAreas.Add(0)
        myChart.ChartAreas(0).AxisY.Title = "Volume Fraction (%)"
        myChart.ChartAreas(0).AxisX.MajorGrid.Enabled = False

        myChart.ChartAreas(0).AxisX.MinorGrid.Enabled = False
        myChart.ChartAreas(0).AxisY.Interval = 2.5
        ' Arrays are sized Count + 1, so one slot more than there are components stays at zero.
        Dim Volumes_Components(0 To lo_Components_JALROTEC.Count) As Single
        Dim error_volum(0 To lo_Components_JALROTEC.Count) As Single
        myChart.ChartAreas(0).AxisX.TitleFont = New Font("Microsoft Sans Serif", 24)
        myChart.ChartAreas(0).AxisY.TitleFont = New Font("Microsoft Sans Serif", 24)
        myChart.ChartAreas(0).AxisX.LabelStyle.Font = New Font("Microsoft Sans Serif", 16)
        myChart.ChartAreas(0).AxisY.LabelStyle.Font = New Font("Microsoft Sans Serif", 16)
        Dim i_comp As Integer = -1
        ' Every branch adds one bar in list order, with the volume clamped at 0, the component's
        ' colour and its Nom as label. This keeps i_comp equal to the point index used by
        ' ElementAt and Points(i_comp).
        For Each lacomp In lo_Components_JALROTEC
            If lacomp.Fibre = False Then
                i_comp += 1
                Volumes_Components(i_comp) = Max(0.0F, lacomp.Volume)
                myChart.Series(0).Points.AddY(Volumes_Components(i_comp))
                myChart.Series(0).Points.ElementAt(i_comp).Color = lacomp.Couleur
                myChart.Series(0).Points(i_comp).AxisLabel = lacomp.Nom

            Else
                If lacomp.Miller_Fibre = True Then
                    i_comp += 1
                    Volumes_Components(i_comp) = Max(0.0F, lacomp.Volume)
                    myChart.Series(0).Points.AddY(Volumes_Components(i_comp))
                    myChart.Series(0).Points.ElementAt(i_comp).Color = lacomp.Couleur
                    myChart.Series(0).Points(i_comp).AxisLabel = lacomp.Nom

                Else
                    i_comp += 1
                    Volumes_Components(i_comp) = Max(0.0F, lacomp.Volume)
                    myChart.Series(0).Points.AddY(Volumes_Components(i_comp))
                    myChart.Series(0).Points.ElementAt(i_comp).Color = lacomp.Couleur
                    myChart.Series(0).Points(i_comp).AxisLabel = lacomp.Nom

                End If

            End If

        Next
        ' The Y maximum is never below 1, so an all-zero chart still has a usable axis.
        myChart.ChartAreas(0).AxisY.Maximum = Max(Maxifromarray1D(Volumes_Components), 1.0F)
        myChart.ChartAreas(0).AxisY.Minimum = 0.0F
        ' Small ranges get finer ticks. For example, a maximum of 1.6 gives ticks every 0.5, while
        ' 2.5 or more keeps 2.5.
        If myChart.ChartAreas(0).AxisY.Maximum < 2.5 Then myChart.ChartAreas(0).AxisY.Interval = 0.5
        myChart.ChartAreas(0).AxisX.Interval = System.Convert.ToDouble(Math.Round(1, 0))
        myChart.Series(0).CustomProperties = "DrawingStyle= Cylinder"

        ' The chart is rendered straight to file by SaveImage; the FdP bitmap and g made for this
        ' step are only disposed.
        myChart.SaveImage(FichPath_GRPAH_C, Drawing.Imaging.ImageFormat.Png)
        g.Dispose()
        FdP.Dispose()
        myChart.Dispose()

    End Sub


    ''' <summary>
    ''' Returns a new bitmap of one ODF section, or of the reference frame when La_Section_Marque is
    ''' 1220. The section's level colours, Color_Fill and the ODF palette name are put back
    ''' afterwards. Its pens, font size, Taille_Projection_Directe and Composantes_Taille are left
    ''' at their print values.
    ''' </summary>
    Private Function Trace_Euler_Papier(ODF_sec As Une_Euler_Section) As Image


        ' This local factor scales only the line, font and component sizes. The bitmap size uses
        ' le_facteur_Euler_Print instead.
        Dim fact_Eul_p As Single = 3 'modifie le 19 04 2023 from 4 to 3
        'dessine une secion de la fonction ODF
        Dim trace_ODF As Boolean
        Dim old_palette As String = colorbar_ODF.name
        Dim ODF As Bitmap


        Dim Max_Delta_Section As System.Drawing.Size
        Max_Delta_Section = New System.Drawing.Size(0, 0)


        ' Cylindrical sections with Ang1_Limit up to 90 or above 180 get a square of 1.5 ×
        ' Ang2_Limit. Between 90 and 180, and in the flat case, the size is Ang1_Limit ×
        ' Ang2_Limit, all multiplied by le_facteur_Euler_Print.
        If CB_Cylindrical_Sections.Checked Then

            With ODF_sec
                If .Ang1_Limit <= 90 Then
                    Max_Delta_Section.Width = CInt(.Ang2_Limit * 1.5 * le_facteur_Euler_Print)
                    Max_Delta_Section.Height = CInt(.Ang2_Limit * 1.5 * le_facteur_Euler_Print)

                ElseIf .Ang1_Limit <= 180 Then
                    Max_Delta_Section.Width = CInt(.Ang1_Limit * le_facteur_Euler_Print)
                    Max_Delta_Section.Height = CInt(.Ang2_Limit * le_facteur_Euler_Print)
                Else
                    Max_Delta_Section.Width = CInt(.Ang2_Limit * 1.5 * le_facteur_Euler_Print)
                    Max_Delta_Section.Height = CInt(.Ang2_Limit * 1.5 * le_facteur_Euler_Print)
                End If
            End With
        Else
            With ODF_sec
                Max_Delta_Section.Width = CInt(.Ang1_Limit * le_facteur_Euler_Print)
                Max_Delta_Section.Height = CInt(.Ang2_Limit * le_facteur_Euler_Print)
            End With

        End If



        ODF = New Bitmap(Max_Delta_Section.Width, Max_Delta_Section.Height, Imaging.PixelFormat.Format32bppArgb)

        If La_Section_Marque = 1220 Then
            With ODF_sec


                ' Gray contour colours replace the level colours only when filled contours are
                ' drawn, i.e. Plot_Fill_Contour, or both Plot_Fill and Plot_Contour.
                trace_ODF = (.Plot_Fill_Contour Or (.Plot_Fill And .Plot_Contour))
                Dim old_color(0 To .Nb_Niveaux - 1) As Color
                ' On-screen control values are multiplied by 3 so that strokes and text keep their
                ' visual weight on the larger print bitmap. For example, a line thickness of 1
                ' becomes 3.
                .Ecriture_FontSize = NUD_fontsize_EUL.Value * fact_Eul_p
                .Repere_Pen = New Pen(Color.Black, NUD_LineThick.Value * fact_Eul_p)
                .Epaisseur_traits = NUD_LineThick.Value * fact_Eul_p
                .Contour_Pen.Width = NUD_LineThick.Value * fact_Eul_p
                .Taille_Projection_Directe = 1 * fact_Eul_p
                .Composantes_Taille = NUD_compsize.Value * fact_Eul_p
                .Ecriture_Brush = New SolidBrush(Color.Black)

                If trace_ODF Then
                    For i_col As Integer = 0 To .Nb_Niveaux - 1
                        old_color(i_col) = .Couleurs(i_col)
                    Next
                    For i_col As Integer = 0 To .Nb_Niveaux - 1
                        ' Each level gets a gray shade from its value within the NUD_minlevel to
                        ' NUD_maxlevel range; the original colours were saved just above and are
                        ' restored after drawing.
                        .Couleurs(i_col) = graycolorbar_Contour(NUD_minlevel.Value, NUD_maxlevel.Value, .Levels(i_col))
                    Next
                End If

                .Le_graphics = Graphics.FromImage(ODF)
                .Le_graphics.SmoothingMode = Drawing2D.SmoothingMode.HighQuality
                .Le_graphics.TextRenderingHint = System.Drawing.Text.TextRenderingHint.ClearTypeGridFit
                .Le_graphics.CompositingQuality = Drawing2D.CompositingQuality.HighQuality

                ' Color_Fill is raised by 10 only for the duration of the plot call and lowered by
                ' the same 10 right after, so the section ends with its previous value.
                .Color_Fill = .Color_Fill + 10
                ' Only the TORVATRO and TORVATRO_EXT palettes have print variants. Other palette names are
                ' left untouched and are not restored.
                If colorbar_ODF.name = "TORVATRO" Then colorbar_ODF.name = "TORVATRO_PRINT"
                If colorbar_ODF.name = "TORVATRO_EXT" Then colorbar_ODF.name = "TORVATRO_EXT_PRINT"

                ' Drawing goes through Le_graphics, which was pointed at the new bitmap above, so
                ' the reference frame lands in ODF rather than on screen.
                .Plot_Reference(CB_Cylindrical_Sections.Checked)
                .Color_Fill = .Color_Fill - 10
                If colorbar_ODF.name = "TORVATRO_PRINT" Then colorbar_ODF.name = old_palette
                If colorbar_ODF.name = "TORVATRO_EXT_PRINT" Then colorbar_ODF.name = old_palette

                If trace_ODF Then
                    For i_col As Integer = 0 To .Nb_Niveaux - 1
                        .Couleurs(i_col) = old_color(i_col)
                    Next
                End If
            End With
        Else

            With ODF_sec
                trace_ODF = (.Plot_Fill_Contour Or (.Plot_Fill And .Plot_Contour))
                Dim old_color(0 To .Nb_Niveaux - 1) As Color
                .Ecriture_FontSize = NUD_fontsize_EUL.Value * fact_Eul_p
                .Repere_Pen = New Pen(Color.Black, NUD_LineThick.Value * fact_Eul_p)
                .Epaisseur_traits = NUD_LineThick.Value * fact_Eul_p
                .Contour_Pen.Width = NUD_LineThick.Value * fact_Eul_p
                .Taille_Projection_Directe = 1 * fact_Eul_p
                .Composantes_Taille = NUD_compsize.Value * fact_Eul_p
                .Ecriture_Brush = New SolidBrush(Color.Black)

                If trace_ODF Then
                    For i_col As Integer = 0 To .Nb_Niveaux - 1
                        old_color(i_col) = .Couleurs(i_col)
                    Next
                    For i_col As Integer = 0 To .Nb_Niveaux - 1
                        .Couleurs(i_col) = graycolorbar_Contour(NUD_minlevel.Value, NUD_maxlevel.Value, .Levels(i_col))
                    Next
                End If


                .Color_Fill = .Color_Fill + 10
                If colorbar_ODF.name = "TORVATRO" Then colorbar_ODF.name = "TORVATRO_PRINT"
                If colorbar_ODF.name = "TORVATRO_EXT" Then colorbar_ODF.name = "TORVATRO_EXT_PRINT"

                .Le_graphics = Graphics.FromImage(ODF)
                .Le_graphics.SmoothingMode = Drawing2D.SmoothingMode.HighQuality
                .Le_graphics.TextRenderingHint = System.Drawing.Text.TextRenderingHint.ClearTypeGridFit
                .Le_graphics.CompositingQuality = Drawing2D.CompositingQuality.HighQuality
                ' Same set-up as the reference branch, but it draws the section's contents with
                ' Plot_section.
                .Plot_section(CB_Cylindrical_Sections.Checked)

                .Color_Fill = .Color_Fill - 10
                If colorbar_ODF.name = "TORVATRO_PRINT" Then colorbar_ODF.name = old_palette
                If colorbar_ODF.name = "TORVATRO_EXT_PRINT" Then colorbar_ODF.name = old_palette

                If trace_ODF Then
                    For i_col As Integer = 0 To .Nb_Niveaux - 1
                        .Couleurs(i_col) = old_color(i_col)
                    Next
                End If

            End With
        End If
        Return ODF
    End Function

    ''' <summary>
    ''' Draws one pole figure into a new bitmap of la_taille_FdP_Print size, scaling widths and
    ''' sizes by 5. Colours, Color_Fill and the pole-figure palette name are restored afterwards.
    ''' The pens, brushes and sizes keep their print values.
    ''' </summary>
    Private Function Plot_PF_Papier(PF As Pole_Figure, Fond_blanc As Boolean) As Image
        Dim fact_PF_p As Single = 5.0
        Dim old_palette As String = colorbar_PoleFig.name

        ' A wait cursor and progress bar, started with I_Step_G = 1 of N_Step_G, show while
        ' drawing; both are cleared by Me.Cursor and fin_PGB before returning.
        Me.Cursor = Cursors.WaitCursor
        I_Step_G = 1
        debut_PGB("Pole Figures plotting in progress", I_Step_G, N_Step_G)
        Dim bmp As New Bitmap(la_taille_FdP_Print.Width, la_taille_FdP_Print.Height, Imaging.PixelFormat.Format32bppArgb)
        Dim PFAplot As Pole_Figure
        PFAplot = PF
        ' The colour save and restore runs only under the same filled-contour condition as in
        ' Trace_Euler_Papier; here no gray shades are put in.
        Dim trace_PF As Boolean = (PFAplot.Plot_Fill_Contour Or (PFAplot.Plot_Fill And PFAplot.Plot_Contour))


        Dim old_color(0 To PFAplot.Nb_Niveaux - 1) As Color
        If trace_PF Then
            For i_col As Integer = 0 To PFAplot.Nb_Niveaux - 1
                old_color(i_col) = PFAplot.Couleurs(i_col)
            Next
        End If
        PFAplot.Le_graphics = Graphics.FromImage(bmp)
        ' A new 32bpp ARGB bitmap starts fully transparent, so with Fond_blanc False, as every
        ' call in Make_Images passes, the figure has no background.
        If Fond_blanc Then PFAplot.Le_graphics.FillRectangle(Brushes.White, New Rectangle(0, 0, bmp.Width, bmp.Height))    'Background color
        PFAplot.Le_graphics.SmoothingMode = Drawing2D.SmoothingMode.HighQuality
        PFAplot.Le_graphics.TextRenderingHint = System.Drawing.Text.TextRenderingHint.ClearTypeGridFit
        PFAplot.Le_graphics.CompositingQuality = Drawing2D.CompositingQuality.HighQuality

        PFAplot.Repere_Pen.Color = Color.Black
        PFAplot.Ecriture_Brush = Brushes.Black
        PFAplot.Wulf_Brush = Brushes.Black


        PFAplot.Color_Fill = PFAplot.Color_Fill + 10
        If colorbar_PoleFig.name = "TORVATRO" Then colorbar_PoleFig.name = "TORVATRO_PRINT"
        If colorbar_PoleFig.name = "TORVATRO_EXT" Then colorbar_PoleFig.name = "TORVATRO_EXT_PRINT"

        PFAplot.Ecriture_FontSize = NUD_Font_Size.Value * fact_PF_p

        PFAplot.Epaisseur_traits = NUD_LineThick.Value * fact_PF_p
        PFAplot.Taille_Projection_Directe = 1
        PFAplot.Composantes_Taille = NUD_compsize.Value * fact_PF_p
        PFAplot.Contour_Pen.Width = PFAplot.Epaisseur_traits
        PFAplot.Repere_Pen.Width = PFAplot.Epaisseur_traits
        ' This reduces to 4 × NUD_taille_wulf, e.g. a value of 2 gives a Wulff trait of 8.
        PFAplot.Wulf_Trait = NUD_taille_wulf.Value * 4 * fact_PF_p / 5.0F
        PFAplot.plot_Graphics()

        PFAplot.Color_Fill = PFAplot.Color_Fill - 10

        ' The print palette is switched back only if it is still one of the two print names set
        ' above.
        If colorbar_PoleFig.name = "TORVATRO_PRINT" Then colorbar_PoleFig.name = old_palette
        If colorbar_PoleFig.name = "TORVATRO_EXT_PRINT" Then colorbar_PoleFig.name = old_palette

        If trace_PF Then
            'on retablit les anciennesvaleurs des niveaux de couleurs.
            For i_col As Integer = 0 To PFAplot.Nb_Niveaux - 1
                PFAplot.Couleurs(i_col) = old_color(i_col)
            Next
        End If
        ' This clears only the local variable; the caller's figure keeps the settings made here.
        PFAplot = Nothing

        Me.Cursor = Cursors.Default

        fin_PGB()
        Return bmp
    End Function

End Class
