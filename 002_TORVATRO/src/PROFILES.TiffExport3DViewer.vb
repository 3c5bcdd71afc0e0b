' Fills up to ten reflection rows (h, k, l, peak window and phase) from the planes of every phase
' that fall inside the current profile's 2θ range. It also routes the side-menu buttons to their
' tabs, builds an intensity map of all scans for the 3D viewer, and exports the summed profile to
' text and JSON. Trouve_2theta recomputes each phase's plane positions, shrinks each phase's plane
' list to the in-range ones, then sorts them and writes the controls. The TIFF buttons only choose
' a bit depth and an output name and pass both on. All methods read the shared lo_PROF data and
' build output paths from DirName_TORVATRO and FileSansExt.
Option Strict Off
Option Explicit On
Imports System.Drawing.Imaging
Imports System.Runtime.InteropServices
Imports System.Windows.Forms.DataVisualization.Charting
Imports System.Windows.Forms.DataVisualization
Imports Accord.Imaging
Imports Accord.Math
Imports System.Math
Imports System.IO


Partial Public Class PROFILES
    Inherits Form

    ''' <summary>
    ''' The three parallel arrays hold one entry per kept reflection across all phases: its
    ''' position, its plane index after compaction, and its phase index. They must stay aligned
    ''' through growth and sorting.
    ''' </summary>
    Private Sub Trouve_2theta()
        ' The arrays start with room for 101 in-range reflections, summed over all phases, and grow as needed.
        Dim larg_bande(100) As Single
        Dim ind_raie(100), ind_phase(100) As Integer
        ' ind_prec is the index of the last filled entry, so -1 means nothing was found, which
        ' leads to the early exit further down.
        Dim ind_prec As Integer = -1
        Dim i_phase, ip As Integer
        ' The current profile number PRF_Profile is 1-based, so its scan is at PRF_Profile - 1.
        ' The largest and smallest 2θ of that scan bound the reflections that are kept.
        Dim la_teta As Single = Matrix.Max(lo_PROF.les_scans(PRF_Profile - 1).Deux_theta)
        Dim lta As Single = Matrix.Min(lo_PROF.les_scans(PRF_Profile - 1).Deux_theta)
        Dim element As Single
        Dim ielement, ip_nbph, ip_nbp As Integer
        Dim Inter As Single
        Dim m As Decimal, n As Integer
        ' m counts phases using the NUD_nbphase_prof value, so only that many entries of
        ' les_Phases are processed.
        For m = 0 To NUD_nbphase_prof.Value - 1
            ' Plane positions are recomputed from this scan's mean wavelength before filtering, so
            ' the comparison below uses values for the profile now selected.
            Detect2D.Calcul_dtheta(lo_PROF.les_Phases(m), lo_PROF.les_scans(PRF_Profile - 1).Long_Onde_Moy / 10)
            i_phase = 0
            For n = 0 To lo_PROF.les_Phases(m).Nb_Plans - 1
                ' Both bounds are strict, so a plane sitting exactly on the first or last 2θ of
                ' the scan is dropped.
                If lo_PROF.les_Phases(m).plans(n).Largeur_bande < la_teta And lo_PROF.les_Phases(m).plans(n).Largeur_bande > lta Then
                    i_phase = i_phase + 1
                    ind_prec = ind_prec + 1
                    ' All three arrays grow together, keeping 100 spare slots. For example,
                    ' reaching entry 101 resizes each array to an upper bound of 201.
                    If ind_prec > UBound(larg_bande) Then ReDim Preserve larg_bande(ind_prec + 100), ind_raie(ind_prec + 100), ind_phase(ind_prec + 100)
                    larg_bande(ind_prec) = lo_PROF.les_Phases(m).plans(n).Largeur_bande
                    ' This compacts in place: i_phase - 1 is never greater than n, so the plane
                    ' copied forward is never one the loop still has to read.
                    lo_PROF.les_Phases(m).plans(i_phase - 1) = lo_PROF.les_Phases(m).plans(n)
                    ind_raie(ind_prec) = i_phase - 1
                    ind_phase(ind_prec) = m
                End If
            Next
            ' Nb_Plans becomes the in-range count. The kept planes were moved to the front of the
            ' plans array, and ind_raie holds their new index, so a later call scans them.
            lo_PROF.les_Phases(m).Nb_Plans = i_phase
        Next
        ' A bubble sort puts the entries in ascending position order. Each swap moves the matching
        ' plane index and phase index too, so every entry keeps its own hkl and phase.
        For ip = 0 To ind_prec
            For ip_nbp = 0 To ind_prec - ip - 1
                If larg_bande(ip_nbp) > larg_bande(ip_nbp + 1) Then
                    Inter = larg_bande(ip_nbp)
                    larg_bande(ip_nbp) = larg_bande(ip_nbp + 1)
                    larg_bande(ip_nbp + 1) = Inter
                    ielement = ind_raie(ip_nbp)
                    ind_raie(ip_nbp) = ind_raie(ip_nbp + 1)
                    ind_raie(ip_nbp + 1) = ielement
                    ielement = ind_phase(ip_nbp)
                    ind_phase(ip_nbp) = ind_phase(ip_nbp + 1)
                    ind_phase(ip_nbp + 1) = ielement
                End If
            Next
        Next
        ' Each peak window is the position ± Domaine, with the lower end clamped at 0. For
        ' example, a reflection at 38.1 gets a window from 36.85 to 39.35.
        Dim Domaine As Single = 1.25
        ' Prof_Initialisation stays True while the row controls are written. It is reset both at
        ' the end and on the empty-result exit.
        Prof_Initialisation = True
        ' All ten phase selectors are reset to 0 first, so rows that are not filled in this pass
        ' show phase 0.
        NUD_Ph_0.Value = 0
        NUD_Ph_1.Value = 0
        NUD_Ph_2.Value = 0
        NUD_Ph_3.Value = 0
        NUD_Ph_4.Value = 0
        NUD_Ph_5.Value = 0
        NUD_Ph_6.Value = 0
        NUD_Ph_7.Value = 0
        NUD_Ph_8.Value = 0
        NUD_Ph_9.Value = 0
        ' With 1 to 9 reflections, ind_prec is 0 to 8 and execution jumps to the label that fills
        ' row ind_prec, then falls through to row 0. For example, 4 reflections give ind_prec = 3,
        ' which goes to piii55 and fills rows 3, 2, 1 and 0. With 10 or more, every row from 9
        ' down is filled, so only the ten lowest positions appear.
        Select Case ind_prec
            Case Is < 10
                Select Case ind_prec
                    Case 8
                        GoTo piii00
                    Case 7
                        GoTo piii11
                    Case 6
                        GoTo piii22
                    Case 5
                        GoTo piii33
                    Case 4
                        GoTo piii44
                    Case 3
                        GoTo piii55
                    Case 2
                        GoTo piii66
                    Case 1
                        GoTo piii77
                    Case 0
                        GoTo piii88
                    Case Is < 0
                        Prof_Initialisation = False
                        Exit Sub
                End Select
        End Select
        ' Row 9 is reached only when at least ten reflections were found.
        ip = 9
        With lo_PROF.les_Phases(ind_phase(ip))
            NUD_h_9.Value = .plans(ind_raie(ip)).h
            NUD_k_9.Value = .plans(ind_raie(ip)).k
            NUD_l_9.Value = .plans(ind_raie(ip)).l
            NUD_pic_sta_9.Value = Math.Max(0, larg_bande(ip) - Domaine)
            NUD_pic_end_9.Value = Math.Max(0, larg_bande(ip) + Domaine)
            ' The phase is shown 1-based and capped at the control's maximum.
            NUD_Ph_9.Value = Math.Min(ind_phase(ip) + 1, NUD_Ph_9.Maximum)
        End With
' Each label below is an entry point from the jump table, and control falls through every lower
' row down to row 0.
piii00:
        ip = 8
        With lo_PROF.les_Phases(ind_phase(ip))
            NUD_h_8.Value = .plans(ind_raie(ip)).h
            NUD_k_8.Value = .plans(ind_raie(ip)).k
            NUD_l_8.Value = .plans(ind_raie(ip)).l
            NUD_pic_sta_8.Value = Math.Max(0, larg_bande(ip) - Domaine)
            NUD_pic_end_8.Value = Math.Max(0, larg_bande(ip) + Domaine)
            NUD_Ph_8.Value = Math.Min(ind_phase(ip) + 1, NUD_Ph_8.Maximum)
        End With
piii11:
        ip = 7
        With lo_PROF.les_Phases(ind_phase(ip))
            NUD_h_7.Value = .plans(ind_raie(ip)).h
            NUD_k_7.Value = .plans(ind_raie(ip)).k
            NUD_l_7.Value = .plans(ind_raie(ip)).l
            NUD_pic_sta_7.Value = Math.Max(0, larg_bande(ip) - Domaine)
            NUD_pic_end_7.Value = Math.Max(0, larg_bande(ip) + Domaine)
            NUD_Ph_7.Value = Math.Min(ind_phase(ip) + 1, NUD_Ph_7.Maximum)
        End With
piii22:
        ip = 6
        With lo_PROF.les_Phases(ind_phase(ip))
            NUD_h_6.Value = .plans(ind_raie(ip)).h
            NUD_k_6.Value = .plans(ind_raie(ip)).k
            NUD_l_6.Value = .plans(ind_raie(ip)).l
            NUD_pic_sta_6.Value = Math.Max(0, larg_bande(ip) - Domaine)
            NUD_pic_end_6.Value = Math.Max(0, larg_bande(ip) + Domaine)
            NUD_Ph_6.Value = Math.Min(ind_phase(ip) + 1, NUD_Ph_6.Maximum)
        End With
piii33:
        ip = 5
        With lo_PROF.les_Phases(ind_phase(ip))
            NUD_h_5.Value = .plans(ind_raie(ip)).h
            NUD_k_5.Value = .plans(ind_raie(ip)).k
            NUD_l_5.Value = .plans(ind_raie(ip)).l
            NUD_pic_sta_5.Value = Math.Max(0, larg_bande(ip) - Domaine)
            NUD_pic_end_5.Value = Math.Max(0, larg_bande(ip) + Domaine)
            NUD_Ph_5.Value = Math.Min(ind_phase(ip) + 1, NUD_Ph_5.Maximum)
        End With
piii44:
        ip = 4
        With lo_PROF.les_Phases(ind_phase(ip))
            NUD_h_4.Value = .plans(ind_raie(ip)).h
            NUD_k_4.Value = .plans(ind_raie(ip)).k
            NUD_l_4.Value = .plans(ind_raie(ip)).l
            NUD_pic_sta_4.Value = Math.Max(0, larg_bande(ip) - Domaine)
            NUD_pic_end_4.Value = Math.Max(0, larg_bande(ip) + Domaine)
            NUD_Ph_4.Value = Math.Min(ind_phase(ip) + 1, NUD_Ph_4.Maximum)
        End With
piii55:
        ip = 3
        With lo_PROF.les_Phases(ind_phase(ip))
            NUD_h_3.Value = .plans(ind_raie(ip)).h
            NUD_k_3.Value = .plans(ind_raie(ip)).k
            NUD_l_3.Value = .plans(ind_raie(ip)).l
            NUD_pic_sta_3.Value = Math.Max(0, larg_bande(ip) - Domaine)
            NUD_pic_end_3.Value = Math.Max(0, larg_bande(ip) + Domaine)
            NUD_Ph_3.Value = Math.Min(ind_phase(ip) + 1, NUD_Ph_3.Maximum)
        End With
piii66:
        ip = 2
        With lo_PROF.les_Phases(ind_phase(ip))
            NUD_h_2.Value = .plans(ind_raie(ip)).h
            NUD_k_2.Value = .plans(ind_raie(ip)).k
            NUD_l_2.Value = .plans(ind_raie(ip)).l
            NUD_pic_sta_2.Value = Math.Max(0, larg_bande(ip) - Domaine)
            NUD_pic_end_2.Value = Math.Max(0, larg_bande(ip) + Domaine)
            NUD_Ph_2.Value = Math.Min(ind_phase(ip) + 1, NUD_Ph_2.Maximum)
        End With
piii77:
        ip = 1
        With lo_PROF.les_Phases(ind_phase(ip))
            NUD_h_1.Value = .plans(ind_raie(ip)).h
            NUD_k_1.Value = .plans(ind_raie(ip)).k
            NUD_l_1.Value = .plans(ind_raie(ip)).l
            NUD_pic_sta_1.Value = Math.Max(0, larg_bande(ip) - Domaine)
            NUD_pic_end_1.Value = Math.Max(0, larg_bande(ip) + Domaine)
            NUD_Ph_1.Value = Math.Min(ind_phase(ip) + 1, NUD_Ph_1.Maximum)
        End With
piii88:
        ip = 0
        With lo_PROF.les_Phases(ind_phase(ip))
            NUD_h_0.Value = .plans(ind_raie(ip)).h
            NUD_k_0.Value = .plans(ind_raie(ip)).k
            NUD_l_0.Value = .plans(ind_raie(ip)).l
            NUD_pic_sta_0.Value = Math.Max(0, larg_bande(ip) - Domaine)
            NUD_pic_end_0.Value = Math.Max(0, larg_bande(ip) + Domaine)
            NUD_Ph_0.Value = Math.Min(ind_phase(ip) + 1, NUD_Ph_0.Maximum)
        End With
        ' This is reached only after row 0 has been written, which happens whenever at least one
        ' reflection exists.
        Prof_Initialisation = False

    End Sub
    ''' <summary>
    ''' This writes the same file name as the other single-detector exports. Export_to_TIFF and
    ''' TIFF_32 both pass 32 bits, so they behave the same.
    ''' </summary>
    Private Sub Export_to_TIFF_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Export_to_TIFF.Click
        Dim nom_file As String = DirName_TORVATRO & "\" & FileSansExt & "_Detector.TIFF"

        Dim nb_bits As Integer = 32

        Call Trace_Detecteur_Pulstec_TIFF(nom_file, nb_bits)
    End Sub
    ''' <summary>
    ''' This is the 16-bit version of the single-detector export, using the same file name.
    ''' </summary>
    Private Sub TIFF_16_Click(ByVal sender As Object, ByVal e As EventArgs) Handles TIFF_16.Click

        Dim nom_file As String = DirName_TORVATRO & "\" & FileSansExt & "_Detector.TIFF"

        Dim nb_bits As Integer = 16

        Call Trace_Detecteur_Pulstec_TIFF(nom_file, nb_bits)
    End Sub
    Private Sub TIFF_32_Click(ByVal sender As Object, ByVal e As EventArgs) Handles TIFF_32.Click
        Dim nom_file As String = DirName_TORVATRO & "\" & FileSansExt & "_Detector.TIFF"

        Dim nb_bits As Integer = 32

        Call Trace_Detecteur_Pulstec_TIFF(nom_file, nb_bits)
    End Sub
    ''' <summary>
    ''' The all-scans export uses the same base name as the single export; only the method called
    ''' and the bit depth differ among the three ALL handlers.
    ''' </summary>
    Private Sub Export_all_to_TIFF_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Export_all_to_TIFF.Click
        Dim nom_file As String = DirName_TORVATRO & "\" & FileSansExt & "_Detector.TIFF"

        Dim nb_bits As Integer = 32

        Call Trace_Detecteur_Pulstec_All_TIFF(nom_file, nb_bits)
    End Sub
    Private Sub ALL_TIFF_16_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ALL_TIFF_16.Click
        Dim nom_file As String = DirName_TORVATRO & "\" & FileSansExt & "_Detector.TIFF"

        Dim nb_bits As Integer = 16

        Call Trace_Detecteur_Pulstec_All_TIFF(nom_file, nb_bits)
    End Sub
    Private Sub ALL_TIFF_32_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ALL_TIFF_32.Click
        Dim nom_file As String = DirName_TORVATRO & "\" & FileSansExt & "_Detector.TIFF"

        Dim nb_bits As Integer = 32

        Call Trace_Detecteur_Pulstec_All_TIFF(nom_file, nb_bits)
    End Sub
    ''' <summary>
    ''' One handler serves all four menu buttons. It clears every button in the panel, highlights
    ''' the sender, and switches to the tab that matches it. Any exception is swallowed, so a failed
    ''' highlight leaves the tab unchanged without a message.
    ''' </summary>
    Private Sub Btn_menu_Plotting_Click(sender As Object, e As EventArgs) Handles Btn_menu_Plotting.Click, Btn_menu_Parameters.Click, Btn_menu_Analysis.Click, Btn_menu_Data_Info.Click
        Try
            Public_Functions.color_bouton_menu(FlowLayoutPanel10, 0)

            For Each c As Object In FlowLayoutPanel10.Controls
                If TypeOf c Is Button Then
                    ' With Option Strict Off, c is an Object and these property settings are
                    ' late-bound. That works only because the TypeOf test limits them to buttons.
                    c.ForeColor = Color.GhostWhite
                    c.FlatAppearance.BorderSize = 0
                End If
            Next

            Dim help_button As Button = CType(sender, Button)
            ' FromArgb(255, color) keeps the button's RGB but forces it fully opaque, and that
            ' opaque color is used for the text and the border.
            Dim newcolor As Color = Color.FromArgb(255, help_button.BackColor)

            help_button.ForeColor = newcolor
            help_button.FlatAppearance.BorderColor = newcolor
            help_button.FlatAppearance.BorderSize = 1

            ' The tab is chosen by the control's Name string, so renaming a button in the designer
            ' silently stops it from switching tabs.
            Select Case help_button.Name
                Case "Btn_menu_Plotting"
                    Tab_Control_PROF.SelectedTab = TAB_Plotting
                Case "Btn_menu_Analysis"
                    Tab_Control_PROF.SelectedTab = TAB_Analysis
                Case "Btn_menu_Parameters"
                    Tab_Control_PROF.SelectedTab = TAB_Parameters
                Case "Btn_menu_Data_Info"
                    Tab_Control_PROF.SelectedTab = TAB_Data_Info
            End Select
        Catch ex As Exception

        End Try
    End Sub
    Private Sub PROFILES_SizeChanged(sender As Object, e As EventArgs) Handles Me.SizeChanged
        resize_bouton_menu(FlowLayoutPanel10, 0, 3000)
    End Sub
    ''' <summary>
    ''' Flattens every scan into one array, row by row, builds and saves the color map image, then
    ''' hands the array to the 3D view. Every scan is assumed to have as many points as scan 0. For
    ''' example, 3 scans of 1000 points give 3000 values, and scan 2 starts at index 2000.
    ''' </summary>
    Private Sub btn_3Dviewer_Click(sender As Object, e As EventArgs) Handles btn_3Dviewer.Click
        'trace le spectre
        Dim all_scans_for3D() As Single
        ReDim all_scans_for3D(lo_PROF.Nb_Scans * lo_PROF.les_scans(0).Nb_Donnees_lu - 1)
        Dim i As Integer = -1
        For k As Integer = 0 To lo_PROF.Nb_Scans - 1
            For j As Long = 0 To lo_PROF.les_scans(0).Nb_Donnees_lu - 1
                i += 1
                all_scans_for3D(i) = lo_PROF.les_scans(k).X_intensTOUT(j)
            Next
        Next

        ' Draw_image_for_3D builds its own copy of the same data, so this image step does not
        ' depend on all_scans_for3D.
        Call Draw_image_for_3D()

        ' The plot is sized with one column per data point and one row per scan, which matches the
        ' order used to fill the array.
        Dim nbPixX As Integer = lo_PROF.les_scans(0).Nb_Donnees_lu, NBPixY As Integer = lo_PROF.Nb_Scans
        PROF_3Dview.Sequenceplot(all_scans_for3D, nbPixX, NBPixY)

        PROF_3Dview.Show()
        ' DoEvents lets the newly shown viewer paint before the handler returns.
        Application.DoEvents()
    End Sub
    ''' <summary>
    ''' Builds a scan-by-point intensity map at native size, colored with the TORVATRO_EXT colorbar
    ''' and the options set on the Colorbars form. It saves the result as profiles_3Dview.png under
    ''' mypath and then disposes it, so nothing is returned.
    ''' </summary>
    Sub Draw_image_for_3D()
        Dim lacouleur As System.Drawing.Color = Color.White
        Dim NB_pix_x, NB_pix_Y As Single
        Dim temp_surface_pour_bmp() As Single
        Dim minscale, maxscale As Single
        Dim nomimage As String = DirName_TORVATRO & "\all_scans.bmp"

        Dim les_X_int_trouvee As New List(Of Integer)

        Dim ind As Integer = 0


        Dim nbdata As Integer = lo_PROF.les_scans(0).Nb_Donnees_lu - 1
        Dim ind_bande As Integer
        Dim i As Integer = -1

        ReDim temp_surface_pour_bmp(lo_PROF.Nb_Scans * lo_PROF.les_scans(0).Nb_Donnees_lu - 1)

        Dim array_colorbar As une_colorbar
        For Each_scan = 0 To lo_PROF.Nb_Scans - 1
            For ind_bande = 0 To lo_PROF.les_scans(0).Nb_Donnees_lu - 1
                i = i + 1
                temp_surface_pour_bmp(i) = lo_PROF.les_scans(Each_scan).X_intensTOUT(ind_bande)
            Next
        Next
        ' The color scale runs from the overall minimum to the overall maximum intensity across
        ' all scans.
        maxscale = temp_surface_pour_bmp.AsParallel.Max()
        minscale = temp_surface_pour_bmp.AsParallel.Min()

        array_colorbar = Get_Colorbars_Structure(300, 100, "TORVATRO_EXT", Colorbars.CB_colorbar_reverse.Checked, Colorbars.btn_color1.BackColor, Colorbars.btn_color2.BackColor, Colorbars.btn_monochrome.BackColor, "linear")


        Dim colorboardtype = colorbar_ODF.name

        Dim br_par_struct = Get_Colorbars_Structure(300, 100, array_colorbar.name, array_colorbar.Reverse, array_colorbar.custom_color1, array_colorbar.custom_color2, array_colorbar.mono_color, array_colorbar.progression_type)

        Dim le_bitmap As Bitmap

        ' The output size and the pixel grid are the same, so the final drawing is 1:1. Passing
        ' nomimage only makes the callee delete an existing all_scans.bmp.
        le_bitmap = Faitunecarto3dview(temp_surface_pour_bmp, lo_PROF.les_scans(0).Nb_Donnees_lu, lo_PROF.Nb_Scans, lo_PROF.les_scans(0).Nb_Donnees_lu, lo_PROF.Nb_Scans, True, Public_Functions.Get_Colorbars_Structure(300, 100, array_colorbar.name, array_colorbar.Reverse, array_colorbar.custom_color1, array_colorbar.custom_color2, array_colorbar.mono_color, array_colorbar.progression_type), minscale, maxscale, nomimage)

        le_bitmap.Save(mypath & "\profiles_3Dview.png", ImageFormat.Png)
        le_bitmap.Dispose()

    End Sub
    ''' <summary>
    ''' Maps values to an 8-bit indexed bitmap whose 256 palette entries come from the colorbar,
    ''' then draws it into a 32bpp bitmap of size tailleX × tailleY. On any exception it returns a
    ''' blank 32bpp bitmap of the requested size instead.
    ''' </summary>
    Private Function Faitunecarto3dview(ByRef array() As Single, ByRef tailleX As Integer, ByRef tailleY As Integer, ByRef nbPixX As Integer, ByRef nbPixY As Integer, ByRef scaletype As Integer, ByVal lacouleurbar As une_colorbar, ByRef minscale As Single, ByRef maxscale As Single, ByRef nomcarto As String) As Bitmap
        Try
            Dim valpixel As Single
            Dim locosileveutlemail As Bitmap


            '###############################################################
            'LOCKBITS :
            ' Declare a Rectangle structure.
            Dim rect As New Rectangle(0, 0, nbPixX, nbPixY)

            ' Create an 8bpp bitmap object.
            locosileveutlemail = New Bitmap(nbPixX, nbPixY, PixelFormat.Format8bppIndexed)

            ' Get the BitmapData.
            Dim bmd As BitmapData = locosileveutlemail.LockBits(rect, ImageLockMode.ReadWrite,
            locosileveutlemail.PixelFormat)

            ' Get the start of pixel data from bmd.
            Dim pixelPtr As IntPtr = bmd.Scan0

            ' Create an array to store pixel data.
            Dim pixels(bmd.Stride * locosileveutlemail.Height - 1) As Byte

            ' Copy data from pixelPtr to pixels.
            Marshal.Copy(pixelPtr, pixels, 0, pixels.Length)


            ' Get the dimensions of the bitmap.
            Dim dimensions As Size = locosileveutlemail.Size

            '_________________________________________________________________________________


            ' Get the width and height of the bitmap.
            Dim width As Integer = dimensions.Width
            ' The pixel buffer is a copy of the locked bits, with Stride bytes per row.
            Dim height As Integer = dimensions.Height
            ' Get the palette.
            Dim pal As ColorPalette = locosileveutlemail.Palette

            '_________________________________________________________________________________

            ' Set the palette entries.
            Dim decalhigh As Single = ((maxscale) - (minscale))
            ' decallow is subtracted from each value and decalhigh is the value span that maps
            ' onto the palette.
            Dim decallow As Single = ((minscale))

            ''________________________________________________________________________
            'RECUPERE LA COULEURBAR:
            Dim crystcoulsfromcouleurbar() As Color
            Dim crystvalsfromcouleurbar() As Single
            ' The colorbar structure is built twice, once to take its colors and once to take its
            ' interval values.
            crystcoulsfromcouleurbar = Get_Colorbars_Structure(300, 100, lacouleurbar.name, lacouleurbar.Reverse, lacouleurbar.custom_color1, lacouleurbar.custom_color2, lacouleurbar.mono_color, lacouleurbar.progression_type).couleurs
            crystvalsfromcouleurbar = Get_Colorbars_Structure(300, 100, lacouleurbar.name, lacouleurbar.Reverse, lacouleurbar.custom_color1, lacouleurbar.custom_color2, lacouleurbar.mono_color, lacouleurbar.progression_type).intervals
            ''________________________________________________________________________
            'Atttribution des couleurs
            For i As Integer = 0 To pal.Entries.Count - 1
                ' Palette index i receives the colorbar color for value i on a 0–255 scale, so a
                ' pixel byte maps directly to a color.
                pal.Entries(i) = Map_colorbar(0, 255, i, crystcoulsfromcouleurbar, crystvalsfromcouleurbar, lacouleurbar.progression_type)
            Next
            'remet dans le bitmap la palette
            locosileveutlemail.Palette = pal

            '_________________________________________________________________________________


            ''_______________________________________________________________________________
            For i2 = 0 To nbPixX - 1
                ' The source is read row-major with nbPixX values per row, but the destination
                ' uses Stride because bitmap rows are padded to 4 bytes. For example, a width of
                ' 1001 gives a stride of 1004, so pixel (0, 1) is byte 1004.
                For j2 = 0 To nbPixY - 1
                    valpixel = Max((array(i2 + j2 * nbPixX) - decallow), 0) ' passage coo pixels > oxy
                    ' Values are shifted by the minimum, scaled by 254 over the span, and capped
                    ' at 255. For example, with min 100, max 600 and value 350, the result is 250
                    ' × 254 / 500 = 127. The maximum maps to 254.
                    valpixel = Min((valpixel * CInt((255) - 1) / decalhigh), 255)
                    pixels(i2 + j2 * bmd.Stride) = valpixel
                Next
            Next
            ' Copy data from pixels to the next bit of memory which is reserved for the bitmap 
            Marshal.Copy(pixels, 0, pixelPtr, pixels.Length)

            ' Unlock the bits.
            locosileveutlemail.UnlockBits(bmd)
            '_________________________________________________________________________________
            bmd = Nothing
            pixels = Nothing
            pixelPtr = IntPtr.Zero


            'transfomation du bit map original en bitmap script3Dview par copie des pixels dans un nouveau bitmap plus grand 
            Dim bitmapbis As Bitmap = New Bitmap(tailleX, tailleY, PixelFormat.Format32bppArgb)
            ' Copying the resolution keeps the drawn image at the same physical scale as the
            ' source.
            bitmapbis.SetResolution(locosileveutlemail.HorizontalResolution, locosileveutlemail.VerticalResolution)
            Dim g As Graphics = Graphics.FromImage(bitmapbis)
            g.InterpolationMode = Drawing2D.InterpolationMode.NearestNeighbor
            ' Nearest-neighbor interpolation keeps each data cell as a solid block of color when
            ' the image is enlarged, instead of blending neighbors.
            g.DrawImage(locosileveutlemail, New Rectangle(0, 0, tailleX, tailleY), 0, 0, locosileveutlemail.Width, locosileveutlemail.Height, GraphicsUnit.Pixel)
            g.Dispose()
            locosileveutlemail.Dispose()


            '________________________________________________________________________
            'on retourne le bmp ; si un nom est donné, un fichier existant de ce nom est supprimé
            If nomcarto = "" Then
                Return bitmapbis
            Else
                If File.Exists(nomcarto) Then
                    Dim fi As New FileInfo(nomcarto)
                    fi.Delete()
                End If

                Return bitmapbis
            End If

        Catch ex As Exception
            ' Returning a blank bitmap lets callers go on to Save and Dispose without a null
            ' check.
            Return New Bitmap(tailleX, tailleY, PixelFormat.Format32bppArgb)
        End Try
    End Function


    ''' <summary>
    ''' Writes the summed profile as text: two header lines, then one line per point with the 2θ to
    ''' three decimals, the summed intensity and the intensity of the profile picked in NUD_profil
    ''' (1-based). It then writes the sum and the whole profile set as JSON and shows a
    ''' confirmation.
    ''' </summary>
    Private Sub ExportSumAndCurrentProfileToFileToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ExportSumAndCurrentProfileToFileToolStripMenuItem.Click
        Dim writeSum As StreamWriter
        writeSum = New StreamWriter(DirName_TORVATRO + "\" + FileSansExt + "_SUM.txt")
        Try
        writeSum.WriteLine("Sum from profile 1 to " + lo_PROF.Nb_Scans.ToString)
        writeSum.WriteLine("2theta(°)  /  Sum  /  Profile n°: " + NUD_profil.Value.ToString)
        ' The row count comes from lo_PROF.Nb_Donnees_lu, and each row indexes the sum arrays and
        ' the selected scan with it.
        For i = 0 To lo_PROF.Nb_Donnees_lu - 1
            writeSum.WriteLine(lo_PROF.La_Somme.Deux_theta(i).ToString("#0.000") + "    " + lo_PROF.La_Somme.X_intensTOUT(i).ToString() + "    " + lo_PROF.les_scans(NUD_profil.Value - 1).X_intensTOUT(i).ToString())


        Next

        Finally
            ' Finally closes the text file even if a write fails. The exception still propagates,
            ' so the JSON files and the message are then skipped.
            writeSum.Close()
        End Try

        ' The sum JSON goes to its own file; write_JSON writes through the writer passed to it,
        ' and that writer is closed here afterwards.
        Dim writer_JSON = New StreamWriter(DirName_TORVATRO + "\" + FileSansExt + "_SUM.JSON")

        '*********************************************************************
        lo_PROF.La_Somme.write_JSON(writer_JSON, True)
        '*********************************************************************

        writer_JSON.Close()
        writer_JSON.Dispose()


        Dim JSONfileName As String = DirName_TORVATRO + "\" + FileSansExt + "_PROF.JSON"

        ' The profile-set JSON is written by lo_PROF itself from the file name given.
        lo_PROF.write_JSON(JSONfileName)

        Dim strazy As String = DirName_TORVATRO + "\" + FileSansExt + "_SUM.txt file has been successfully created in your working directory"

        ' The confirmation dialog is created with New and shown modally, and its Yes and No
        ' results lead to no action.
        Dim result As DialogResult = (New MessageBox(strazy, False, False, "succes")).ShowDialog()
        Select Case result
            Case DialogResult.Yes
            Case DialogResult.No
        End Select


    End Sub


End Class
