' Draws grain-boundary segments from an EBSD pixel map onto a Graphics supplied by the caller, as
' part of the EBSD_Interface form. Both routines visit every pixel and read two angles from
' ttheta: column 0 for the right neighbour and column 1 for the lower neighbour. They draw the
' shared pixel edge when that angle falls inside the range set by the min/max angle controls.
' draw_TALLAZA paints each such edge in one colour, while draw_TALLAZA_AXES_COLOR colours it from
' the misorientation axis through projection_IPF_couleur_NEW. Both read the background image size,
' lo_EBSD, igrain and several form controls, dispose the Graphics they receive, and drive the
' shared progress indicator through debut_PGB, active_PGB and fin_PGB.
Imports System.Math
Partial Public Class EBSD_Interface
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Draws each selected boundary edge with one opaque pen of colour lacouleur. The Graphics
    ''' passed in is flushed and disposed at the end, so the caller must not use it afterwards. When
    ''' PGB is True, i_step and n_step place this layer within a multi-step progress run.
    ''' </summary>
    Private Sub draw_TALLAZA(ByVal g As Graphics, ByVal pos_X As Single, ByVal pos_Y As Single, ByVal scale As Integer, ByVal lacouleur As Color, Optional PGB As Boolean = False, Optional i_step As Integer = 0, Optional n_step As Integer = 0)
        Dim k As Integer
        Dim mypen_full, mypen_grey As Pen
        Dim pas_pix, triple_thick, seuil_min, seuil_max As Single

        Me.Cursor = Cursors.WaitCursor

        ' Sets the side of one EBSD pixel cell in image pixels, using the larger image dimension.
        ' For example, an 800x600 image over 200x150 points gives 800/200 = 4, and scale 2 makes
        ' that 8. When width equals height, the height branch is used.
        If PictureBox1.BackgroundImage.Width > PictureBox1.BackgroundImage.Height Then pas_pix = PictureBox1.BackgroundImage.Width / lo_EBSD.NbpixX Else pas_pix = PictureBox1.BackgroundImage.Height / lo_EBSD.NbpixY
        pas_pix = pas_pix * scale

        triple_thick = PictureBox1.BackgroundImage.Width / Sqrt(nbgrain) / 8 * scale * NUD_triple_size.Value
        'ajuster la taille du triple juntion point a la forme du microscope.. plus c'est zomme, plus ca doit etre petit
        seuil_min = NUD_MinBoundAngle.Value * PI / 180 : seuil_max = NUD_MaxBoundAngle.Value * PI / 180
        ' The default line width is half a cell, capped at 12. A pas_pix of 8 gives 4, and a
        ' pas_pix of 40 gives 12. The angle bounds above were converted from degrees to radians
        ' because ttheta is compared with them directly, so 15 degrees becomes about 0.262.
        Dim thickness = Min(pas_pix / 2, 12)
        ' A custom width from NUD_sizebound replaces the computed one and is not capped.
        If RB_TALLAZA_CUSTOM_THICKNESS.Checked = True Then thickness = NUD_sizebound.Value
        mypen_full = New Pen(Color.FromArgb(255, lacouleur), thickness)
        Dim thickness_shadow = thickness * 8
        mypen_grey = New Pen(Color.FromArgb(32, Color.Black), thickness_shadow)
        ' Opens the progress indicator for this layer before the pixel loop reports into it.
        If PGB Then debut_PGB("Plotting GB Layer", i_step, n_step)

        ' The outer loop runs over columns and the inner loop over rows. Each pixel contributes at
        ' most two edges, the one on its right and the one below it, so every interior edge is
        ' considered exactly once.
        For i = 0 To lo_EBSD.NbpixX - 1
            For j = 0 To lo_EBSD.NbpixY - 1
                ' This is the row-major index into the per-pixel ttheta table. With NbpixX = 200,
                ' the pixel i = 3, j = 2 maps to k = 2*200 + 3 = 403.
                k = j * lo_EBSD.NbpixX + i
                ' j runs fastest, so the progress bar is given the column-major count i * NbpixY + j.
                If PGB Then active_PGB(i * lo_EBSD.NbpixY + j, lo_EBSD.nbpix, i_step, n_step)
                ' In GB-only mode an edge also needs the two pixels to carry different igrain
                ' labels, so angle jumps inside one grain are not drawn.
                If CB_GB_only.Checked = True Then
                    ' The range is half-open: an angle equal to seuil_min is drawn and one equal
                    ' to seuil_max is not.
                    If (lo_EBSD.ttheta(k, 0) >= seuil_min And lo_EBSD.ttheta(k, 0) < seuil_max) Then
                        ' The last column has no right neighbour, so this check keeps igrain and
                        ' Phase from being indexed at i + 1 = NbpixX.
                        If i + 1 < lo_EBSD.NbpixX Then
                            If igrain(i + 1, j) <> igrain(i, j) Then
                                ' The edge is kept if at least one of the two pixels has a nonzero
                                ' phase. Only a pair where both pixels are phase 0 is left out.
                                If lo_EBSD.Phase(i + 1, j) <> 0 Or lo_EBSD.Phase(i, j) <> 0 Then
                                    ' This is the vertical edge between column i and column i + 1,
                                    ' running down the full height of row j.
                                    g.DrawLine(mypen_full, (i + 1) * pas_pix, j * pas_pix, (i + 1) * pas_pix, (j + 1) * pas_pix)
                                End If
                            End If
                        End If
                    End If
                    ' Column 1 of ttheta holds the angle to the pixel below. Its edge is the
                    ' horizontal line at y = (j + 1)*pas_pix across column i.
                    If (lo_EBSD.ttheta(k, 1) >= seuil_min And lo_EBSD.ttheta(k, 1) < seuil_max) Then
                        If j + 1 < lo_EBSD.NbpixY Then
                            If igrain(i, j + 1) <> igrain(i, j) Then
                                If lo_EBSD.Phase(i, j + 1) <> 0 Or lo_EBSD.Phase(i, j) <> 0 Then
                                    g.DrawLine(mypen_full, i * pas_pix, (j + 1) * pas_pix, (i + 1) * pas_pix, (j + 1) * pas_pix)
                                End If
                            End If
                        End If
                    End If
                Else
                    ' Without GB-only, the angle range and phase test alone decide the edge, so
                    ' boundaries are drawn even between pixels with the same igrain label.
                    If (lo_EBSD.ttheta(k, 0) >= seuil_min And lo_EBSD.ttheta(k, 0) < seuil_max) Then
                        If i + 1 < lo_EBSD.NbpixX Then
                            If lo_EBSD.Phase(i + 1, j) <> 0 Or lo_EBSD.Phase(i, j) <> 0 Then
                                g.DrawLine(mypen_full, (i + 1) * pas_pix, j * pas_pix, (i + 1) * pas_pix, (j + 1) * pas_pix)
                            End If
                        End If
                    End If
                    If (lo_EBSD.ttheta(k, 1) >= seuil_min And lo_EBSD.ttheta(k, 1) < seuil_max) Then
                        If j + 1 < lo_EBSD.NbpixY Then
                            If lo_EBSD.Phase(i, j + 1) <> 0 Or lo_EBSD.Phase(i, j) <> 0 Then
                                g.DrawLine(mypen_full, i * pas_pix, (j + 1) * pas_pix, (i + 1) * pas_pix, (j + 1) * pas_pix)
                            End If
                        End If
                    End If
                End If
            Next
        Next
        ' The Graphics is disposed here, so the caller does not own it after the call returns.
        g.Flush() : g.Dispose()
        ' With the default arguments (PGB False, n_step 0), fin_PGB still runs, even though
        ' debut_PGB was never called.
        If PGB And n_step = i_step Or n_step = 0 Then fin_PGB()
        ' The cursor set to WaitCursor at the start is restored only when the loop completes
        ' normally.
        Me.Cursor = Cursors.Default
    End Sub


    ''' <summary>
    ''' Same edge selection as draw_TALLAZA, but each segment is coloured by projecting its
    ''' misorientation axis with projection_IPF_couleur_NEW under the phase's symmetry operators,
    ''' so an edge whose pixel (i, j) has phase 0 (no symmetry table) is skipped.
    ''' </summary>
    Private Sub draw_TALLAZA_AXES_COLOR(ByVal g As Graphics, ByVal pos_X As Single, ByVal pos_Y As Single, ByVal scale As Integer, ByVal lacouleur As Color, Optional PGB As Boolean = False, Optional i_step As Integer = 0, Optional n_step As Integer = 0)
        Dim k As Integer
        Dim mypen_full, mypen_grey As Pen
        Dim pas_pix, triple_thick, seuil_min, seuil_max As Single


        Me.Cursor = Cursors.WaitCursor
        ' Cell size and the angle bounds are derived exactly as in draw_TALLAZA, so both layers
        ' line up on the same image.
        If PictureBox1.BackgroundImage.Width > PictureBox1.BackgroundImage.Height Then pas_pix = PictureBox1.BackgroundImage.Width / lo_EBSD.NbpixX Else pas_pix = PictureBox1.BackgroundImage.Height / lo_EBSD.NbpixY
        pas_pix = pas_pix * scale
        triple_thick = PictureBox1.BackgroundImage.Width / Sqrt(nbgrain) / 8 * scale * NUD_triple_size.Value
        'ajuster la taille du triple juntion point a la forme du microscope.. plus c'est zomme, plus ca doit etre petit
        seuil_min = NUD_MinBoundAngle.Value * PI / 180 : seuil_max = NUD_MaxBoundAngle.Value * PI / 180
        ' lacouleur only seeds the pen. Each drawn edge overwrites the pen colour with the colour
        ' computed for its axis.
        Dim thickness = Min(pas_pix / 2, 12)
        If RB_TALLAZA_CUSTOM_THICKNESS.Checked = True Then thickness = NUD_sizebound.Value
        mypen_full = New Pen(Color.FromArgb(255, lacouleur), thickness)
        ' The nine tsyms arrays each hold one of the nine columns of a symmetry-table row, indexed
        ' by operator number and then by phase index. Together they store one flattened 3x3
        ' operator per row. There is room for operators 0 to 48 for each phase.
        Dim tsyms1(,), tsyms4(,), tsyms2(,), tsyms3(,), tsyms5(,), tsyms6(,), tsyms7(,), tsyms8(,), tsyms9(,) As Double

        Dim laphase1, laphase4, laphase5, laphase6, laphase7, laphase8, laphase9, laphase2, laphase3 As Integer
        Dim les_sys_sym1, les_sys_sym2, les_sys_sym3, les_sys_sym4, les_sys_sym5, les_sys_sym6, les_sys_sym7, les_sys_sym8, les_sys_sym9 As Double()
        ReDim tsyms1(48, lo_EBSD.Nbphase - 1), tsyms2(48, lo_EBSD.Nbphase - 1), tsyms3(48, lo_EBSD.Nbphase - 1), tsyms4(48, lo_EBSD.Nbphase - 1), tsyms5(48, lo_EBSD.Nbphase - 1), tsyms6(48, lo_EBSD.Nbphase - 1), tsyms7(48, lo_EBSD.Nbphase - 1), tsyms8(48, lo_EBSD.Nbphase - 1), tsyms9(48, lo_EBSD.Nbphase - 1)

        ' The symmetry rows are copied out of each phase's LesMatSyms table once per call, so the
        ' per-edge work below reads plain arrays instead of table rows.
        For jphase = 0 To lo_EBSD.Nbphase - 1
            For ksys1 = 0 To lo_EBSD.LesMatSyms(jphase).Rows.Count - 1
                tsyms1(ksys1, jphase) = lo_EBSD.LesMatSyms(jphase).Rows(ksys1)(0)
                tsyms2(ksys1, jphase) = lo_EBSD.LesMatSyms(jphase).Rows(ksys1)(1)
                tsyms3(ksys1, jphase) = lo_EBSD.LesMatSyms(jphase).Rows(ksys1)(2)
                tsyms4(ksys1, jphase) = lo_EBSD.LesMatSyms(jphase).Rows(ksys1)(3)
                tsyms5(ksys1, jphase) = lo_EBSD.LesMatSyms(jphase).Rows(ksys1)(4)
                tsyms6(ksys1, jphase) = lo_EBSD.LesMatSyms(jphase).Rows(ksys1)(5)
                tsyms7(ksys1, jphase) = lo_EBSD.LesMatSyms(jphase).Rows(ksys1)(6)
                tsyms8(ksys1, jphase) = lo_EBSD.LesMatSyms(jphase).Rows(ksys1)(7)
                tsyms9(ksys1, jphase) = lo_EBSD.LesMatSyms(jphase).Rows(ksys1)(8)
            Next
        Next

        ' These are per-edge buffers for the symmetry operators of the current pixel's phase.
        ' Slots beyond that phase's row count keep whatever an earlier edge left there, which is
        ' why the row count is passed along to projection_IPF_couleur_NEW.
        ReDim les_sys_sym1(24), les_sys_sym2(24), les_sys_sym3(24), les_sys_sym4(24), les_sys_sym5(24), les_sys_sym6(24), les_sys_sym7(24), les_sys_sym8(24), les_sys_sym9(24)

        ' The progress label differs from draw_TALLAZA so the two layers can be told apart when
        ' both run in one sequence.
        If PGB Then debut_PGB("Plotting GB Axes layer", i_step, n_step)
        ' These are scratch coordinates for the segment ends. They are reused for every edge.
        Dim il1, il2, il3, jl1, jl2, jl3, klt1, klg1, klt2, klg2 As Single
        For i = 0 To lo_EBSD.NbpixX - 1
            For j = 0 To lo_EBSD.NbpixY - 1
                k = j * lo_EBSD.NbpixX + i
                If PGB Then active_PGB(i * lo_EBSD.NbpixY + j, lo_EBSD.nbpix, i_step, n_step)
                ' The branch structure matches draw_TALLAZA, with the igrain test only in GB-only
                ' mode. The phase test here looks only at pixel (i, j), never at its neighbour.
                If CB_GB_only.Checked = True Then
                    If (lo_EBSD.ttheta(k, 0) >= seuil_min And lo_EBSD.ttheta(k, 0) < seuil_max) Then
                        If i + 1 < lo_EBSD.NbpixX Then
                            If igrain(i + 1, j) <> igrain(i, j) Then
                                ' The colour therefore uses the symmetry of pixel (i, j)'s phase,
                                ' even when the neighbour belongs to another phase.
                                If lo_EBSD.Phase(i, j) <> 0 Then
                                    ' Phase values are 1-based phase numbers, so Phase - 1 selects
                                    ' both the LesMatSyms table and the matching column of tsyms.
                                    For ksys2 = 0 To lo_EBSD.LesMatSyms(lo_EBSD.Phase(i, j) - 1).Rows.Count - 1
                                        les_sys_sym1(ksys2) = tsyms1(ksys2, lo_EBSD.Phase(i, j) - 1)
                                        les_sys_sym2(ksys2) = tsyms2(ksys2, lo_EBSD.Phase(i, j) - 1)
                                        les_sys_sym3(ksys2) = tsyms3(ksys2, lo_EBSD.Phase(i, j) - 1)
                                        les_sys_sym4(ksys2) = tsyms4(ksys2, lo_EBSD.Phase(i, j) - 1)
                                        les_sys_sym5(ksys2) = tsyms5(ksys2, lo_EBSD.Phase(i, j) - 1)
                                        les_sys_sym6(ksys2) = tsyms6(ksys2, lo_EBSD.Phase(i, j) - 1)
                                        les_sys_sym7(ksys2) = tsyms7(ksys2, lo_EBSD.Phase(i, j) - 1)
                                        les_sys_sym8(ksys2) = tsyms8(ksys2, lo_EBSD.Phase(i, j) - 1)
                                        les_sys_sym9(ksys2) = tsyms9(ksys2, lo_EBSD.Phase(i, j) - 1)
                                    Next
                                    ' The right-neighbour axis is scaled to unit length in place
                                    ' in lo_EBSD. For example, (3, 0, 4) has length 5 and becomes
                                    ' (0.6, 0, 0.8). A later call divides again by a length of 1,
                                    ' so the stored values do not keep changing.
                                    klt1 = Sqrt((lo_EBSD.AxeDeso1(k, 0)) ^ 2 + (lo_EBSD.AxeDeso2(k, 0)) ^ 2 + (lo_EBSD.AxeDeso3(k, 0)) ^ 2)
                                    lo_EBSD.AxeDeso1(k, 0) = lo_EBSD.AxeDeso1(k, 0) / klt1 : lo_EBSD.AxeDeso2(k, 0) = lo_EBSD.AxeDeso2(k, 0) / klt1 : lo_EBSD.AxeDeso3(k, 0) = lo_EBSD.AxeDeso3(k, 0) / klt1
                                    laphase1 = lo_EBSD.Phase(i, j)
                                    ' The projection receives the unit axis, the phase
                                    ' description, the nine operator buffers and the operator
                                    ' count, and returns the colour used for this edge.
                                    Dim result = projection_IPF_couleur_NEW(lo_EBSD.AxeDeso1(k, 0), lo_EBSD.AxeDeso2(k, 0), lo_EBSD.AxeDeso3(k, 0), lo_EBSD.les_phases(laphase1 - 1), les_sys_sym1, les_sys_sym2, les_sys_sym3, les_sys_sym4, les_sys_sym5, les_sys_sym6, les_sys_sym7, les_sys_sym8, les_sys_sym9, lo_EBSD.LesMatSyms(laphase1 - 1).Rows.Count)
                                    ' Changing the colour of the one shared pen avoids creating a
                                    ' new pen for every edge. The width stays as set above.
                                    mypen_full.Color = result.lacouleur
                                    ' These are the same vertical-edge coordinates as in
                                    ' draw_TALLAZA: x = (i + 1)*pas_pix, from row j down to row j
                                    ' + 1.
                                    il1 = (i + 1) * pas_pix : jl1 = j * pas_pix : jl2 = (j + 1) * pas_pix
                                    g.DrawLine(mypen_full, il1, jl1, il1, jl2)
                                End If
                            End If
                        End If
                    End If
                    ' For the lower neighbour, column 1 is read in both ttheta and the three
                    ' AxeDeso arrays.
                    If (lo_EBSD.ttheta(k, 1) >= seuil_min And lo_EBSD.ttheta(k, 1) < seuil_max) Then
                        If j + 1 < lo_EBSD.NbpixY Then
                            If igrain(i, j + 1) <> igrain(i, j) Then
                                If lo_EBSD.Phase(i, j) <> 0 Then
                                    For ksys3 = 0 To lo_EBSD.LesMatSyms(lo_EBSD.Phase(i, j) - 1).Rows.Count - 1
                                        les_sys_sym1(ksys3) = tsyms1(ksys3, lo_EBSD.Phase(i, j) - 1)
                                        les_sys_sym2(ksys3) = tsyms2(ksys3, lo_EBSD.Phase(i, j) - 1)
                                        les_sys_sym3(ksys3) = tsyms3(ksys3, lo_EBSD.Phase(i, j) - 1)
                                        les_sys_sym4(ksys3) = tsyms4(ksys3, lo_EBSD.Phase(i, j) - 1)
                                        les_sys_sym5(ksys3) = tsyms5(ksys3, lo_EBSD.Phase(i, j) - 1)
                                        les_sys_sym6(ksys3) = tsyms6(ksys3, lo_EBSD.Phase(i, j) - 1)
                                        les_sys_sym7(ksys3) = tsyms7(ksys3, lo_EBSD.Phase(i, j) - 1)
                                        les_sys_sym8(ksys3) = tsyms8(ksys3, lo_EBSD.Phase(i, j) - 1)
                                        les_sys_sym9(ksys3) = tsyms9(ksys3, lo_EBSD.Phase(i, j) - 1)
                                    Next
                                    ' The lower-neighbour axis is normalised in place, in the same
                                    ' way as the right-neighbour axis.
                                    klt2 = Sqrt((lo_EBSD.AxeDeso1(k, 1)) ^ 2 + (lo_EBSD.AxeDeso2(k, 1)) ^ 2 + (lo_EBSD.AxeDeso3(k, 1)) ^ 2)
                                    lo_EBSD.AxeDeso1(k, 1) = lo_EBSD.AxeDeso1(k, 1) / klt2 : lo_EBSD.AxeDeso2(k, 1) = lo_EBSD.AxeDeso2(k, 1) / klt2 : lo_EBSD.AxeDeso3(k, 1) = lo_EBSD.AxeDeso3(k, 1) / klt2
                                    laphase1 = lo_EBSD.Phase(i, j)
                                    Dim result = projection_IPF_couleur_NEW(lo_EBSD.AxeDeso1(k, 1), lo_EBSD.AxeDeso2(k, 1), lo_EBSD.AxeDeso3(k, 1), lo_EBSD.les_phases(laphase1 - 1), les_sys_sym1, les_sys_sym2, les_sys_sym3, les_sys_sym4, les_sys_sym5, les_sys_sym6, les_sys_sym7, les_sys_sym8, les_sys_sym9, lo_EBSD.LesMatSyms(laphase1 - 1).Rows.Count)
                                    mypen_full.Color = result.lacouleur
                                    ' This horizontal edge runs from x = i*pas_pix to (i +
                                    ' 1)*pas_pix at y = (j + 1)*pas_pix.
                                    il1 = i * pas_pix : il3 = (i + 1) * pas_pix : jl1 = (j + 1) * pas_pix
                                    g.DrawLine(mypen_full, il1, jl1, il3, jl1)
                                End If
                            End If
                        End If
                    End If
                Else
                    ' Without GB-only, any edge in the angle range is coloured as long as pixel
                    ' (i, j) has a nonzero phase, whatever the grain labels are.
                    If (lo_EBSD.ttheta(k, 0) >= seuil_min And lo_EBSD.ttheta(k, 0) < seuil_max) Then
                        If i + 1 < lo_EBSD.NbpixX Then
                            If lo_EBSD.Phase(i, j) <> 0 Then
                                For ksys2 = 0 To lo_EBSD.LesMatSyms(lo_EBSD.Phase(i, j) - 1).Rows.Count - 1
                                    les_sys_sym1(ksys2) = tsyms1(ksys2, lo_EBSD.Phase(i, j) - 1)
                                    les_sys_sym2(ksys2) = tsyms2(ksys2, lo_EBSD.Phase(i, j) - 1)
                                    les_sys_sym3(ksys2) = tsyms3(ksys2, lo_EBSD.Phase(i, j) - 1)
                                    les_sys_sym4(ksys2) = tsyms4(ksys2, lo_EBSD.Phase(i, j) - 1)
                                    les_sys_sym5(ksys2) = tsyms5(ksys2, lo_EBSD.Phase(i, j) - 1)
                                    les_sys_sym6(ksys2) = tsyms6(ksys2, lo_EBSD.Phase(i, j) - 1)
                                    les_sys_sym7(ksys2) = tsyms7(ksys2, lo_EBSD.Phase(i, j) - 1)
                                    les_sys_sym8(ksys2) = tsyms8(ksys2, lo_EBSD.Phase(i, j) - 1)
                                    les_sys_sym9(ksys2) = tsyms9(ksys2, lo_EBSD.Phase(i, j) - 1)
                                Next
                                ' This normalisation writes back into lo_EBSD exactly as in the
                                ' GB-only branch. Either mode therefore leaves the same unit axes
                                ' behind.
                                klt1 = Sqrt((lo_EBSD.AxeDeso1(k, 0)) ^ 2 + (lo_EBSD.AxeDeso2(k, 0)) ^ 2 + (lo_EBSD.AxeDeso3(k, 0)) ^ 2)
                                lo_EBSD.AxeDeso1(k, 0) = lo_EBSD.AxeDeso1(k, 0) / klt1 : lo_EBSD.AxeDeso2(k, 0) = lo_EBSD.AxeDeso2(k, 0) / klt1 : lo_EBSD.AxeDeso3(k, 0) = lo_EBSD.AxeDeso3(k, 0) / klt1
                                laphase1 = lo_EBSD.Phase(i, j)
                                Dim result = projection_IPF_couleur_NEW(lo_EBSD.AxeDeso1(k, 0), lo_EBSD.AxeDeso2(k, 0), lo_EBSD.AxeDeso3(k, 0), lo_EBSD.les_phases(laphase1 - 1), les_sys_sym1, les_sys_sym2, les_sys_sym3, les_sys_sym4, les_sys_sym5, les_sys_sym6, les_sys_sym7, les_sys_sym8, les_sys_sym9, lo_EBSD.LesMatSyms(laphase1 - 1).Rows.Count)
                                mypen_full.Color = result.lacouleur
                                il1 = (i + 1) * pas_pix : jl1 = j * pas_pix : jl2 = (j + 1) * pas_pix
                                g.DrawLine(mypen_full, il1, jl1, il1, jl2)
                            End If
                        End If
                    End If
                    ' The lower-neighbour edge is drawn with the same copy, normalise, project and
                    ' draw sequence.
                    If (lo_EBSD.ttheta(k, 1) >= seuil_min And lo_EBSD.ttheta(k, 1) < seuil_max) Then
                        If j + 1 < lo_EBSD.NbpixY Then
                            If lo_EBSD.Phase(i, j) <> 0 Then
                                For ksys3 = 0 To lo_EBSD.LesMatSyms(lo_EBSD.Phase(i, j) - 1).Rows.Count - 1
                                    les_sys_sym1(ksys3) = tsyms1(ksys3, lo_EBSD.Phase(i, j) - 1)
                                    les_sys_sym2(ksys3) = tsyms2(ksys3, lo_EBSD.Phase(i, j) - 1)
                                    les_sys_sym3(ksys3) = tsyms3(ksys3, lo_EBSD.Phase(i, j) - 1)
                                    les_sys_sym4(ksys3) = tsyms4(ksys3, lo_EBSD.Phase(i, j) - 1)
                                    les_sys_sym5(ksys3) = tsyms5(ksys3, lo_EBSD.Phase(i, j) - 1)
                                    les_sys_sym6(ksys3) = tsyms6(ksys3, lo_EBSD.Phase(i, j) - 1)
                                    les_sys_sym7(ksys3) = tsyms7(ksys3, lo_EBSD.Phase(i, j) - 1)
                                    les_sys_sym8(ksys3) = tsyms8(ksys3, lo_EBSD.Phase(i, j) - 1)
                                    les_sys_sym9(ksys3) = tsyms9(ksys3, lo_EBSD.Phase(i, j) - 1)
                                Next
                                klt2 = Sqrt((lo_EBSD.AxeDeso1(k, 1)) ^ 2 + (lo_EBSD.AxeDeso2(k, 1)) ^ 2 + (lo_EBSD.AxeDeso3(k, 1)) ^ 2)
                                lo_EBSD.AxeDeso1(k, 1) = lo_EBSD.AxeDeso1(k, 1) / klt2 : lo_EBSD.AxeDeso2(k, 1) = lo_EBSD.AxeDeso2(k, 1) / klt2 : lo_EBSD.AxeDeso3(k, 1) = lo_EBSD.AxeDeso3(k, 1) / klt2
                                laphase1 = lo_EBSD.Phase(i, j)
                                Dim result = projection_IPF_couleur_NEW(lo_EBSD.AxeDeso1(k, 1), lo_EBSD.AxeDeso2(k, 1), lo_EBSD.AxeDeso3(k, 1), lo_EBSD.les_phases(laphase1 - 1), les_sys_sym1, les_sys_sym2, les_sys_sym3, les_sys_sym4, les_sys_sym5, les_sys_sym6, les_sys_sym7, les_sys_sym8, les_sys_sym9, lo_EBSD.LesMatSyms(laphase1 - 1).Rows.Count)
                                mypen_full.Color = result.lacouleur
                                il1 = i * pas_pix : il3 = (i + 1) * pas_pix : jl1 = (j + 1) * pas_pix
                                g.DrawLine(mypen_full, il1, jl1, il3, jl1)
                            End If
                        End If
                    End If
                End If
            Next
        Next

        ' As in draw_TALLAZA, the Graphics passed in is disposed here.
        g.Flush() : g.Dispose()
        ' As in draw_TALLAZA, this reads (PGB And n_step = i_step) Or n_step = 0, so n_step 0 always
        ' closes the indicator.
        If PGB And n_step = i_step Or n_step = 0 Then fin_PGB()
        ' The cursor goes back to default only after the whole layer has been drawn.
        Me.Cursor = Cursors.Default
    End Sub

End Class
