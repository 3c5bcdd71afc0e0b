' Moves fit settings between the profile form's controls and the scan objects held by lo_PROF, and
' adds chart and map helpers. PROF_Lecture_Fit_Param writes the phase codes, peak parameters,
' background zones and function choice from the module arrays and controls into the marked scan.
' PROF_Lecture_Param_Fit turns the region of interest, the background bounds and the minimisation
' choice into indices and codes, and applies them to every scan. Faitunecarto renders a flat
' Single array as a palette bitmap. The remaining helpers annotate a chart, clamp a value to a
' NumericUpDown, set the phase count on each scan and fill the status strip for a pole figure.
Imports System.Drawing.Imaging
Imports System.Runtime.InteropServices
Imports System.Windows.Forms.DataVisualization.Charting

Partial Public Class PROFILES
    Inherits System.Windows.Forms.Form
    'partie KOALA

    Private Sub PROF_Lecture_Fit_Param() 'copie les param du fit sur les labels

        Try

            ' Does nothing without a loaded profile object, or while Prof_Initialisation is set,
            ' because control events fire while the form is still being filled.
            If lo_PROF Is Nothing Then Exit Sub

            If Prof_Initialisation = True Then Exit Sub

            ' Readdroites must run first so that sya…syga, SF and the peak arrays read below hold
            ' the current parameter file values.
            Readdroites() 'Lit le fichier param et définit les droites et leur limites pour la deconvolution

            ' le_scan_marque is 1-based, so the marked scan sits at index le_scan_marque - 1.
            With lo_PROF.les_scans(lo_PROF.le_scan_marque - 1) 'on fixe tout pour avoir les bonnes infos  pour le stockage hdf5
                .Phases.Clear()
                ' One phase code is computed per phase from that phase's six lattice parameters,
                ' and the scan's phase list is rebuilt in the same order.
                ReDim .Code_Phase(CInt(NUD_nbphase_prof.Value - 1))
                For IndPhase As Decimal = 0 To (NUD_nbphase_prof.Value - 1)
                    .Code_Phase(CInt(IndPhase)) = .detectCode(sya(CInt(IndPhase)), syb(CInt(IndPhase)), syc(CInt(IndPhase)), syal(CInt(IndPhase)), sybe(CInt(IndPhase)), syga(CInt(IndPhase)))
                    .Phases.Add(lo_PROF.les_Phases(CInt(IndPhase)))
                Next
                lo_PROF.Nb_Phases = .Phases.Count

                For i As Integer = 0 To .Fit_param_a.Length - 1
                    .Fit_param_a(i) = sya(i)
                    .Fit_param_b(i) = syb(i)
                    .Fit_param_c(i) = syc(i)
                    .Fit_param_alpha(i) = syal(i)
                    .Fit_param_beta(i) = sybe(i)
                    .Fit_param_gamma(i) = syga(i)
                    .Fit_fact_form(i) = SF(i)
                Next

                Dim compteur(9) As Integer
                .Fit_nb_phase = NUD_nbphase_prof.Value

                ' picPhase holds a 1-based phase number for each peak, so phase i collects the
                ' peaks whose value is i + 1. For example, picPhase = {1,2,1} gives 2 planes for
                ' phase 0 and 1 plane for phase 1.
                For i As Integer = 0 To .Fit_nb_phase - 1
                    .Fit_nb_planParPhase(i) = 0
                    For j As Decimal = 0 To NUD_prof_nbpeak.Value - 1
                        If picPhase(j) = i + 1 Then
                            .Fit_nb_planParPhase(i) += 1
                            compteur(i) = picPhase(j)
                        End If
                    Next
                Next

                ' The second pass stores each phase's peaks in their original peak order, with
                ' conpt as the plane slot inside that phase, restarting at -1 for each phase.
                Dim conpt As Integer = -1
                For i As Integer = 0 To .Fit_nb_phase - 1
                    conpt = -1
                    For j As Decimal = 0 To NUD_prof_nbpeak.Value - 1
                        If picPhase(j) = i + 1 Then
                            conpt += 1
                            .Fit_FWHM(i, conpt) = FWHM(j)
                            .Fit_intens(i, conpt) = picintens(j)
                            .Fit_peak_deb(i, conpt) = thetai(j)
                            .Fit_peak_fin(i, conpt) = thetaf(j)
                            .Fit_hkl(i, conpt, 0) = Xh(j)
                            .Fit_hkl(i, conpt, 1) = Xk(j)
                            .Fit_hkl(i, conpt, 3) = Xl(j)
                        End If
                    Next
                Next

                If CB_bgd.Checked = True Then  'bkgd avec fit
                    .BkGd_type = 1
                    .BkGd_degree = NUD_degree.Value
                    Dim indice As Integer = 0
                    ' Each background interval becomes a pair of data indices. The start is the
                    ' first point whose 2θ lies above the lower bound, forced to at least 1. The
                    ' end is the first point above the upper bound, or Nb_Donnees_lu if no point
                    ' is. For example, with 2θ = 20, 20.1, 20.2 and a lower bound of 20.05, the
                    ' start is 1.
                    For ind As Decimal = 0 To NUD_interval_bgd.Value - 1
                        For indice = 0 To lo_PROF.Nb_Donnees_lu - 1
                            If borne_inf_bdf(CInt(ind)) < .Deux_theta(indice) Then Exit For
                        Next
                        .BkGd_zones_debut(CInt(ind)) = Math.Max(indice, 1)
                        For indice = 0 To lo_PROF.Nb_Donnees_lu - 1
                            If borne_sup_bdf(CInt(ind)) < .Deux_theta(indice) Then Exit For
                        Next
                        .BkGd_zones_fin(CInt(ind)) = indice
                    Next
                Else
                    .BkGd_type = 0
                End If

                ' K alpha 2 stripping takes priority over K beta when both boxes are checked,
                ' giving code 1, 2 or 0.
                If CB_Prof_K_alpha_2.Checked = True Then  'K alpha
                    .Strip_K_alpha2 = 1
                ElseIf CB_Prof_K_beta.Checked = True Then
                    .Strip_K_alpha2 = 2
                Else
                    .Strip_K_alpha2 = 0
                End If

                ' Maps the chosen profile function to its numeric code. An unlisted item leaves
                ' prof_Code_Fonction unchanged.
                Select Case CB_Math_Func_prof.SelectedItem.ToString
                    Case "Pearson VII"
                        prof_Code_Fonction = 1
                    Case "Voigt"
                        prof_Code_Fonction = 2
                    Case "Gauss"
                        prof_Code_Fonction = 4
                    Case "Lorentz"
                        prof_Code_Fonction = 3
                    Case "Pseudo-Voigt"
                        prof_Code_Fonction = 21
                End Select
            End With


        Catch ex As Exception
            ' Any exception here ends in a generic message box, and the scan may then be left
            ' partly updated.
            MsgBox("Something went wrong during the profile calculation, please contact the TORVATRO team.")
        End Try
    End Sub

    ''' <summary>
    ''' Works on the scan at PRF_Profile - 1, then copies the results to all scans.
    ''' </summary>
    Private Sub PROF_Lecture_Param_Fit() 'copie les labels sur les param du fit
        'lit les differents boxe controles et set l'objet scan avec les valeurs lues sur les box controles

        'recuperer les indices du  debut de la ROI
        Dim indice As Integer
        Dim i As Integer
        ' Finds the first point whose 2θ reaches NUD_Interest_max. The index stored is one past
        ' it, capped at Nb_Donnees_lu. For example, with 2θ = 10, 10.5, 11 and a max of 10.5, i =
        ' 1 and Indice_roi_max = 2. If no point reaches the max, the loop ends with i =
        ' Nb_Donnees_lu and the cap keeps that value.
        For i = 0 To lo_PROF.les_scans(PRF_Profile - 1).Nb_Donnees_lu - 1
            If NUD_Interest_max.Value <= lo_PROF.les_scans(PRF_Profile - 1).Deux_theta(i) Then
                Exit For
            End If
        Next
        Dim Indice_roi_max As Integer = Math.Min(i + 1, lo_PROF.les_scans(PRF_Profile - 1).Nb_Donnees_lu) 'indice du pas avant

        For i = 0 To lo_PROF.les_scans(PRF_Profile - 1).Nb_Donnees_lu - 1
            If NUD_Interest_min.Value <= lo_PROF.les_scans(PRF_Profile - 1).Deux_theta(i) Then
                Exit For
            End If
        Next
        ' The minimum uses the same rule as the maximum, so equal values mean both bounds landed
        ' on the same step.
        Dim Indice_roi_min As Integer = Math.Min(i + 1, lo_PROF.les_scans(PRF_Profile - 1).Nb_Donnees_lu) 'indice du pas avant
        If Indice_roi_max = Indice_roi_min Or Indice_roi_max > lo_PROF.les_scans(PRF_Profile - 1).Nb_Donnees_lu Then
            MsgBox("The R.O.I. indices are out of limits, this should not happen.")
        End If

        ' The zone arrays are reset to five -1 entries, which limits NUD_interval_bgd to at most
        ' five intervals here.
        ReDim lo_PROF.les_scans(PRF_Profile - 1).BkGd_zones_debut(4)
        lo_PROF.les_scans(PRF_Profile - 1).BkGd_zones_debut = {-1, -1, -1, -1, -1}
        ReDim lo_PROF.les_scans(PRF_Profile - 1).BkGd_zones_fin(4)
        lo_PROF.les_scans(PRF_Profile - 1).BkGd_zones_fin = {-1, -1, -1, -1, -1}
        For ind As Decimal = 0 To NUD_interval_bgd.Value - 1
            indice = 0
            For indice = 0 To lo_PROF.Nb_Donnees_lu - 1
                If borne_inf_bdf(CInt(ind)) < lo_PROF.les_scans(PRF_Profile - 1).Deux_theta(indice) Then Exit For
            Next
            ' Unlike PROF_Lecture_Fit_Param, both zone ends are clamped to the last data index
            ' instead of being allowed to reach Nb_Donnees_lu.
            Dim ICOUX As Integer = Math.Min(indice, lo_PROF.Nb_Donnees_lu - 1)
            lo_PROF.les_scans(PRF_Profile - 1).BkGd_zones_debut(CInt(ind)) = ICOUX
            For indice = 0 To lo_PROF.Nb_Donnees_lu - 1
                If borne_sup_bdf(CInt(ind)) < lo_PROF.les_scans(PRF_Profile - 1).Deux_theta(indice) Then Exit For
            Next
            Dim ICOUY As Integer = Math.Min(indice, lo_PROF.Nb_Donnees_lu - 1)
            lo_PROF.les_scans(PRF_Profile - 1).BkGd_zones_fin(CInt(ind)) = ICOUY
        Next

        'determiner la methode choisie
        Dim LAMETHODE As Integer = 0
        ' The method code is a base value for the minimiser, plus 20 to reuse the previous guess
        ' or plus 100 to use the mean. For example, Levenberg-Marquardt with the previous guess
        ' gives 25. An unlisted item leaves the base at 0.
        Select Case CB_minimethod.SelectedItem.ToString
            Case "Dichotomy"
                LAMETHODE = 1
            Case "Levenberg-Marquardt"
                LAMETHODE = 5
            Case "Simplex - Wrp low"
                LAMETHODE = 6
            Case "Simplex - 2 Stages"
                LAMETHODE = 7
            Case "Simplex - Wrp"
                LAMETHODE = 8
        End Select
        If RB_KeepInitGuess.Checked = False Then
            If RB_UsePrevGuess.Checked = True Then
                LAMETHODE += 20
            ElseIf RB_Use_Mean.Checked = True Then
                LAMETHODE += 100
            End If
        End If

        ' Every scan gets the same region of interest, method and background settings. The zone
        ' bounds are copied element by element, so each scan's zone arrays must already hold at
        ' least NUD_interval_bgd entries.
        For Each UnScan As Scan In lo_PROF.les_scans
            With UnScan
                .ROI_deb = NUD_Interest_min.Value
                .ROI_fin = NUD_Interest_max.Value
                .ROI_Indice_debut = Indice_roi_min
                .ROI_Indice_fin = Indice_roi_max
                .laMethode = LAMETHODE
                .BkGd_degree = NUD_degree.Value 'indique le nombre de coefficients
                For i = 0 To NUD_interval_bgd.Value - 1
                    .BkGd_zones_debut(i) = lo_PROF.les_scans(PRF_Profile - 1).BkGd_zones_debut(i)
                    .BkGd_zones_fin(i) = lo_PROF.les_scans(PRF_Profile - 1).BkGd_zones_fin(i)
                Next

            End With
        Next
    End Sub

    ''' <summary>
    ''' Adds a movable callout tied to point leNumPoint of the chart's first series, which must
    ''' exist. The fill is the given colour at alpha 64, about a quarter opacity, while the text and
    ''' outline use the colour fully opaque.
    ''' </summary>
    Private Sub Mets_Une_Annotation(ByVal letext As String, ByVal leX As Single, ByVal leY As Single, ByVal leNumPoint As Integer, ByVal lacouleur As Color, ByVal lafonttaille As Integer, ByVal lechart As Chart)
        Dim MyAnnotation2 As CalloutAnnotation
        MyAnnotation2 = New CalloutAnnotation
        MyAnnotation2.AnchorDataPoint = lechart.Series(0).Points(leNumPoint)
        MyAnnotation2.AnchorX = leX
        MyAnnotation2.AnchorY = leY
        MyAnnotation2.Text = letext
        MyAnnotation2.BackColor = Color.FromArgb(64, lacouleur.R, lacouleur.G, lacouleur.B)
        MyAnnotation2.ClipToChartArea = "Default"
        MyAnnotation2.LineWidth = 1
        MyAnnotation2.LineDashStyle = DataVisualization.Charting.ChartDashStyle.Dot
        MyAnnotation2.LineColor = lacouleur
        MyAnnotation2.TextStyle = TextStyle.Default
        MyAnnotation2.Font = New Font("Arial", lafonttaille, FontStyle.Bold)
        MyAnnotation2.ForeColor = lacouleur

        MyAnnotation2.AllowMoving = True
        MyAnnotation2.AllowAnchorMoving = True
        MyAnnotation2.AllowSelecting = True
        lechart.Annotations.Add(MyAnnotation2)
    End Sub

    ''' <summary>
    ''' Builds a palette bitmap from a row-major Single array, stretches it to tailleX × tailleY and
    ''' returns the stretched copy. When nomcarto is not empty, the unstretched image is also
    ''' written to that path. On any error inside the Try, it shows a message and returns Nothing.
    ''' </summary>
    Private Function Faitunecarto(ByRef array() As Single, ByRef tailleX As Integer, ByRef tailleY As Integer, ByRef scaletype As Integer, ByVal lacouleur As Color, ByRef minscale As Single, ByRef maxscale As Single, ByRef nomcarto As String) As Bitmap
        'scaletype =1  jet
        'scaletype =2 grey
        'scaletype =3 black
        'scatetype=4 monochrome 

        Dim sizeX, sizeY As Integer
        Dim rect As Rectangle
        Dim bmpData As BitmapData
        Dim bmp As Bitmap
        Dim ptr As IntPtr
        Dim rgbValues() As Byte

        ' The source size depends on the goniometer type. For 301, the width is points per scan
        ' and the height is the number of scans. For 101 it is a square whose side is twice the 2θ
        ' span to 180 divided by the step, so a start of 20 with a step of 0.5 gives 640. For 501
        ' the requested sizes are swapped.
        If lo_PROF.type_gonio = 301 Then  'fente w/s'appuyant sur un detecteur courbe (ou autre)
            sizeX = lo_PROF.les_scans(0).Nb_Donnees_lu   'taille ligne(2theta)
            sizeY = lo_PROF.Nb_Scans   'taille colonne(pas)
        End If
        If lo_PROF.type_gonio = 101 Then  'diffraction simple increment 2theta dans 1 plan
            sizeX = 2 * (180 - lo_PROF.les_scans(0).Deux_theta_Ini) / lo_PROF.les_scans(0).Pas2theta   'taille ligne(2theta)
            sizeY = sizeX  'taille colonne(pas)
        End If
        If lo_PROF.type_gonio = 501 Then  'GIXD
            sizeX = tailleY
            sizeY = tailleX
        End If


        rect = New Rectangle(0, 0, sizeX, sizeY)
        bmp = New Bitmap(sizeX, sizeY, PixelFormat.Format8bppIndexed)
        bmpData = bmp.LockBits(rect, ImageLockMode.ReadWrite, bmp.PixelFormat)
        ' Specify a pointer to the image data.
        ptr = bmpData.Scan0
        ' Declare an array to hold the bytes of the bitmap.
        Dim bytes As Int32 = bmpData.Stride * bmp.Height
        ' The buffer is stride × height because GDI+ may pad each row past sizeX bytes.
        ReDim rgbValues(bytes - 1)

        Dim valeurparpixel As Byte  'donne la couleur par niveau

        Try

            ' Copy the RGB values into the array.
            System.Runtime.InteropServices.Marshal.Copy(ptr, rgbValues, 0, bytes) 'ptr donne l'adresse du debut

            Dim pal As System.Drawing.Imaging.ColorPalette
            pal = bmp.Palette

            ' Fills all palette entries according to scaletype. Any other scaletype keeps the
            ' bitmap's default palette.
            Select Case scaletype
                Case 1 'jet
                    With pal
                        For i As Integer = 0 To .Entries.Count - 1
                            .Entries(i) = jetcolorbar(0, 255, i)
                        Next
                    End With
                Case 2 'grey
                    With pal
                        For i As Integer = 0 To .Entries.Count - 1
                            .Entries(i) = Color.FromArgb(255, i, i, i)
                        Next
                    End With
                Case 3 'black and white 
                    With pal
                        For i As Integer = 0 To .Entries.Count - 1
                            .Entries(i) = Color.FromArgb(255, 255 - i, 255 - i, 255 - i)
                        Next
                    End With
                Case 4 'Monochrome
                    With pal
                        For i As Integer = 0 To .Entries.Count - 1
                            .Entries(i) = Color.FromArgb(255, 0, 0, 0)
                        Next
                    End With

            End Select

            'background color (note FF is opaque)
            pal.Entries(0) = Color.FromArgb(255, 38, 46, 54)
            bmp.Palette = pal
            ' Source values are read with a row width of sizeX but written with the bitmap stride.
            ' Each value has minscale subtracted, is floored at 0, scaled by 254.99999 / maxscale
            ' and capped at 255. For example, with min 0 and max 100, a value of 50 gives 127.
            ' Anything at or below minscale becomes entry 0, which is drawn in the background
            ' colour set above.
            For j As Integer = 0 To sizeX - 1
                For i As Integer = 0 To sizeY - 1
                    valeurparpixel = CSng(Math.Min(Math.Max((array(j + i * sizeX) - minscale), 0) * 254.99999 / maxscale, 255))
                    rgbValues(j + i * bmpData.Stride) = valeurparpixel
                Next
            Next


            'Copy the RGB values back to the bitmap
            System.Runtime.InteropServices.Marshal.Copy(rgbValues, 0, ptr, bytes)

            ' bmpData is cleared after unlocking so the Finally block does not unlock the bitmap a
            ' second time.
            bmp.UnlockBits(bmpData)

            bmpData = Nothing
            rgbValues = Nothing
            ptr = IntPtr.Zero

            Dim bmpcopyresize As Bitmap
            bmpcopyresize = New Bitmap(tailleX, tailleY, PixelFormat.Format32bppArgb)

            ' libgdiplus leaves a new 8bpp bitmap at 0 dpi, which SetResolution refuses.
            If bmp.HorizontalResolution > 0 Then bmpcopyresize.SetResolution(bmp.HorizontalResolution, bmp.VerticalResolution)

            ' Draw the source image into the target bitmap.
            Dim g As Graphics = Graphics.FromImage(bmpcopyresize)
            ' Nearest-neighbour scaling keeps each source cell a solid block of one palette colour
            ' instead of blending neighbouring levels.
            g.InterpolationMode = Drawing2D.InterpolationMode.NearestNeighbor
            g.DrawImage(bmp, New Rectangle(0, 0, tailleX, tailleY), 0, 0, bmp.Width, bmp.Height, GraphicsUnit.Pixel)

            g.Dispose()

            ' The returned bitmap is always the stretched 32-bit copy, which the caller then owns.
            ' The file, when written, holds the original 8-bit image at its source size, replacing
            ' any existing file.
            If nomcarto = "" Then
                Faitunecarto = bmpcopyresize
            Else
                If IO.File.Exists(nomcarto) Then
                    Call (New IO.FileInfo(nomcarto)).Delete()
                End If
                bmp.Save(nomcarto, Imaging.ImageFormat.Bmp)
                Faitunecarto = bmpcopyresize
            End If


        Catch ex As Exception
            MsgBox("error in routine 'Fait une carto'")
        Finally
            If bmpData IsNot Nothing Then bmp.UnlockBits(bmpData)
            ' The source bitmap is disposed on every path, including errors.
            bmp.Dispose()
        End Try
    End Function

    ''' <summary>
    ''' Returns la_Valeur clamped to the control's Minimum and Maximum. Neither argument is
    ''' modified, even though both are passed ByRef.
    ''' </summary>
    Private Function Borne_Nud(ByRef le_NUD As NumericUpDown, ByRef la_Valeur As Single) As Single

        Dim toReturn As Single = la_Valeur

        If la_Valeur > le_NUD.Maximum Then toReturn = le_NUD.Maximum
        If la_Valeur < le_NUD.Minimum Then toReturn = le_NUD.Minimum

        Borne_Nud = toReturn

    End Function
    ''' <summary>
    ''' Only sets the phase count on each scan. No arrays are resized here.
    ''' </summary>
    Private Sub PROF_Redim_Les_Scans(Nb_Faze As Integer)
        For Each UnScan As Scan In lo_PROF.les_scans
            UnScan.Fit_nb_phase = Nb_Faze
        Next
    End Sub

    Private Sub Remplit_StatusStrip_PROF(ByVal Num_Fig As Integer, ByVal LePoint As PointF)

        ' Num_Fig is 1-based. The text fields show the figure's hkl, its type, the sample's
        ' crystal system and its intensity range.
        With lo_XIPF.Les_figure_pole(Num_Fig - 1)

            'remplit le statusstrip
            ToolStripStatusFileName.Text = " | Pole Figure: (" & .hkl(0).ToString & .hkl(1).ToString & .hkl(3).ToString & ")"
            ToolStripStatusNbPix.Text = " | Type: " & .PF_Type
            ToolStripStatusNbPhase.Text = " | Symm.: " & lo_XIPF.Lo_Sample.la_Phase.SystemCrist
            ToolStripStatusStepX.Text = " | Intens Min: " & .Intens_Min.ToString("0.###")
            ToolStripStatusMapSize.Text = " | Intens Max.: " & .Intens_Max.ToString("0.###")

        End With

        Dim phi, khi, val As Single
        Try
            ' When phi, khi and val all come back negative, the position is treated as
            ' indeterminate and "Ind" is shown.
            lo_XIPF.Les_figure_pole(Num_Fig - 1).Get_Status_Info(LePoint.X, LePoint.Y, phi, khi, val)
            If phi < 0 And khi < 0 And val < 0 Then
                ToolStripStatusPhase.Text = " | Phi= Ind,  Khi= Ind"
                ToolStriplocalvaluecurrentmap.Text = " | Current PF Value:  Ind"
            Else
                ToolStripStatusPhase.Text = " | Phi= " & phi.ToString("0.## °") & ",  Khi= " & khi.ToString("0.## °")
                ToolStriplocalvaluecurrentmap.Text = " | Current PF Value:  " & val.ToString("0.###")
            End If

        Catch exeption As Exception
            ' Any exception while reading the point blanks the two position fields and leaves the
            ' rest of the strip as set above.
            ToolStripStatusPhase.Text = ""
            ToolStriplocalvaluecurrentmap.Text = ""
        End Try


    End Sub
End Class
