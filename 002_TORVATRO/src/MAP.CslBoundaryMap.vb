' Builds a bitmap of the EBSD map enlarged ifois times in each direction and draws CSL boundaries
' over it. Every pixel is edited in one byte buffer copied out of the locked bitmap, in a fixed
' order of passes. The first pass paints the chosen background, and phase 0 pixels overwrite it.
' The second pass draws boundary segments from CSL_detect_D and CSL_detect_G in csl_col colors, so
' they cover the background. Without FULLVERSION a stamp pattern is blended in. Only then is the
' buffer copied back and the bitmap stored in limage.
Imports Accord.Imaging
Imports Accord.Math.Geometry
Imports System.Runtime.InteropServices

Imports System.Data.OleDb
Imports System.Drawing.Drawing2D
Imports System.Drawing.Imaging
Imports System.Windows

Partial Public Class MAP

    Public Sub faitunemapCSL(csl_col As Array, backgroungmap As String, thickness As Integer, ifois As Integer, ByRef nomcarto As String, Optional PGB As Boolean = True)
        '  Copy image
        pathmap = nomcarto
        ' Takes the 10 characters that follow the directory path and one separator; Substring
        ' throws if nomcarto is shorter than that.
        nommap = nomcarto.Substring(DirName_TORVATRO.Length + 1, 10)
        ' Resets the shared range and colorbar state, because a boundary map has no scalar colour
        ' scale.
        leMin = 0
        leMax = 0
        colorbartype = ""
        leMinABS = 0
        leMaxABS = 0
        ' Both arrays are sized to the original grid, not the enlarged image, so each cell (a, j)
        ' is written ifois² times with the same value.
        ReDim lesdonneesdelamap(lo_EBSD.NbpixX - 1, lo_EBSD.NbpixY - 1)
        ReDim lescouleurdelamap(lo_EBSD.NbpixX - 1, lo_EBSD.NbpixY - 1)
        Dim dxx As Integer = lo_EBSD.NbpixX
        Dim dyy As Integer = lo_EBSD.NbpixY
        Dim a, i, j As Integer
        Dim etalon(dxx, dyy) As Single

        Dim lim As Integer
        Dim the_width As Integer = dxx * ifois
        Dim the_hight As Integer = dyy * ifois
        Dim rect As New Rectangle(0, 0, the_width, dyy * ifois)

        ' Format32bppArgb stores each pixel as 4 bytes in B, G, R, A order, which is why every
        ' write below fills blue first.
        Dim bmp As Bitmap = New Bitmap(the_width, the_hight, System.Drawing.Imaging.PixelFormat.Format32bppArgb)

        'Fast method using LockBits
        Dim bmpd As BitmapData = bmp.LockBits(rect, System.Drawing.Imaging.ImageLockMode.ReadWrite, bmp.PixelFormat)
        Dim ptr As IntPtr = bmpd.Scan0
        ' For 32 bits per pixel the stride is exactly width*4, so the buffer has no row padding
        ' and index can advance by 4 for each pixel across rows.
        Dim brutes(bmpd.Stride * bmp.Height - 1) As Byte
        Marshal.Copy(ptr, brutes, 0, brutes.Length) 'donnees brutes a editer
        Dim x, y As Integer
        Dim BGbrute(,) As Byte
        ' Starts at -4 because it is incremented before use, so the first pixel lands on byte 0.
        Dim index As Integer = -4
        If backgroungmap = "I. P. F." Then
            'Calculates an IPF image in reference sample coordinates
            'IPF has to be calculated before plotting the map 
            lo_EBSD.IPF_EBSD(CSng(EBSD_Interface.NUD_IPF_1.Value), CSng(EBSD_Interface.NUD_IPF_2.Value), CSng(EBSD_Interface.NUD_IPF_3.Value), CInt(CSng(EBSD_Interface.IPF_NUDPhase.Value)), True)
        End If
        If PGB Then debut_PGB("Plotting Map " & nommap, 0, 0)
        ' Walks the enlarged image row by row. For example, with ifois=3 and NbpixX=100 the width
        ' is 300, and i=905 gives y=3, x=5, then j=1, a=1 and lim=101.
        For i = 0 To the_hight * the_width - 1
            If PGB Then active_PGB(i, the_hight * the_width, 0, 0)
            ' I convert datas in the original matrix to a pixel
            'if BC,BS,IPF , no rescalling
            y = Int(i / the_width) : x = Int(i Mod the_width) 'coordinates in the enlarged image
            j = Int(y / ifois) 'y coordinate in the original matrix
            a = Int(x / ifois) 'x coordinate in the original matrix
            lim = j * lo_EBSD.NbpixX + a
            index += 4
            Select Case backgroungmap
                Case "Band Contrast"
                    ' Dividing by BCMax and multiplying by 254.99999 keeps the result in 0..255
                    ' before CByte rounds it.
                    brutes(index) = CByte(lo_EBSD.BC(a, j) / lo_EBSD.BCMax * 254.99999)
                    brutes(index + 1) = CByte(lo_EBSD.BC(a, j) / lo_EBSD.BCMax * 254.99999)
                    brutes(index + 2) = CByte(lo_EBSD.BC(a, j) / lo_EBSD.BCMax * 254.99999)
                    brutes(index + 3) = 255
                    lescouleurdelamap(a, j) = System.Drawing.Color.FromArgb(255, CInt(lo_EBSD.BC(a, j)), CInt(lo_EBSD.BC(a, j)), CInt(lo_EBSD.BC(a, j)))
                Case "Band Slope"
                    brutes(index) = CByte(lo_EBSD.BS(a, j) / lo_EBSD.BSMax * 254.99999)
                    brutes(index + 1) = CByte(lo_EBSD.BS(a, j) / lo_EBSD.BSMax * 254.99999)
                    brutes(index + 2) = CByte(lo_EBSD.BS(a, j) / lo_EBSD.BSMax * 254.99999)
                    brutes(index + 3) = 255
                    lescouleurdelamap(a, j) = System.Drawing.Color.FromArgb(255, CInt(lo_EBSD.BS(a, j)), CInt(lo_EBSD.BS(a, j)), CInt(lo_EBSD.BS(a, j)))
                Case "M. A. D."
                    ' Min-max normalisation: MADMin maps to 0 and MADMax to about 255.
                    brutes(index) = CByte((lo_EBSD.MAD(a, j) - lo_EBSD.MADMin) * 254.99999 / (lo_EBSD.MADMax - lo_EBSD.MADMin))
                    brutes(index + 1) = CByte((lo_EBSD.MAD(a, j) - lo_EBSD.MADMin) * 254.99999 / (lo_EBSD.MADMax - lo_EBSD.MADMin))
                    brutes(index + 2) = CByte((lo_EBSD.MAD(a, j) - lo_EBSD.MADMin) * 254.99999 / (lo_EBSD.MADMax - lo_EBSD.MADMin))
                    brutes(index + 3) = 255
                    lescouleurdelamap(a, j) = System.Drawing.Color.FromArgb(255, CInt(brutes(index)), CInt(brutes(index)), CInt(brutes(index)))
                Case "I. P. F."
                    brutes(index) = couleurIPF(a, j).B 'should use blue
                    brutes(index + 1) = couleurIPF(a, j).G 'should use green
                    brutes(index + 2) = couleurIPF(a, j).R 'should use red
                    brutes(index + 3) = 255
                    lescouleurdelamap(a, j) = couleurIPF(a, j)
                Case "Custom Color..."
                    brutes(index) = lacouleurduBG.B 'should use blue
                    brutes(index + 1) = lacouleurduBG.G 'should use green
                    brutes(index + 2) = lacouleurduBG.R 'should use red
                    brutes(index + 3) = 255
                    lescouleurdelamap(a, j) = lacouleurduBG
            End Select
            ' Phase 0 pixels override whatever background was chosen, either with band contrast
            ' clamped to 0..255 as grey or with Couleur_non_indexed, keeping its own alpha.
            If lo_EBSD.Phase(a, j) = 0 Then
                If EBSD_Interface.RB_non_index_BC.Checked Then
                    Dim cst As Integer = CInt(Math.Max(0, Math.Min(255, lo_EBSD.BC(a, j))))
                    brutes(index) = CByte(cst)
                    brutes(index + 1) = CByte(cst)
                    brutes(index + 2) = CByte(cst)
                    brutes(index + 3) = 255
                    lescouleurdelamap(a, j) = System.Drawing.Color.FromArgb(255, cst, cst, cst)
                Else

                    brutes(index) = Couleur_non_indexed.B
                    brutes(index + 1) = Couleur_non_indexed.G
                    brutes(index + 2) = Couleur_non_indexed.R
                    brutes(index + 3) = Couleur_non_indexed.A
                    lescouleurdelamap(a, j) = System.Drawing.Color.FromArgb(Couleur_non_indexed.A, Couleur_non_indexed.R, Couleur_non_indexed.G, Couleur_non_indexed.B)
                End If
            End If
        Next i

        ' Reset so the second pass addresses the same bytes as the first.
        index = -4

        For i = 0 To the_hight * the_width - 1
            y = Int(i / the_width) : x = Int(i Mod the_width) 'coordinates in the enlarged image
            j = Int(y / ifois) 'y coordinate in the original matrix
            a = Int(x / ifois) 'x coordinate in the original matrix
            lim = j * lo_EBSD.NbpixX + a
            index += 4

            If lo_EBSD.Phase(a, j) <> 0 Then 'phase=0 => no material
                Dim nlign As Integer = lo_EBSD.LesMatSyms(CInt(lo_EBSD.Phase(a, j) - 1)).Rows.Count

                ' A right-hand boundary of cell (a, j) is drawn only on the last enlarged column
                ' of that cell. With ifois=3 that is x=2, 5, 8 and so on, and the line then
                ' extends thickness pixels to the right into the next cell.
                If CSL_detect_D(lim).id > -1 And CInt((x + 1) Mod ifois) = 0 Then 'x=0 to pointer on the first pixel of blob
                    ' Skips the last column of the original grid, which has no right neighbour.
                    If a + 1 < lo_EBSD.NbpixX Then
                        If lo_EBSD.Phase(a + 1, j) <> 0 Or lo_EBSD.Phase(a, j) <> 0 Then
                            For q As Integer = 0 To thickness - 1 'thicnkess
                                Try
                                    ' The Try lets a thick line run past the end of the buffer or
                                    ' an id outside csl_col without stopping the render; those
                                    ' pixels are simply not drawn.
                                    brutes(index + q * 4) = csl_col(CSL_detect_D(lim).id).B
                                    brutes(index + q * 4 + 1) = csl_col(CSL_detect_D(lim).id).G
                                    brutes(index + q * 4 + 2) = csl_col(CSL_detect_D(lim).id).R
                                    brutes(index + q * 4 + 3) = 255
                                Catch ex As Exception

                                End Try
                            Next
                        End If
                    End If
                End If
                ' The lower boundary is drawn only on the last enlarged row of the cell.
                If CSL_detect_G(lim).id > -1 And CInt((y + 1) Mod ifois) = 0 Then
                    If j + 1 < lo_EBSD.NbpixY Then
                        If lo_EBSD.Phase(a, j + 1) <> 0 Or lo_EBSD.Phase(a, j) <> 0 Then
                            For q As Integer = 0 To thickness - 1
                                Try
                                    ' An offset of q*4*the_width moves q whole rows down, so
                                    ' thickness here extends the line vertically.
                                    brutes(index + q * 4 * the_width) = csl_col(CSL_detect_G(lim).id).B
                                    brutes(index + q * 4 * the_width + 1) = csl_col(CSL_detect_G(lim).id).g
                                    brutes(index + q * 4 * the_width + 2) = csl_col(CSL_detect_G(lim).id).r
                                    brutes(index + q * 4 * the_width + 3) = 255
                                Catch ex As Exception

                                End Try
                            Next
                        End If
                    End If
                End If

            End If
        Next i
        If PGB Then fin_PGB()
        If Not FULLVERSION Then 'Print stamp
            index = -4
            For j = 0 To the_hight - 1
                For i = 0 To the_width - 1
                    index += 4
                    ' Brightens every lemod-th column where the mask is 0. Elsewhere it tints the
                    ' top-left 15×15 square of each 50-pixel tile, with each channel capped at
                    ' 255.
                    If lemask_mapEBSD(i, j) = 0 And i Mod lemod = 0 Then
                        brutes(index) = Math.Min(CInt(brutes(index) + newcoul), 255)
                        brutes(index + 1) = Math.Min(CInt(brutes(index + 1) + newcoul), 255)
                        brutes(index + 2) = Math.Min(CInt(brutes(index + 2) + newcoul), 255)
                    ElseIf j Mod 50 < 15 And i Mod 50 < 15 Then
                        brutes(index) = Math.Min(CInt(brutes(index) + 255), 255)
                        brutes(index + 1) = Math.Min(CInt(brutes(index + 1) + 144), 255)
                        brutes(index + 2) = Math.Min(CInt(brutes(index + 2) + 30), 255)
                    End If
                Next i
            Next j
        End If
        ' The edits exist only in the managed copy until this copy back, which must happen before
        ' UnlockBits.
        Marshal.Copy(brutes, 0, ptr, brutes.Length) 'data to write
        bmp.UnlockBits(bmpd)
        'faire nettoyer
        bmpd = Nothing : brutes = Nothing : ptr = Nothing
        ' The finished bitmap is handed over through limage rather than returned.
        limage = bmp
    End Sub

End Class
