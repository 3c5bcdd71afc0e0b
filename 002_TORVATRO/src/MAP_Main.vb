' Renders one EBSD map as an enlarged 32-bit bitmap, stores it in limage, and fills the per-cell
' colour array lescouleurdelamap as it goes. faitunemap_O_R first paints a background for every
' source pixel and replaces non-indexed pixels. A second pass then draws boundary segments whose
' colours come from csl_col, indexed by the ids in CSL_detect_new_D and CSL_detect_new_B. When
' FULLVERSION is False, an overlay pattern is added last. All drawing goes into a managed copy of
' the locked bitmap, which only reaches the image when it is copied back before UnlockBits.
Partial Public Class MAP

    ''' <summary>
    ''' ifois is the integer magnification, so each source pixel becomes an ifois by ifois block.
    ''' thickness is the boundary width in enlarged pixels. nomcarto is passed ByRef but is only
    ''' read.
    ''' </summary>
    Public Sub faitunemap_O_R(ByVal csl_col As Array, ByVal backgroungmap As String, ByVal thickness As Integer, ByVal ifois As Integer, ByRef nomcarto As String, Optional ByVal PGB As Boolean = True)
        Dim newtaille1 As Integer
        Dim newtaille2 As Integer
        Dim lindice As Integer
        Dim Newimage As Bitmap
        Dim bmpRectangle As Rectangle

        Dim jj As Integer

        pathmap = nomcarto
        ' nomcarto must be at least DirName_TORVATRO.Length + 11 characters long, or Substring throws.
        ' The extra character is the separator after the folder name.
        nommap = nomcarto.Substring(DirName_TORVATRO.Length + 1, 10)


        ' These range fields and the colour bar type are reset here and are not set again anywhere
        ' in this method.
        leMin = 0
        leMax = 0
        colorbartype = ""

        leMinABS = 0
        leMaxABS = 0

        ' Both arrays are sized to the source grid, not the enlarged image, so each cell of
        ' lescouleurdelamap is written ifois squared times with the same colour.
        ReDim lesdonneesdelamap(lo_EBSD.NbpixX - 1, lo_EBSD.NbpixY - 1)

        ReDim lescouleurdelamap(lo_EBSD.NbpixX - 1, lo_EBSD.NbpixY - 1)

        Dim Tabmap(lo_EBSD.NbpixX, lo_EBSD.NbpixY) As Single
        newtaille1 = lo_EBSD.NbpixX * ifois
        newtaille2 = lo_EBSD.NbpixY * ifois
        bmpRectangle = New Rectangle(0, 0, newtaille1, newtaille2)
        ' Format32bppArgb gives 4 bytes per pixel, stored as B, G, R, A, and rows of exactly
        ' newtaille1 * 4 bytes. The running byte offset ll depends on that row length.
        Newimage = New Bitmap(newtaille1, newtaille2, System.Drawing.Imaging.PixelFormat.Format32bppArgb)

        ' Pixels are edited in OctetsImage rather than through ptr, so the copy back at the end
        ' must come before UnlockBits.
        Dim bmpData As System.Drawing.Imaging.BitmapData = Newimage.LockBits(bmpRectangle, System.Drawing.Imaging.ImageLockMode.ReadWrite, Newimage.PixelFormat)
        Dim ptr As IntPtr = bmpData.Scan0
        Dim OctetsImage((bmpData.Stride * Newimage.Height) - 1) As Byte
        Runtime.InteropServices.Marshal.Copy(ptr, OctetsImage, 0, OctetsImage.Length)
        Dim iii, jjj, jj1, ii1 As Integer
        ' Starting at -4 makes the first ll += 4 land on byte 0.
        Dim ll As Integer = -4


        ' IPF colours are recomputed from the interface settings first, so couleurIPF is current
        ' before the loop reads it.
        If backgroungmap = "I. P. F." Then
            lo_EBSD.IPF_EBSD(CSng(EBSD_Interface.NUD_IPF_1.Value), CSng(EBSD_Interface.NUD_IPF_2.Value), CSng(EBSD_Interface.NUD_IPF_3.Value), CInt(CSng(EBSD_Interface.IPF_NUDPhase.Value)), True)
        End If

        If PGB = True Then
            debut_PGB("Plotting Map " & nommap, 0, 0)
        End If



        For ii = 0 To newtaille2 * newtaille1 - 1 'On parcourt l'image vierge pixel par pixel


            If PGB = True Then
                active_PGB(ii, newtaille2 * newtaille1, 0, 0)
            End If

            jjj = Int(ii / newtaille1) ' C'est la localisation du pixel dans l'image vierge 
            iii = Int(ii Mod newtaille1) ' Idem 
            jj1 = Int(jjj / ifois) ' C'est la localisation du pixel dans l'image originale
            ii1 = Int(iii / ifois) ' Idem
            ' Example with ifois = 3 and NbpixX = 100, so newtaille1 = 300: ii = 905 gives jjj = 3
            ' and iii = 5, then jj1 = 1 and ii1 = 1, so lindice = 101. Int floors the
            ' floating-point division.
            lindice = jj1 * lo_EBSD.NbpixX + ii1 ' Indice du pixel dans les différents tableaux lis de l'acquisition
            ll += 4
            Select Case backgroungmap
                Case "Phases"

                    OctetsImage(ll) = map_PH.lescouleurdelamap(ii1, jj1).B
                    OctetsImage(ll + 1) = map_PH.lescouleurdelamap(ii1, jj1).G
                    OctetsImage(ll + 2) = map_PH.lescouleurdelamap(ii1, jj1).R
                    OctetsImage(ll + 3) = map_PH.lescouleurdelamap(ii1, jj1).A
                    lescouleurdelamap(ii1, jj1) = map_PH.lescouleurdelamap(ii1, jj1)

                Case "Band Contrast"

                    ' For BC = BCMax, the product is 254.99999, which rounds to 255 on conversion
                    ' to Byte. Any BC up to BCMax therefore stays within byte range.
                    OctetsImage(ll) = lo_EBSD.BC(ii1, jj1) / lo_EBSD.BCMax * 254.99999
                    OctetsImage(ll + 1) = lo_EBSD.BC(ii1, jj1) / lo_EBSD.BCMax * 254.99999
                    OctetsImage(ll + 2) = lo_EBSD.BC(ii1, jj1) / lo_EBSD.BCMax * 254.99999
                    OctetsImage(ll + 3) = 255
                    lescouleurdelamap(ii1, jj1) = Color.FromArgb(255, lo_EBSD.BC(ii1, jj1), lo_EBSD.BC(ii1, jj1), lo_EBSD.BC(ii1, jj1))

                Case "Band Slope"
                    OctetsImage(ll) = lo_EBSD.BS(ii1, jj1) / lo_EBSD.BSMax * 254.99999
                    OctetsImage(ll + 1) = lo_EBSD.BS(ii1, jj1) / lo_EBSD.BSMax * 254.99999
                    OctetsImage(ll + 2) = lo_EBSD.BS(ii1, jj1) / lo_EBSD.BSMax * 254.99999
                    OctetsImage(ll + 3) = 255
                    lescouleurdelamap(ii1, jj1) = Color.FromArgb(255, lo_EBSD.BS(ii1, jj1), lo_EBSD.BS(ii1, jj1), lo_EBSD.BS(ii1, jj1))
                Case "M. A. D."
                    ' Min-max scaling, for example MAD 1.0 with MADMin 0.5 and MADMax 2.0 gives
                    ' 0.5 * 254.99999 / 1.5, which is about 85.
                    OctetsImage(ll) = (lo_EBSD.MAD(ii1, jj1) - lo_EBSD.MADMin) * 254.99999 / (lo_EBSD.MADMax - lo_EBSD.MADMin)
                    OctetsImage(ll + 1) = (lo_EBSD.MAD(ii1, jj1) - lo_EBSD.MADMin) * 254.99999 / (lo_EBSD.MADMax - lo_EBSD.MADMin)
                    OctetsImage(ll + 2) = (lo_EBSD.MAD(ii1, jj1) - lo_EBSD.MADMin) * 254.99999 / (lo_EBSD.MADMax - lo_EBSD.MADMin)
                    OctetsImage(ll + 3) = 255
                    ' The colour is rebuilt from the bytes just written, so the stored colour
                    ' matches the image. The Band Contrast and Band Slope cases instead store the
                    ' raw values.
                    lescouleurdelamap(ii1, jj1) = Color.FromArgb(255, OctetsImage(ll + 2), OctetsImage(ll + 1), OctetsImage(ll))

                Case "I. P. F."
                    OctetsImage(ll) = couleurIPF(ii1, jj1).B
                    OctetsImage(ll + 1) = couleurIPF(ii1, jj1).G
                    OctetsImage(ll + 2) = couleurIPF(ii1, jj1).R
                    OctetsImage(ll + 3) = 255
                    lescouleurdelamap(ii1, jj1) = couleurIPF(ii1, jj1)
                Case "Custom Color..."
                    OctetsImage(ll) = lacouleurduBG.B
                    OctetsImage(ll + 1) = lacouleurduBG.G
                    OctetsImage(ll + 2) = lacouleurduBG.R
                    OctetsImage(ll + 3) = 255
                    lescouleurdelamap(ii1, jj1) = lacouleurduBG
            End Select
            ' Phase 0 overrides whatever the background case wrote, for every background type.
            If lo_EBSD.Phase(ii1, jj1) = 0 Then
                If EBSD_Interface.RB_non_index_BC.Checked Then 'Non indexed filled with BC
                    ' BC is clamped because here it is used raw, not scaled by BCMax.
                    Dim gray As Integer = Math.Max(0, Math.Min(255, lo_EBSD.BC(ii1, jj1)))
                    OctetsImage(ll) = gray
                    OctetsImage(ll + 1) = gray
                    OctetsImage(ll + 2) = gray
                    OctetsImage(ll + 3) = 255
                    lescouleurdelamap(ii1, jj1) = Color.FromArgb(255, gray, gray, gray)

                Else
                    OctetsImage(ll) = Couleur_non_indexed.B
                    OctetsImage(ll + 1) = Couleur_non_indexed.G
                    OctetsImage(ll + 2) = Couleur_non_indexed.R
                    OctetsImage(ll + 3) = Couleur_non_indexed.A
                    lescouleurdelamap(ii1, jj1) = Color.FromArgb(Couleur_non_indexed.A, Couleur_non_indexed.R, Couleur_non_indexed.G, Couleur_non_indexed.B)
                End If
            End If
        Next
        ' Boundaries are drawn in a separate pass after every background is written, so they
        ' overwrite it. The byte offset is reset for that pass.
        ll = -4


        For ii = 0 To newtaille2 * newtaille1 - 1 'On parcourt l'image vierge pixel par pixel

            jjj = Int(ii / newtaille1) ' C'est la localisation du pixel dans l'image vierge 
            iii = Int(ii Mod newtaille1) ' Idem 
            jj1 = Int(jjj / ifois) ' C'est la localisation du pixel dans l'image originale
            ii1 = Int(iii / ifois) ' Idem
            lindice = jj1 * lo_EBSD.NbpixX + ii1
            ll += 4
            ' Non-indexed pixels never start a boundary segment.
            If lo_EBSD.Phase(ii1, jj1) = 0 Then Continue For


            jj = lo_EBSD.LesMatSyms(lo_EBSD.Phase(ii1, jj1) - 1).Rows.Count

            ' A D segment is tied to the right-hand neighbour. It is drawn only on the last
            ' enlarged column of a source block (columns 2, 5, 8 when ifois = 3) and runs
            ' thickness pixels rightward into the next block. The last source column is skipped.
            If CSL_detect_new_D(lindice).id > -1 And Int((iii + 1) Mod ifois) = 0 Then
                If ii1 + 1 < lo_EBSD.NbpixX Then
                    If lo_EBSD.Phase(ii1 + 1, jj1) <> 0 Or lo_EBSD.Phase(ii1, jj1) <> 0 Then
                        For j = 0 To thickness - 1

                            ' Any exception, such as an id outside csl_col or an offset past the
                            ' buffer, is discarded and the loop moves to the next j.
                            Try
                                OctetsImage(ll + j * 4) = csl_col(CSL_detect_new_D(lindice).id).B
                                OctetsImage(ll + j * 4 + 1) = csl_col(CSL_detect_new_D(lindice).id).G
                                OctetsImage(ll + j * 4 + 2) = csl_col(CSL_detect_new_D(lindice).id).R
                                OctetsImage(ll + j * 4 + 3) = 255
                            Catch ex As Exception

                            End Try

                        Next
                    End If
                End If
            End If
            ' A B segment is tied to the neighbour below. It is drawn on the last enlarged row of
            ' a source block and runs downward, one row being 4 * newtaille1 bytes.
            If CSL_detect_new_B(lindice).id > -1 And Int((jjj + 1) Mod ifois) = 0 Then
                If jj1 + 1 < lo_EBSD.NbpixY Then
                    If lo_EBSD.Phase(ii1, jj1 + 1) <> 0 Or lo_EBSD.Phase(ii1, jj1) <> 0 Then
                        For j = 0 To thickness - 1
                            Try
                                OctetsImage(ll + j * 4 * newtaille1) = csl_col(CSL_detect_new_B(lindice).id).B
                                OctetsImage(ll + j * 4 * newtaille1 + 1) = csl_col(CSL_detect_new_B(lindice).id).g
                                OctetsImage(ll + j * 4 * newtaille1 + 2) = csl_col(CSL_detect_new_B(lindice).id).r
                                OctetsImage(ll + j * 4 * newtaille1 + 3) = 255
                            Catch ex As Exception

                            End Try
                        Next
                    End If
                End If
            End If

        Next
        ' The progress bar is advanced only in the first pass and closed after both passes.
        If PGB = True Then
            fin_PGB()
        End If


        ' This pass works in enlarged coordinates, with lemask_mapEBSD indexed as (column, row).
        ' Math.Min caps each sum at 255, so the byte assignment cannot overflow.
        If FULLVERSION = False Then 'VERSION LIMITEE 
            Dim v1, v2 As Integer
            ll = -4
            For v1 = 0 To newtaille2 - 1
                For v2 = 0 To newtaille1 - 1
                    ll += 4

                    If lemask_mapEBSD(v2, v1) = 0 And v2 Mod lemod = 0 Then
                        OctetsImage(ll) = Math.Min(OctetsImage(ll) + newcoul, 255)
                        OctetsImage(ll + 1) = Math.Min(OctetsImage(ll + 1) + newcoul, 255)
                        OctetsImage(ll + 2) = Math.Min(OctetsImage(ll + 2) + newcoul, 255)
                    Else
                        ' Where the mask test fails, 15 by 15 pixel squares repeating every 50
                        ' pixels get a fixed tint added to B, G and R.
                        If (v1 Mod 50) < 15 And (v2 Mod 50) < 15 Then
                            OctetsImage(ll) = Math.Min(OctetsImage(ll) + 255, 255)
                            OctetsImage(ll + 1) = Math.Min(OctetsImage(ll + 1) + 144, 255)
                            OctetsImage(ll + 2) = Math.Min(OctetsImage(ll + 2) + 30, 255)

                        End If
                    End If
                Next

            Next

        End If


        ' The edited bytes go back into the bitmap before it is unlocked, and limage then holds
        ' the finished image.
        Runtime.InteropServices.Marshal.Copy(OctetsImage, 0, ptr, OctetsImage.Length)
        Newimage.UnlockBits(bmpData)
        bmpData = Nothing
        OctetsImage = Nothing
        ptr = Nothing
        limage = Newimage


    End Sub


End Class
