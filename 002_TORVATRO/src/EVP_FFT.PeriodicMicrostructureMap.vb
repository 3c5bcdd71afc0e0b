' Builds and exports a phase-resolved copy of an EBSD map, and sets up the form's phase tree,
' hidden tab strip and colour bars. init fills the phase tree from lo_EBSD and derives PD2, the
' largest power of two that fits the smaller map side. growth_periodic and rewrite_loebsd share
' the nbpixX_new × nbpixY_new grid and the phi1_new, phi0_new, phi2_new and phas_new arrays, which
' must be sized and filled before either runs. rewrite_loebsd copies acquisition settings from
' lo_EBSD and keeps only the phases found in phas_new. It then renders the grid through
' fait_new_map and saves it. fait_new_map wraps the angles in place and paints each pixel from its
' three Euler angles, scaled by lo_EBSD's angle ranges.
Imports System.Drawing.Imaging

Partial Public Class EVP_FFT
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Rebuilds the tree from scratch. One root shows the phase count, with one child per phase
    ''' name in lo_EBSD order, so child i matches les_phases(i).
    ''' </summary>
    Private Sub treephase()

        Me.TreeView_phase_list.Nodes.Clear()

        Me.TreeView_phase_list.Nodes.Add("Nb. Phases: " & lo_EBSD.Nbphase.ToString)

        With Me.TreeView_phase_list.Nodes(0)
            For i = 0 To lo_EBSD.Nbphase - 1
                .Nodes.Add(lo_EBSD.les_phases(i).Nom)
            Next
        End With

        ' With fewer than six phases, the fixed indices 0 to 5 reach past the last child, and the
        ' resulting exception lands in the empty Catch. The children before it keep their new
        ' colour, and ExpandAll still runs.
        Try
            If lo_EBSD.Nbphase < 7 Then

                Me.TreeView_phase_list.Nodes(0).Nodes(0).ForeColor = Color.DodgerBlue
                Me.TreeView_phase_list.Nodes(0).Nodes(1).ForeColor = Color.DodgerBlue
                Me.TreeView_phase_list.Nodes(0).Nodes(2).ForeColor = Color.DodgerBlue
                Me.TreeView_phase_list.Nodes(0).Nodes(3).ForeColor = Color.DodgerBlue
                Me.TreeView_phase_list.Nodes(0).Nodes(4).ForeColor = Color.DodgerBlue
                Me.TreeView_phase_list.Nodes(0).Nodes(5).ForeColor = Color.DodgerBlue

            Else
                For i = 0 To lo_EBSD.Nbphase - 1
                    jetcolorbar(1, lo_EBSD.Nbphase, i)
                    Me.TreeView_phase_list.Nodes(0).Nodes(i).ForeColor = Color.DodgerBlue
                Next
            End If
        Catch ex As Exception

        End Try

        Me.TreeView_phase_list.ExpandAll()

    End Sub
    ''' <summary>
    ''' Prepares the form once lo_EBSD holds a map: hides the tab headers, fills the phase tree,
    ''' sizes the per-phase arrays, derives PD2 and builds both colour bars.
    ''' </summary>
    Private Sub init()

        ' Flat buttons with a 0×1 item size and fixed sizing leave the tab headers practically
        ' invisible, so pages have to be switched from code.
        Tab_Control_FDM_EVPFFT.Appearance = TabAppearance.FlatButtons
        Tab_Control_FDM_EVPFFT.ItemSize = New Size(0, 1)
        Tab_Control_FDM_EVPFFT.SizeMode = TabSizeMode.Fixed
        Tab_Control_FDM_EVPFFT.TabPages.Remove(TAB_Poubelle)

        Btn_menu_Simulation.ForeColor = Color.GreenYellow
        color_bouton_menu(FlowLayoutPanel10, 0)

        outputtextbox.Font = New Font("Arial", 8.25, FontStyle.Regular)

        treephase()

        Me.Combo_Hardenning.SelectedItem = Me.Combo_Hardenning.Items(0)
        Me.Combo_crystal_structure.SelectedItem = Me.Combo_crystal_structure.Items(0)
        ' material and check_material get one 0-based slot per phase, while the spin box below
        ' runs from 1 to Nbphase.
        ReDim material(lo_EBSD.Nbphase - 1)
        ReDim check_material(lo_EBSD.Nbphase - 1)
        NUD_phase_material.Maximum = lo_EBSD.Nbphase
        NUD_phase_material.Minimum = 1

        'plus petite valeur entre nbpixx et nbpiyy
        Dim minnbpix As Integer = Math.Min(lo_EBSD.NbpixX, lo_EBSD.NbpixY)
        ' Finds the largest power of two not above the smaller side. With minnbpix = 300, the loop
        ' passes up to 2^8 = 256, stops at i = 9 because 512 > 300, and PD2 = 2^8 = 256. With
        ' minnbpix = 1 the loop never runs and PD2 = 1.
        Dim i = 1
        While 2 ^ i <= minnbpix
            i += 1
            PD2 *= 2
        End While
        ' Setting PD2 from i here discards the doubling done inside the loop, so the value PD2
        ' held on entry has no effect.
        PD2 = 2 ^ (i - 1)

        ' Both bars use the same 300×100 linear palette, with reverse and colour choices read from
        ' the Colorbars form. Each is kept as its own structure and shown on its own button.
        colorbar_evpftt_pos = Get_Colorbars_Structure(300, 100, "PRWCOOLTOWARMEXT", Colorbars.CB_colorbar_reverse.Checked, Colorbars.btn_color1.BackColor, Colorbars.btn_color2.BackColor, Colorbars.btn_monochrome.BackColor, "linear")
        btn_colorbar_evpftt_pos.BackgroundImage = colorbar_evpftt_pos.Image_Colorbar_H
        btn_colorbar_evpftt_pos.BackgroundImageLayout = ImageLayout.Stretch
        colorbar_evpftt_posneg = Get_Colorbars_Structure(300, 100, "PRWCOOLTOWARMEXT", Colorbars.CB_colorbar_reverse.Checked, Colorbars.btn_color1.BackColor, Colorbars.btn_color2.BackColor, Colorbars.btn_monochrome.BackColor, "linear")
        btn_colorbar_evpftt_posneg.BackgroundImage = colorbar_evpftt_posneg.Image_Colorbar_H
        btn_colorbar_evpftt_posneg.BackgroundImageLayout = ImageLayout.Stretch

        draw_zone_pd2(PD2)

    End Sub
    Private Sub draw_zone_pd2(ByVal pd2 As Integer)


    End Sub
    ''' <summary>
    ''' The FDM panel's controls are usable only while the box is ticked. Unticking disables them
    ''' without clearing their values.
    ''' </summary>
    Private Sub CB_FDM_onoff_CheckedChanged(sender As Object, e As EventArgs) Handles CB_FDM_onoff.CheckedChanged

        If Me.CB_FDM_onoff.Checked Then
            Me.Panel_FDM.Enabled = True
        Else
            Me.Panel_FDM.Enabled = False
        End If

    End Sub
    ''' <summary>
    ''' Same enable/disable pairing as the FDM box, applied to Panel_FDDM.
    ''' </summary>
    Private Sub CB_FDDM_onoff_CheckedChanged(sender As Object, e As EventArgs) Handles CB_FDDM_onoff.CheckedChanged

        If Me.CB_FDDM_onoff.Checked Then
            Me.Panel_FDDM.Enabled = True
        Else
            Me.Panel_FDDM.Enabled = False
        End If

    End Sub
    Private Sub draw_zone()

    End Sub

    Private Sub CB_Size_SelectedIndexChanged(sender As Object, e As EventArgs)

    End Sub
    Private Sub STRATEGIE_1()

    End Sub
    Private Sub STRATEGIE_2()


    End Sub
    Private Sub vazygenere()

    End Sub
    Private Sub btn_genere_Click(sender As Object, e As EventArgs)

        vazygenere()

    End Sub
    ''' <summary>
    ''' Builds lo_EBSD_EVPFTT as a new EBSD object holding the *_new grid, then saves it. Steps,
    ''' magnification, tilt, detector geometry and distances come from lo_EBSD. Pixel data come from
    ''' the *_new arrays, which must already be nbpixX_new × nbpixY_new.
    ''' </summary>
    Private Sub rewrite_loebsd()

        lo_EBSD_EVPFTT = New EBSD

        lo_EBSD_EVPFTT.stepX = lo_EBSD.stepX
        lo_EBSD_EVPFTT.stepY = lo_EBSD.stepY
        lo_EBSD_EVPFTT.Magnification = lo_EBSD.Magnification
        lo_EBSD_EVPFTT.Coverage = lo_EBSD.Coverage
        lo_EBSD_EVPFTT.Device = 666666
        lo_EBSD_EVPFTT.Tension = lo_EBSD.Tension
        lo_EBSD_EVPFTT.TiltAngle = lo_EBSD.TiltAngle
        lo_EBSD_EVPFTT.TiltAxis = lo_EBSD.TiltAxis

        lo_EBSD_EVPFTT.DataRotation_EUL1 = lo_EBSD.DataRotation_EUL1
        lo_EBSD_EVPFTT.DataRotation_EUL2 = lo_EBSD.DataRotation_EUL2
        lo_EBSD_EVPFTT.DataRotation_EUL3 = lo_EBSD.DataRotation_EUL3

        lo_EBSD_EVPFTT.DetectorOrientationE1 = lo_EBSD.DetectorOrientationE1
        lo_EBSD_EVPFTT.DetectorOrientationE2 = lo_EBSD.DetectorOrientationE2
        lo_EBSD_EVPFTT.DetectorOrientationE3 = lo_EBSD.DetectorOrientationE3
        lo_EBSD_EVPFTT.WorkingDistance = lo_EBSD.WorkingDistance
        lo_EBSD_EVPFTT.InsertionDistance = lo_EBSD.InsertionDistance
        ' lecodefichier is a sum of the object's pixel counts, its magnification and its steps
        ' scaled by 10000; for example, a stepX of 0.25 contributes 2500.
        Dim numberofpoints As Single = lo_EBSD_EVPFTT.NbpixX + lo_EBSD_EVPFTT.NbpixY + CInt(lo_EBSD_EVPFTT.Magnification) + CInt(10000 * lo_EBSD_EVPFTT.stepX) + CInt(10000 * lo_EBSD_EVPFTT.stepY)
        lo_EBSD_EVPFTT.lecodefichier = numberofpoints
        ' Every per-pixel array is re-dimensioned to the new grid and then filled element by
        ' element from the matching *_new array.
        ReDim lo_EBSD_EVPFTT.Phase(nbpixX_new - 1, nbpixY_new - 1)
        ReDim lo_EBSD_EVPFTT.Phi1(nbpixX_new - 1, nbpixY_new - 1)
        ReDim lo_EBSD_EVPFTT.Phi0(nbpixX_new - 1, nbpixY_new - 1)
        ReDim lo_EBSD_EVPFTT.Phi2(nbpixX_new - 1, nbpixY_new - 1)
        ReDim lo_EBSD_EVPFTT.BC(nbpixX_new - 1, nbpixY_new - 1)
        ReDim lo_EBSD_EVPFTT.BS(nbpixX_new - 1, nbpixY_new - 1)
        ReDim lo_EBSD_EVPFTT.MAD(nbpixX_new - 1, nbpixY_new - 1)
        lo_EBSD_EVPFTT.NbpixX = nbpixX_new
        lo_EBSD_EVPFTT.NbpixY = nbpixY_new
        For i = 0 To nbpixX_new - 1
            For j = 0 To nbpixY_new - 1
                lo_EBSD_EVPFTT.Phi1(i, j) = phi1_new(i, j)
                lo_EBSD_EVPFTT.Phi0(i, j) = phi0_new(i, j)
                lo_EBSD_EVPFTT.Phi2(i, j) = phi2_new(i, j)
                lo_EBSD_EVPFTT.Phase(i, j) = phas_new(i, j)
                lo_EBSD_EVPFTT.BC(i, j) = BC_new(i, j)
                lo_EBSD_EVPFTT.BS(i, j) = BS_new(i, j)
                lo_EBSD_EVPFTT.MAD(i, j) = MAD_new(i, j)
            Next
        Next
        ' The mask is set to 1 everywhere, so every pixel's phase enters the collection below.
        Dim lemaskphase(,) As Integer
        ReDim lemaskphase(nbpixX_new - 1, nbpixY_new - 1)
        For i = 0 To nbpixX_new - 1
            For j = 0 To nbpixY_new - 1
                lemaskphase(i, j) = 1
            Next
        Next

        ' Collects the phase value of each masked pixel, scanning row by row, then trims the array
        ' to the number collected.
        Dim Phase_unique() As Single
        ReDim Phase_unique(nbpixX_new * nbpixY_new - 1)
        Dim unique_phases, oldnbphase, maxvale As Integer
        unique_phases = 0
        oldnbphase = 0
        For j = 0 To nbpixY_new - 1
            For i = 0 To nbpixX_new - 1
                If lemaskphase(i, j) = 1 Then
                    oldnbphase += 1
                    Phase_unique(oldnbphase - 1) = phas_new(i, j)
                End If
            Next
        Next
        ReDim Preserve Phase_unique(oldnbphase - 1)

        ' Sorting first makes Distinct yield the phase values in ascending order, so index 0 holds
        ' the smallest value.
        Array.Sort(Phase_unique)
        Dim distinctArr = Phase_unique.Distinct
        ' When Minifromarray1D gives 0, the leading distinct value is skipped, so value 0 gets no
        ' phase slot. For example, phases {0,1,3} give unique_phases = 2, filled from
        ' lo_EBSD.les_phases(0) and les_phases(2).
        If Minifromarray1D(Phase_unique) = 0 Then
            unique_phases = distinctArr.Count - 1
            ReDim lo_EBSD_EVPFTT.les_phases(unique_phases - 1)

            ' le TORVATRO phase 0 = oxide
            For j = 1 To unique_phases
                ' The New Structure_Phase is replaced at once by the source entry. A phase value p
                ' maps to lo_EBSD.les_phases(p - 1).
                lo_EBSD_EVPFTT.les_phases(j - 1) = New Structure_Phase
                maxvale = distinctArr(j) - 1
                lo_EBSD_EVPFTT.les_phases(j - 1) = lo_EBSD.les_phases(maxvale)
            Next
        Else
            ' No zero is present, so every distinct value gets a slot, again reading les_phases(p
            ' - 1) for value p.
            unique_phases = distinctArr.Count
            ReDim lo_EBSD_EVPFTT.les_phases(unique_phases - 1)
            For j = 0 To unique_phases - 1
                lo_EBSD_EVPFTT.les_phases(j) = New Structure_Phase
                maxvale = distinctArr(j) - 1
                lo_EBSD_EVPFTT.les_phases(j) = lo_EBSD.les_phases(maxvale)
            Next
        End If

        ' Nbphase counts only the phases actually present in phas_new, not those of the source
        ' map.
        lo_EBSD_EVPFTT.Nbphase = unique_phases
        ' The returned image is disposed at once. Only the in-place angle wrapping of the phi*_new
        ' arrays outlasts the call, because lo_EBSD_EVPFTT already holds its own Single values
        ' copied above.
        fait_new_map(nbpixX_new, nbpixY_new, phi1_new, phi0_new, phi2_new, phas_new, 1).Dispose()


        Save_un_dataset_h5(lo_EBSD_EVPFTT, True)

    End Sub
    ''' <summary>
    ''' Grows every nonzero phase by one pixel into zero-phase neighbours to its left, right, above
    ''' and below, wrapping periodically at the map edges. Results go into new* buffers first, so a
    ''' pixel filled during this pass does not spread again in the same pass. When several grains
    ''' border one empty pixel, the source visited last in the i-outer, j-inner scan wins.
    ''' </summary>
    Private Sub growth_periodic()

        Dim newphi1(,), newphi0(,), newphi2(,) As Single
        Dim newlema(,) As Single
        ReDim newphi1(nbpixX_new - 1, nbpixY_new - 1)
        ReDim newphi0(nbpixX_new - 1, nbpixY_new - 1)
        ReDim newphi2(nbpixX_new - 1, nbpixY_new - 1)
        ReDim newlema(nbpixX_new - 1, nbpixY_new - 1)

        For i = 0 To nbpixX_new - 1
            For j = 0 To nbpixY_new - 1
                If phas_new(i, j) > 0 Then
                    ' At the last column, the right-hand neighbour wraps to column 0, since i -
                    ' (nbpixX_new - 1) = 0. With 8 columns, column 7 spills into column 0.
                    If i + 1 <= nbpixX_new - 1 Then
                        If phas_new(i + 1, j) = 0 Then
                            newphi1(i + 1, j) = phi1_new(i, j)
                            newphi0(i + 1, j) = phi0_new(i, j)
                            newphi2(i + 1, j) = phi2_new(i, j)
                            newlema(i + 1, j) = phas_new(i, j)
                        End If
                    Else
                        If phas_new(i - (nbpixX_new - 1), j) = 0 Then
                            newphi1(i - (nbpixX_new - 1), j) = phi1_new(i, j)
                            newphi0(i - (nbpixX_new - 1), j) = phi0_new(i, j)
                            newphi2(i - (nbpixX_new - 1), j) = phi2_new(i, j)
                            newlema(i - (nbpixX_new - 1), j) = phas_new(i, j)
                        End If
                    End If
                    ' At column 0, the left-hand neighbour wraps to the last column through i +
                    ' (nbpixX_new - 1).
                    If i - 1 >= 0 Then
                        If phas_new(i - 1, j) = 0 Then
                            newphi1(i - 1, j) = phi1_new(i, j)
                            newphi0(i - 1, j) = phi0_new(i, j)
                            newphi2(i - 1, j) = phi2_new(i, j)
                            newlema(i - 1, j) = phas_new(i, j)
                        End If
                    Else
                        If phas_new(i + (nbpixX_new - 1), j) = 0 Then
                            newphi1(i + (nbpixX_new - 1), j) = phi1_new(i, j)
                            newphi0(i + (nbpixX_new - 1), j) = phi0_new(i, j)
                            newphi2(i + (nbpixX_new - 1), j) = phi2_new(i, j)
                            newlema(i + (nbpixX_new - 1), j) = phas_new(i, j)
                        End If
                    End If
                    ' Rows wrap in the same way: the last row spills into row 0, and row 0 spills
                    ' into the last row.
                    If j + 1 <= nbpixY_new - 1 Then
                        If phas_new(i, j + 1) = 0 Then
                            newphi1(i, j + 1) = phi1_new(i, j)
                            newphi0(i, j + 1) = phi0_new(i, j)
                            newphi2(i, j + 1) = phi2_new(i, j)
                            newlema(i, j + 1) = phas_new(i, j)
                        End If
                    Else
                        If phas_new(i, j - (nbpixY_new - 1)) = 0 Then
                            newphi1(i, j - (nbpixY_new - 1)) = phi1_new(i, j)
                            newphi0(i, j - (nbpixY_new - 1)) = phi0_new(i, j)
                            newphi2(i, j - (nbpixY_new - 1)) = phi2_new(i, j)
                            newlema(i, j - (nbpixY_new - 1)) = phas_new(i, j)
                        End If
                    End If
                    If j - 1 >= 0 Then
                        If phas_new(i, j - 1) = 0 Then
                            newphi1(i, j - 1) = phi1_new(i, j)
                            newphi0(i, j - 1) = phi0_new(i, j)
                            newphi2(i, j - 1) = phi2_new(i, j)
                            newlema(i, j - 1) = phas_new(i, j)
                        End If
                    Else
                        If phas_new(i, j + (nbpixY_new - 1)) = 0 Then
                            newphi1(i, j + (nbpixY_new - 1)) = phi1_new(i, j)
                            newphi0(i, j + (nbpixY_new - 1)) = phi0_new(i, j)
                            newphi2(i, j + (nbpixY_new - 1)) = phi2_new(i, j)
                            newlema(i, j + (nbpixY_new - 1)) = phas_new(i, j)
                        End If
                    End If
                End If
            Next
        Next

        ' Only pixels that were zero are overwritten. A zero pixel with no nonzero neighbour takes
        ' newlema's default, so it stays phase 0 and its three angles become 0.
        For i = 0 To nbpixX_new - 1
            For j = 0 To nbpixY_new - 1
                If phas_new(i, j) = 0 Then
                    phi1_new(i, j) = newphi1(i, j)
                    phi0_new(i, j) = newphi0(i, j)
                    phi2_new(i, j) = newphi2(i, j)
                    phas_new(i, j) = newlema(i, j)
                End If
            Next
        Next

    End Sub
    ''' <summary>
    ''' Renders an orientation map as a 32-bit bitmap, with each map pixel drawn as a multi × multi
    ''' block. The caller owns the returned Bitmap and must dispose it. All arrays are indexed (x,
    ''' y) and must cover nx × ny.
    ''' </summary>
    Public Function fait_new_map(nx As Integer, ny As Integer, arrayphi1(,) As Single, arrayphi0(,) As Single, arrayphi2(,) As Single, arrayphas(,) As Single, multi As Integer) As Image

        Dim i, j As Integer

        Dim nbpixx1 As Integer = nx
        Dim nbpixy1 As Integer = ny
        Dim arrayzeros(nbpixx1, nbpixy1) As Single
        Dim largeur_in_pix As Integer = nbpixx1 * multi
        Dim hauteur_in_pix As Integer = nbpixy1 * multi
        Dim copybitmap As New Rectangle(0, 0, largeur_in_pix, hauteur_in_pix)
        Dim map As New Bitmap(largeur_in_pix, hauteur_in_pix, Imaging.PixelFormat.Format32bppArgb)
        ' The locked bits are copied into a managed byte array, edited there and copied back. The
        ' back-copy has to happen before UnlockBits, since Scan0 is valid only while the bits are
        ' locked.
        Dim bmd_tgp As BitmapData = map.LockBits(copybitmap, Imaging.ImageLockMode.ReadWrite, map.PixelFormat)
        Dim pointer As IntPtr = bmd_tgp.Scan0
        Dim values(bmd_tgp.Stride * map.Height - 1) As Byte
        Runtime.InteropServices.Marshal.Copy(pointer, values, 0, values.Length)
        debut_PGB("Plotting Map ", 0, 0)
        ' Arrays are reference types, so this wrapping changes the caller's arrays. phi1 and phi2
        ' are brought into [0, 2π] and phi0 into [0, π]. For example, phi1 = 7.0 becomes about
        ' 0.717, and a value exactly 2π is left as it is.
        For i = 0 To nx - 1
            For j = 0 To ny - 1
f0:
                If arrayphi1(i, j) > (2.0F * Math.PI) Then
                    arrayphi1(i, j) = arrayphi1(i, j) - (2.0F * Math.PI)
                    GoTo f0
                End If

f2:
                While arrayphi0(i, j) > Math.PI
                    arrayphi0(i, j) = arrayphi0(i, j) - Math.PI
                End While

f3:
                While arrayphi2(i, j) > (2 * Math.PI)
                    arrayphi2(i, j) = arrayphi2(i, j) - (2 * Math.PI)
                End While

f4:
                While arrayphi1(i, j) < (0)
                    arrayphi1(i, j) = arrayphi1(i, j) + (2.0F * Math.PI)
                End While

f5:
                While arrayphi0(i, j) < (0)
                    arrayphi0(i, j) = arrayphi0(i, j) + Math.PI
                End While

f6:
                While arrayphi2(i, j) < (0)
                    arrayphi2(i, j) = arrayphi2(i, j) + (2 * Math.PI)
                End While
            Next
        Next

        ' compteur starts at -4 and advances by 4 before each write, so the first pixel lands at
        ' byte 0. This relies on rows having no padding, which holds because a 32bpp stride is
        ' width × 4.
        Dim compteur = -4
        Dim x As Integer = 0
        Dim y As Integer = 0
        For j = 0 To hauteur_in_pix - 1
            active_PGB(j, hauteur_in_pix, 0, 0)

            ' Integer division maps each output pixel to its source cell. With multi = 3, output
            ' column 7 reads map column 2.
            y = Int(j / multi)
            For i = 0 To largeur_in_pix - 1
                x = Int(i / multi)

                compteur = compteur + 4

                Dim color1, color0, color2 As Single
                color1 = 0
                color0 = 0
                color2 = 0
                ' Each angle is scaled linearly to 0..255 using lo_EBSD's own min/max, not the
                ' range of the arrays passed in; a zero range leaves that channel at 0. With phi1
                ' ranging over 0..2π, phi1 = π gives 127.5.
                If lo_EBSD.phi1Max - lo_EBSD.phi1Min > 0 Then
                    color1 = ((arrayphi1(x, y) - lo_EBSD.phi1Min) / ((lo_EBSD.phi1Max - lo_EBSD.phi1Min))) * (255)
                End If
                If lo_EBSD.phi0Max - lo_EBSD.phi0Min > 0 Then
                    color0 = ((arrayphi0(x, y) - lo_EBSD.phi0Min) / ((lo_EBSD.phi0Max - lo_EBSD.phi0Min))) * (255)
                End If
                If lo_EBSD.phi2Max - lo_EBSD.phi2Min > 0 Then
                    color2 = ((arrayphi2(x, y) - lo_EBSD.phi2Min) / ((lo_EBSD.phi2Max - lo_EBSD.phi2Min))) * (255)
                End If

                ' In memory, Format32bppArgb stores bytes as B, G, R, A, so phi2 drives blue, phi0
                ' green and phi1 red. A phase of 0 or below gets a fixed dark, opaque colour.
                If arrayphas(x, y) > 0 Then
                    values(compteur) = CSng(color2)
                    values(compteur + 1) = CSng(color0)
                    values(compteur + 2) = CSng(color1)
                    values(compteur + 3) = 255
                Else
                    values(compteur) = 54
                    values(compteur + 1) = 46
                    values(compteur + 2) = 38
                    values(compteur + 3) = 255
                End If
                ' Phase value 1000 is also painted the fixed dark colour, overriding the angle
                ' colour written just above.
                If arrayphas(x, y) = 1000 Then
                    values(compteur) = 54
                    values(compteur + 1) = 46
                    values(compteur + 2) = 38
                    values(compteur + 3) = 255
                End If

            Next
        Next

        ' When FULLVERSION is False, an overlay is added. Where lemask_mapEBSD is 0 on columns
        ' divisible by lemod, all three channels are raised by newcoul. Elsewhere, 15×15 squares
        ' repeating every 50 pixels get fixed per-channel offsets. Every channel is capped at 255,
        ' and lemask_mapEBSD is indexed in output-pixel coordinates.
        If Not FULLVERSION Then
            compteur = -4
            For j = 0 To hauteur_in_pix - 1
                For i = 0 To largeur_in_pix - 1
                    compteur = compteur + 4
                    If lemask_mapEBSD(i, j) = 0 And i Mod lemod = 0 Then
                        values(compteur) = Math.Min(values(compteur) + newcoul, 255)
                        values(compteur + 1) = Math.Min(values(compteur + 1) + newcoul, 255)
                        values(compteur + 2) = Math.Min(values(compteur + 2) + newcoul, 255)
                    Else
                        If (j Mod 50 < 15) And (i Mod 50 < 15) Then
                            values(compteur) = Math.Min(values(compteur) + 255, 255)
                            values(compteur + 1) = Math.Min(values(compteur + 1) + 144, 255)
                            values(compteur + 2) = Math.Min(values(compteur + 2) + 30, 255)
                        End If
                    End If
                Next
            Next
        End If

        ' Closes the progress bar opened by debut_PGB and advanced once per output row.
        fin_PGB()
        Runtime.InteropServices.Marshal.Copy(values, 0, pointer, values.Length)
        map.UnlockBits(bmd_tgp)

        bmd_tgp = Nothing
        values = Nothing
        pointer = Nothing

        Return map
    End Function

End Class
