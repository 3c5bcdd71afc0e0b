' Indexes a rectangular region of a scan map one pixel at a time, then shows and stores the
' results. btnrun copies the form's settings into shared fields and prepares plane families and
' Radon tables once. Then, for each pixel, it reads a pattern from the open binary data file,
' corrects and thresholds it, and takes its Radon transform. It finds bands, runs Vazy_Indexation
' for every phase and keeps the best phase in Les_resultats. Trace_Carto paints that pixel's cell
' in four map picture boxes as the loop advances, and Trace_Kikuchi_graphics overlays the
' predicted bands when all results are shown. writeTORVATRO packages Les_resultats with the
' metadata of lo_EBSD into an EBSD object saved through Save_un_dataset_h5.
Imports System.Threading.Thread
Partial Public Class Indexation
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Reads each setting from its control into shared fields and param_scan before any
    ''' preparation. Largeur and Hauteur take the pattern size from the acquisition resolution and
    ''' set the image sizes used for display and for band drawing.
    ''' </summary>
    Public Sub btnrun()
        Radon_Step_rho = nud_step_rho.Value
        Radon_Step_theta = nud_step_theta.Value
        param_scan.Acquisition_settings_DD = NUD_DD.Value
        param_scan.Acquisition_settings_PC_X = NUD_PC_X.Value
        param_scan.Acquisition_settings_PC_Y = NUD_PC_Y.Value
        Largeur = param_scan.Acquisition_settings_Resolution_X
        Hauteur = param_scan.Acquisition_settings_Resolution_Y
        Le_PC_X = NUD_PC_X.Value
        Le_PC_Y = NUD_PC_Y.Value
        Le_DD = NUD_DD.Value
        Nb_Bandes = NUD_Nb_bande.Value
        Dim indice_pixel_kiku As Integer
        ' Column 2 of each phase row gives the d-spacing threshold and column 3 the
        ' structure-factor threshold, so grid row np must describe les_phases(np).
        For np = 0 To NbPhases - 1
            les_phases(np).seuil_dhkl = Me.DGW_Indexation_Phases.Rows(np).Cells(2).Value
            les_phases(np).seuil_fact_struct = Me.DGW_Indexation_Phases.Rows(np).Cells(3).Value

        Next
        ' One-time preparation before the pixel loop: plane families, plane triplets, then Radon
        ' precomputation, run once per run rather than once per pixel.
        Generation_Familles_newHEXA(3, False)
        construit_triplets_plans()
        Pre_Radon_FORTRAN()
        ' The pattern file is opened read-only with shared access for the whole loop and is closed
        ' only after the last pixel.
        Dim lun1 As Integer = FreeFile()
        FileOpen(lun1, datafilefull, OpenMode.Binary, OpenAccess.Read, OpenShare.Shared)
        debut_PGB_indexation("Indexation")
        Dim mywatch = New Stopwatch()
        mywatch.Start()
        Dim centreX As Single = param_scan.area_NbpixX / 2 * param_scan.area_step_size / 1000
        Dim centreY As Single = param_scan.area_NbpixY / 2 * param_scan.area_step_size / 1000
        Dim lePC_X As Single = Le_PC_X
        Dim lePC_Y As Single = Le_PC_Y
        Dim leDD As Single = Le_DD
        ' The upper bounds from NUD_Y_max and NUD_X_max are exclusive, so a range from 0 to 10
        ' covers 10 rows.
        For lpy = NUD_Y_min.Value To NUD_Y_max.Value - 1
            active_PGB_indexation(lpy - NUD_Y_min.Value, NUD_Y_max.Value - NUD_Y_min.Value)
            For lpx = NUD_X_min.Value To NUD_X_max.Value - 1
                ' Linear pixel index in row-major order: with area_NbpixX = 200, lpx = 5 and lpy =
                ' 3 it is 605, and indexX = 605 Mod 200 = 5 and indexY = 3 recover the same column
                ' and row.
                indice_pixel_kiku = lpy * param_scan.area_NbpixX + lpx
                Dim lpy1 As Integer = CInt(lpx + lpy * param_scan.area_NbpixX)
                Dim indexX As Integer = CInt(lpy1 Mod param_scan.area_NbpixX)
                Dim indexY As Integer = CInt(Int(lpy1 / param_scan.area_NbpixX))
                kiku_brut = lecture_dun_kikuchi(lun1, indice_pixel_kiku)
                ' The background-corrected pattern is kept for display, while the thresholded copy
                ' feeds the Radon transform.
                kiku_corr_sav = correction_fond(kiku_brut)
                kiku_corr = seuillage_kiku(kiku_corr_sav)
                If cb_show_all_results.Checked Then
                    trace_image_1D(kiku_corr_sav, Largeur, Hauteur, PB_kiku_corr, "V")
                End If
                ' Re-dimensioning for every pixel gives zero-filled Hough arrays, so nothing from
                ' the previous pattern carries over.
                ReDim Hough_trans_2D(NB_Theta - 1, Nb_Rho - 1)
                ReDim Hough_trans_filtre_2D(NB_Theta - 1, Nb_Rho - 1)
                ReDim Hough_trans_filtre_1D(NB_Theta * Nb_Rho - 1)
                ReDim Hough_trans_1D(NB_Theta * Nb_Rho - 1)
                ' The arrays are passed by their first element so the routine works on their
                ' contiguous storage; it writes the transform into Hough_trans_filtre_1D.
                Radon_Transform_Pre(Largeur, Hauteur, NB_Theta, Nb_Rho, kiku_corr(0), NB_Indices_Hough_1D(0), Indices_Hough_1D_1D(0), Hough_trans_filtre_1D(0))
                ' Unpacks the flat transform with theta as the outer index: element (i, j) comes
                ' from i * Nb_Rho + j. For example, with Nb_Rho = 100, (2, 3) is index 203;
                ' idx_filtre starts at -1 so the first increment gives 0.
                Dim idx_filtre As Integer = -1
                For i = 0 To NB_Theta - 1
                    For j = 0 To Nb_Rho - 1
                        idx_filtre = idx_filtre + 1
                        Hough_trans_2D(i, j) = Hough_trans_filtre_1D(idx_filtre)
                        Hough_trans_filtre_2D(i, j) = Hough_trans_filtre_1D(idx_filtre)
                        Hough_trans_1D(idx_filtre) = Hough_trans_filtre_1D(idx_filtre)
                    Next
                Next
                If cb_show_all_results.Checked Then
                    trace_image_1D(Hough_trans_1D, NB_Theta, Nb_Rho, PB_Hough, "H")
                End If
                If cb_show_all_results.Checked Then
                    trace_image_1D(Hough_trans_filtre_1D, NB_Theta, Nb_Rho, PB_Hough_Filtre, "H")
                End If
                Dim CX As Single = lpx * param_scan.area_step_size / 1000
                Dim CY As Single = lpy * param_scan.area_step_size / 1000
                ' Restores the pattern centre and detector distance to the values captured before
                ' the loop, so every pixel starts from the same geometry whatever earlier
                ' per-pixel calls left in these shared fields.
                Le_PC_X = lePC_X
                Le_PC_Y = lePC_Y
                Le_DD = leDD
                findbands_Radon(NUD_Nb_bande.Value)
                If cb_show_all_results.Checked Then
                    trace_bandes_trouvees(NUD_Nb_bande.Value, PB_kiku_corr)
                End If
                construit_triplets_bandes(NUD_Nb_bande.Value)
                ' Each Vazy_Indexation call writes its result into Les_resultats at this pixel, so
                ' each phase's values are copied into these arrays before the next phase
                ' overwrites them.
                Dim laphase(NbPhases - 1) As Single
                Dim lesBS(NbPhases - 1) As Single
                Dim lesMAD(NbPhases - 1) As Single
                Dim lephi1(NbPhases - 1) As Single
                Dim lephi(NbPhases - 1) As Single
                Dim lephi2(NbPhases - 1) As Single
                Dim lesBC(NbPhases - 1) As Single

                For np = 0 To NbPhases - 1
                    ' The angular thresholds are entered in degrees and converted to radians here.
                    Vazy_Indexation(np, CDbl(NUD_Ang_Seuil.Value) * Math.PI / 180, lpx, lpy, NUD_Seuil_Rho.Value, CDbl(NUD_Seuil_Theta.Value) * Math.PI / 180, NUD_Nb_Bande_Lim.Value)
                    laphase(np) = Les_resultats.phase(indexX, indexY)
                    lephi1(np) = Les_resultats.Phi1(indexX, indexY)
                    lephi(np) = Les_resultats.Phi0(indexX, indexY)
                    lephi2(np) = Les_resultats.Phi2(indexX, indexY)
                    lesBC(np) = Les_resultats.BC(indexX, indexY)
                    lesBS(np) = Les_resultats.BS(indexX, indexY)
                    lesMAD(np) = Les_resultats.MAD(indexX, indexY)
                Next

                ' Keeps the phase with the highest BS/MAD ratio among the phases that indexed
                ' (phase above 0). Starting at -1000 lets the first candidate win, and the <= test
                ' gives ties to the later phase. For example, 12/0.5 = 24 beats 15/0.8 = 18.75. If
                ' no phase indexed, Les_resultats keeps what the last Vazy_Indexation call wrote.
                Dim lebs As Single
                lebs = -1000
                For np = 0 To NbPhases - 1
                    If lebs <= lesBS(np) / lesMAD(np) And laphase(np) > 0 Then
                        lebs = lesBS(np) / lesMAD(np)
                        Les_resultats.phase(indexX, indexY) = laphase(np)
                        Les_resultats.Phi1(indexX, indexY) = lephi1(np)
                        Les_resultats.Phi0(indexX, indexY) = lephi(np)
                        Les_resultats.Phi2(indexX, indexY) = lephi2(np)
                        Les_resultats.BC(indexX, indexY) = lesBC(np)
                        Les_resultats.BS(indexX, indexY) = lesBS(np)
                        Les_resultats.MAD(indexX, indexY) = lesMAD(np)

                    End If
                Next

                If cb_show_all_results.Checked Then
                    ' Stored phase numbers are 1-based, with 0 meaning not indexed, hence the -1
                    ' when choosing the phase for the overlay.
                    If Les_resultats.phase(lpx, lpy) > 0 Then
                        Using lagr As Graphics = PB_kiku_corr.CreateGraphics
                            Trace_Kikuchi_graphics(lagr, Les_resultats.phase(lpx, lpy) - 1, Les_resultats.Phi1(lpx, lpy), Les_resultats.Phi0(lpx, lpy), Les_resultats.Phi2(lpx, lpy), PB_kiku_corr)
                        End Using
                    End If

                End If
                ' Draws the cell at once, so the maps fill in row by row during the run.
                Trace_Carto(indexX, indexY, Les_resultats.phase(lpx, lpy), Les_resultats.Phi1(lpx, lpy), Les_resultats.Phi0(lpx, lpy), Les_resultats.Phi2(lpx, lpy), Les_resultats)
            Next
            ' The elapsed time is shown after each row and once more after the loop.
            Label_temps.Text = mywatch.Elapsed.TotalSeconds & " secondes - " & Math.Round(500 / mywatch.Elapsed.TotalSeconds, 2).ToString
        Next
        mywatch.Stop()
        Label_temps.Text = mywatch.Elapsed.TotalSeconds & " secondes - " & Math.Round(500 / mywatch.Elapsed.TotalSeconds, 2).ToString
        fin_PGB_indexation()

        FileClose(lun1)
    End Sub

    ''' <summary>
    ''' Builds an EBSD object from the scan geometry, the phase list, the result arrays of
    ''' Les_resultats and the acquisition metadata of lo_EBSD, then saves it with
    ''' Save_un_dataset_h5. stepX and stepY both take area_step_size, so the cells are square.
    ''' </summary>
    Private Sub writeTORVATRO(filename As String, flagkiku As Boolean)
        Dim lo_TORVATRO As New EBSD
        lo_TORVATRO.NbpixX = param_scan.area_NbpixX
        lo_TORVATRO.NbpixY = param_scan.area_NbpixY
        lo_TORVATRO.stepX = param_scan.area_step_size
        lo_TORVATRO.stepY = param_scan.area_step_size
        lo_TORVATRO.Nbphase = NbPhases
        lo_TORVATRO.lecodefichier = lo_EBSD.lecodefichier
        ReDim lo_TORVATRO.les_phases(NbPhases - 1)
        For np = 0 To NbPhases - 1
            lo_TORVATRO.les_phases(np) = New Structure_Phase
            lo_TORVATRO.les_phases(np) = les_phases(np)
            ' Display colour by phase index: indices 0 to 6 get fixed colours and any further
            ' phase gets DodgerBlue.
            Select Case np
                Case "0"
                    lo_TORVATRO.les_phases(np).couleur = Color.Red
                Case "1"
                    lo_TORVATRO.les_phases(np).couleur = Color.Blue
                Case "2"
                    lo_TORVATRO.les_phases(np).couleur = Color.Yellow
                Case "3"
                    lo_TORVATRO.les_phases(np).couleur = Color.Green
                Case "4"
                    lo_TORVATRO.les_phases(np).couleur = Color.Orange
                Case "5"
                    lo_TORVATRO.les_phases(np).couleur = Color.Cyan
                Case "6"
                    lo_TORVATRO.les_phases(np).couleur = Color.Magenta
                Case Else
                    lo_TORVATRO.les_phases(np).couleur = Color.DodgerBlue
            End Select

        Next np
        lo_TORVATRO.Phase = Les_resultats.phase
        lo_TORVATRO.phi1 = Les_resultats.Phi1
        lo_TORVATRO.phi0 = Les_resultats.Phi0
        lo_TORVATRO.phi2 = Les_resultats.Phi2
        lo_TORVATRO.BC = Les_resultats.BC
        lo_TORVATRO.BS = Les_resultats.BS
        lo_TORVATRO.MAD = Les_resultats.MAD
        lo_TORVATRO.Magnification = lo_EBSD.Magnification
        lo_TORVATRO.Coverage = lo_EBSD.Coverage
        lo_TORVATRO.Device = lo_EBSD.Device
        lo_TORVATRO.Tension = lo_EBSD.Tension
        lo_TORVATRO.TiltAngle = lo_EBSD.TiltAngle
        lo_TORVATRO.TiltAxis = lo_EBSD.TiltAxis
        lo_TORVATRO.DataRotation_EUL1 = lo_EBSD.DataRotation_EUL1
        lo_TORVATRO.DataRotation_EUL2 = lo_EBSD.DataRotation_EUL2
        lo_TORVATRO.DataRotation_EUL3 = lo_EBSD.DataRotation_EUL3
        lo_TORVATRO.DetectorOrientationE1 = lo_EBSD.DetectorOrientationE1
        lo_TORVATRO.DetectorOrientationE2 = lo_EBSD.DetectorOrientationE2
        lo_TORVATRO.DetectorOrientationE3 = lo_EBSD.DetectorOrientationE3
        lo_TORVATRO.WorkingDistance = lo_EBSD.WorkingDistance
        lo_TORVATRO.InsertionDistance = CSng(0)
        lo_TORVATRO.Constructeur_cliches = lo_EBSD.Constructeur_cliches
        lo_TORVATRO.Configuration_cliches = "EBSD__"
        lo_TORVATRO.KIKU_largeur = lo_EBSD.KIKU_largeur
        lo_TORVATRO.KIKU_hauteur = lo_EBSD.KIKU_hauteur
        lo_TORVATRO.KIKU_pixoct = lo_EBSD.KIKU_pixoct
        Dim statut(,) As Integer
        ReDim statut(lo_TORVATRO.NbpixX - 1, lo_TORVATRO.NbpixY - 1)
        For ii = 0 To lo_TORVATRO.NbpixX - 1
            For jj = 0 To lo_TORVATRO.NbpixY - 1
                statut(ii, jj) = 1
            Next
        Next

        Save_un_dataset_h5(lo_TORVATRO, True)

    End Sub

    Private Sub writeATEXkiku(filename As String)
    End Sub
    ''' <summary>
    ''' Overlays the bands predicted for one phase and orientation on a pattern picture box. For
    ''' every plane and every symmetry equivalent, the plane normal is rotated by the transposed
    ''' Euler matrix. The normal's tilt theta1 from the z axis sets how far the band trace lies from
    ''' the pattern centre, and its in-plane direction sets the trace orientation. Each trace is
    ''' drawn as a long segment coloured by structure factor.
    ''' </summary>
    Private Sub Trace_Kikuchi_graphics(myg As Graphics, laphase As Integer, Angle_1 As Single, Angle_0 As Single, Angle_2 As Single, lapb As PictureBox)
        Dim matB2O(2, 2) As Single
        Dim myvecteur(8) As Single
        Dim Vecteur As VecteurIndexation
        Dim VecteurGam As VecteurIndexation
        Dim theta1 As Single
        Dim rho As Single

        Dim routesinu As Single
        Dim routecosu As Single
        Dim x1 As Single
        Dim x2 As Single
        Dim y1 As Single
        Dim y2 As Single
        Dim x3 As Single
        Dim y3 As Single
        Dim x4 As Single
        Dim y4 As Single
        Dim leFact As Single
        ' Uses one scale factor from pattern pixels to picture box pixels, fixed by the longer
        ' pattern side so the whole pattern fits.
        If Largeur >= Hauteur Then
            leFact = lapb.Width / Largeur
        Else
            leFact = lapb.Height / Hauteur
        End If
        matB2O = Public_Functions.Mat_transpose(EULER(Angle_1, Angle_0, Angle_2))

        Dim vara As Single
        Dim varb As Single
        Dim vartheta As Single
        Dim offsetX As Single = 0
        Dim offsetY As Single = 0
        Dim luminosite As Byte
        Dim Distance_kiku As Single
        Dim Xcentre_kiku As Single
        Dim Ycentre_kiku As Single

        Dim lesbandes(les_phases(laphase).Nb_Plans) As Declaration_indexation.bande


        ' Half-length of each drawn segment is twice the box width, so the segment crosses the
        ' whole visible area.
        Dim y_offset As Single = lapb.Width * 2
        Distance_kiku = Le_DD
        ' Detector distance in pattern pixels, Le_DD scaled by pixels per unit of detector width.
        ' For example, 640 px over a width of 32 with Le_DD 16 gives 320 px.
        Distance_kiku = Largeur / param_scan.EBSD_detector_Width_mm * Le_DD
        ' The pattern centre is expressed relative to the image centre; the Largeur/2 and
        ' Hauteur/2 shift further down returns the endpoints to image coordinates.
        Xcentre_kiku = Le_PC_X - Largeur / 2
        Ycentre_kiku = Le_PC_Y - Hauteur / 2
        For nb = 0 To les_phases(laphase).Nb_Plans - 1
            Vecteur.x = les_phases(laphase).plans(nb).h
            Vecteur.y = les_phases(laphase).plans(nb).k
            Vecteur.z = les_phases(laphase).plans(nb).l
            For ns = 0 To les_phases(laphase).famille(les_phases(laphase).plans(nb).num_famille).nbysm - 1

                ' Applies symmetry operation ns of the plane's family to the plane indices to get
                ' the equivalent normal.
                VecteurGam = Prod_Mat_Vect1D(extract_from_1D_sym1D(les_phases(laphase).famille(les_phases(laphase).plans(nb).num_famille).LesMatSyms, ns), Vecteur)

                Dim VecteurY As VecteurIndexation = Prod_Mat_Vect(matB2O, VecteurGam)
                VecteurY = Normalise_Vect(VecteurY)

                theta1 = Math.Acos(VecteurY.z)

                rho = param_scan.Acquisition_settings_Lambda / les_phases(laphase).plans(nb).d_hkl / Math.Sin(theta1)

                ' Takes the in-plane direction of the normal with x mirrored. If the normal lies
                ' almost along z, the length is set to 1 instead of dividing by nearly zero.
                x1 = -VecteurY.x
                y1 = VecteurY.y
                routecosu = x1 * x1 + y1 * y1
                If routecosu > 0.0000001 Then routecosu = Math.Sqrt(routecosu) Else routecosu = 1
                x1 = x1 / routecosu
                y1 = y1 / routecosu

                ' Distance from the pattern centre to the band trace is D times cot(theta1): with
                ' D = 320 and theta1 = 60°, it is about 185 px.
                routesinu = Distance_kiku * Math.Tan(Math.PI / 2 - theta1)

                ' The two endpoints lie on either side of the foot point, along the perpendicular
                ' (y1, -x1) to the normal's in-plane direction.
                x2 = Xcentre_kiku + routesinu * x1 + y_offset * y1
                y2 = Ycentre_kiku + routesinu * y1 - y_offset * x1


                x3 = Xcentre_kiku + routesinu * x1 - y_offset * y1
                y3 = Ycentre_kiku + routesinu * y1 + y_offset * x1

                x4 = (x2 * leFact + offsetX + x3 * leFact + offsetX) / 2
                y4 = (y2 * leFact + offsetY + x3 * leFact + offsetX) / 2


                ' Perpendicular distance from the origin to the line through the two endpoints,
                ' computed as the cross product divided by the segment length.
                lesbandes(nb).rho = Math.Abs((x3 * y2 - y3 * x2) / Math.Sqrt((y3 - y2) ^ 2 + (x3 - x2) ^ 2))
                ' vara and varb are the slope and intercept of the line. vartheta works out to
                ' -ab/(1+a²), the x coordinate of the foot of the perpendicular from the origin.
                ' The theta values below are the angle of that foot point, kept between 0 and 2π.
                vara = (y3 - y2) / (x3 - x2)

                varb = y2 - vara * x2
                vartheta = varb * (y2 - y3) / (x3 - x2 + vara * (y3 - y2))

                lesbandes(nb).theta = Math.Atan2(vara * vartheta + varb, vartheta)
                If (lesbandes(nb).theta < 0) Then
                    lesbandes(nb).theta = 2 * Math.PI + lesbandes(nb).theta
                End If

                If vara * vartheta + varb > 0 Then
                    lesbandes(nb).theta = Math.Acos(vartheta / Math.Sqrt(vartheta * vartheta + (vara * vartheta + varb) ^ 2))
                Else
                    lesbandes(nb).theta = 2 * Math.PI - Math.Acos(vartheta / Math.Sqrt(vartheta * vartheta + (vara * vartheta + varb) ^ 2))
                End If
                Dim testdtheta As Single = Math.Atan2(Math.Abs(y2 - y3), x3 - x2)

                x2 = x2 + Largeur / 2
                y2 = y2 + Hauteur / 2
                x3 = x3 + Largeur / 2
                y3 = y3 + Hauteur / 2

                luminosite = 255 * les_phases(laphase).plans(nb).Struct_Fact
                ' Colour comes from a jet scale over structure factor 0 to 1, so stronger
                ' reflections stand out.
                Dim lacouleurtttt1 As Color = Public_Functions.jetcolorbar(0, 1, les_phases(laphase).plans(nb).Struct_Fact)
                Using lepen As New Pen(lacouleurtttt1, 3)
                    myg.DrawLine(lepen, x2 * leFact + offsetX, y2 * leFact + offsetY, x3 * leFact + offsetX, y3 * leFact + offsetY)
                End Using

            Next
        Next


    End Sub
    ''' <summary>
    ''' Paints one cell for a pixel in four boxes: an IPF colour from the orientation, a phase
    ''' colour, a grey level for BS and a grey level for MAD. Each box uses square cells sized so
    ''' the whole map fits, drawn straight onto the control.
    ''' </summary>
    Private Sub Trace_Carto(Index_X As Integer,
                            Index_Y As Integer,
                            laphase As Single,
                            fi1 As Single,
                            fi0 As Single,
                            fi2 As Single,
                            lesres As Declaration_indexation.Resultat)
        Dim myg As Graphics = PB_Carto.CreateGraphics

        Dim lerect As System.Drawing.RectangleF

        Dim lacouleur As Color
        Dim lephi As ModulepublicDeclarations.TripletEuler
        lephi.fi1 = fi1
        lephi.fi = fi0
        lephi.fi2 = fi2

        Dim laTable As DataTable

        Dim lesBC As Single
        ' Indexed pixels get a half-transparent colour (alpha 128), while unindexed pixels get a
        ' fully transparent fill.
        If laphase > 0 Then
            laTable = Public_Functions.SymMatLoad_general(les_phases(Int(laphase - 1)).SystemCrist)
            lacouleur = Public_Functions.faislIPF(lephi, les_phases(laphase - 1).SystemCrist, laTable)
            lacouleur = Color.FromArgb(128, lacouleur.R, lacouleur.G, lacouleur.B)
        Else
            lacouleur = Color.Black
            lacouleur = Color.FromArgb(0, lacouleur.R, lacouleur.G, lacouleur.B)

        End If

        ' The cell side is the smaller of width/NbpixX and height/NbpixY: a 400×300 box with a
        ' 200×100 map gives min(2, 3) = 2.
        If (PB_Carto.Width / param_scan.area_NbpixX) > (PB_Carto.Height / param_scan.area_NbpixY) Then
            lerect.Width = PB_Carto.Height / param_scan.area_NbpixY
        Else
            lerect.Width = PB_Carto.Width / param_scan.area_NbpixX
        End If

        lerect.Height = lerect.Width
        lerect.X = lerect.Width * Index_X
        lerect.Y = lerect.Width * Index_Y

        Using lebrush As New SolidBrush(lacouleur)
            myg.FillRectangle(lebrush, lerect)
        End Using
        myg.Dispose()
        Dim myg1 As Graphics = PB_phase_map.CreateGraphics


        If (PB_phase_map.Width / param_scan.area_NbpixX) > (PB_phase_map.Height / param_scan.area_NbpixY) Then
            lerect.Width = PB_phase_map.Height / param_scan.area_NbpixY
        Else
            lerect.Width = PB_phase_map.Width / param_scan.area_NbpixX
        End If
        lerect.Height = lerect.Width
        lerect.X = lerect.Width * Index_X
        lerect.Y = lerect.Width * Index_Y
        ' Phases 1 to 3 get fixed colours; for a higher phase none of these tests match, so the
        ' cell keeps the IPF colour computed above.
        If laphase = 0 Then lacouleur = Color.Black

        If laphase = 1 Then lacouleur = Color.GreenYellow

        If laphase = 2 Then lacouleur = Color.OrangeRed

        If laphase = 3 Then lacouleur = Color.DodgerBlue
        If laphase = 0 Then
            lacouleur = Color.FromArgb(0, lacouleur.R, lacouleur.G, lacouleur.B)
        Else
            lacouleur = Color.FromArgb(128, lacouleur.R, lacouleur.G, lacouleur.B)
        End If
        Using lebrush As New SolidBrush(lacouleur)
            myg1.FillRectangle(lebrush, lerect)
        End Using
        myg1.Dispose()
        Dim myg2 As Graphics = PB_BC.CreateGraphics
        If (PB_BC.Width / param_scan.area_NbpixX) > (PB_BC.Height / param_scan.area_NbpixY) Then
            lerect.Width = PB_BC.Height / param_scan.area_NbpixY
        Else
            lerect.Width = PB_BC.Width / param_scan.area_NbpixX
        End If

        lerect.Height = lerect.Width
        lerect.X = lerect.Width * Index_X
        lerect.Y = lerect.Width * Index_Y
        ' BS is scaled using the band count from NUD_Nb_bande as full scale. With 10 bands, a BS
        ' of 6 gives grey 153, and any BS above 10 saturates at 255.
        lesBC = NUD_Nb_bande.Value
        Dim LeminBC As Single = 0
        Dim choix As Integer
        If lesBC < lesres.BS(Index_X, Index_Y) Then
            choix = 255
        Else
            choix = Int((lesres.BS(Index_X, Index_Y) - LeminBC) / (lesBC - LeminBC) * 255)
        End If
        lacouleur = Color.FromArgb(255, choix, choix, choix)
        Using lebrush As New SolidBrush(lacouleur)
            myg2.FillRectangle(lebrush, lerect)
        End Using
        myg2.Dispose()

        Dim myg3 As Graphics = PB_MAD.CreateGraphics
        If (PB_MAD.Width / param_scan.area_NbpixX) > (PB_MAD.Height / param_scan.area_NbpixY) Then
            lerect.Width = PB_MAD.Height / param_scan.area_NbpixY
        Else
            lerect.Width = PB_MAD.Width / param_scan.area_NbpixX
        End If

        lerect.Height = lerect.Width
        lerect.X = lerect.Width * Index_X
        lerect.Y = lerect.Width * Index_Y
        ' MAD full scale is 5° in radians, about 0.0873, so a MAD of 0.0436 gives grey 127.
        lesBC = (1 / 180 * Math.PI) * 5
        LeminBC = 0
        If lesBC < lesres.MAD(Index_X, Index_Y) Then
            choix = 255
        Else
            choix = Int((lesres.MAD(Index_X, Index_Y) - LeminBC) / (lesBC - LeminBC) * 255)
        End If
        lacouleur = Color.FromArgb(255, choix, choix, choix)
        Using lebrush As New SolidBrush(lacouleur)
            myg3.FillRectangle(lebrush, lerect)
        End Using
        myg3.Dispose()

    End Sub

    ''' <summary>
    ''' Stores the application startup path in mypath when the form loads.
    ''' </summary>
    Private Sub MAIN_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        mypath = Application.StartupPath
    End Sub
End Class
