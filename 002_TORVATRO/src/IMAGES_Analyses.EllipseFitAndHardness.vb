' Holds part of the main analysis form: grain-list export to CSV, a least-squares ellipse fit, and
' handlers for sample fields, hardness, microstructure generation and menu navigation.
' Export_Grain_List takes the current image's grain planimetry out of lo_OPTI and writes it as
' semicolon-separated text. fitell builds a design matrix from boundary points around a centre and
' passes it to least. least forms the normal equations and calls LNSYS, which solves them by
' Gaussian elimination. The ellipse routines pass every vector and matrix 1-based and report
' failure through negative IERR codes instead of exceptions.
Imports System.Runtime.InteropServices
Imports Accord.Statistics
Imports System.IO

Imports System.Drawing
Imports System.Drawing.Imaging
Imports System.Windows.Forms.DataVisualization.Charting
Imports System.Math
Imports LiveCharts
Imports LiveCharts.Wpf
Imports LiveCharts.WinForms
Imports System.Threading.Thread
Imports Accord.Math

Imports Accord.Statistics.Models.Regression.Fitting

Partial Public Class IMAGES_Analyses
    Inherits System.Windows.Forms.Form


  ''' <summary>
  ''' Writes one CSV per call for the current image: a short header block, then one row per grain of
  ''' Planimetrie_Surf. The target path comes from DirName_TORVATRO and FileSansExt, or from a save
  ''' dialog when either is empty; the dialog branch also stores the chosen location in those shared
  ''' fields.
  ''' </summary>
  Private Sub Export_Grain_List()


    ' Counts how many times opening the file has been retried after a failure.
    Dim cpt_essai_CSV As Integer = 0
    Dim OutputFileCsv As StreamWriter ' *** csv fle

    If DirName_TORVATRO = "" Or FileSansExt = "" Then

      SaveFileDialogMicroscope.Title = "Save *.CSV files"
      SaveFileDialogMicroscope.Filter = "CSV files (*.csv)|*.csv"
      If SaveFileDialogMicroscope.ShowDialog <> Windows.Forms.DialogResult.OK Then Exit Sub
      If SaveFileDialogMicroscope.FileName = String.Empty Then Exit Sub


      DirName_TORVATRO = Path.GetDirectoryName(SaveFileDialogMicroscope.FileNames(0))
      datafilefull_TORVATRO = Path.GetFullPath(SaveFileDialogMicroscope.FileNames(0))
      ' Takes the last four characters of the full path, so "run.csv" yields ".csv".
      FileExtension_TORVATRO = Mid(datafilefull_TORVATRO, Len(datafilefull_TORVATRO) - 3, 4)
      FileSansExt = Path.GetFileNameWithoutExtension(SaveFileDialogMicroscope.FileNames(0))
      fichier_csv_Export = SaveFileDialogMicroscope.FileName

    ElseIf InStr(FileSansExt, ".opti") > 0 Then

      fichier_csv_Export = DirName_TORVATRO & "\" & FileSansExt.Substring(0, FileSansExt.Length) & ".csv"

    Else
      fichier_csv_Export = DirName_TORVATRO & "\" & FileSansExt.Substring(0, FileSansExt.Length) & ".csv"
    End If


1234:
    ' The label above this Try is the retry target: when the StreamWriter cannot be created, the
    ' user may try again.
    Try
      OutputFileCsv = New StreamWriter(fichier_csv_Export)

    Catch ex As Exception
      ' Allows at most five retries; after that the export ends without writing.
      If cpt_essai_CSV < 5 Then
        Dim msgBoxForm As DialogResult = New MessageBox("A error occured during CSV writing" & vbCrLf &
                      "The CSV document is perhaps open" & vbCrLf &
                      "Please close it and try again.", True, True, "echec").ShowDialog()
        ' Yes jumps back and retries; No or Cancel leaves the export unwritten.
        If msgBoxForm = System.Windows.Forms.DialogResult.Yes Then
          cpt_essai_CSV += 1
          GoTo 1234
        ElseIf msgBoxForm = System.Windows.Forms.DialogResult.No Then
          Exit Sub
        ElseIf msgBoxForm = System.Windows.Forms.DialogResult.Cancel Then
          Exit Sub
        End If

      Else
        Exit Sub
      End If
    End Try


    ' Header lines use " ; " as the separator, matching the grain rows below.
    OutputFileCsv.WriteLine("File info ; " & FileSansExt)
    OutputFileCsv.WriteLine("Image info ; IMG_" & lo_OPTI.Les_Images(lo_OPTI.Current_Image).Identite_mere.ToString & "_" & lo_OPTI.Les_Images(lo_OPTI.Current_Image).Identite_fille.ToString)
    OutputFileCsv.WriteLine("Nb Pixel ; " & lo_OPTI.Les_Images(lo_OPTI.Current_Image).Nbpix_X.ToString & " ; " & lo_OPTI.Les_Images(lo_OPTI.Current_Image).Nbpix_Y.ToString)
    OutputFileCsv.WriteLine("Pixel size ; " & lo_OPTI.Les_Images(lo_OPTI.Current_Image).Objectif.Taille_Pixel_X.ToString & " ; " & lo_OPTI.Les_Images(lo_OPTI.Current_Image).Objectif.Taille_Pixel_Y.ToString)
    OutputFileCsv.WriteLine("Surface correction factor ; " & Facteur_Joints.ToString)
    OutputFileCsv.WriteLine("List of grains")

    OutputFileCsv.WriteLine("Grain ID ; X grav. cent.(px) ; Y grav. cent.(px) ; Surface(px) ; Aspect ratio ; angle ; touch border ; Cor. Surface ")


    With lo_OPTI.Les_Images(lo_OPTI.Current_Image).Planimetrie_Surf
      For i = 0 To .Nb_grain - 1
        ' Centre_Grain holds a linear pixel index; Mod and integer division by NbPiX_X split it
        ' into column and row. With NbPiX_X = 640, index 1925 gives X = 5 and Y = 3. Grain IDs
        ' start at 1, while the arrays are read from 0.
        OutputFileCsv.WriteLine((i + 1).ToString & " ; " & (.Centre_Grain(i) Mod NbPiX_X).ToString & " ; " & (.Centre_Grain(i) \ NbPiX_X).ToString & " ; " & .Surface_Grain(i).ToString & " ; " & .Ellipticite_ratio(i).ToString & " ; " & .Ellipticite_angle(i).ToString & " ; " & .Flag_Bord(i).ToString & " ; " & Taille_grain_reduit(i).ToString)
      Next
    End With

    ' Closing flushes the buffered rows to disk.
    OutputFileCsv.Close()

  End Sub

  ''' <summary>
  ''' Copies the text into lo_OPTI only when focus leaves the box, not on each keystroke.
  ''' </summary>
  Private Sub TB_Company_LostFocus(sender As Object, e As EventArgs) Handles TB_Company.LostFocus
    lo_OPTI.Compagny = TB_Company.Text

  End Sub

  Private Sub TB_SampleName_LostFocus(sender As Object, e As EventArgs) Handles TB_SampleName.LostFocus
    lo_OPTI.Nom_Echantillon = TB_SampleName.Text

  End Sub

  Private Sub TB_User_Name_LostFocus(sender As Object, e As EventArgs) Handles TB_User_Name.LostFocus
    lo_OPTI.Nom_Auteur = TB_User_Name.Text

  End Sub

  ''' <summary>
  ''' Fits a centred ellipse to NPOIN points read from XX(1..NPOIN) and YY(1..NPOIN); element 0 is
  ''' not read. Returns radii, ellipticity and an angle in degrees. INDIA = 1 keeps the given ANG
  ''' and solves for radii. INDIE = 1 keeps the given ELL and solves for radii and angle. Otherwise
  ''' all are solved. IERR: -5 fit failed, -6 or -7 no positive solution in the constrained cases,
  ''' -1 or -2 in the general case.
  ''' </summary>
  Sub fitell(ByVal XX As Array, ByVal YY As Array, ByVal XCENTR As Single, ByVal YCENTR As Single, ByVal NPOIN As Integer, ByVal INDIC As Integer, ByVal INDIA As Integer, ByVal INDIE As Integer, ByRef RMAJ As Single, ByRef RMIN As Single, ByRef RAVE As Single, ByRef ELL As Single, ByRef ANG As Single, ByRef SIGM As Single, ByRef IERR As Integer, ByRef i As Integer)

    Dim COEF As Single
    ' Each row holds dx², dy², dx·dy and the constant 1, so the fit finds a, b and c with a·dx² +
    ' b·dy² + c·dx·dy = 1.
    Dim TABOBS(NPOIN, 4) As Single
    Dim TABCAL(NPOIN, 6) As Single
    Dim PARAM(3) As Single
    Dim FACTOR(5) As Single

    Dim ax As Single
    Dim bx As Single
    Dim CX As Single
    Dim coefX As Single
    Dim BXNEW As Single
    Dim rA As Single
    Dim RMAJ0 As Single
    Dim rAA As Single
    Dim RMIN0 As Single
    Dim INTERV As Single
    Dim rS As Single
    Dim rP As Single
    Dim GAMMA As Single
    Dim BUDA As Single
    Dim rC As Single
    Dim rE As Single
    Dim rf2 As Single

    IERR = 0

    'INITIALISATION DU TABLEAU TABOBS
    For I1 As Integer = 1 To NPOIN
      TABOBS(I1, 1) = (XX(I1) - XCENTR) * (XX(I1) - XCENTR)
      TABOBS(I1, 2) = (YY(I1) - YCENTR) * (YY(I1) - YCENTR)
      TABOBS(I1, 3) = (XX(I1) - XCENTR) * (YY(I1) - YCENTR)
      TABOBS(I1, 4) = 1.0
    Next

    ' Fits column 4 (all ones) from the first three columns; PARAM(1..3) receives a, b, c, and
    ' COEF receives the scaled mean residual.
    least(TABOBS, 100000.0, 4, NPOIN, PARAM, COEF, IERR)

    If IERR < 0 Then
      IERR = -5
      Exit Sub
    End If

    ax = PARAM(1)
    bx = PARAM(2)
    CX = PARAM(3)
    ' Degrees per radian (180/π).
    coefX = 57.29578

    'CAS OU L'ANGLE EST CONNU
    '************************
    If INDIA = 1 Then

      'ON CHERCHE d'abord 1/rmaj**2
      '****************************
      GAMMA = -(ANG - 90) / coefX
      ' BUDA is sin(2γ); the next test replaces 0 with a tiny value so the divisions by BUDA stay
      ' finite.
      BUDA = 2.0 * Sin(GAMMA) * Cos(GAMMA)
      'TEST
      If BUDA = 0 Then
        BUDA = 0.000001
      End If
      BXNEW = ax + bx
      ' For an ellipse rotated by γ, a + b = 1/R1² + 1/R2² and c/sin(2γ) = 1/R1² − 1/R2². Their
      ' sum is 2/R1², so sqrt(2/rAA) gives R1; the difference below gives R2.
      rAA = CX / BUDA + BXNEW
      If rAA <= 0 Then
        IERR = -6
        Exit Sub
      End If
      rC = Sqrt(2 / rAA)
      RMAJ = rC

      'ON CHERCHE 1/rmin**2
      '**********************
      rAA = BXNEW - CX / BUDA
      If rAA <= 0 Then
        IERR = -6
        Exit Sub
      End If
      rE = Sqrt(2 / rAA)
      RMIN = rE

      'ON CHERCHE MIN ET MAX
      '*********************
      If Not (RMAJ >= RMIN) Then
        'ON INTERVERTIT MIN ET MAX
        rS = RMAJ
        RMAJ = RMIN
        RMIN = rS
      End If

      ' For radii 2 and 1: ELL = 1 − 1/2 = 0.5 and RAVE = sqrt(2) ≈ 1.414.
      ELL = 1 - RMIN / RMAJ
      RAVE = Sqrt(RMIN * RMAJ)
      Exit Sub

    End If

    'CAS OU L'ON GARDE ELL
    '*********************
    If INDIE = 1 Then
      ' rf2 is the minor/major ratio implied by the kept ellipticity.
      rf2 = 1 - ELL
      BXNEW = ax + bx
      If BXNEW <= 0 Then
        IERR = -7
        Exit Sub
      End If

      ' Since a + b = 1/RMIN² + 1/RMAJ² and RMAJ = RMIN/rf2, it follows that RMIN² = (1 + rf2²)/(a
      ' + b).
      RMIN = Sqrt((1 + rf2 * rf2) / BXNEW)
      RMAJ = RMIN / rf2
      RAVE = Sqrt(RMAJ * RMIN)

      ' (rf2² − 1)/RMIN² equals 1/RMAJ² − 1/RMIN², the same correction the general case subtracts
      ' before taking the arctangent.
      rAA = ax - bx + (rf2 * rf2 - 1) / (RMIN * RMIN)
      If rAA = 0 Then
        IERR = -7
        Exit Sub
      End If

      rP = -CX / rAA
      ANG = Atan(rP) * coefX
      ANG = ANG + 90
      Exit Sub

    End If

    '**********************
    'CAS GENERAL
    '**********************
    BXNEW = CX * CX + (ax - bx) * (ax - bx)
    If BXNEW < 0 OrElse Not IsNumeric(BXNEW) Then
      IERR = -1
      Exit Sub
    End If
    ' The conic's matrix has eigenvalues λ = (a + b ± sqrt((a − b)² + c²))/2. rA is 1/λmax, so
    ' this first radius is the shorter semi-axis. Example: a = 0.25, b = 1, c = 0 gives rA =
    ' 2/(1.25 + 0.75) = 1.
    rA = 2.0 / (ax + bx + Sqrt(BXNEW))
    If rA < 0 Then
      IERR = -1
      Exit Sub
    End If
    RMAJ = Sqrt(rA)
    RMAJ0 = RMAJ

    ' The trace gives λmin = a + b − λmax; in the example, 1.25 − 1 = 0.25, so RMIN = 2 before the
    ' swap.
    rAA = ax + bx - 1 / (RMAJ * RMAJ)
    If rAA < 0 Then
      IERR = -2
      Exit Sub
    End If
    RMIN = 1.0 / Sqrt(rAA)
    RMIN0 = RMIN

    INTERV = 0
    ' The swap normally happens, because the larger eigenvalue yields the smaller radius; INTERV
    ' records it for the angle step. The example ends with RMAJ = 2, RMIN = 1, ELL = 0.5 and
    ' INTERV = 1.
    If Not (RMAJ >= RMIN) Then
      'ON INTERVERTIT MIN ET MAX
      INTERV = 1
      rS = RMAJ
      RMAJ = RMIN
      RMIN = rS
    End If

    ELL = 1 - RMIN / RMAJ
    RAVE = Sqrt(RMIN * RMAJ)

    ' Uses the radii from before the swap; INTERV then shifts the angle by 90 degrees so that it
    ' follows the axis that ended up as RMAJ.
    ' With no cross term and ax <= bx the denominator is 0: the limit is Atan(infinity) = 90 degrees.
    If CX = 0 AndAlso ax <= bx Then BXNEW = Single.PositiveInfinity Else BXNEW = -CX / (ax - bx + 1 / (RMAJ0 * RMAJ0) - 1 / (RMIN0 * RMIN0))
    rP = BXNEW
    ANG = Atan(rP) * coefX
    If INTERV <> 0 Then
      If Not (ANG >= 0) Then
        ANG = ANG + 90
      Else
        ANG = ANG - 90
      End If
    End If
    ' Continuing the example: Atan(+∞) = 90°, INTERV moves it to 0°, and this final shift gives
    ' 90°.
    ANG = ANG + 90

  End Sub

    ''' <summary>
    ''' Least-squares fit of column NARAY of TABOBS from columns 1..NARAY−1 over rows 1..NTOTAL.
    ''' FACTOR(1..N1) receives the coefficients and SIGMA a residual scale. ArrayL is fixed at
    ''' 10×11, so NARAY may not exceed 11. NDIM is not read.
    ''' </summary>
    Private Sub least(ByVal TABOBS As Array, ByVal NDIM As Single, ByVal NARAY As Integer, ByVal NTOTAL As Integer, ByRef FACTOR As Array, ByRef SIGMA As Single, ByRef IERR As Integer)

      Dim ArrayL(10, 11) As Single
      Dim XL(10) As Single
      Dim ISOMME As Single
      Dim arraySi As Single
      Dim arraySj As Single

      'INITIALISATION DU TABLEAU ARRAYL ET XL
      For I As Integer = 1 To 10
        XL(I) = 0.0
        For J As Integer = 1 To 11
          ArrayL(I, J) = 0.0
        Next
      Next

      SIGMA = 0.0
      ' N1 is the number of unknowns; the last observed column is the right-hand side.
      Dim N1 = NARAY - 1

      '**********************************************************************

      'REMPLISSAGE DU TABLEAU ARRAYL

      For I As Integer = 1 To N1
        ' Builds the normal equations XᵀX·f = Xᵀy in augmented form. J runs to NARAY, so column
        ' NARAY of ArrayL holds Xᵀy.
        For J As Integer = 1 To NARAY
          ISOMME = 0.0
          For K As Integer = 1 To NTOTAL
            arraySi = TABOBS(K, I)
            arraySj = TABOBS(K, J)
            ISOMME = ISOMME + arraySi * arraySj
          Next K

          ArrayL(I, J) = ISOMME

        Next J
      Next I

      '**********************************************************************
      'RESOLUTION DU SYSTEME LINEAIRE

      LNSYS(ArrayL, XL, N1, IERR)

      ' When LNSYS fails, XL has already been zeroed, so FACTOR receives zeros alongside IERR =
      ' −1.
      For i As Integer = 1 To N1
        FACTOR(i) = XL(i)
      Next

      '**********************************************************************

      ' CALCUL DE SIGMA

      For curligne As Integer = 1 To NTOTAL
        ' Residual for one row: the observed value minus the fitted combination. Its absolute
        ' value is added to SIGMA.
        Dim SX = CSng(TABOBS(curligne, NARAY))
        For curcol As Integer = 1 To N1
          SX = SX - FACTOR(curcol) * TABOBS(curligne, curcol)
        Next curcol
        If SX < 0 Then SX = -SX
        SIGMA = SIGMA + SX
      Next curligne

      ' For normally distributed residuals, mean absolute deviation × sqrt(π/2) estimates the
      ' standard deviation.
      SIGMA = SIGMA / NTOTAL * Math.Sqrt(Math.PI / 2)

    End Sub


    ''' <summary>
    ''' Solves an NORDER×NORDER system stored in Array with the right-hand side in column NORDER+1,
    ''' using elimination with partial pivoting, in place. The result goes to XX(1..NORDER); on a
    ''' near-zero pivot (below 1e-10), XX is zeroed and IERR = −1.
    ''' </summary>
    Private Sub LNSYS(ByVal Array As Array, ByVal XX As Array, ByVal NORDER As Integer, ByRef IERR As Integer)
      Dim I1 As Integer

      Dim SMAX As Single
      Dim SABS As Single
      Dim COEFF As Single
      Dim MAX As Integer
      Dim JMAX As Integer
      Dim SEMI As Single

      'ELIMINATION DE GAUSS ET PIVOT
      '*****************************
      IERR = 0
      ' For each column, finds the row at or below the diagonal with the largest absolute entry,
      ' to limit rounding growth.
      For I As Integer = 1 To NORDER - 1
        SMAX = 0.0
        For J As Integer = I To NORDER
          SABS = Math.Abs(Array(J, I))
          If SMAX >= SABS Then
          Else
            SMAX = SABS
            MAX = J
          End If
        Next J

        ' REORGANISATION DE LA LIGNE DU PIVOT.

        For JJ As Integer = I To NORDER + 1
          SEMI = Array(I, JJ)
          Array(I, JJ) = Array(MAX, JJ)
          Array(MAX, JJ) = SEMI
        Next JJ

        ' ELIMINATION.

        If Math.Abs(Array(I, I)) < (0.0000000001) Then GoTo 10

        For [II] As Integer = I + 1 To NORDER
          ' Subtracts a multiple of the pivot row so entry (II, I) becomes zero; it is set to 0
          ' directly rather than computed.
          COEFF = Array(II, I) / Array(I, I)
          Array(II, I) = 0.0
          For JJ As Integer = I + 1 To NORDER + 1
            Array(II, JJ) = Array(II, JJ) - COEFF * Array(I, JJ)
          Next JJ
        Next [II]
      Next I

      ' REMONTEE.

      If Math.Abs(Array(NORDER, NORDER)) < (0.0000000001) Then GoTo 10
      XX(NORDER) = Array(NORDER, NORDER + 1) / Array(NORDER, NORDER)
      For I = 2 To NORDER
        JMAX = NORDER + 1 - I
        SMAX = Array(JMAX, NORDER + 1)
        ' Starts at column 1 (IERR is 0 here). Entries left of the diagonal are zero, and XX(JMAX)
        ' still holds the zero the caller put there, so those terms contribute nothing.
        For K As Integer = IERR + 1 To NORDER
          SMAX = SMAX - Array(JMAX, K) * XX(K)
        Next K
        XX(JMAX) = SMAX / Array(JMAX, JMAX)
      Next I
      Exit Sub

      'TROIS LIGNES CI-DESSOUS POUR DECLENCHER IERR = -1 DANS LE CAS OU JE DIVISE PAR 0
10:   For I1 = 1 To NORDER
        XX(I1) = 0.0
      Next

      ' Reached only through the pivot-failure jump; the successful path exits before this point.
      IERR = -1
    End Sub

    ''' <summary>
    ''' Detection on the current image runs first, then the hardness calculation.
    ''' </summary>
    Private Sub Btn_Detect_Durete_Click(sender As Object, e As EventArgs) Handles Btn_Detect_Durete.Click

      objetdetectiontest(image_actuelle)
      Calcul_Durete()

    End Sub


    ''' <summary>
    ''' Shared by all three hardness-method buttons. Only the Brinell method shows the ball-diameter
    ''' input.
    ''' </summary>
    Private Sub RdB_Vickers_CheckedChanged(sender As Object, e As EventArgs) Handles RdB_Knoop.CheckedChanged, RdB_Vickers.CheckedChanged, RdB_Brinell.CheckedChanged

      If RdB_Vickers.Checked = True Then
        Lbl_Diam_Brinell.Visible = False
        NUD_Diam_Brinell.Visible = False
      End If
      If RdB_Brinell.Checked = True Then
        Lbl_Diam_Brinell.Visible = True
        NUD_Diam_Brinell.Visible = True
      End If
      If RdB_Knoop.Checked = True Then
        Lbl_Diam_Brinell.Visible = False
        NUD_Diam_Brinell.Visible = False
      End If
    End Sub

    Private Sub Panel_Image_SizeChanged(sender As Object, e As EventArgs) Handles Panel_Image.SizeChanged


      Try

        ' SelectedTab can be Nothing during form setup; the empty Catch then leaves the picture
        ' box size unchanged.
        If Tab_Control_OPTI.SelectedTab.Name = "TAB_Acqui" Then
          Me.PictureBox1.Size = Me.Panel_Image.Size
        End If
      Catch ex As Exception
      End Try
    End Sub

    Private Sub Btn_Genere_Click_1(sender As Object, e As EventArgs) Handles Btn_Genere.Click
      If RdB_Genere_Voronoi.Checked = True Then


        ' CInt rounds the decimal up-down values to integers before they are passed to the
        ' generator.
        Dim Nb_Pix_X As Integer = CInt(NUD_Genere_NbPix_X.Value)
        Dim NbPix_Y As Integer = CInt(NUD_Genere_NbPix_Y.Value)
        Dim Nb_Grain As Integer = CInt(NUD_Genere_Nb_Grains.Value)

        Genere_Voronoi(Nb_Pix_X, NbPix_Y, Nb_Grain)

        NUD_Genere_Nb_Grains.Value = Nb_Grain
        NUD_Genere_NbPix_Y.Value = NbPix_Y
        NUD_Genere_NbPix_X.Value = Nb_Pix_X


      End If

      If RdB_Genere_Voronoi_3D.Checked = True Then
        Dim Nb_Pix_X As Integer = CInt(NUD_Genere_NbPix_X.Value)
        Dim NbPix_Y As Integer = CInt(NUD_Genere_NbPix_Y.Value)
        Dim Nb_Grain As Integer = CInt(NUD_Genere_Nb_Grains.Value)

        Genere_Voronoi_3D(Nb_Pix_X, NbPix_Y, Nb_Grain)

        NUD_Genere_Nb_Grains.Value = Nb_Grain
        NUD_Genere_NbPix_Y.Value = NbPix_Y
        NUD_Genere_NbPix_X.Value = Nb_Pix_X

      End If

      If RdB_Genere_Johnson_Mehl.Checked = True Then


        Dim Nb_Pix_X As Integer = CInt(NUD_Genere_NbPix_X.Value)
        Dim NbPix_Y As Integer = CInt(NUD_Genere_NbPix_Y.Value)
        Dim Nb_Grain As Integer = CInt(NUD_Genere_Nb_Grains.Value)

        Genere_Johnson_Mehl(Nb_Pix_X, NbPix_Y, Nb_Grain)

        NUD_Genere_Nb_Grains.Value = Nb_Grain
        NUD_Genere_NbPix_Y.Value = NbPix_Y
        NUD_Genere_NbPix_X.Value = Nb_Pix_X


      End If


    End Sub

    ''' <summary>
    ''' Highlights the clicked menu button and switches the tab control to the matching page.
    ''' </summary>
    Private Sub Btn_menu_Miscellaneous_Click(sender As Object, e As EventArgs) Handles Btn_menu_Sample.Click, Btn_menu_Treatement.Click, Btn_menu_Analysis.Click, Btn_menu_Results.Click, Btn_menu_Miscellaneous.Click


      Try

        color_bouton_menu(Me.FlowLayoutPanel10, 0)

        ' tous en blanc
        For Each ctl In Me.FlowLayoutPanel10.Controls
          ' Every button in the panel is reset first, so only the clicked one keeps a highlight.
          If TypeOf ctl Is Button Then

            ctl.ForeColor = Color.GhostWhite
            ctl.FlatAppearance.BorderSize = 0

          End If
        Next


        ' on met la couleur de celui de la ligne à la couleur du bouton de menu de départ
        Dim bt As Button = CType(sender, Button)
        ' Uses the button's own back colour, made fully opaque, as its text and border colour.
        Dim ForeColor As System.Drawing.Color = System.Drawing.Color.FromArgb(255, bt.BackColor)

        bt.ForeColor = ForeColor
        bt.FlatAppearance.BorderColor = ForeColor
        bt.FlatAppearance.BorderSize = 1


        Select Case bt.Name
          Case "Btn_menu_Acquisition"

          Case "Btn_menu_Sample"
            Panel_TabControl_EBSD.Width = 458
            Panel_cache.Width = 320
            Tab_Control_OPTI.SelectedTab = Me.TAB_Sample
          Case "Btn_menu_Analysis"
            Panel_TabControl_EBSD.Width = 458
            Panel_cache.Width = 320
            Tab_Control_OPTI.SelectedTab = Me.TAB_Analyses
          Case "Btn_menu_Results"
            ' The Results page is widened to the form width minus the maps panel and a 30-pixel
            ' margin; the other pages use a fixed 458/320 width.
            Panel_TabControl_EBSD.Width = Me.Width - Panel_des_maps.Width - 30
            Panel_cache.Width = Me.Width - Panel_des_maps.Width - 30

            Tab_Control_OPTI.SelectedTab = Me.TAB_Results

            Rempli_DataGrid()
          Case "Btn_menu_Miscellaneous"
            Panel_TabControl_EBSD.Width = 458
            Panel_cache.Width = 320
            Tab_Control_OPTI.SelectedTab = Me.TAB_Miscellaneous
          Case "Btn_menu_Treatement"
            Panel_TabControl_EBSD.Width = 458
            Panel_cache.Width = 320
            Tab_Control_OPTI.SelectedTab = Me.TAB_Treatment

        End Select


        ' Processes pending messages before repainting, so the tab and colour changes appear at
        ' once.
        Application.DoEvents()

        Me.Refresh()

      Catch ex As Exception

      End Try

    End Sub

    Private Sub NUD_Lg_Durete_X_ValueChanged(sender As Object, e As EventArgs) Handles NUD_Lg_Durete_X.ValueChanged
      ' Recalculates only when the user is editing this control, so changes made to Value from
      ' code do not trigger Calcul_Durete.
      If Me.ActiveControl Is NUD_Lg_Durete_X Then
        Calcul_Durete()
      End If
    End Sub

    Private Sub ListView1_Click(sender As Object, e As EventArgs) Handles ListView1.Click
      ' SelectedIndices(0) is the first selected row of the list view.
      Dim Index_phase As Integer = Me.ListView1.SelectedIndices(0)
    End Sub
  End Class
