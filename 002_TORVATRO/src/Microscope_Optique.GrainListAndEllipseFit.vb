Imports System.IO
Imports System.Math

Partial Public Class Microscope_Optique
    Inherits Form

    Private Sub Export_Grain_List()
        Dim My_StreamWriter As StreamWriter
        '_____________________________________________________________________________________________
        '1ere etape : on ouvre le csv existant

        Dim cpt As Integer = 0

        Dim FichierEnCoursDecriture As Boolean = False
        ' Only a Yes answer in the error dialog counts toward the five attempts. No leaves without
        ' writing anything.
        While FichierEnCoursDecriture = False And cpt < 5

            If DirName_TORVATRO = "" Or FileSansExt = "" Then
                SaveFileDialogMicroscope.Title = "Save *.CSV files"
                SaveFileDialogMicroscope.Filter = "CSV files (*.csv)|*.csv"
                ' A folder and base name are asked for only when none is known. Cancelling skips
                ' the export.
                If SaveFileDialogMicroscope.ShowDialog = DialogResult.OK AndAlso SaveFileDialogMicroscope.FileName <> String.Empty Then
                    DirName_TORVATRO = Path.GetDirectoryName(Me.SaveFileDialogMicroscope.FileNames(0))
                    datafilefull_TORVATRO = Path.GetFullPath(Me.SaveFileDialogMicroscope.FileNames(0))
                    ' This takes the last four characters of the full path, e.g. "D:\data\s1.csv"
                    ' gives ".csv".
                    FileExtension_TORVATRO = Mid(datafilefull_TORVATRO, Len(datafilefull_TORVATRO) - 3, 4)
                    FileSansExt = Path.GetFileNameWithoutExtension(SaveFileDialogMicroscope.FileNames(0))
                    fichier_csv_Export = SaveFileDialogMicroscope.FileName
                Else : GoTo sortie_fichier_deja_ouvert_ailleurs
                End If
            Else

                If InStr(FileSansExt, ".opti") > 0 Then
                    fichier_csv_Export = DirName_TORVATRO + "\" + FileSansExt.Substring(0, FileSansExt.Length) + ".csv"
                Else
                    fichier_csv_Export = DirName_TORVATRO + "\" + FileSansExt.Substring(0, FileSansExt.Length) + ".csv"
                End If

            End If

            Try
                My_StreamWriter = New StreamWriter(fichier_csv_Export)
                FichierEnCoursDecriture = True
            Catch ex As Exception


                If cpt < 5 Then
                    Dim Muretra As DialogResult = Nothing
                    Dim message As String = "A error occured during CSV writing" + Chr(13) + Chr(10) +
                                        "The CSV document is perhaps open" + Chr(13) + Chr(10) +
                                        "Please close it and try again."
                    Muretra = New MessageBox(message, True, True, "echec").ShowDialog
                    If Muretra = DialogResult.Yes Then
                        cpt = cpt + 1
                    ElseIf Muretra = DialogResult.No Then
                        Exit Sub
                    ElseIf Muretra = DialogResult.Cancel Then
                    End If
                Else : GoTo sortie_fichier_deja_ouvert_ailleurs
                End If

            End Try
        End While
        ' The writer was never opened when the loop ends this way, so all writing is skipped.
        If FichierEnCoursDecriture = False Then GoTo sortie_fichier_deja_ouvert_ailleurs

        My_StreamWriter.WriteLine("File info ; " + FileSansExt)
        My_StreamWriter.WriteLine("Image info ; IMG_" + lo_OPTI.Les_Images(lo_OPTI.Current_Image).Identite_mere.ToString + "_" +
        lo_OPTI.Les_Images(lo_OPTI.Current_Image).Identite_fille.ToString)
        My_StreamWriter.WriteLine("Nb Pixel ; " + lo_OPTI.Les_Images(lo_OPTI.Current_Image).Nbpix_X.ToString + " ; " +
                                  lo_OPTI.Les_Images(lo_OPTI.Current_Image).Nbpix_Y.ToString)
        My_StreamWriter.WriteLine("Pixel size ; " + lo_OPTI.Les_Images(lo_OPTI.Current_Image).Objectif.Taille_Pixel_X.ToString + " ; " +
                                  lo_OPTI.Les_Images(lo_OPTI.Current_Image).Objectif.Taille_Pixel_Y.ToString)
        My_StreamWriter.WriteLine("Surface correction factor ; " + Facteur_Joints.ToString)

        My_StreamWriter.WriteLine("List of grains")
        My_StreamWriter.WriteLine("Grain ID ; X grav. cent.(px) ; Y grav. cent.(px) ; Surface(px) ; Aspect ratio ; angle ; touch border ; Cor. Surface ")

        With lo_OPTI.Les_Images(lo_OPTI.Current_Image).Planimetrie_Surf
            For j As Integer = 0 To .Nb_grain - 1
                Dim X_cdg As Integer, Y_cdg As Integer
                ' Centre_Grain is a row-major pixel index. NbPiX_X must equal the row width used
                ' to build it. Example: width 640 and index 1925 give X=5, Y=3.
                X_cdg = .Centre_Grain(j) Mod NbPiX_X
                Y_cdg = .Centre_Grain(j) \ NbPiX_X

                ' Grain IDs are written 1-based while the arrays are 0-based. Taille_grain_reduit
                ' must follow the same grain order.
                My_StreamWriter.WriteLine((j + 1).ToString + " ; " + X_cdg.ToString + " ; " + Y_cdg.ToString + " ; " +
                                          .Surface_Grain(j).ToString + " ; " + .Ellipticite_ratio(j).ToString + " ; " +
                                          .Ellipticite_angle(j).ToString + " ; " + .Flag_Bord(j).ToString + " ; " + Taille_grain_reduit(j).ToString)
            Next j
        End With
        ' This is the only Close, and it runs only after the writer opened successfully.
        My_StreamWriter.Close()

sortie_fichier_deja_ouvert_ailleurs:
    End Sub

    ''' <summary>
    ''' The text is copied only when the box loses focus. Code reading lo_OPTI while the box still
    ''' has focus sees the previous value.
    ''' </summary>
    Private Sub TB_Company_LostFocus(sender As Object, e As EventArgs) Handles TB_Company.LostFocus
        'Remplit la valeur aux coordonnée universelles du nom d'Enterprise
        lo_OPTI.Compagny = TB_Company.Text
    End Sub
    Private Sub TB_SampleName_LostFocus(sender As Object, e As EventArgs) Handles TB_SampleName.LostFocus
        'Remplit la valeur aux coordonnée universelles du nom du nom d'echantillon
        lo_OPTI.Nom_Echantillon = TB_SampleName.Text
    End Sub
    Private Sub TB_User_Name_LostFocus(sender As Object, e As EventArgs) Handles TB_User_Name.LostFocus
        'Remplit la valeur aux coordonnée universelles du nom du nom de l'utilisateur
        lo_OPTI.Nom_Auteur = TB_User_Name.Text
    End Sub
    Public Sub fitell(XX As Array, YY As Array, XCENTR As Single, YCENTR As Single, NPOIN As Integer, INDIC As Integer, INDIA As Integer, INDIE As Integer, ByRef RMAJ As Single, ByRef RMIN As Single, ByRef RAVE As Single, ByRef ELL As Single, ByRef ANG As Single, ByRef SIGM As Single, ByRef IERR As Integer, ByRef i As Integer)


        '     %  Purpose: To determine the minimum radii of an ellipse centered as the CENTROID,
        '     %           circumscribed on a set of points, using a constrained,
        '     %           linear least squares (LLS) algorithm.
        '     %           This version has an acurracy similar to the best reported ("renormalization")
        '     %           fitting algorithm (the M-5HC). In the renormalization algorithm,
        ' INPUT:

        ' % XX,YY:    Geometric coordinates of possible ellipse/circle perimeter
        ' %           Dimension: NPOIN

        '   XCENTR, YCENTR:   Coordinates of centroid or center of ellipse/circle
        '   NPOIN   Number of perimeter points of shape, to be used for the fitting procedure.
        '   INDIC=0 no information on the shape of the particle (everything is unknown)
        '         1 Ellipse with known angle of inclination ANG
        '         2 sphere with known radius RAVE (and center xcentr, ycentr)
        '   INDIA=0 ellipses: the angle ANG is assigned the value calculated from the
        '                     collected data.
        '         1 ellipses: angle is assigned a known value (given in input).
        '             the actual value given as input is then unchanged.
        '   INDIE =0 ellipses: the axis aspect ELL is assigned the value calculated from the
        '                     collected data. However, there is a constraint that
        '                     An upper limit on the aspect ELL of 10.0 is set.
        '                     when we deal with a flake, or a ribbon or a fiber,
        '                     many times ancilary (proprietary) information is
        '                     available, which states that the length of the flake
        '                     is 10 times larger than the width
        '                     We here assume that the woftware equippment has this
        '                     information for almost all cases (omni information)
        '         1 ellipses: aspect is assigned a known value (given in input).
        '             the actual value given as input is then unchanged.

        ' OUTPUT:

        '  RMAJ,RMIN,RAVE, ELL, ANG are results from the fit, depending on INDIC
        '   RMAJ :   minimum radius of ellipse, major semiaxis
        '   RMIN :   minimum radius, minor semiaxis
        '   RAVE :   average,  sqrt(RMIN*RMAJ) for INDIC = 0 or 1
        '              radius, for INDIC=2
        '   ELL  : aspect ratio (1.0 - (RMIN/RMAJ))
        '   ANG   : angle in degrees between the x axis and the major irregular solid axis (RMIN)
        '           This angle turns clockwise. These geometric details refer to the digitinzed image arrays XX,YY
        '   SIGM : Estimator of fitting accuracy. This value is given
        '          in percent by the ratio "N*SIGMA/ChordLength", where
        '          (ChordLength)=alfa*NPOIN
        '          In other words, SIGM estimates the ratio
        '          of (observation error)/(linear chord).
        '          the value is calculated in the subroutine least.
        '          Typically 0.5-1%  are good values, but 2% not too bad.
        '   IERR : Error parameter. If IERR = 7, then we should disregard the data, and move
        '          on to the next shape. 0 or 1 are standard answers.

        '   Help Variables: Dimension: NPOIN * NARAY+1
        '         AX(i_,5)
        '         ZET(NPOIN,7)

        '********************************************************************************


        Dim AX(,), ZET(,), ABC(), VEC(), DET, VAN, EPS1,
           EPSX, CIN, AK, EPSS, TET, A, B, C, RADTODEG As Single
        ReDim AX(NPOIN, 4)
        ReDim ZET(NPOIN, 6)
        ReDim ABC(3)
        ReDim VEC(5)
        IERR = 0
        Const VDEF = 100000.0


        '  *******************************************************************
        '         coordinates are translated so that the centroid coincides
        '         with origin.

        For i_ = 1 To NPOIN

            ' Each point becomes one row of the conic A·x² + B·y² + C·x·y = 1 centred on the
            ' centroid, with the constant 1 in column 4 as the right-hand side. XX and YY are read
            ' from index 1 to NPOIN, so index 0 is never used.
            AX(i_, 1) = (XX(i_) - XCENTR) * (XX(i_) - XCENTR)
            AX(i_, 2) = (YY(i_) - YCENTR) * (YY(i_) - YCENTR)
            AX(i_, 3) = (XX(i_) - XCENTR) * (YY(i_) - YCENTR)
            AX(i_, 4) = 1.0

        Next
        '********************************************************
        '           call least squares fit subroutine

        least(AX, VDEF, 4, NPOIN, ABC, SIGM, IERR)
        '************************************************************************
        '         GEOMETRIC RESULTS
        If (IERR >= 0) Then
            A = ABC(1)
            B = ABC(2)
            C = ABC(3)
            RADTODEG = 57.29578

            ' klassical equations  gathered from various places.
            ' Optimized to avoid division by itsself, etc.
            If (INDIA <> 1) Then
                If (INDIE <> 1) Then
                    DET = C * C + (A - B) * (A - B)
                    If (DET < 0.0 OrElse Not IsNumeric(DET)) Then GoTo sortie_pb_traitement_ellipse
                    ' The quadratic form has eigenvalues (A+B ± Sqrt(DET))/2. VAN is 1/(larger
                    ' eigenvalue), so RMAJ first holds the shorter semi-axis. Example: axes 4
                    ' along x and 2 along y give A=0.0625, B=0.25, C=0, DET=0.03515625, VAN=4 and
                    ' RMAJ=2.
                    VAN = 2.0 / (A + B + Sqrt(DET))
                    If (VAN < 0.0) Then GoTo sortie_pb_traitement_ellipse

                    RMAJ = Sqrt(VAN)
                    EPSS = RMAJ
                    ' Trace minus the first eigenvalue gives the second one. A negative value
                    ' means the conic is not an ellipse. In the example EPSX = 0.3125 - 0.25 =
                    ' 0.0625, so RMIN = 4.
                    EPSX = A + B - 1 / (RMAJ * RMAJ)
                    If (EPSX < 0) Then GoTo axe_neg

                    RMIN = 1 / Sqrt(EPSX)
                    EPSX = RMIN
                    '                         ..............................................
                    'ensure that RMIN<RMAJ
                    CIN = 0.0
                    ' CIN records whether the axes were swapped, because the angle below is
                    ' computed from the pre-swap axes held in EPSS and EPSX. In the example they
                    ' swap, giving RMAJ=4, RMIN=2, ELL=0.5 and RAVE≈2.83.
                    If (RMAJ >= RMIN) Then GoTo 1

                    CIN = 1.0
                    EPS1 = RMAJ
                    RMAJ = RMIN
                    RMIN = EPS1
1:

                    ELL = 1.0 - RMIN / RMAJ
                    RAVE = Sqrt(RMIN * RMAJ)
                    '         ................................
                    '         ANGLE=prependicular to for which B=0
                    ' With no cross term and A <= B the major axis lies along x: the denominator is 0,
                    ' and the angle is the limit for a vanishing cross term, Atan(infinity) = 90 degrees.
                    If (C = 0.0 AndAlso A <= B) Then DET = Single.PositiveInfinity Else DET = -C / (A - B + 1 / (EPSS * EPSS) - 1 / (EPSX * EPSX))
                    TET = DET
                    ANG = Atan(TET) * RADTODEG
                    ' Atan gives -90..90 degrees. The ±90 shift for a swap and the final +90
                    ' together keep ANG within 0..180 in every case.
                    If (CIN <> 0.0) Then
                        If (ANG >= 0.0) Then
                            ANG = ANG - 90.0
                        Else
                            ANG = ANG + 90.0
                        End If
                    End If

                    ANG = ANG + 90.0
                    Exit Sub
                Else
                End If
                '
            Else
                'angle x-translation of y axis, angle through which new axes had to
                '                         be roated to eliminate xy term.
                AK = -(ANG - 90.0) / RADTODEG
                EPSS = 2.0 * Sin(AK) * Cos(AK)
                ' A zero sine happens for ANG = 0, 90 or 180. It is replaced by 1E-6 so that
                ' C/EPSS can be divided.
                If (EPSS = 0.0) Then EPSS = 0.000001

                ' With the angle known, each semi-axis is Sqrt(2/(A+B ± C/Sin 2θ)). In this branch
                ' INDIE is not consulted.
                DET = A + B
                EPSX = C / EPSS + DET
                If (EPSX <= 0.0) Then GoTo angle_negatif

                EPS1 = Sqrt(2.0 / EPSX)
                RMAJ = EPS1
                EPSX = DET - C / EPSS
                If (EPSX <= 0.0) Then GoTo angle_negatif

                EPS1 = Sqrt(2.0 / EPSX)
                RMIN = EPS1
                'ensure that RMIN<=RMAJ
                If (RMAJ >= RMIN) Then GoTo 2

                EPS1 = RMAJ
                RMAJ = RMIN
                RMIN = EPS1
2:

                ELL = 1.0 - RMIN / RMAJ
                RAVE = Sqrt(RMIN * RMAJ)
                Exit Sub

            End If

            ' Same relations, this time we assume that the ratio RMAJ/RMIN is known. Then we solve for RMIN
            EPS1 = 1.0 - ELL
            DET = A + B
            If (DET <= 0.0) Then GoTo 26

            RMIN = Sqrt((1.0 + EPS1 * EPS1) / DET)
            RMAJ = RMIN / EPS1
            RAVE = Sqrt(RMAJ * RMIN)
            DET = A - B + (EPS1 * EPS1 - 1.0) / (RMIN * RMIN)
            If (DET = 0.0) Then GoTo 26

            TET = -C / DET
            ANG = Atan(TET) * RADTODEG
            ANG = ANG + 90.0
            Exit Sub
sortie_pb_traitement_ellipse:
            IERR = -1
            Exit Sub
axe_neg:
            IERR = -2
            Exit Sub
angle_negatif:
            IERR = -6
            Exit Sub
26:
            IERR = -7
            Exit Sub

        End If
        '
        IERR = -5
        Exit Sub




    End Sub
    Private Sub least(TABOBS As Array, NDIM As Single, NARAY As Integer, NTOTAL As Integer, ByRef FACTOR As Array, ByRef SIGMA As Single, ByRef IERR As Integer)
        '************************************************************************
        '        This subroutine utilizes the method of least squares
        '        in order to fit a plane on a set of data points.


        Dim A(10, 11), S(10), SUM, TTT, S1, SIG As Single
        Dim N1 As Integer
        For i = 1 To 10

            S(i) = 0.0
            For j = 1 To 11
                A(i, j) = 0.0
            Next j
        Next i

        ' COMPUTES ELEMENTS OF MATRIX [A]

        SIGMA = 0.0

        ' Column NARAY is the observed side. A(I,J) for J ≤ N1 are the normal-equation sums, and
        ' A(I,NARAY) is the augmented column that LNSYS solves against. NARAY may be at most 11.
        N1 = NARAY - 1
        For I = 1 To N1
            For J = 1 To NARAY
                SUM = 0.0
                For K = 1 To NTOTAL
                    TTT = TABOBS(K, I)
                    S1 = TABOBS(K, J)
                    SUM = SUM + TTT * S1
                Next K
                A(I, J) = SUM
            Next J
        Next I

        ' solves the system

        LNSYS(A, S, N1, IERR)
        ' FACTOR is filled even after a failed solve. In that case LNSYS has zeroed S and IERR
        ' carries -1.
        For i = 1 To N1
            FACTOR(i) = S(i)
        Next i


        For i = 1 To NTOTAL
            SIG = TABOBS(i, NARAY)
            For J = 1 To N1
                SIG = SIG - FACTOR(J) * TABOBS(i, J)
            Next J
            If (SIG < 0.0) Then SIG = -SIG
            SIGMA = SIGMA + SIG
        Next i

        ' The mean absolute residual times Sqrt(π/2) ≈ 1.2533 estimates the standard deviation
        ' when the residuals are normally distributed.
        SIGMA = SIGMA / NTOTAL * Sqrt(PI / 2.0)


        Exit Sub

    End Sub

    <Runtime.CompilerServices.MethodImpl(Runtime.CompilerServices.MethodImplOptions.NoInlining Or Runtime.CompilerServices.MethodImplOptions.NoOptimization)>
    Private Sub LNSYS(Array As Array, XX As Array, NORDER As Integer, ByRef IERR As Integer)
        'GIVES THE SOLUTION OF AN NORDER BY NORDER SYSTEM OF LINEAR EQUATIONS BY
        'GAUSS ELIMINATION, USING PARTIAL PIVOTTING.

        'PARAMETERS:-
        '      FALS(L,K)-THE NOn LINEAR SYSTEM MATRIX
        '      IORDER-NO OF EQUATIONS, LESS THAN OR EQUAL TO L
        '                                use the dimension NORDER (it is one of the arguments of LNSYS)
        '      ARG(I)-THE SOLUTION VALUE TO BE RETURNED FROM THE SUBROUTINE

        Dim BIG As Single, i_big As Integer, N1 As Integer

        IERR = 0


        ' Elimination works on an augmented NORDER × (NORDER+1) matrix with 1-based indices.
        ' Column NORDER+1 is the right-hand side.
        For K = 1 To NORDER - 1 'ELIMINATION LOOP
            BIG = 0.0 'PICK UP PIVOT
            For i = K To NORDER
                If (BIG < Abs(Array(i, K))) Then
                    BIG = Abs(Array(i, K))
                    i_big = i
                End If
            Next i

            ' Row interchange includes the right-hand-side column, so the equations stay
            ' consistent.
            For I = K To NORDER + 1
                BIG = Array(K, I) 'INTERCHANGE ROWS i_big,K
                Array(K, I) = Array(i_big, I)
                Array(i_big, I) = BIG
            Next I
            ' A pivot below 1E-10 is treated as singular. The solution is zeroed and IERR is set
            ' to -1.
            If (Abs(Array(K, K)) < 1.0E-10) Then GoTo 1

            For I = K + 1 To NORDER
                BIG = Array(I, K) / Array(K, K) 'form reduced matrix
                Array(I, K) = 0
                For J = K + 1 To NORDER + 1
                    Array(I, J) = Array(I, J) - BIG * Array(K, J)
                Next J
            Next I
        Next K
        If (Abs(Array(NORDER, NORDER)) < 1.0E-10) Then GoTo 1
        XX(NORDER) = Array(NORDER, NORDER + 1) / Array(NORDER, NORDER)
        For I = 2 To NORDER
            N1 = NORDER + 1 - I
            BIG = Array(N1, NORDER + 1)

            ' IERR is still 0 here, so J covers 1..NORDER. Entries left of the diagonal were
            ' zeroed during elimination, and XX starts at zero in least, so they contribute
            ' nothing.
            For J = IERR + 1 To NORDER
                BIG = BIG - Array(N1, J) * XX(J)
            Next J
            XX(N1) = BIG / Array(N1, N1)
        Next I
        Return
1:

        For i = 1 To NORDER
            XX(i) = 0.0
        Next


        IERR = -1

    End Sub
    Private Sub Btn_Detect_Durete_Click(sender As Object, e As EventArgs) Handles Btn_Detect_Durete.Click
        objetdetectiontest(image_actuelle)
        Calcul_Durete()

    End Sub
    ''' <summary>
    ''' One click raises this for both the unchecked and the checked button. Each test reads the
    ''' final Checked state, so the result is the same either way. The diameter input is visible
    ''' only for Brinell.
    ''' </summary>
    Private Sub RdB_Vickers_CheckedChanged(sender As Object, e As EventArgs) Handles RdB_Knoop.CheckedChanged, RdB_Vickers.CheckedChanged, RdB_Brinell.CheckedChanged


        If RdB_Vickers.Checked Then

            Lbl_Diam_Brinell.Visible = False
            NUD_Diam_Brinell.Visible = False

        End If


        If RdB_Brinell.Checked Then

            Lbl_Diam_Brinell.Visible = True
            NUD_Diam_Brinell.Visible = True

        End If

        If RdB_Knoop.Checked Then

            Lbl_Diam_Brinell.Visible = False
            NUD_Diam_Brinell.Visible = False

        End If

    End Sub

    Private Sub Panel_Image_SizeChanged(sender As Object, e As EventArgs) Handles Panel_Image.SizeChanged
        Try
            ' SelectedTab.Name throws when no tab is selected, and the empty Catch drops that.
            If Tab_Control_OPTI.SelectedTab.Name = "TAB_Acqui" Then
                PictureBox1.Size = Panel_Image.Size
            End If
        Catch ex As Exception

        End Try
    End Sub


    Private Sub CmB_Modes_Video_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CmB_Modes_Video.SelectedIndexChanged
        Try
            ' Restarting applies the new video mode. Any error in stop or start is discarded
            ' without a message.
            CameraStop()
            CameraStart()
        Catch ex As Exception

        End Try
    End Sub

    Private Sub Btn_Genere_Click_1(sender As Object, e As EventArgs) Handles Btn_Genere.Click
        If RdB_Genere_Voronoi.Checked Then
            ' Value is Decimal, and converting it to Integer rounds halves to even, e.g. 2.5 → 2.
            ' Writing a value outside a control's Minimum..Maximum throws.
            Dim NbPix_X_txt As Integer = NUD_Genere_NbPix_X.Value
            Dim NbPix_Y_txt As Integer = NUD_Genere_NbPix_Y.Value
            Dim Nb_Grains_txt As Integer = NUD_Genere_Nb_Grains.Value
            Genere_Voronoi(NbPix_X_txt, NbPix_Y_txt, Nb_Grains_txt)
            NUD_Genere_Nb_Grains.Value = Nb_Grains_txt
            NUD_Genere_NbPix_Y.Value = NbPix_Y_txt
            NUD_Genere_NbPix_X.Value = NbPix_X_txt
        End If
        If RdB_Genere_Voronoi_3D.Checked Then
            Dim NbPix_X_txt As Integer = NUD_Genere_NbPix_X.Value
            Dim NbPix_Y_txt As Integer = NUD_Genere_NbPix_Y.Value
            Dim Nb_Grains_txt As Integer = NUD_Genere_Nb_Grains.Value
            Genere_Voronoi_3D(NbPix_X_txt, NbPix_Y_txt, Nb_Grains_txt)
            NUD_Genere_Nb_Grains.Value = Nb_Grains_txt
            NUD_Genere_NbPix_Y.Value = NbPix_Y_txt
            NUD_Genere_NbPix_X.Value = NbPix_X_txt
        End If

        If RdB_Genere_Johnson_Mehl.Checked Then
            Dim NbPix_X_txt As Integer = NUD_Genere_NbPix_X.Value
            Dim NbPix_Y_txt As Integer = NUD_Genere_NbPix_Y.Value
            Dim Nb_Grains_txt As Integer = NUD_Genere_Nb_Grains.Value
            Genere_Johnson_Mehl(NbPix_X_txt, NbPix_Y_txt, Nb_Grains_txt)
            NUD_Genere_Nb_Grains.Value = Nb_Grains_txt
            NUD_Genere_NbPix_Y.Value = NbPix_Y_txt
            NUD_Genere_NbPix_X.Value = NbPix_X_txt
        End If

    End Sub

    Private Sub Btn_menu_Miscellaneous_Click(sender As Object, e As EventArgs) Handles Btn_menu_Sample.Click, Btn_menu_Acquisition.Click, Btn_menu_Treatement.Click, Btn_menu_Analysis.Click, Btn_menu_Results.Click, Btn_menu_Miscellaneous.Click
        Try
            Dim mybutton As Button = sender

            Fait_le_lien_Btn_Tab(mybutton)
        Catch ex As Exception

        End Try
    End Sub
    ' Widths of the tab panel and of its header cache as laid out (458 and 320 in the designer,
    ' more once the form's font scaling has grown the layout), taken before the first change.
    Private Largeur_Panel_Onglets, Largeur_Panel_Cache As Integer

    Private Sub Fait_le_lien_Btn_Tab(mybutton As Button)


        Try
            color_bouton_menu(FlowLayoutPanel10, 0)
            ' c is untyped, so ForeColor and FlatAppearance are resolved at run time. The TypeOf
            ' test keeps this to Buttons.
            For Each c In FlowLayoutPanel10.Controls
                If TypeOf (c) Is Button Then
                    c.ForeColor = Color.GhostWhite
                    c.FlatAppearance.BorderSize = 0
                End If
            Next
            ' Alpha is forced to 255 and the RGB of the button's back colour is kept, so the
            ' highlight is opaque.
            Dim buttoncolor = Color.FromArgb(255, mybutton.BackColor)
            mybutton.ForeColor = buttoncolor
            mybutton.FlatAppearance.BorderColor = buttoncolor
            mybutton.FlatAppearance.BorderSize = 1
            If Largeur_Panel_Onglets = 0 Then
                Largeur_Panel_Onglets = Panel_TabControl_EBSD.Width
                Largeur_Panel_Cache = Panel_cache.Width
            End If
            Select Case mybutton.Name
                Case "Btn_menu_Acquisition"

                    Panel_TabControl_EBSD.Width = Largeur_Panel_Onglets
                    Panel_cache.Width = Largeur_Panel_Cache
                    If Camera_Running = True Then
                        PictureBox1.Visible = False
                        VideoSourcePlayer1.Visible = True
                        If ListView1.Items.Count > 0 Then
                            ListView1.Items.Item(0).Selected = True
                        End If


                    Else
                        PictureBox1.Visible = True
                        VideoSourcePlayer1.Visible = False
                    End If

                    Tab_Control_OPTI.SelectedTab = TAB_Acqui
                Case "Btn_menu_Sample"

                    Panel_TabControl_EBSD.Width = Largeur_Panel_Onglets
                    Panel_cache.Width = Largeur_Panel_Cache
                    Tab_Control_OPTI.SelectedTab = TAB_Sample
                Case "Btn_menu_Analysis"

                    Panel_TabControl_EBSD.Width = Largeur_Panel_Onglets
                    Panel_cache.Width = Largeur_Panel_Cache
                    Tab_Control_OPTI.SelectedTab = TAB_Analyses
                Case "Btn_menu_Results"
                    ' Only Results widens the panels, to the form width minus the map panel and a
                    ' 30-pixel margin. Every other tab goes back to the laid-out widths.
                    Panel_TabControl_EBSD.Width = Me.Width - Panel_des_maps.Width - 30
                    Panel_cache.Width = Me.Width - Panel_des_maps.Width - 30


                    Tab_Control_OPTI.SelectedTab = TAB_Results
                    Rempli_DataGrid()
                Case "Btn_menu_Miscellaneous"

                    Panel_TabControl_EBSD.Width = Largeur_Panel_Onglets
                    Panel_cache.Width = Largeur_Panel_Cache
                    Tab_Control_OPTI.SelectedTab = TAB_Miscellaneous

                Case "Btn_menu_Treatement"

                    Panel_TabControl_EBSD.Width = Largeur_Panel_Onglets
                    Panel_cache.Width = Largeur_Panel_Cache
                    Tab_Control_OPTI.SelectedTab = TAB_Treatment
                Case Else
            End Select

            ' DoEvents can run other queued handlers, including another menu click, before Refresh
            ' repaints.
            Application.DoEvents()
            Refresh()

        Catch ex As Exception
            Return
        End Try

    End Sub

    Private Sub NUD_Lg_Durete_X_ValueChanged(sender As Object, e As EventArgs) Handles NUD_Lg_Durete_X.ValueChanged
        ' Recalculation happens only while the user edits this box, so setting Value from code
        ' does not trigger Calcul_Durete.
        If ActiveControl Is NUD_Lg_Durete_X Then
            Calcul_Durete()
        End If
    End Sub

    Private Sub ListView1_Click(sender As Object, e As EventArgs) Handles ListView1.Click
        ' Item 0 leads to acquisition and any other item leads to treatment.
        If ListView1.SelectedIndices.Count = 0 Then Exit Sub
        If ListView1.SelectedIndices.Item(0) <> 0 Then
            Fait_le_lien_Btn_Tab(Btn_menu_Treatement)
            Tab_Control_OPTI.SelectTab(TAB_Treatment)

        Else
            Fait_le_lien_Btn_Tab(Btn_menu_Acquisition)
            Tab_Control_OPTI.SelectTab(TAB_Acqui)

        End If

    End Sub


End Class
