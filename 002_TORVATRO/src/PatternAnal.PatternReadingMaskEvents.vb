' Integrates diffraction patterns over a map and runs the event handlers of the pattern-analysis
' form. calculation_new sizes the result arrays and reads the custom sector geometry from
' DataGridView2. It then visits every map pixel that has a stored pattern, reads that pattern from
' file number 22 through the three LOCAL helpers (offset, read, convert), and can average it with
' its neighbours or combine it with a grain reference pattern before passing it to
' integre_tout_1D. Most handlers enable the panel that goes with a mask option and call redraw, so
' the preview follows each change. Clicking the map shows the pattern at that pixel, and FFT2D
' transforms a complex grid in place.
Imports System.Drawing.Drawing2D
Imports System.Reflection.Emit
Imports System.Security.Cryptography
Imports Accord.Statistics
Imports System.Windows.Media.Media3D
Imports System.Windows.Media
Imports System.Net.Security
Imports System.Net.Sockets
Imports System.Drawing.Design
Imports System.Net.WebRequestMethods
Imports Accord.Imaging
Imports Accord.Math.Optimization
Imports PureHDF.VOL.Native
Imports Accord.Controls
Imports Accord.Math
Imports System.Threading.Thread
Imports System.Data.SqlClient
Imports System.Drawing.Imaging
Imports System.Drawing
Imports Microsoft.VisualBasic.FileIO
Imports System.Data.OleDb
Imports System.Windows.Forms
Imports NationalInstruments.DAQmx

Partial Public Class PatternAnal
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Clears and resizes the integration arrays, then streams each stored pattern through the
    ''' chosen preprocessing into integre_tout_1D, and calls ecritout at the end. File 22 must stay
    ''' open for the whole pixel loop, because every LOCAL reader reads from that file number.
    ''' </summary>
    Private Sub calculation_new()

        Dim lamess As DialogResult
        ' Any exception raised while sizing shows the message and abandons the run before any file
        ' is opened. One example is a zero CDF step, which makes the 360 / step division throw.
        Try
            ReDim intens(largeur, hauteur)
            Dim leshift_pix_loc() As Integer
            ReDim leshift_pix_loc(largeur * hauteur)

            ReDim Intens_Integree_rect(pat_nbpixX - 1, pat_nbpixY - 1, 24)
            ReDim Intens_Integree_Circ(pat_nbpixX - 1, pat_nbpixY - 1) '4 zones (haut-bas-gauche-droite) + une image complete
            ReDim Intens_Integree_Annu(pat_nbpixX - 1, pat_nbpixY - 1)
            ReDim Intens_Integree_Annu_HAADF(pat_nbpixX - 1, pat_nbpixY - 1)
            ReDim Intens_Integree_Secteur(pat_nbpixX - 1, pat_nbpixY - 1, CInt(NUD_Secteur.Value) - 1)
            ReDim Intens_Integree_Secteur_custom(pat_nbpixX - 1, pat_nbpixY - 1, CInt(NUD_Secteur.Value) - 1)
            ReDim Intens_Integree_FSD(pat_nbpixX - 1, pat_nbpixY - 1, 2)
            ' The CDF array gets one slot per angular step. For example, a step of 30 gives
            ' CInt(12) - 1 = 11 as the upper bound, which is 12 slots.
            ReDim Intens_Integree_CDF(pat_nbpixX - 1, pat_nbpixY - 1, CInt(360 / NUD_CDF_Step.Value) - 1)

        Catch ex As Exception
            Dim msg As String = "Please select at least one area"
            Dim MyMsgBox As New MessageBox(msg, False, False, "info")
            lamess = MyMsgBox.ShowDialog()
            Select Case lamess
                Case DialogResult.Yes
                Case DialogResult.No
            End Select
            Exit Sub
        End Try


        ' With no map columns, the whole integration is skipped, but ecritout still runs after the
        ' End If.
        If pat_nbpixX > 0 Then

            If Chk_Mask_Secteur_custom.Checked Then
                Dim nbsecteur_def As Integer = 0
                ' The grid is first forced to the requested column count so that every index read
                ' in the compaction loop exists.
                DataGridView2.ColumnCount = CInt(NUD_custom_sector.Value)
                For jj As Integer = 0 To DataGridView2.ColumnCount - 1
                    ' Counts the columns whose row 3 (Ray) is filled. The loop below reads columns
                    ' 0 to count - 1, so filled columns are moved left in their original order.
                    If DataGridView2.Rows(3).Cells(jj).Value <> "" Then
                        For rr As Integer = 0 To 3
                            DataGridView2.Rows(rr).Cells(nbsecteur_def).Value = DataGridView2.Rows(rr).Cells(jj).Value
                        Next
                        nbsecteur_def += 1
                    End If
                Next
                If nbsecteur_def > 0 Then
                    ' Setting the value fires NUD_custom_sector_ValueChanged, which shrinks the
                    ' grid to the compacted columns and relabels their headers.
                    NUD_custom_sector.Value = nbsecteur_def
                Else
                    Dim msg As String = "Please define at least one area"
                    Dim MyMsgBox As New MessageBox(msg, False, False, "info")
                    lamess = MyMsgBox.ShowDialog()
                    Select Case lamess
                        Case DialogResult.Yes
                            Exit Sub
                        Case DialogResult.No
                            Exit Sub
                    End Select
                    Exit Sub

                End If


                ' The per-sector arrays are sized from the compacted count, so index kk below
                ' matches grid column kk.
                Nb_Secteur_C = NUD_custom_sector.Value
                ReDim alpha(Nb_Secteur_C - 1)
                ReDim Ray(Nb_Secteur_C - 1)
                ReDim leXc(Nb_Secteur_C - 1)
                ReDim leYc(Nb_Secteur_C - 1)
                ReDim anglestart(Nb_Secteur_C - 1)
                ReDim leray(Nb_Secteur_C - 1)
                ReDim lerayext(Nb_Secteur_C - 1)
                ReDim lerayint(Nb_Secteur_C - 1)
            End If


            If Chk_Mask_Secteur_custom.Checked Then
                ' Grid rows 0 to 3 hold, in order: centre X, centre Y, opening angle in degrees,
                ' and radial width.
                For kk As Integer = 0 To Nb_Secteur_C - 1
                    leXc(kk) = DataGridView2.Rows(0).Cells(kk).Value
                    leYc(kk) = DataGridView2.Rows(1).Cells(kk).Value
                    alpha(kk) = DataGridView2.Rows(2).Cells(kk).Value * Math.PI / 180
                    Ray(kk) = DataGridView2.Rows(3).Cells(kk).Value
                    ' The sector is centred on the direction of its centre point. Example: centre
                    ' (30, 40) points at about 53.13°, so an opening of 60° starts at about
                    ' 23.13°.
                    anglestart(kk) = Math.Atan2(leYc(kk), leXc(kk)) - alpha(kk) / 2
                    ' Radial bounds are kept as squared distances. Example: centre (30, 40), Ray
                    ' 20 gives leray 2500, lerayext 3600, lerayint 1600, that is the radius plus
                    ' or minus Ray/2, squared.
                    leray(kk) = leXc(kk) * leXc(kk) + leYc(kk) * leYc(kk)
                    lerayext(kk) = (Math.Sqrt(leray(kk)) + Ray(kk) / 2) ^ 2
                    ' Math.Max keeps the inner bound at 0 when Ray/2 exceeds the centre distance.
                    ' Example: centre distance 5 with Ray 20 gives lerayint 0.
                    lerayint(kk) = Math.Max(0, Math.Sqrt(leray(kk)) - Ray(kk) / 2) ^ 2
                Next
            End If

            debut_PGB_PatAnal("Integrating Patterns")


            Application.DoEvents()


            Dim lapix As Integer
            Dim lecliche As Integer
            Dim nbpixintens As Single
            Dim tick_end As Long
            Dim tick_start As Long
            tick_start = GetTickCount

            ' Closing each file number before opening it frees the number if an earlier run left
            ' it open.
            FileClose(55)
            FileOpen(55, datafilefull_TORVATRO, OpenMode.Binary, OpenAccess.Read, OpenShare.Shared)

            ' Stores the nearest upper power of two of the pattern width and height in shared
            ' fields for other code to use.
            pw_largeur = Pow2___Find_Nearest_Upper(largeur)
            pw_hauteur = Pow2___Find_Nearest_Upper(hauteur)

            nbpixintens = largeur * hauteur

            init_pattern_anal()

            ReDim intens1D(largeur * hauteur - 1)

            'on lit numkiku premier cliche format ORIGINAL

            Dim First_byte_relatif_GOOD_Pattern As Long 'decalage petit fichier
            Dim Octets_par_Az_lignes_Binaire As Integer
            Dim W_APC_Bin As Integer
            Dim H_APC_Bin As Integer

            ' Reads the layout of the pattern file from lo_EBSD: the byte offset of the first
            ' pattern, bytes per pixel, and pattern width and height. Each pattern read below uses
            ' these four values.
            First_byte_relatif_GOOD_Pattern = lo_EBSD.KIKU_Shift
            Octets_par_Az_lignes_Binaire = lo_EBSD.KIKU_pixoct
            W_APC_Bin = lo_EBSD.KIKU_largeur
            H_APC_Bin = lo_EBSD.KIKU_hauteur

            FileClose(22)
            FileOpen(22, datafilefull_KIKU, OpenMode.Binary, OpenAccess.Read, OpenShare.Shared)

            ' Walks the map row by row, and the progress bar advances once per row.
            For lig As Integer = 0 To pat_nbpixY - 1
                active_PGB_PatAnal(lig, pat_nbpixY)
                For col As Integer = 0 To pat_nbpixX - 1
                    ' The map index is row-major. Example: with 100 columns, row 2, column 5 gives
                    ' 205.
                    lapix = lig * pat_nbpixX + col
                    lecliche = lo_EBSD.KIKU_coormap(lapix)

                    ' KIKU_coormap maps a map pixel to its pattern number. A value of 0 or less
                    ' means no pattern was saved there, and that pixel is left out of the
                    ' integration.
                    If lecliche > 0 Then

                        intens1D = Pattern___Sng1D_from_BinaryFile_EXPLICIT_LOCAL(First_byte_relatif_GOOD_Pattern, lecliche, Octets_par_Az_lignes_Binaire, W_APC_Bin, H_APC_Bin)

                        ' Kernel averaging adds the patterns of every neighbour inside a square
                        ' window to the current pattern, then divides by nbp. nbp also counts the
                        ' centre pixel, whose pattern is already in intens1D.
                        If CB_kernel.Checked Then
                            ' Example: a kernel size of 5 gives rayon 2, a 5 x 5 window. Near a
                            ' map edge, the Max/Min bounds clip the window.
                            Dim rayon As Integer = CInt((NUD_kernel_size.Value - 1) / 2)
                            Dim intenstemp() As Single
                            Dim nbp As Integer = 0
                            For i As Integer = Math.Max(col - rayon, 0) To Math.Min(col + rayon, lo_EBSD.NbpixX - 1)
                                For j As Integer = Math.Max(lig - rayon, 0) To Math.Min(lig + rayon, lo_EBSD.NbpixY - 1)
                                    Dim lapixvois As Integer = j * pat_nbpixX + i
                                    ' Neighbours without a stored pattern are neither added nor
                                    ' counted, so the average uses only real patterns. Example: 9
                                    ' window pixels with 2 empty ones give nbp 7.
                                    If lo_EBSD.KIKU_coormap(lapixvois) > 0 Then
                                        nbp += 1
                                        ' The centre pattern was read above, so reading it again
                                        ' here would count it twice.
                                        If lapixvois <> lapix Then
                                            intenstemp = Pattern___Sng1D_from_BinaryFile_EXPLICIT_LOCAL(First_byte_relatif_GOOD_Pattern, lo_EBSD.KIKU_coormap(lapixvois), Octets_par_Az_lignes_Binaire, W_APC_Bin, H_APC_Bin)
                                            For kk As Single = 0 To nbpixintens - 1
                                                intens1D(kk) += intenstemp(kk)
                                            Next
                                        End If
                                    End If
                                Next
                            Next
                            ' nbp is at least 1 here, because the centre pixel passed the lecliche
                            ' > 0 test and lies inside the window.
                            For kk As Single = 0 To nbpixintens - 1
                                intens1D(kk) /= nbp
                            Next
                        End If

                        ' The reference is the pattern at the map pixel found from the grain
                        ' position of this pixel's grain (XG/YG of igrain(col, lig)), divided by
                        ' the step size. Example: XG 12.5 with stepX 0.5 gives column 25.
                        If CB_Use_Reference.Checked And nbgrain > 0 Then
                            Dim lecol As Integer = CInt(Int(XG(igrain(col, lig)) / lo_EBSD.stepX))
                            Dim ligm As Integer = CInt(Int(YG(igrain(col, lig)) / lo_EBSD.stepY))
                            Dim lapixm As Integer = ligm * lo_EBSD.NbpixX + lecol
                            intensREF1D = Pattern___Sng1D_from_BinaryFile(lapixm)
                            ' Both patterns are rescaled with the moy and ecartype returned by
                            ' average1D before they are combined, so their intensity levels match.
                            Dim mecar As moy_ecartype = average1D(intens1D)
                            For kk As Single = 0 To nbpixintens - 1
                                intens1D(kk) = (intens1D(kk) - mecar.moy) / mecar.ecartype
                            Next
                            Dim avgRED As moy_ecartype = average1D(intensREF1D)
                            For kk As Single = 0 To nbpixintens - 1
                                intensREF1D(kk) = (intensREF1D(kk) - avgRED.moy) / avgRED.ecartype
                            Next
                            ' The four combine options are checked in turn, each against the
                            ' current result. When exactly one is checked, only that operation is
                            ' applied.
                            If RB_difference.Checked Then
                                For kk As Single = 0 To nbpixintens - 1
                                    intens1D(kk) -= intensREF1D(kk)
                                Next
                            End If
                            If RB_Add.Checked Then
                                For kk As Single = 0 To nbpixintens - 1
                                    intens1D(kk) += intensREF1D(kk)
                                Next
                            End If
                            If RB_Max.Checked Then
                                For kk As Single = 0 To nbpixintens - 1
                                    intens1D(kk) = Math.Max(intens1D(kk), intensREF1D(kk))
                                Next
                            End If
                            If RB_Min.Checked Then
                                For kk As Single = 0 To nbpixintens - 1
                                    intens1D(kk) = Math.Min(intens1D(kk), intensREF1D(kk))
                                Next
                            End If
                        End If

                        ' Passes the processed pattern together with its map position, so the
                        ' integration results can be stored at that pixel.
                        integre_tout_1D(intens1D, col, lig)
                    End If

                Next
            Next

            FileClose(22)
            FileClose(55)

            fin_PGB_PatAnal()

        End If ' fin test pat_nbpixX >0
        ' ecritout runs after the loop whether or not any pixel was processed.
        ecritout()
        Exit Sub

    End Sub

    ''' <summary>
    ''' Reads pattern number kikuID from file 22 in three steps: compute its byte offset, read its
    ''' raw bytes, and convert them to one Single per pixel.
    ''' </summary>
    Public Function Pattern___Sng1D_from_BinaryFile_EXPLICIT_LOCAL(offset_first_img As Long, kikuID As Integer, pixoct As Integer, img_W As Integer, img_H As Integer) As Single()
        Dim img_bytes_1D() As Byte
        Dim offset_relative_cml As Long
        offset_relative_cml = Pattern___BinaryFile_cmp_offset_LOCAL(kikuID, offset_first_img, pixoct, img_W, img_H)
        img_bytes_1D = Pattern___BinaryFile_read_LOCAL(offset_relative_cml, pixoct, img_W, img_H)
        Return Pattern___Convert_Xbits_to_Sng1D_LOCAL(img_bytes_1D, pixoct)
    End Function

    Private Function Pattern___BinaryFile_cmp_offset_LOCAL(kikuID As Integer, offset_premier_cliche As Long, pix_oct As Integer, kik_W As Integer, kik_H As Integer) As Long
        ' Pattern numbers start at 1, so pattern 1 sits at the base offset. Example: base 100,
        ' pattern 3, 2 bytes per pixel, 10 x 10 pixels gives 100 + 2 * 2 * 100 = 500. The CDbl
        ' factor makes the product floating point, so large offsets do not overflow Integer.
        Return offset_premier_cliche + (kikuID - 1) * CDbl(pix_oct) * (kik_W * kik_H)
    End Function

    ''' <summary>
    ''' Reads exactly one pattern's bytes (pixoct * W * H) from file 22, which must already be open.
    ''' </summary>
    Private Function Pattern___BinaryFile_read_LOCAL(leshift As Long, pixoct As Integer, W As Integer, H As Integer) As Byte()
        Dim img_bytes() As Byte
        ReDim img_bytes(pixoct * W * H - 1)
        ' Binary FileGet positions start at 1, so a zero-based byte offset is shifted by one.
        FileGet(22, img_bytes, leshift + 1)
        Return img_bytes
    End Function

    ''' <summary>
    ''' Turns raw little-endian pixels of 1, 2 or 4 bytes into one Single per pixel. For any other
    ''' byte count, the output stays all zeros.
    ''' </summary>
    Public Function Pattern___Convert_Xbits_to_Sng1D_LOCAL(img_bytes_1D() As Byte, pixoct As Integer) As Single()
        Dim byte_tot As UInt32 = img_bytes_1D.Length
        Dim vect11 As UInt32
        Dim cpt As Integer = -1
        Dim outputIMG() As Single
        ' There is one output value per pixel. Example: 2048 bytes at 2 bytes per pixel give 1024
        ' values.
        ReDim outputIMG(CUInt(byte_tot / pixoct) - 1)
        Select Case pixoct
            Case 1 '8bits
                For i As Long = 0 To byte_tot - 1 Step pixoct
                    cpt += 1
                    outputIMG(cpt) = img_bytes_1D(i)
                Next
            Case 2 '16bits
                For i As Long = 0 To byte_tot - 1 Step pixoct
                    cpt += 1
                    ' The low byte comes first. Example: bytes 52 and 1 give 52 + 256 = 308.
                    outputIMG(cpt) = img_bytes_1D(i) + 256 * img_bytes_1D(i + 1)
                Next
            Case 4 '32bits
                For i As Long = 0 To byte_tot - 1 Step pixoct
                    cpt += 1
                    ' Each byte is weighted by a power of 256 and the sum is kept in a UInt32
                    ' before it is stored as a Single. Single carries only 24 bits of mantissa, so
                    ' very large 32-bit values are rounded.
                    vect11 = img_bytes_1D(i) + 256UL * img_bytes_1D(i + 1) + 65536UL * img_bytes_1D(i + 2) + 16777216UL * img_bytes_1D(i + 3)
                    outputIMG(cpt) = vect11
                Next
        End Select
        Return outputIMG
    End Function

    ''' <summary>
    ''' Enables the reference-combination options only while reference mode is on.
    ''' </summary>
    Private Sub CB_Use_Reference_CheckedChanged(sender As Object, e As EventArgs) Handles CB_Use_Reference.CheckedChanged
        If CB_Use_Reference.Checked Then
            Panel_Use_Reference.Enabled = True
        Else
            Panel_Use_Reference.Enabled = False
        End If
    End Sub

    Private Sub CB_kernel_CheckedChanged(sender As Object, e As EventArgs) Handles CB_kernel.CheckedChanged
        If CB_kernel.Checked Then
            lbl_kernel_size.Enabled = True
            NUD_kernel_size.Enabled = True
        Else
            lbl_kernel_size.Enabled = False
            NUD_kernel_size.Enabled = False
        End If
    End Sub


    ''' <summary>
    ''' Each mask checkbox enables its own parameter panel and redraws the preview, so the mask
    ''' overlay appears or disappears at once.
    ''' </summary>
    Private Sub ChK_Mask_Rectangulaire_CheckedChanged(sender As Object, e As EventArgs) Handles ChK_Mask_Rectangulaire.CheckedChanged
        If ChK_Mask_Rectangulaire.Checked Then Panel_rect.Enabled = True Else Panel_rect.Enabled = False
        redraw()
    End Sub

    Private Sub ChK_Mask_Circulaire_CheckedChanged(sender As Object, e As EventArgs) Handles ChK_Mask_Circulaire.CheckedChanged
        If ChK_Mask_Circulaire.Checked Then Nud_Mask_Circulaire.Enabled = True Else Nud_Mask_Circulaire.Enabled = False
        redraw()
    End Sub

    Private Sub Chk_Mask_Secteur_CheckedChanged(sender As Object, e As EventArgs) Handles Chk_Mask_Secteur.CheckedChanged
        If Chk_Mask_Secteur.Checked Then Panel_sector.Enabled = True Else Panel_sector.Enabled = False
        redraw()
    End Sub

    Private Sub Chk_Mask_Annulaire_CheckedChanged(sender As Object, e As EventArgs) Handles Chk_Mask_Annulaire.CheckedChanged
        If Chk_Mask_Annulaire.Checked Then Panel_annular.Enabled = True Else Panel_annular.Enabled = False
        redraw()
    End Sub


    Private Sub NUD_X0_ValueChanged(sender As Object, e As EventArgs) Handles NUD_X0.ValueChanged
        redraw()
    End Sub

    ''' <summary>
    ''' This one handler covers both the Y0 and the kernel-size controls, and either change redraws
    ''' the preview.
    ''' </summary>
    Private Sub NUD_Y0_ValueChanged(sender As Object, e As EventArgs) Handles NUD_Y0.ValueChanged, NUD_kernel_size.ValueChanged
        redraw()
    End Sub

    Private Sub NUD_X_ValueChanged(sender As Object, e As EventArgs) Handles NUD_X.ValueChanged
        redraw()
    End Sub

    Private Sub NUD_Y_ValueChanged(sender As Object, e As EventArgs) Handles NUD_Y.ValueChanged
        redraw()
    End Sub

    ''' <summary>
    ''' The four ROI bounds can be edited only while the ROI option is checked.
    ''' </summary>
    Private Sub CB_ROI_CheckedChanged(sender As Object, e As EventArgs) Handles CB_ROI.CheckedChanged
        If CB_ROI.Checked Then
            NUD_X0.Enabled = True
            NUD_Y0.Enabled = True
            NUD_X.Enabled = True
            NUD_Y.Enabled = True
        Else
            NUD_X0.Enabled = False
            NUD_Y0.Enabled = False
            NUD_X.Enabled = False
            NUD_Y.Enabled = False
        End If
        redraw()
    End Sub

    Private Sub NuD_Rectangle_ValueChanged(sender As Object, e As EventArgs) Handles NuD_Rectangle.ValueChanged
        redraw()
    End Sub

    Private Sub NuD_Centre_X_ValueChanged(sender As Object, e As EventArgs) Handles NuD_Centre_X.ValueChanged
        redraw()
    End Sub

    Private Sub NuD_Centre_Y_ValueChanged(sender As Object, e As EventArgs) Handles NuD_Centre_Y.ValueChanged
        redraw()
    End Sub

    Private Sub Nud_Mask_Circulaire_ValueChanged(sender As Object, e As EventArgs) Handles Nud_Mask_Circulaire.ValueChanged
        redraw()
    End Sub

    Private Sub NuD_Annulaire_R_HAADF_int_ValueChanged(sender As Object, e As EventArgs) Handles NuD_Annulaire_R_HAADF_int.ValueChanged
        redraw()
    End Sub

    Private Sub NuD_Annulaire_R_int_ValueChanged(sender As Object, e As EventArgs) Handles NuD_Annulaire_R_int.ValueChanged
        redraw()
    End Sub

    Private Sub NuD_Annulaire_R_HAADF_Ext_ValueChanged(sender As Object, e As EventArgs) Handles NuD_Annulaire_R_HAADF_Ext.ValueChanged
        redraw()
    End Sub

    Private Sub NuD_Annulaire_R_Ext_ValueChanged(sender As Object, e As EventArgs) Handles NuD_Annulaire_R_Ext.ValueChanged
        redraw()
    End Sub

    ''' <summary>
    ''' Rebuilds the sector list with one checked item per sector, labelled 1 to N. Each Checked
    ''' assignment fires ListView1_ItemChecked, which also redraws while the sector mask is on.
    ''' </summary>
    Private Sub NUD_Secteur_ValueChanged(sender As Object, e As EventArgs) Handles NUD_Secteur.ValueChanged
        ListView1.Clear()
        ListView1.Columns.Add(0)
        ListView1.Columns(0).Width = 40
        For i As Decimal = 1 To NUD_Secteur.Value
            ListView1.Items.Add(i.ToString)
            ListView1.Items.Item(CInt(i - 1)).Checked = True
        Next
        redraw()
    End Sub

    ''' <summary>
    ''' Shows the pattern at the clicked map pixel, and remembers that pixel in lepixcurrent for the
    ''' profile handlers.
    ''' </summary>
    Private Sub PB_Ki_Carto_MouseClick(sender As Object, e As MouseEventArgs) Handles PB_Ki_Carto.MouseClick
        If PB_Ki_Carto.Image IsNot Nothing Then
            PB_Ki_Carto.Width = PB_Ki_Carto.Image.Width
            PB_Ki_Carto.Height = PB_Ki_Carto.Image.Height
            ' A single scale factor, taken from the width, converts both axes. Example: a
            ' 400-pixel-wide image of a 100-column map gives 4, so a click at (37, 81) selects
            ' pixel (9, 20), index 2009.
            Dim rapPixEBSD_Carto As Single = PB_Ki_Carto.Image.Width / lo_EBSD.NbpixX
            Dim PBpoint As PointF = e.Location
            NumPixXlocMouse = Int(PBpoint.X / rapPixEBSD_Carto)
            NumPixYlocMouse = Int(PBpoint.Y / rapPixEBSD_Carto)
            Dim lepix As Integer = NumPixYlocMouse * lo_EBSD.NbpixX + NumPixXlocMouse
            ' Clamping keeps clicks outside the map area inside the pixel range.
            lepix = Math.Min(Math.Max(lepix, 0), lo_EBSD.nbpix - 1)
            lepixcurrent = lepix
            Dim lecliche As Integer
            lecliche = lo_EBSD.KIKU_coormap(lepix)
            If lecliche > 0 Then
                Dim hh As String = "GRAYSCALE"
                ' The pattern is read by map pixel rather than by pattern number, converted to 8
                ' bits, and shown as a grayscale bitmap at the pattern size.
                Dim img As System.Drawing.Image = BMP_8bits_from_8bits_image(Pattern___Convert_Sng1D_to_Xbits(MOD_Pattern.Pattern___Sng1D_from_BinaryFile(lepix), 1), largeur, hauteur, hh)
                PicBox___Image_Zoom_and_TopLeftAlignment(PatternImage, img, System.Drawing.Drawing2D.InterpolationMode.NearestNeighbor)
                redraw()
                faislhisto(lepix, 0)

                LbL_Info_Cliche.Text = " Pattern size: " & CInt(largeur).ToString & " x " & CInt(hauteur).ToString & " pixels, pattern location: " & NumPixXlocMouse.ToString & " , " & NumPixYlocMouse.ToString
            Else
                LbL_Info_Cliche.Text = " NO PATTERN SAVED AT THIS LOCATION"
            End If

        End If
    End Sub

    ''' <summary>
    ''' Profile changes redraw the preview and rebuild the profile of the last clicked pixel.
    ''' </summary>
    Private Sub NUD_Prof_H_ValueChanged(sender As Object, e As EventArgs) Handles NUD_Prof_H.ValueChanged
        redraw()
        faislhisto(lepixcurrent, 0)
    End Sub

    Private Sub NUD_Prof_V_ValueChanged(sender As Object, e As EventArgs) Handles NUD_Prof_V.ValueChanged
        redraw()
        faislhisto(lepixcurrent, 0)
    End Sub

    Private Sub CB_Profile_CheckedChanged(sender As Object, e As EventArgs) Handles CB_Profile.CheckedChanged
        redraw()
        faislhisto(lepixcurrent, 0)
    End Sub

    Private Sub NUD_Rext_Sect_ValueChanged(sender As Object, e As EventArgs) Handles NUD_Rext_Sect.ValueChanged
        redraw()
    End Sub

    Private Sub NUD_Rint_Sect_ValueChanged(sender As Object, e As EventArgs) Handles NUD_Rint_Sect.ValueChanged
        redraw()
    End Sub

    ''' <summary>
    ''' Sector check changes matter only while the sector mask is on.
    ''' </summary>
    Private Sub ListView1_ItemChecked(sender As Object, e As ItemCheckedEventArgs) Handles ListView1.ItemChecked
        If Chk_Mask_Secteur.Checked Then redraw()
    End Sub

    Private Sub Chk_Mask_Secteur_custom_CheckedChanged(sender As Object, e As EventArgs) Handles Chk_Mask_Secteur_custom.CheckedChanged
        If Chk_Mask_Secteur_custom.Checked Then
            NUD_custom_sector.Enabled = True
            DataGridView2.Enabled = True
        Else
            NUD_custom_sector.Enabled = False
            DataGridView2.Enabled = False
        End If
        redraw()
    End Sub

    Private Sub DataGridView2_CellValidated(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView2.CellValidated
        redraw()
    End Sub

    ''' <summary>
    ''' Resizing the grid also relabels every column. Str puts a leading space before positive
    ''' numbers, so headers read "# 1", "# 2", and so on.
    ''' </summary>
    Private Sub NUD_custom_sector_ValueChanged(sender As Object, e As EventArgs) Handles NUD_custom_sector.ValueChanged
        DataGridView2.ColumnCount = CInt(NUD_custom_sector.Value)
        For i As Decimal = 0 To NUD_custom_sector.Value - 1
            DataGridView2.Columns(CInt(i)).HeaderText = "#" & Str(i + 1)
            DataGridView2.Columns(CInt(i)).Width = 50
        Next i
    End Sub

    ''' <summary>
    ''' Records how far the cursor is from the form's top-left corner, in screen coordinates, when
    ''' the drag starts.
    ''' </summary>
    Private Sub Panel1_MouseDown(sender As Object, e As MouseEventArgs)
        leX = Control.MousePosition.X - Me.Location.X
        leY = Control.MousePosition.Y - Me.Location.Y
    End Sub

    ''' <summary>
    ''' While the left button is held, the form moves so that the offset recorded at mouse-down
    ''' stays constant.
    ''' </summary>
    Private Sub Panel1_MouseMove(sender As Object, e As MouseEventArgs)
        If (e.Button = MouseButtons.Left) Then
            newpoint = Control.MousePosition
            newpoint.X -= leX
            newpoint.Y -= leY
            Me.Location = newpoint
        End If

    End Sub

    ''' <summary>
    ''' Keeps the band inside the pattern height by shrinking the band height, with a minimum of 1.
    ''' Example: height 240, band height 100, position moved to 200 gives band height 40.
    ''' </summary>
    Private Sub NUD_FSD_Position_ValueChanged(sender As Object, e As EventArgs) Handles NUD_FSD_Position.ValueChanged
        If NUD_FSD_Hauteur.Value + NUD_FSD_Position.Value > hauteur Then NUD_FSD_Hauteur.Value = Math.Max(1, hauteur - NUD_FSD_Position.Value)
        redraw()
    End Sub

    ''' <summary>
    ''' Here the position moves instead. Example: height 240, position 200, band height changed to
    ''' 100 moves the position to 140. Setting the other control fires its handler, which finds the
    ''' sum within range and only redraws.
    ''' </summary>
    Private Sub NUD_FSD_Hauteur_ValueChanged(sender As Object, e As EventArgs) Handles NUD_FSD_Hauteur.ValueChanged
        If NUD_FSD_Hauteur.Value + NUD_FSD_Position.Value > hauteur Then NUD_FSD_Position.Value = Math.Max(1, hauteur - NUD_FSD_Hauteur.Value)
        redraw()
    End Sub

    Private Sub NUD_CDF_Step_ValueChanged(sender As Object, e As EventArgs) Handles NUD_CDF_Step.ValueChanged
        redraw()
    End Sub

    ''' <summary>
    ''' Shared by the FSD mask and the horizontal option. It resets both FSD controls to default
    ''' ranges and values, and those value changes fire the handlers above.
    ''' </summary>
    Private Sub CB_horizontal_FSD_CheckedChanged(sender As Object, e As EventArgs) Handles Chk_Mask_FSD.CheckedChanged, CB_horizontal_FSD.CheckedChanged
        If Chk_Mask_FSD.Checked Then Panel_fsd.Enabled = True Else Panel_fsd.Enabled = False
        ' The limits come from the pattern width when the rectangular mask is checked, and from
        ' the height otherwise. The band starts at position 0 with one third of that size.
        If ChK_Mask_Rectangulaire.Checked Then
            NUD_FSD_Hauteur.Minimum = 1
            NUD_FSD_Hauteur.Maximum = largeur
            NUD_FSD_Hauteur.Value = CInt(largeur / 3)
            NUD_FSD_Position.Minimum = 0
            NUD_FSD_Position.Maximum = largeur
            NUD_FSD_Position.Value = 0
        Else
            NUD_FSD_Hauteur.Minimum = 1
            NUD_FSD_Hauteur.Maximum = hauteur
            NUD_FSD_Hauteur.Value = CInt(hauteur / 3)
            NUD_FSD_Position.Minimum = 0
            NUD_FSD_Position.Maximum = hauteur
            NUD_FSD_Position.Value = 0
        End If
        redraw()
    End Sub


    ''' <summary>
    ''' Horizontal-only and vertical-only exclude each other. Unchecking the other box fires its
    ''' handler, which then only redraws.
    ''' </summary>
    Private Sub CB_rect_horizontal_only_CheckedChanged(sender As Object, e As EventArgs) Handles CB_rect_horizontal_only.CheckedChanged
        If CB_rect_horizontal_only.Checked Then If CB_rect_vertical_only.Checked Then CB_rect_vertical_only.Checked = False
        redraw()
    End Sub

    Private Sub CB_rect_vertical_only_CheckedChanged(sender As Object, e As EventArgs) Handles CB_rect_vertical_only.CheckedChanged
        If CB_rect_vertical_only.Checked Then If CB_rect_horizontal_only.Checked Then CB_rect_horizontal_only.Checked = False
        redraw()
    End Sub

    ''' <summary>
    ''' Passes the current colour bar in lacolorbaractuelle and opens the Colorbars dialog modally.
    ''' Once the dialog closes, the result is read back from lacolorbar.
    ''' </summary>
    Private Sub btn_custommap_colorbar_Click(sender As Object, e As EventArgs) Handles btn_custommap_colorbar.Click
        lacolorbaractuelle = colorbar_patternanal
        Colorbars.ShowDialog()
        ' The chosen colour bar is stored and shown on the button as its horizontal image.
        colorbar_patternanal = lacolorbar
        btn_custommap_colorbar.BackgroundImage = colorbar_patternanal.Image_Colorbar_H
        redraw()
    End Sub


    Private Sub NUD_ray_thickness_ValueChanged(sender As Object, e As EventArgs) Handles NUD_ray_thickness.ValueChanged
        redraw()
    End Sub

    Private Sub NUD_trim_Y1_CC_ValueChanged(sender As Object, e As EventArgs) Handles NUD_trim_Y1_CC.ValueChanged
        redraw()
    End Sub

    Private Sub NUD_trim_X2_CC_ValueChanged(sender As Object, e As EventArgs) Handles NUD_trim_X2_CC.ValueChanged
        redraw()
    End Sub

    Private Sub NUD_trim_Y2_CC_ValueChanged(sender As Object, e As EventArgs) Handles NUD_trim_Y2_CC.ValueChanged
        redraw()
    End Sub

    Private Sub NUD_trim_X1_CC_ValueChanged(sender As Object, e As EventArgs) Handles NUD_trim_X1_CC.ValueChanged
        redraw()
    End Sub

    Private Sub CB_mask_ray_CheckedChanged(sender As Object, e As EventArgs) Handles CB_mask_ray.CheckedChanged
        If CB_mask_ray.Checked Then Panel_ray.Enabled = True Else Panel_ray.Enabled = False
        redraw()
    End Sub

    Private Sub NUD_CDF_R_ValueChanged(sender As Object, e As EventArgs) Handles NUD_CDF_R.ValueChanged
        redraw()
    End Sub


    Private Sub NUD_CDF_App_ValueChanged(sender As Object, e As EventArgs) Handles NUD_CDF_App.ValueChanged
        redraw()
    End Sub

    Private Sub Chk_Mask_Jet_CheckedChanged(sender As Object, e As EventArgs) Handles Chk_Mask_Jet.CheckedChanged
        redraw()
    End Sub

    ''' <summary>
    ''' Clicking a section label passes that panel and its stored size to repli_Petit_Panel.
    ''' </summary>
    Private Sub Label_areas_Click(sender As Object, e As EventArgs) Handles Label_areas.Click
        repli_Petit_Panel(Panel_areas, Panel_areas_Taille)
    End Sub


    Private Sub Label_operations_Click(sender As Object, e As EventArgs) Handles Label_operations.Click
        repli_Petit_Panel(Panel_operations, Panel_operations_Taille)
    End Sub

    Private Sub Label_subset_Click(sender As Object, e As EventArgs) Handles Label_subset.Click
        repli_Petit_Panel(Panel_subset, panel_subset_Taille)
    End Sub


    ''' <summary>
    ''' The three CDF parameters can be edited only while the CDF mask is checked.
    ''' </summary>
    Private Sub Chk_Mask_CDF_CheckedChanged(sender As Object, e As EventArgs) Handles Chk_Mask_CDF.CheckedChanged
        If Chk_Mask_CDF.Checked Then
            NUD_CDF_R.Enabled = True
            NUD_CDF_Step.Enabled = True
            NUD_CDF_App.Enabled = True
        Else
            NUD_CDF_R.Enabled = False
            NUD_CDF_Step.Enabled = False
            NUD_CDF_App.Enabled = False
        End If
        redraw()
    End Sub

    ''' <summary>
    ''' Applies a 1D FFT to every row and then to every column, which together give the 2D
    ''' transform. Each line is copied into Double buffers, transformed, and written back as Single.
    ''' </summary>
    Private Function FFT2D(c As Complex(,), nx As Integer,
                       ny As Integer, dir As Integer) As Array
        Dim i, j As Integer
        Dim m As Long = PD2
        ' m is overwritten with 9 right after being set from PD2, so FFT always receives 9.
        m = 9
        Dim x(nx - 1), y(nx - 1) As Double

        ' Transform the rows

        For j = 0 To ny - 1
            For i = 0 To nx - 1
                x(i) = c(i, j).reel
                y(i) = c(i, j).imag
            Next i
            ' dir is passed through unchanged, so the same routine serves both transform
            ' directions.
            FFT(dir, m, x, y)
            For i = 0 To nx - 1
                c(i, j).reel = CSng(x(i))
                c(i, j).imag = CSng(y(i))
            Next i
        Next j

        ' Transform the columns
        ReDim x(nx - 1)
        ReDim y(nx - 1)
        For i = 0 To nx - 1
            For j = 0 To ny - 1
                x(j) = c(i, j).reel
                y(j) = c(i, j).imag
            Next j
            FFT(dir, m, x, y)
            For j = 0 To ny - 1
                c(i, j).reel = CSng(x(j))
                c(i, j).imag = CSng(y(j))
            Next j
        Next i

        ' Returns the same array it was given, now transformed in place.
        Return c

    End Function




End Class
