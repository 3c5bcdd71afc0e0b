' Builds twin-variant orientations by rotating a parent crystal orientation through alfa_twin_fam
' degrees about each of the nbSS axes stored in rot3, then converts each rotated matrix back to
' Euler angles. genere_twin_variant takes the parent from three angle spinners, while
' genere_twin_variant_fullmap reads one parent per twinned grain from PixInGrainTwins.Bin. Both
' list the variants in ListView2 and write them as named, coloured components into the shared
' arrays of the Components_EBSD form before showing it. The remaining handlers work on
' PictureBox1: Button3 smooths a per-pixel map and draws its isolines, the trim spinners keep X1 <
' X2 and Y1 < Y2, and drawref overlays the trim rectangle and reports the trimmed share. A colour
' dialog sets a button's back colour.
Partial Public Class EBSD_Interface
   Inherits System.Windows.Forms.Form

   ''' <summary>
   ''' Works from a single parent orientation. The component arrays are resized to exactly nbSS
   ''' entries, so ReDim Preserve drops any earlier components beyond that count.
   ''' </summary>
   Private Sub genere_twin_variant()

      ' Converts the spinner values from degrees to radians, so 90 gives about 1.5708. The Double
      ' result is narrowed to Single.
      Dim al_deg As Single = Convert.ToDouble(NUD_Twin_Var_phi1.Value) * Math.PI / 180
      Dim be_deg As Single = Convert.ToDouble(NUD_Twin_Var_phi0.Value) * Math.PI / 180
      Dim ga_deg As Single = Convert.ToDouble(NUD_Twin_Var_phi2.Value) * Math.PI / 180
      Dim ge1(,) As Single
      ReDim ge1(2, 2)
      ge1 = EULER(al_deg, be_deg, ga_deg)
      Dim x, y, z, vnorm As Single
      Dim j As Integer
      Dim tabeul(nbSS - 1) As TripletEuler
      For j = 0 To nbSS - 1
         x = rot3(j, 0)
         y = rot3(j, 1)
         z = rot3(j, 2)
         ' Scales the axis to unit length before ROTW, so a rot3 row may have any length; for
         ' example, (1,1,1) becomes about (0.577, 0.577, 0.577).
         vnorm = Math.Sqrt(x * x + y * y + z * z)
         x = x / vnorm
         y = y / vnorm
         z = z / vnorm
         Dim om = alfa_twin_fam * Math.PI / 180
         Dim ak(2, 2), gr(,) As Single
         ak = ROTW(x, y, z, om)
         ReDim gr(2, 2)
         ' Matrix products do not commute, so the order matters here: the rotation ak multiplies
         ' the parent matrix from the left.
         gr = matmul(ak, ge1, 2)
         ' tabeul keeps radians; the listed angles and the stored component angles are each
         ' converted to degrees separately.
         tabeul(j) = MatToEul(gr)
         Dim phi1 As Single = tabeul(j).fi1 * 180 / Math.PI
         Dim phi As Single = tabeul(j).fi * 180 / Math.PI
         Dim phi2 As Single = tabeul(j).fi2 * 180 / Math.PI
         ' Rounds to one decimal for this list only, while the component line below shows two
         ' decimals.
         ListView2.Items.Add("(" & Math.Round(phi1, 1).ToString & ";" & Math.Round(phi, 1).ToString & ";" & Math.Round(phi2, 1).ToString & ") ")
         ListView2.Items(j).ForeColor = Color.GreenYellow
      Next j
      ' Sets the count rather than adding to it, so this run's nbSS variants replace what
      ' Components_EBSD held.
      Components_EBSD.nbcomp = nbSS

      ' ReDim Preserve keeps existing values. For the 2-D arrays only the last bound may change,
      ' which is why the component index is their second dimension.
      ReDim Preserve Components_EBSD.PRM_comp_color(nbSS - 1)
      ReDim Preserve Components_EBSD.PRM_comp_name(nbSS - 1)
      ReDim Preserve Components_EBSD.PRM_comp_uvw(2, nbSS - 1)
      ReDim Preserve Components_EBSD.PRM_comp_hkl(2, nbSS - 1)
      ReDim Preserve Components_EBSD.PRM_comp_eul(2, nbSS - 1)
      ReDim Preserve Components_EBSD.PRM_comp_phase(nbSS - 1)
      ReDim Preserve Components_EBSD.prm_comp_check(nbSS - 1)
      ReDim Preserve Components_EBSD.PRM_comp_misor(nbSS - 1)
      ReDim Preserve Components_EBSD.PRM_comp_sample_sim(nbSS - 1)
      ReDim Preserve Components_EBSD.PRM_comp_fibre(nbSS - 1)
      ReDim Preserve Components_EBSD.PRM_comp_milfibre(nbSS - 1)
      ' Fixed six-colour palette indexed by variant number: green, cyan, grey, teal, magenta,
      ' yellow.
      Dim twincol(nbSS - 1) As Color
      twincol(0) = Color.FromArgb(255, 0, 255, 0)
      twincol(1) = Color.FromArgb(255, 0, 255, 255)
      twincol(2) = Color.FromArgb(255, 128, 128, 128)
      twincol(3) = Color.FromArgb(255, 64, 128, 128)
      twincol(4) = Color.FromArgb(255, 255, 0, 255)
      twincol(5) = Color.FromArgb(255, 255, 255, 0)

      With Components_EBSD

         ' i starts at 1 so the names read T1, T2 and so on; every array access subtracts 1 to
         ' reach the zero-based slot.
         For i = 1 To nbSS
            .PRM_comp_color(i - 1) = twincol(i - 1)
            .PRM_comp_name(i - 1) = "T" & i.ToString
            .PRM_comp_phase(i - 1) = 1
            .prm_comp_check(i - 1) = True
            .PRM_comp_misor(i - 1) = 35
            .PRM_comp_sample_sim(i - 1) = "Triclinic"

            .PRM_comp_uvw(0, i - 1) = sg4(i - 1, 0)
            .PRM_comp_uvw(1, i - 1) = sg4(i - 1, 1)
            .PRM_comp_uvw(2, i - 1) = sg4(i - 1, 3)


            .PRM_comp_hkl(0, i - 1) = sn4(i - 1, 0)
            .PRM_comp_hkl(1, i - 1) = sn4(i - 1, 1)
            .PRM_comp_hkl(2, i - 1) = sn4(i - 1, 3)

            .PRM_comp_eul(0, i - 1) = tabeul(i - 1).fi1 * 180 / Math.PI
            .PRM_comp_eul(1, i - 1) = tabeul(i - 1).fi * 180 / Math.PI
            .PRM_comp_eul(2, i - 1) = tabeul(i - 1).fi2 * 180 / Math.PI

            ' Builds one summary row per component in this order: name, [uvw], (hkl), Euler angles
            ' in degrees rounded to 2 decimals, the misor value, "Ph." with the phase, then the
            ' sample symmetry.
            Dim T_line = .PRM_comp_name(i - 1).ToString + ": [" + .PRM_comp_uvw(0, i - 1).ToString + " " + .PRM_comp_uvw(1, i - 1).ToString + " " + .PRM_comp_uvw(2, i - 1).ToString + "](" + .PRM_comp_hkl(0, i - 1).ToString + " " + .PRM_comp_hkl(1, i - 1).ToString + " " + .PRM_comp_hkl(2, i - 1).ToString + ") (" + Math.Round(.PRM_comp_eul(0, i - 1), 2).ToString + ", " + Math.Round(.PRM_comp_eul(1, i - 1), 2).ToString + ", " + Math.Round(.PRM_comp_eul(2, i - 1), 2).ToString + ") " + .PRM_comp_misor(i - 1).ToString + " Ph. " + .PRM_comp_phase(i - 1).ToString + " " + .PRM_comp_sample_sim(i - 1)
            .ListView_compo_ebsd.Items.Add(T_line)
            .ListView_compo_ebsd.Items(i - 1).ForeColor = twincol(i - 1)
            .ListView_compo_ebsd.Items(i - 1).Checked = True
         Next i

      End With
      ' Show is non-modal, so this method returns at once while the form stays open.
      Components_EBSD.Show()
   End Sub
   ''' <summary>
   ''' Reads one record per twinned grain from PixInGrainTwins.Bin and, in a new Components_EBSD
   ''' window, lists nbSS components for each, so nbcomp ends at nbSS * nbgrainTwins.
   ''' </summary>
   Public Sub genere_twin_variant_fullmap()
      Components_EBSD.Close()
      FileOpen(44, mypath & "\PixInGrainTwins.Bin", OpenMode.Binary)
      ReDim Flag_Gr_Twin(nbgrain)

      ' Advances the shared step counter before starting the progress bar; fin_PGB below closes
      ' the bar only on the last step or when no step count is set.
      I_Step_G += 1
      debut_PGB("Finding Twins", I_Step_G, N_Step_G)
      For y = 0 To nbgrainTwins - 1
         Dim i, b, be As Integer
         Dim a, a1 As Integer
         active_PGB(y, nbgrainTwins, I_Step_G, N_Step_G)

         ' Each grain record holds an Integer read into i (the inner loop later overwrites it), a
         ' count a1, then a1 + 1 Integers. Dim tp1(a1) creates a1 + 1 slots and FileGet fills them
         ' all.
         FileGet(44, i)
         FileGet(44, a1)

         Dim tp1(a1) As Integer
         FileGet(44, tp1)

         a = tp1(0)
         ' Locates the grain from the record's first pixel only. For a = 1234 and NbpixX = 100,
         ' this gives column 34 and row 12, because Int floors the quotient 12.34.
         b = Int(a Mod lo_EBSD.NbpixX)
         be = Int(a / lo_EBSD.NbpixX)

         ' Uses the stored Euler triplet of the grain that owns that pixel as the parent, passing
         ' it to EULER without any degree conversion.
         Dim phi1 = GrEul(igrain(b, be)).fi1
         Dim phi = GrEul(igrain(b, be)).fi
         Dim phi2 = GrEul(igrain(b, be)).fi2

         Dim gt1(2, 2) As Single
         gt1 = EULER(phi1, phi, phi2)
         Dim tabeul(nbSS - 1) As TripletEuler

         For j = 0 To nbSS - 1
            Dim x, yr, z, vnorm As Single

            x = rot3(j, 0)
            yr = rot3(j, 1)
            z = rot3(j, 2)
            vnorm = Math.Sqrt(x * x + yr * yr + z * z)
            x = x / vnorm
            yr = yr / vnorm
            z = z / vnorm
            Dim om = alfa_twin_fam * Math.PI / 180
            Dim ak(2, 2), gr(,) As Single

            ak = ROTW(x, yr, z, om)

            ReDim gr(2, 2)
            gr = matmul(ak, gt1, 2)
            tabeul(j) = MatToEul(gr)
            Dim phi11 As Single = tabeul(j).fi1 * 180 / Math.PI
            Dim phi1a As Single = tabeul(j).fi * 180 / Math.PI
            Dim phi2a As Single = tabeul(j).fi2 * 180 / Math.PI

            ListView2.Items.Add("(" & Math.Round(phi11, 1).ToString & ";" & Math.Round(phi1a, 1).ToString & ";" & Math.Round(phi2a, 1).ToString & ") ")
            ListView2.Items(j).ForeColor = Color.GreenYellow

         Next j

         ' The count grows by nbSS for each grain, and ReDim Preserve keeps the variants of
         ' earlier grains.
         Components_EBSD.nbcomp = nbSS * (y + 1)

         ReDim Preserve Components_EBSD.PRM_comp_color(Components_EBSD.nbcomp - 1)
         ReDim Preserve Components_EBSD.PRM_comp_name(Components_EBSD.nbcomp - 1)
         ReDim Preserve Components_EBSD.PRM_comp_uvw(2, Components_EBSD.nbcomp - 1)
         ReDim Preserve Components_EBSD.PRM_comp_hkl(2, Components_EBSD.nbcomp - 1)
         ReDim Preserve Components_EBSD.PRM_comp_eul(2, Components_EBSD.nbcomp - 1)
         ReDim Preserve Components_EBSD.PRM_comp_phase(Components_EBSD.nbcomp - 1)
         ReDim Preserve Components_EBSD.prm_comp_check(Components_EBSD.nbcomp - 1)
         ReDim Preserve Components_EBSD.PRM_comp_misor(Components_EBSD.nbcomp - 1)
         ReDim Preserve Components_EBSD.PRM_comp_sample_sim(Components_EBSD.nbcomp - 1)
         ReDim Preserve Components_EBSD.PRM_comp_fibre(Components_EBSD.nbcomp - 1)
         ReDim Preserve Components_EBSD.PRM_comp_milfibre(Components_EBSD.nbcomp - 1)
         Dim twincol(nbSS - 1) As Color
         twincol(0) = Color.FromArgb(255, 0, 255, 0)
         twincol(1) = Color.FromArgb(255, 0, 255, 255)
         twincol(2) = Color.FromArgb(255, 128, 128, 128)
         twincol(3) = Color.FromArgb(255, 64, 128, 128)
         twincol(4) = Color.FromArgb(255, 255, 0, 255)
         twincol(5) = Color.FromArgb(255, 255, 255, 0)

         With Components_EBSD

            For i = 1 To nbSS
               ' Component slot = (i - 1) + y * nbSS; with nbSS = 6, grain y = 2 and variant i =
               ' 3, the slot is 14.
               .PRM_comp_color(i - 1 + (y * nbSS)) = twincol(i - 1)
               .PRM_comp_name(i - 1 + (y * nbSS)) = "T" & i.ToString
               .PRM_comp_phase(i - 1 + (y * nbSS)) = 1
               .prm_comp_check(i - 1 + (y * nbSS)) = True
               .PRM_comp_misor(i - 1 + (y * nbSS)) = 8
               .PRM_comp_sample_sim(i - 1 + (y * nbSS)) = "Triclinic"

               .PRM_comp_uvw(0, i - 1 + (y * nbSS)) = sg4(i - 1, 0)
               .PRM_comp_uvw(1, i - 1 + (y * nbSS)) = sg4(i - 1, 1)
               .PRM_comp_uvw(2, i - 1 + (y * nbSS)) = sg4(i - 1, 3)


               .PRM_comp_hkl(0, i - 1 + (y * nbSS)) = sn4(i - 1, 0)
               .PRM_comp_hkl(1, i - 1 + (y * nbSS)) = sn4(i - 1, 1)
               .PRM_comp_hkl(2, i - 1 + (y * nbSS)) = sn4(i - 1, 3)

               .PRM_comp_eul(0, i - 1 + (y * nbSS)) = tabeul(i - 1).fi1 * 180 / Math.PI
               .PRM_comp_eul(1, i - 1 + (y * nbSS)) = tabeul(i - 1).fi * 180 / Math.PI
               .PRM_comp_eul(2, i - 1 + (y * nbSS)) = tabeul(i - 1).fi2 * 180 / Math.PI

               Dim T_line = .PRM_comp_name(i - 1 + (y * nbSS)).ToString + ": [" + .PRM_comp_uvw(0, i - 1 + (y * nbSS)).ToString + " " + .PRM_comp_uvw(1, i - 1 + (y * nbSS)).ToString + " " + .PRM_comp_uvw(2, i - 1 + (y * nbSS)).ToString + "](" + .PRM_comp_hkl(0, i - 1 + (y * nbSS)).ToString + " " + .PRM_comp_hkl(1, i - 1 + (y * nbSS)).ToString + " " + .PRM_comp_hkl(2, i - 1 + (y * nbSS)).ToString + ") (" + Math.Round(.PRM_comp_eul(0, i - 1 + (y * nbSS)), 2).ToString + ", " + Math.Round(.PRM_comp_eul(1, i - 1 + (y * nbSS)), 2).ToString + ", " + Math.Round(.PRM_comp_eul(2, i - 1 + (y * nbSS)), 2).ToString + ") " + .PRM_comp_misor(i - 1 + (y * nbSS)).ToString + " Ph. " + .PRM_comp_phase(i - 1 + (y * nbSS)).ToString + " " + .PRM_comp_sample_sim(i - 1)
               ' Only the first five grains get list rows (up to 5 * nbSS lines), while the arrays
               ' hold the variants of every grain.
               If y < 5 Then
                  .ListView_compo_ebsd.Items.Add(T_line)
                  .ListView_compo_ebsd.Items(i - 1 + (y * nbSS)).ForeColor = twincol(i - 1)
                  .ListView_compo_ebsd.Items(i - 1 + (y * nbSS)).Checked = True
               End If
            Next i

         End With

      Next y
      ' File 44 is opened once above and read sequentially across all grains, so it is closed only
      ' after the loop.
      FileClose(44)
      If I_Step_G = N_Step_G Or N_Step_G = 0 Then
         fin_PGB()
      End If

      Components_EBSD.Show()
   End Sub

   Private Sub ListView2_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ListView2.SelectedIndexChanged

   End Sub

   ''' <summary>
   ''' Contours a per-pixel value map: it copies ladesograv into a grid, smooths it, builds 12
   ''' colour levels and passes them to isoline together with the picture scale.
   ''' </summary>
   Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click

      Dim outputcolor(lo_EBSD.NbpixX - 1, lo_EBSD.NbpixY - 1) As Single
      Dim levels(11) As Single

      Dim c(11) As Color
      Dim x, y, j, i As Integer
      Dim gxm, gxMax As Single

      ' Pixel i maps to column i Mod NbpixX and row floor(i / NbpixX), the same row-major layout
      ' the twin file uses.
      For i = 0 To lo_EBSD.nbpix - 1
         x = Int(i Mod lo_EBSD.NbpixX)
         y = Int(i / lo_EBSD.NbpixX)
         outputcolor(x, y) = ladesograv(i)

      Next i
      ' Runs four smoothing passes, each taking the previous result as input.
      For j = 1 To 4
         outputcolor = mcf.smooth2D(outputcolor, lo_EBSD.NbpixX, lo_EBSD.NbpixY)
      Next j
      ' The upper contour bound is fixed, while the lower one follows the minimum of the smoothed
      ' data.
      gxMax = 0.2617994
      gxm = Minifromarray(outputcolor)
      '    compute contour values

      For i = 0 To 11
         ' Spaces twelve levels evenly, with the first at gxm and the last (i = 11) exactly at
         ' gxMax; for example, gxm = 0.04 and gxMax = 0.26 give a step of 0.02.
         levels(i) = gxm + (gxMax - gxm) / 11 * i
         c(i) = jetcolorbar(gxm, gxMax, levels(i))
      Next i

      ' Repaints first, so isoline draws over a freshly painted image.
      PictureBox1.Refresh()
      Panel43.Refresh()
      Dim mupic As Single

      ' Takes the map-to-image scale along the longer image side; an 800×600 image over a
      ' 200-pixel-wide map gives 4.
      If PictureBox1.BackgroundImage.Width > PictureBox1.BackgroundImage.Height Then
         mupic = (PictureBox1.BackgroundImage.Width) / (lo_EBSD.NbpixX)
      Else
         mupic = (PictureBox1.BackgroundImage.Height) / (lo_EBSD.NbpixY)
      End If

      isoline(outputcolor, levels, c, PictureBox1, mupic)
   End Sub

   Private Sub CB_Area_CheckedChanged(sender As Object, e As EventArgs) Handles CB_Area.CheckedChanged


      ' Area trimming and custom-shape selection exclude each other, so checking this box unchecks
      ' the other.
      If CB_Area.Checked Then
         CB_parti_custom_shape.Checked = False


         NUD_trim_X1_CC.Enabled = True
         NUD_trim_Y1_CC.Enabled = True
         NUD_trim_X2_CC.Enabled = True
         NUD_trim_Y2_CC.Enabled = True
         PictureBox1.Refresh()
         Panel43.Refresh()
         flagtrim = True
         drawref()

      Else

         NUD_trim_X1_CC.Enabled = False
         NUD_trim_Y1_CC.Enabled = False
         NUD_trim_X2_CC.Enabled = False
         NUD_trim_Y2_CC.Enabled = False

         ' Refresh repaints at once, so flagtrimcancel is True only during the two Refresh calls
         ' and is reset right after; flagtrim stays True.
         flagtrimcancel = True
         flagtrim = True
         PictureBox1.Refresh()
         Panel43.Refresh()
         flagtrimcancel = False
      End If
   End Sub
   ''' <summary>
   ''' Draws the trim rectangle with CreateGraphics, so it lasts only until the next repaint. The
   ''' four edges use four colours and the inside gets a translucent fill.
   ''' </summary>
   Private Sub drawref()

      ' Any exception, such as a missing background image, ends the drawing without a message.
      Try
         ' Repaints first so the previous rectangle is removed before the new one is drawn.
         PictureBox1.Refresh()
         Panel43.Refresh()

         Dim mupic As Single

         If PictureBox1.BackgroundImage.Width > PictureBox1.BackgroundImage.Height Then
            mupic = (PictureBox1.BackgroundImage.Width) / (lo_EBSD.NbpixX)
         Else
            mupic = (PictureBox1.BackgroundImage.Height) / (lo_EBSD.NbpixY)
         End If

         Dim graph = PictureBox1.CreateGraphics

         graph.DrawLine(New Pen(Brushes.OrangeRed, 3), New Point(CSng(NUD_trim_X1_CC.Value) * mupic, CSng(NUD_trim_Y1_CC.Value) * mupic), New Point(CSng(NUD_trim_X1_CC.Value) * mupic, CSng(NUD_trim_Y2_CC.Value) * mupic))
         graph.DrawLine(New Pen(Brushes.DodgerBlue, 3), New Point(CSng(NUD_trim_X2_CC.Value) * mupic, CSng(NUD_trim_Y1_CC.Value) * mupic), New Point(CSng(NUD_trim_X2_CC.Value) * mupic, CSng(NUD_trim_Y2_CC.Value) * mupic))

         graph.DrawLine(New Pen(Brushes.YellowGreen, 3), New Point(CSng(NUD_trim_X1_CC.Value) * mupic, CSng(NUD_trim_Y1_CC.Value) * mupic), New Point(CSng(NUD_trim_X2_CC.Value) * mupic, CSng(NUD_trim_Y1_CC.Value) * mupic))
         graph.DrawLine(New Pen(Brushes.Yellow, 3), New Point(CSng(NUD_trim_X1_CC.Value) * mupic, CSng(NUD_trim_Y2_CC.Value) * mupic), New Point(CSng(NUD_trim_X2_CC.Value) * mupic, CSng(NUD_trim_Y2_CC.Value) * mupic))

         graph.FillRectangle(New SolidBrush(Color.FromArgb(64, 38, 46, 54)), New Rectangle((CSng(NUD_trim_X1_CC.Value) * mupic), CSng(NUD_trim_Y1_CC.Value) * mupic, (CSng(NUD_trim_X2_CC.Value) * mupic - CSng(NUD_trim_X1_CC.Value) * mupic), (CSng(NUD_trim_Y2_CC.Value) * mupic - CSng(NUD_trim_Y1_CC.Value) * mupic)))
         ' Shows the share of the map outside the rectangle. For a 100×100 map with X1 = 10, X2 =
         ' 60, Y1 = 0 and Y2 = 100, the rectangle covers 5000 pixels and the label reads 50%.
         lbl_trimedarea.Text = "Trimed Area: " & Math.Round((1 - (((Decimal.Subtract(NUD_trim_X2_CC.Value, NUD_trim_X1_CC.Value) * Decimal.Subtract(NUD_trim_Y2_CC.Value, NUD_trim_Y1_CC.Value)) / lo_EBSD.NbpixX) / lo_EBSD.NbpixY)) * 100, 2).ToString & "%"

         graph.Flush()
      Catch ex As Exception
      End Try

   End Sub

   ''' <summary>
   ''' Keeps X1 strictly below X2 by pulling X1 to X2 - 1. Assigning Value raises this handler
   ''' again, which then passes the check and redraws, so drawref can run twice.
   ''' </summary>
   Private Sub NUD_trim_X1_CC_ValueChanged(sender As Object, e As EventArgs) Handles NUD_trim_X1_CC.ValueChanged
      If NUD_trim_X1_CC.Value >= NUD_trim_X2_CC.Value Then NUD_trim_X1_CC.Value = Decimal.Subtract(NUD_trim_X2_CC.Value, 1)

      drawref()
   End Sub

   ''' <summary>
   ''' Mirrors the X1 rule by pushing X2 to X1 + 1.
   ''' </summary>
   Private Sub NUD_trim_X2_CC_ValueChanged(sender As Object, e As EventArgs) Handles NUD_trim_X2_CC.ValueChanged
      If NUD_trim_X2_CC.Value <= NUD_trim_X1_CC.Value Then NUD_trim_X2_CC.Value = Decimal.Add(NUD_trim_X1_CC.Value, 1)

      drawref()
   End Sub

   ''' <summary>
   ''' Applies the same clamping to the vertical bounds.
   ''' </summary>
   Private Sub NUD_trim_Y1_CC_ValueChanged(sender As Object, e As EventArgs) Handles NUD_trim_Y1_CC.ValueChanged
      If NUD_trim_Y1_CC.Value >= NUD_trim_Y2_CC.Value Then NUD_trim_Y1_CC.Value = Decimal.Subtract(NUD_trim_Y2_CC.Value, 1)

      drawref()
   End Sub

   Private Sub NUD_trim_Y2_CC_ValueChanged(sender As Object, e As EventArgs) Handles NUD_trim_Y2_CC.ValueChanged
      If NUD_trim_Y2_CC.Value <= NUD_trim_Y1_CC.Value Then NUD_trim_Y2_CC.Value = Decimal.Add(NUD_trim_Y1_CC.Value, 1)

      drawref()
   End Sub

   ''' <summary>
   ''' If the dialog is cancelled, the button keeps its current colour.
   ''' </summary>
   Private Sub btn_phase_colorDCL_Click(sender As Object, e As EventArgs) Handles btn_phase_colorDCL.Click
      If ColorDialog1.ShowDialog() = DialogResult.OK Then btn_phase_colorDCL.BackColor = ColorDialog1.Color
   End Sub

End Class
