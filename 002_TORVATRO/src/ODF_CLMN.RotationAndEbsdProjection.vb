' Applies a sample rotation to the current ODF coefficients, draws a preview of where a rotation
' sends the sample axes, and loads EBSD orientations into the shared trace object Lo_xipf_trace.
' Rotation hands lo_CLMN to Lo_xipf_trace, records each applied rotation in a label and can save
' the result to HDF5. The preview builds a rotation matrix from either an axis-angle or Euler
' input and projects the rotated X, Y and Z axes onto a circle. The radio-button handler switches
' the same three numeric inputs between those two meanings. The two EBSD loaders fill the trace's
' parallel arrays (angles, weights, map values, colours) from lo_EBSD, for one grain or for a
' whole phase map.
Imports System.Math

Partial Public Class ODF_CLMN
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Passes the current ODF with its phase and sample symmetry to Lo_xipf_trace, which computes
    ''' the rotated coefficients from the three Euler angles; each call adds an entry to the
    ''' rotation label, so the label lists every rotation applied in turn.
    ''' </summary>
    Public Sub rotate_CLMN_Euler(ByVal Phi1 As Single, ByVal Phi0 As Single, ByVal Phi2 As Single)
        ' An lmaxpp below 1 means no expansion has been computed yet, so nothing is handed to the
        ' trace object.
        If lo_CLMN.lmaxpp < 1 Then
            MsgBox("First make a plot")
            Exit Sub
        End If

        ' The ODF, phase and sample symmetry are assigned before the calculation call, so that
        ' call works on this ODF's settings.
        Lo_xipf_trace.l_ODF = lo_CLMN
        Lo_xipf_trace.Lo_Sample.la_Phase = lo_CLMN.la_phase
        Lo_xipf_trace.Lo_Sample.Sample_Symmetry = lo_CLMN.Sample_Symetry
        Lo_xipf_trace.Calcul_CLMN_ROT_VB(mypath, DirName_TORVATRO, Phi1, Phi0, Phi2)
        '   compute  ODF
        If (Lbl_Rotation_Done.Text.Length > 12) Then
            ' Text longer than 12 characters is taken to already hold at least one rotation, so
            ' the new angles are chained after " + "; otherwise they start the list.
            Lbl_Rotation_Done.Text += " + Euler: " + Phi1.ToString + " " + Phi0.ToString + " " + Phi2.ToString
        Else
            Lbl_Rotation_Done.Text += "Euler: " + Phi1.ToString + " " + Phi0.ToString + " " + Phi2.ToString
        End If
        Lbl_Rotation_Done.Visible = True
        If CB_New_TORVATRO_File.Checked Then
            ' The data set written is Lo_xipf_trace.l_ODF, which was pointed at lo_CLMN at the
            ' start of this method.
            TORVATRO_HDF5.Save_un_dataset_h5(Lo_xipf_trace.l_ODF, True)
        End If
    End Sub
    ''' <summary>
    ''' Draws a preview circle and marks where the rotation sends the sample axes X (orange-red), Y
    ''' (green-yellow) and Z (blue). The ByRef arguments are only read, never written back.
    ''' </summary>
    Public Sub Rotation_drawPF(ByRef Pict_Box_Rot As System.Windows.Forms.PictureBox, ByRef Axis_Angle As Boolean, ByRef Rot_Angle As Single, ByRef Rot_Axe_X As Single, ByRef Rot_Axe_Y As Single, ByRef Rot_Axe_Z As Single, Optional ByVal Font_Size As Integer = 10, Optional ByVal Pen_Width As Single = 1, Optional ByVal Pnt_Width As Single = 3, Optional ByVal Taille_Pnt As Integer = 5)
        '-------------------------------------- Draw Background into the picturebox
        Dim A As Bitmap = New Bitmap(Pict_Box_Rot.Width, Pict_Box_Rot.Height, Imaging.PixelFormat.Format32bppArgb)
        ' The new bitmap is installed before the old image is disposed, so the PictureBox never
        ' references a disposed image.
        Dim Old_Image As Image = Pict_Box_Rot.Image
        Pict_Box_Rot.Image = A
        If Old_Image IsNot Nothing Then Old_Image.Dispose()
        A = Pict_Box_Rot.Image
        Dim Bru As Graphics = Graphics.FromImage(A)
        Bru.SmoothingMode = Drawing2D.SmoothingMode.HighSpeed
        Dim monstylo As Pen = New Pen(Color.GhostWhite, Pen_Width)
        Dim la_font As New Font("Candara", Font_Size, FontStyle.Regular)
        Dim laBrush As New SolidBrush(Color.DodgerBlue)
        Dim laBrushX As New SolidBrush(Color.OrangeRed)
        Dim laBrushY As New SolidBrush(Color.GreenYellow)
        Dim laBrushZ As New SolidBrush(Color.DodgerBlue)
        Dim XO, YO As Integer

        Dim xg, yg As Integer
        Dim Taille As Integer
        Dim Rayon As Single
        Dim r As Rectangle
        Const Deg2Rad As Single = Math.PI / 180.0F
        '---------- Diametre cercle ------------------
        xg = 2
        yg = 2
        XO = CInt(Pict_Box_Rot.Width / 2)
        YO = CInt(Pict_Box_Rot.Height / 2)
        Taille = Min(Pict_Box_Rot.Width, Pict_Box_Rot.Height) - 2
        ' Example: a 200 x 150 box gives XO=100, YO=75, Taille=148 and Rayon=(148-2)*0.8/2=58.4,
        ' so the circle leaves a margin for the axis points and labels.
        Rayon = CSng((Taille - xg) * 0.8 / 2)
        '---------- Cercle exterieur Stereogramme ----------------
        r.Width = CInt(Rayon * 2)
        r.Height = CInt(Rayon * 2)
        r.X = CInt(XO - Rayon)
        r.Y = CInt(YO - Rayon)
        Bru.DrawEllipse(monstylo, r)

        '---------- Ligne horizontale   -----------------------------
        Bru.DrawLine(monstylo, New Point(CInt(XO - Taille / 2), YO), New Point(CInt(XO + Taille / 2), YO))
        '---------- Ligne Verticale -----------------
        Bru.DrawLine(monstylo, New Point(XO, yg), New Point(XO, YO * 2 - 2))

        '------------ Dessine le Titre -------------------------------
        Dim lgtitre As SizeF = Bru.MeasureString("Rotation preview", la_font)
        ' The title sits at the bottom-left: its top is placed one text height above the bottom
        ' edge (2*YO).
        Bru.DrawString("Rotation preview", la_font, laBrush, New Point(xg, CInt(2 * YO - lgtitre.Height)))

        la_font.Dispose()
        la_font = New Font("Candara", Font_Size, FontStyle.Bold)
        ' The labels mark where the unrotated axes land under the projection below: X at the top,
        ' Y at the left end of the horizontal line, and Z at the centre.
        Bru.DrawString("X", la_font, laBrushX, New Point(XO + 2, 0))
        Bru.DrawString("Y", la_font, laBrushY, New Point(CInt(XO - Taille / 2), YO + 2))
        Bru.DrawString("Z", la_font, laBrushZ, New Point(XO + 2, YO + 2))
        Dim Rot_M(2, 2), phi1, phi, phi2 As Single
        Dim Axe As VecteurIndexation
        Dim Lambda, Gamma As Single
        Dim xcarte, ycarte As Single
        ' In axis-angle mode the three inputs form an axis that is normalised here, and Rot_Angle
        ' is the angle in degrees. In Euler mode the inputs are Euler angles in degrees.
        If Axis_Angle Then
            Dim Omega = Rot_Angle
            phi1 = Rot_Axe_X
            phi = Rot_Axe_Y
            phi2 = Rot_Axe_Z
            'Renormalisation
            Dim Norme As Single = Math.Sqrt(phi1 * phi1 + phi * phi + phi2 * phi2)
            ' A zero-length axis cannot be normalised. The drawing objects are released and the
            ' bitmap keeps only the background.
            If Norme = 0 Then
                Bru.Dispose() : monstylo.Dispose() : la_font.Dispose()
                laBrush.Dispose() : laBrushX.Dispose() : laBrushY.Dispose() : laBrushZ.Dispose()
                Exit Sub
            End If
            phi1 /= Norme
            phi /= Norme
            phi2 /= Norme
            ' Only the angle needs converting to radians; the axis components are already unitless
            ' after normalisation.
            Omega = Omega * Math.PI / 180

            Rot_M = CType(ROTW(phi1, phi, phi2, Omega), Single(,))
        Else
            ' The Euler inputs are remapped: the first angle is 180 minus the Z field, the second
            ' is the Y field, and the third is 180 minus the X field. So all-zero inputs give phi1
            ' = phi2 = 180°.
            phi1 = 180 - Rot_Axe_Z
            phi = Rot_Axe_Y
            phi2 = 180 - Rot_Axe_X
            Rot_M = CType(EULER(phi1 * Deg2Rad, phi * Deg2Rad, phi2 * Deg2Rad), Single(,))
        End If
        '-----------------------Calcul de la proj. gnomonique de 1,0,0-------------------------
        Dim Monstylox As Pen = New Pen(Color.OrangeRed, Pnt_Width)
        With Axe
            .x = 1
            .y = 0
            .z = 0
        End With
        ' This is the image of the sample X axis under Rot_M.
        Axe = Prod_Mat_Vect(Rot_M, Axe)
        ' A vector in the lower hemisphere is replaced by its opposite. Using acos(|z|) and adding
        ' π to the azimuth gives the angles of -v, so every point falls inside the circle.
        If Axe.z < 0 Then
            Lambda = CSng(Acos(Abs(Axe.z)))
            Gamma = CSng(Atan2(Axe.y, Axe.x) + PI)
        Else
            Lambda = CSng((Acos(Axe.z)))
            Gamma = CSng((Atan2(Axe.y, Axe.x)))
        End If
        ' -----------------------Passage en coordonnees cartesienne-------------------------
        xcarte = CSng((-1 * Rayon * (Math.Tan(Lambda / 2)) * Math.Sin(Gamma) + XO))
        ' Together with the xcarte line, this places the point Rayon*tan(Lambda/2) from the
        ' centre, which is the stereographic relation. Gamma=0 goes straight up and Gamma=90° goes
        ' left. Example with the identity rotation: (1,0,0) gives Lambda=90°, tan45°=1 and
        ' Gamma=0, so the point is (XO, YO-Rayon), the top of the circle under the X label.
        ycarte = CSng((-1 * Rayon * Math.Tan(Lambda / 2) * Math.Cos(Gamma) + YO))
        '------------------------ marque le point dans la figure -------------------------
        Bru.DrawEllipse(Monstylox, New Rectangle(CInt(xcarte - Taille_Pnt / 2), CInt(ycarte - Taille_Pnt / 2), Taille_Pnt, Taille_Pnt))

        '-----------------------Calcul de la proj. gnomonique de 0,1,0------------------------
        Dim Brush_Green As Pen = New Pen(Color.GreenYellow, Pnt_Width)
        With Axe
            .x = 0
            .y = 1
            .z = 0
        End With
        ' With the identity rotation, (0,1,0) gives Lambda=90° and Gamma=90°, so the point lands
        ' at (XO-Rayon, YO), the left edge under the Y label.
        Axe = Prod_Mat_Vect(Rot_M, Axe)

        If Axe.z < 0 Then
            Lambda = CSng(Acos(Abs(Axe.z)))
            Gamma = CSng(Atan2(Axe.y, Axe.x) + PI)
        Else
            Lambda = CSng((Acos(Axe.z)))
            Gamma = CSng((Atan2(Axe.y, Axe.x)))
        End If
        ' -----------------------Passage en coordonnees cartesienne-------------------------
        xcarte = CSng((-1 * Rayon * (Math.Tan(Lambda / 2)) * Math.Sin(Gamma) + XO))
        ycarte = CSng((-1 * Rayon * Math.Tan(Lambda / 2) * Math.Cos(Gamma) + YO))
        '---------------------- marque le point dans la figure ------------------------
        Bru.DrawEllipse(Brush_Green, New Rectangle(CInt(xcarte - Taille_Pnt / 2), CInt(ycarte - Taille_Pnt / 2), Taille_Pnt, Taille_Pnt))

        '-----------------------Calcul de la proj. gnomonique de 0,0,1------------------------
        Dim Brush_Blue As Pen = New Pen(Color.DodgerBlue, Pnt_Width)
        With Axe
            .x = 0
            .y = 0
            .z = 1
        End With
        ' With the identity rotation, (0,0,1) gives Lambda=0 and a zero radius, so the blue point
        ' sits at the centre.
        Axe = Prod_Mat_Vect(Rot_M, Axe)

        If Axe.z < 0 Then
            Lambda = CSng(Acos(Abs(Axe.z)))
            Gamma = CSng(Atan2(Axe.y, Axe.x) + PI)
        Else
            Lambda = CSng((Acos(Axe.z)))
            Gamma = CSng((Atan2(Axe.y, Axe.x)))
        End If
        ' -----------------------Passage en coordonnees cartesienne-------------------------
        xcarte = CSng((-1 * Rayon * (Math.Tan(Lambda / 2)) * Math.Sin(Gamma) + XO))
        ycarte = CSng((-1 * Rayon * Math.Tan(Lambda / 2) * Math.Cos(Gamma) + YO))
        '---------------------- marque le point dans la figure ------------------------
        Bru.DrawEllipse(Brush_Blue, New Rectangle(CInt(xcarte - Taille_Pnt / 2), CInt(ycarte - Taille_Pnt / 2), Taille_Pnt, Taille_Pnt))
        ' The point pens are created inside this method, so they are disposed along with the
        ' shared drawing objects.
        Monstylox.Dispose() : Brush_Green.Dispose() : Brush_Blue.Dispose()
        Bru.Dispose() : monstylo.Dispose() : la_font.Dispose()
        laBrush.Dispose() : laBrushX.Dispose() : laBrushY.Dispose() : laBrushZ.Dispose()
    End Sub

    ''' <summary>
    ''' Reinterprets the three numeric inputs as a rotation axis or as Euler angles, and enables the
    ''' angle input only in axis mode.
    ''' </summary>
    Private Sub Rb_Axis_Angle_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Rb_Axis_Angle.CheckedChanged
        If Rb_Axis_Angle.Checked Then
            Lbl_X_Phi1.Text = "Sample Rot. Axis X:"
            Lbl_Y_Phi0.Text = "Sample Rot. Axis Y:"
            Lbl_Z_Phi2.Text = "Sample Rot. Axis Z:"
            Lbl_Rot_Axis_Angle.Enabled = True
            NUD_CLMN_Rot_Angle.Enabled = True
            NUD_CLMN_Rot_Axe_X.Increment = 1
            ' Each Value is set before its range changes. The defaults 0 and 1 lie inside both the
            ' ±1000 and ±360 ranges, so no assignment falls outside the current range, which
            ' NumericUpDown would reject.
            NUD_CLMN_Rot_Axe_X.Value = 0
            NUD_CLMN_Rot_Axe_X.Minimum = -1000
            NUD_CLMN_Rot_Axe_X.Maximum = 1000
            NUD_CLMN_Rot_Axe_X.DecimalPlaces = 0
            NUD_CLMN_Rot_Axe_Y.Increment = 1
            NUD_CLMN_Rot_Axe_Y.Value = 0
            NUD_CLMN_Rot_Axe_Y.Minimum = -1000
            NUD_CLMN_Rot_Axe_Y.Maximum = 1000
            NUD_CLMN_Rot_Axe_Y.DecimalPlaces = 0
            NUD_CLMN_Rot_Axe_Z.Increment = 1
            ' The default axis is (0,0,1), which is not zero, so the preview's normalisation
            ' succeeds right after switching modes.
            NUD_CLMN_Rot_Axe_Z.Value = 1
            NUD_CLMN_Rot_Axe_Z.Minimum = -1000
            NUD_CLMN_Rot_Axe_Z.Maximum = 1000
            NUD_CLMN_Rot_Axe_Z.DecimalPlaces = 0
        Else
            Lbl_X_Phi1.Text = "Euler Phi1:"
            Lbl_Y_Phi0.Text = "Euler Phi:"
            Lbl_Z_Phi2.Text = "Euler Phi2:"
            Lbl_Rot_Axis_Angle.Enabled = False
            NUD_CLMN_Rot_Angle.Enabled = False
            NUD_CLMN_Rot_Axe_X.Increment = 1
            NUD_CLMN_Rot_Axe_X.Value = 0
            ' The Euler fields allow ±360 with two decimals and all reset to 0.
            NUD_CLMN_Rot_Axe_X.Minimum = -360
            NUD_CLMN_Rot_Axe_X.Maximum = 360
            NUD_CLMN_Rot_Axe_X.DecimalPlaces = 2
            NUD_CLMN_Rot_Axe_Y.Increment = 1
            NUD_CLMN_Rot_Axe_Y.Value = 0
            NUD_CLMN_Rot_Axe_Y.Minimum = -360
            NUD_CLMN_Rot_Axe_Y.Maximum = 360
            NUD_CLMN_Rot_Axe_Y.DecimalPlaces = 2
            NUD_CLMN_Rot_Axe_Z.Increment = 1
            NUD_CLMN_Rot_Axe_Z.Value = 0
            NUD_CLMN_Rot_Axe_Z.Minimum = -360
            NUD_CLMN_Rot_Axe_Z.Maximum = 360
            NUD_CLMN_Rot_Axe_Z.DecimalPlaces = 2
        End If
    End Sub
    ''' <summary>
    ''' Fills the trace arrays with the orientations of every pixel in grain Num_Grain. Each pixel
    ''' gets weight 1 plus the current map's value and colour at that pixel.
    ''' </summary>
    Public Sub EBSD_to_XIPF_direct_proj(ByVal Num_Grain As Integer)
        '----------------------ne prend que les pixels inclus dans la phase Num_Phase et dans le grain num_grain--------------------------------
        Dim Nbpix2 As Integer
        '-----------------calcul du param d'angle de rotation en grade
        Dim Angle_offset As Single = 0
        Dim X, Y, I As Integer
        Dim Cpt As Integer = -1
        Dim Num_Phase As Integer
        ' GrPhase returns a 1-based phase number, while les_phases is 0-based, hence the -1.
        Num_Phase = GrPhase(Num_Grain)
        la_phase_courante = lo_EBSD.les_phases(Num_Phase - 1)
        Lo_xipf_trace.Lo_Sample.la_Phase = lo_EBSD.les_phases(Num_Phase - 1)
        Nbpix2 = NbPixInGrain(Num_Grain)

        ' ReDim takes an upper bound, so each array gets Nbpix2+1 slots; they are trimmed to Cpt+1
        ' entries at the end.
        ReDim Lo_xipf_trace.Euler_Phi1(Nbpix2)
        ReDim Lo_xipf_trace.Euler_Phi(Nbpix2)
        ReDim Lo_xipf_trace.Euler_Phi2(Nbpix2)
        ReDim Lo_xipf_trace.Poids(Nbpix2)
        ReDim Lo_xipf_trace.current_Map_Value(Nbpix2)
        ReDim Lo_xipf_trace.Color_Map(Nbpix2)
        ' For hexagonal phases the Y_in_A convention adds 30° (π/6) to Phi2. If neither button is
        ' checked, the offset stays 0 and hexa_conv is left unchanged.
        If Lo_xipf_trace.Lo_Sample.la_Phase.SystemCrist = "Hexagonal" Then
            If EBSD_Interface.RB_x_in_a.Checked Then
                Angle_offset = 0
                Lo_xipf_trace.Lo_Sample.la_Phase.hexa_conv = "X_in_A"
            ElseIf EBSD_Interface.RB_y_in_a.Checked Then
                Angle_offset = CSng(PI / 6)
                Lo_xipf_trace.Lo_Sample.la_Phase.hexa_conv = "Y_in_A"
            End If
        End If
        ' Each record holds grain_no, Taille and then Taille pixel indices. The record is chosen
        ' by the loop counter, not by grain_no, so records are expected in grain order 1..nbgrain;
        ' reading stops at the requested grain.
        FileOpen(45, mypath + "\" + "PixInGrain2.Bin", OpenMode.Binary)
        Dim grain_no, Taille As Integer
        Dim Tableau_PixvalInGrain() As Integer
        For grain = 1 To nbgrain
            FileGet(45, grain_no)
            FileGet(45, Taille)
            ReDim Tableau_PixvalInGrain(Taille - 1)
            FileGet(45, Tableau_PixvalInGrain)
            If Num_Grain = grain Then Exit For
        Next grain
        FileClose(45)

        For nop = 0 To Nbpix2 - 1
            I = Tableau_PixvalInGrain(nop)
            Cpt += 1
            ' A linear pixel index is split into raster coordinates. Example: NbpixX=100 and I=250
            ' give Y=2 and X=50.
            Y = CInt(Int(I / lo_EBSD.NbpixX))
            X = Int(I Mod lo_EBSD.NbpixX)
            Lo_xipf_trace.Euler_Phi1(Cpt) = lo_EBSD.Phi1(X, Y)
            Lo_xipf_trace.Euler_Phi(Cpt) = lo_EBSD.Phi0(X, Y)
            Lo_xipf_trace.Euler_Phi2(Cpt) = lo_EBSD.Phi2(X, Y) + Angle_offset
            Lo_xipf_trace.Poids(Cpt) = 1.0!
            Lo_xipf_trace.current_Map_Value(Cpt) = currentmap.lesdonneesdelamap(X, Y)
            Lo_xipf_trace.Color_Map(Cpt) = currentmap.lescouleurdelamap(X, Y)
        Next nop
        ' Cpt stays at -1 only when the grain has no pixels (Nbpix2 = 0).
        If Cpt < 0 Then
            MsgBox("No data to plot, please check the phase number.")
            Exit Sub
        End If
        ' The arrays shrink to exactly the Cpt+1 filled entries while keeping their contents.
        ReDim Preserve Lo_xipf_trace.Euler_Phi1(Cpt)
        ReDim Preserve Lo_xipf_trace.Euler_Phi(Cpt)
        ReDim Preserve Lo_xipf_trace.Euler_Phi2(Cpt)
        ReDim Preserve Lo_xipf_trace.Poids(Cpt)
        ReDim Preserve Lo_xipf_trace.current_Map_Value(Cpt)
        ReDim Preserve Lo_xipf_trace.Color_Map(Cpt)
    End Sub
    ''' <summary>
    ''' Fills the trace arrays from the whole EBSD map for phase Num_Phase, one entry per pixel in
    ''' row order.
    ''' </summary>
    Public Sub EBSD_Cmaps_to_XIPF(ByVal Num_Phase As Integer)
        '----------------------ne prend que les pixels inclus dans la phase Num_Phase--------------------------------
        '-----------------calcul du param d'angle de rotation en grade 
        Dim Angle_offset As Single = 0
        Dim X, Y, Cpt As Integer
        Cpt = -1
        ' Num_Phase is 1-based and les_phases is 0-based.
        la_phase_courante = lo_EBSD.les_phases(Num_Phase - 1)
        Lo_xipf_trace.Lo_Sample.la_Phase = lo_EBSD.les_phases(Num_Phase - 1)
        Cpt = lo_EBSD.nbpix - 1
        ReDim Lo_xipf_trace.Euler_Phi1(Cpt)
        ReDim Lo_xipf_trace.Euler_Phi(Cpt)
        ReDim Lo_xipf_trace.Euler_Phi2(Cpt)
        ReDim Lo_xipf_trace.Poids(Cpt)
        ReDim Lo_xipf_trace.current_Map_Value(Cpt)
        ReDim Lo_xipf_trace.Color_Map(Cpt)
        If Lo_xipf_trace.Lo_Sample.la_Phase.SystemCrist = "Hexagonal" Then
            ' The hexagonal convention is recorded on both the trace's phase and
            ' la_phase_courante.
            If EBSD_Interface.RB_x_in_a.Checked Then
                Angle_offset = 0
                Lo_xipf_trace.Lo_Sample.la_Phase.hexa_conv = "X_in_A"
                la_phase_courante.hexa_conv = "X_in_A"
            ElseIf EBSD_Interface.RB_y_in_a.Checked Then
                Angle_offset = CSng(PI / 6)
                Lo_xipf_trace.Lo_Sample.la_Phase.hexa_conv = "Y_in_A"
                la_phase_courante.hexa_conv = "Y_in_A"
            End If
        End If
        ' Every map pixel gets an entry, and pixels of other phases get zero angles and a zero
        ' weight. Entry cpt2 stays equal to Y*NbpixX + X, keeping the arrays aligned with the raster.
        Dim cpt2 As Integer = -1
        ' With no current map, pixels of the phase get map value 0 and colour DodgerBlue.
        If currentmap Is Nothing Then
            cpt2 = -1
            For Y = 0 To lo_EBSD.NbpixY - 1
                For X = 0 To lo_EBSD.NbpixX - 1
                    If lo_EBSD.Phase(X, Y) = Num_Phase Then
                        cpt2 += 1
                        Lo_xipf_trace.Euler_Phi1(cpt2) = lo_EBSD.Phi1(X, Y)
                        Lo_xipf_trace.Euler_Phi(cpt2) = lo_EBSD.Phi0(X, Y)
                        Lo_xipf_trace.Euler_Phi2(cpt2) = lo_EBSD.Phi2(X, Y) + Angle_offset
                        ' Wraps Phi2 after the offset. Example: 6.1 + 0.5236 = 6.6236 is above 2π
                        ' (6.2832), so it becomes 0.3404.
                        If Lo_xipf_trace.Euler_Phi2(cpt2) > PI * 2 Then Lo_xipf_trace.Euler_Phi2(cpt2) -= PI * 2
                        Lo_xipf_trace.Poids(cpt2) = 1.0!
                        Lo_xipf_trace.current_Map_Value(cpt2) = 0.0!
                        Lo_xipf_trace.Color_Map(cpt2) = Color.DodgerBlue
                    Else
                        cpt2 += 1
                        Lo_xipf_trace.Euler_Phi1(cpt2) = 0
                        Lo_xipf_trace.Euler_Phi(cpt2) = 0
                        Lo_xipf_trace.Euler_Phi2(cpt2) = 0
                        Lo_xipf_trace.Poids(cpt2) = 0.0!
                        Lo_xipf_trace.current_Map_Value(cpt2) = 0.0!
                        Lo_xipf_trace.Color_Map(cpt2) = Color.DodgerBlue
                    End If
                Next
            Next
        Else
            cpt2 = -1
            For Y = 0 To lo_EBSD.NbpixY - 1
                For X = 0 To lo_EBSD.NbpixX - 1
                    If lo_EBSD.Phase(X, Y) = Num_Phase Then
                        cpt2 += 1
                        Lo_xipf_trace.Euler_Phi1(cpt2) = lo_EBSD.Phi1(X, Y)
                        Lo_xipf_trace.Euler_Phi(cpt2) = lo_EBSD.Phi0(X, Y)
                        Lo_xipf_trace.Euler_Phi2(cpt2) = lo_EBSD.Phi2(X, Y) + Angle_offset
                        If Lo_xipf_trace.Euler_Phi2(cpt2) > PI * 2 Then Lo_xipf_trace.Euler_Phi2(cpt2) -= PI * 2
                        Lo_xipf_trace.Poids(cpt2) = 1.0!
                        Lo_xipf_trace.current_Map_Value(cpt2) = currentmap.lesdonneesdelamap(X, Y)
                        Lo_xipf_trace.Color_Map(cpt2) = currentmap.lescouleurdelamap(X, Y)
                    Else
                        cpt2 += 1
                        Lo_xipf_trace.Euler_Phi1(cpt2) = 0
                        Lo_xipf_trace.Euler_Phi(cpt2) = 0
                        Lo_xipf_trace.Euler_Phi2(cpt2) = 0
                        Lo_xipf_trace.Poids(cpt2) = 0.0!
                        ' Zero-weight pixels still carry the map's value and colour, so the colour
                        ' arrays match the full raster.
                        Lo_xipf_trace.current_Map_Value(cpt2) = currentmap.lesdonneesdelamap(X, Y)
                        Lo_xipf_trace.Color_Map(cpt2) = currentmap.lescouleurdelamap(X, Y)
                    End If
                Next
            Next
        End If
        ' cpt2 stays at -1 only if the map has no rows or columns.
        If cpt2 < 0 Then
            MsgBox("No data to plot, please check the phase number.")
            Exit Sub
        End If
        ' The arrays are trimmed to the cpt2+1 entries written, keeping their contents.
        ReDim Preserve Lo_xipf_trace.Euler_Phi1(cpt2)
        ReDim Preserve Lo_xipf_trace.Euler_Phi(cpt2)
        ReDim Preserve Lo_xipf_trace.Euler_Phi2(cpt2)
        ReDim Preserve Lo_xipf_trace.Poids(cpt2)
        ReDim Preserve Lo_xipf_trace.current_Map_Value(cpt2)
        ReDim Preserve Lo_xipf_trace.Color_Map(cpt2)
    End Sub

End Class
