' Reads experimental pole-figure measurements from several file layouts into class-level arrays,
' then packs them into XIPF or EXPF objects made of Pole_Figure instances. The binary FP2 reader
' and the text FAS and POL readers fill a regular Khi/Phi grid: khi2, Phix2, intensite and the
' background arrays, indexed by figure, ring from 1 and cell from 1. The LST, TXT and CRM readers
' fill flat point lists: khi_crm, phi_crm, Int_crm and the rest, indexed by figure from 1 and
' point from 0, with nbpo_crm counts. Each Convert_ function only reads what its Read_ partner
' left in the fields, so both must run on the same instance and in that order. Errors are caught
' and shown in message boxes, not raised, so a conversion can receive partly filled state.
Option Strict Off
''' <summary>
''' Holds the state shared between a reader and its converter. Which of the fields below count as
''' the figure number, the point count or the grid size depends on the format that was last read.
''' </summary>
Public Class SELBEVEL_File
    ''' <summary>
    ''' Upper array indices, not counts. The fixed arrays hold figures 0..12, rings 0..90 and cells
    ''' 0..360. The regular-grid readers use rings and cells from index 1, which allows 90 Khi rings
    ''' and 360 Phi cells per figure.
    ''' </summary>
    Const nbe_fig_max = 12
    Const nbe_cour_max = 90
    Const nbe_cases_max = 360
    Private NBpolefigure As Integer           ' file main header
    Private caract() As Char = New Char(99) {}           ' titre 5 lignes
    ''' <summary>
    ''' Receives the first four characters of a FAS line. Because Option Strict is Off, the string
    ''' from Mid$ is converted to a Char array on assignment. This is also what lets the FAS readers
    ''' put Mid$ text straight into Single fields such as bdf_inf.
    ''' </summary>
    Private test_caract() As Char = New Char(3) {}       ' titre 5 lignes
    ''' <summary>
    ''' Holds the 10-character FP2 title first. The same buffer then receives seven characters per
    ''' figure, which are read only to stay aligned in the file.
    ''' </summary>
    Private entete_1() As Char = New Char(10) {}  ' entete fig fp2
    Private entete_fig() As Char = New Char(20) {}   ' entete fig fp2
    ''' <summary>
    ''' Filled at indices 1..80, so index 0 stays unused. After Read_FP2 it holds the name of the
    ''' last figure read, and Convert_FP2_to_TORVATRO takes the sample name from it.
    ''' </summary>
    Private entete_nom_echantillon() As Char = New Char(80) {}
    Private date_heure() As Char = New Char(20) {}
    Private entete_commentaire() As Char = New Char(240) {}
    Private Type_Tube_RX() As Char = New Char(4) {}
    Private Type_Gonio() As Char = New Char(4) {}
    ''' <summary>
    ''' Scratch character used by Read_FP2 to step over padding fields it does not keep.
    ''' </summary>
    Private car_seul As Char
    ''' <summary>
    ''' Per-figure Miller-index characters from FP2, in slots 0..3. Slot 2 holds a "." separator
    ''' once Read_FP2 has normalised it.
    ''' </summary>
    Private car_hkl(,) As Char
    '
    Private XRY_Commentaire As String
    ''' <summary>
    ''' Reset and refilled for every figure, so after a read it holds only the last figure's
    ''' 80-character sample field.
    ''' </summary>
    Private TB_JTEX_Notes As String
    Private Haute_tension As Integer
    Private Courant As Integer
    ''' <summary>
    ''' Divisor that Read_FP2 applies to the background counts. It is read again for each figure
    ''' before that figure's background is scaled. A zero value makes the floating division give
    ''' infinity or NaN rather than an error.
    ''' </summary>
    Private Coeff_multi As Integer
    '
    Private Khi_min() As Single
    Private khi_max() As Single, pas_Khi() As Single
    Private Phi_min() As Single
    Private Phi_max() As Single, pas_Phi() As Single
    Private Vitesse_phi() As Single
    Private XRY_Collimateur_Largeur() As Single
    Private XRY_Collimateur_Hauteur() As Single
    Private XRY_Fentes_Largeur() As Single
    Private XRY_Fentes_Hauteur() As Single
    ''' <summary>
    ''' Background block of the current FP2 figure, reused from one figure to the next. Only its
    ''' columns 1 and 2 feed the grid.
    ''' </summary>
    Private BDF_Lu(,) As Single
    Private Nbe_donnees() As Integer
    ''' <summary>
    ''' Targets for header fields that must be read to keep the file position but are otherwise kept
    ''' only in the comment text.
    ''' </summary>
    Private I_dummy As Integer, Dummy_float As Single
    '
    Private offset_dat As Integer, offset_cal As Integer, offset_bgd As Integer
    Private offset_fdp As Integer, num_manip As Integer
    '
    Private num_cour, Nbe_cases(nbe_fig_max), nbe_cour(nbe_fig_max), num_fig As Integer
    ''' <summary>
    ''' Grid steps used by the FAS and POL paths (pasphi, pasKhi). FP2 uses pas_Phi and pas_Khi
    ''' instead, so each converter reads its own set.
    ''' </summary>
    Private tempsCompt(nbe_fig_max), pasphi(nbe_fig_max), pasKhi(nbe_fig_max) As Single
    ''' <summary>
    ''' Per-cell angle, lower background and upper background grids, indexed (figure, ring, cell).
    ''' Ring and cell 0 are allocated but not filled.
    ''' </summary>
    Private khi2(nbe_fig_max, nbe_cour_max, nbe_cases_max), Phix2(nbe_fig_max, nbe_cour_max, nbe_cases_max), bdf_inf2(nbe_fig_max, nbe_cour_max, nbe_cases_max), bdf_sup2(nbe_fig_max, nbe_cour_max, nbe_cases_max) As Single
    ''' <summary>
    ''' Per-ring values (Khi angle and the two backgrounds) that the FAS and POL readers spread over
    ''' every cell of the ring.
    ''' </summary>
    Private khi(nbe_fig_max, nbe_cour_max), bdf_inf(nbe_fig_max, nbe_cour_max), bdf_sup(nbe_fig_max, nbe_cour_max) As Single
    Private tet2bdf_inf(nbe_fig_max), tet2bdf_sup(nbe_fig_max) As Single
    ''' <summary>
    ''' Measured counts on the regular grid, with the same (figure, ring 1.., cell 1..) indexing as
    ''' khi2.
    ''' </summary>
    Private intensite(nbe_fig_max, nbe_cour_max, nbe_cases_max) As Single
    ''' <summary>
    ''' ttt is the line buffer for FAS parsing. Title(7) receives a FAS line that is read only to
    ''' advance the position.
    ''' </summary>
    Private Title(20), ttt As String
    Private I, num_case As Integer
    Private idumI(nbe_cour_max), idumS(nbe_cour_max) As Single
    ''' <summary>
    ''' FAS and POL store Miller indices in columns 0..3 from figure 0. LST, TXT and CRM use columns
    ''' 1..3 from figure 1. hkl_multi and hkl_multi_poids keep up to two (index 0..1) index sets and
    ''' weights per CRM figure.
    ''' </summary>
    Private hkl(nbe_fig_max, 3) As String, hkl_multi_Nb(nbe_fig_max) As Integer, hkl_multi(nbe_fig_max, 1, 3) As String, hkl_multi_poids(nbe_fig_max, 1) As Single
    ''' <summary>
    ''' Slots 1, 2, 3 and 5 hold the first four FAS header lines, and slot 4 holds the first field
    ''' after them. Slot 3 doubles as the sample name that the FAS, POL and CRM converters use, and
    ''' LST and TXT overwrite it with a fixed label.
    ''' </summary>
    Private commentaire(5) As String
    ''' <summary>
    ''' Lattice lengths and angles read from a CRM file, or set to a unit cube by read_TXT.
    ''' Convert_CRM_to_TORVATRO copies them into the phase.
    ''' </summary>
    Private syma, symb, symc, symal, symbe, symga As Single
    Private Space_Group As Integer
    Private tet2(nbe_fig_max), tet(nbe_fig_max) As Single
    '
    'Variables for the Introducion of Bruker CRM files
    '
    Private phi_crm(,) As Single, khi_crm(,) As Single, dphi_crm(,) As Single, dkhi_crm(,) As Single, FWHM_crm(,) As Single, Int_crm(,) As Single
    Private d2T_crm(,) As Single, FormFact_crm(,) As Single, Dyss_crm(,) As Single, WRP_crm(,) As Single, BkG_crm(,) As Single
    ''' <summary>
    ''' Number of points stored per figure in the *_crm arrays, so valid point indices run from 0 to
    ''' nbpo_crm - 1.
    ''' </summary>
    Private nbpo_crm(nbe_fig_max) As Integer
    ''' <summary>
    ''' Field count of the third CRM line, which chooses between the 10- and 11-column point
    ''' layouts. read_TXT tests whatever value it holds to decide whether columns 3 and 4 carry step
    ''' widths.
    ''' </summary>
    Private Nb_colonne_crm As Integer
    ''' <summary>
    ''' True after a CRM figure with 11 columns, whose last column is a background count. It is
    ''' copied to every converted figure as Canal_BKG.
    ''' </summary>
    Public XRY_Canal_BkG As Boolean
    Private Nb_Header(12) As Integer
    Private Colonne_Khi_crm As Integer
    Private Colonne_Phi_crm As Integer
    Private Colonne_Intens_crm As Integer
    ''' <summary>
    ''' 1 means the TXT angles were given in radians.
    ''' </summary>
    Private radians_crm As Integer
    ''' <summary>
    ''' 1 means Khi was measured from the other pole. read_TXT replaces each Khi by 90 - Khi, while
    ''' read_LST only sets the flag.
    ''' </summary>
    Private Khi_90_crm As Integer
    Private Import_crm_OK As Boolean
    Private err_Import_crm As Integer
    Private Nb_ligne(12) As Long
    Private Nb_Ligne_Max As Long
    Private Num_ligne_bloc_start(12) As Long
    Private Num_ligne_bloc_end(12) As Long
    ''' <summary>
    ''' Reads an FP2 file strictly in order with FileGet, so every field and skip loop below fixes
    ''' the position of everything after it. Each Integer and Single takes four bytes and each Char
    ''' one character. Adding, removing or resizing any read shifts all later figures. Results go to
    ''' the per-figure arrays and grids that Convert_FP2_to_TORVATRO reads.
    ''' </summary>
    Public Sub Read_FP2(ByVal Nom_Fichier As String)
        Dim NF As Integer
        Dim IBx, J, K, LL As Integer
        ' FreeFile gives an unused file number, which stays open until the FileClose after the
        ' Try.
        NF = FreeFile()
        Try
            FileOpen(NF, Nom_Fichier, OpenMode.Binary, OpenAccess.Read)
            XRY_Commentaire = ""
            For K = 0 To 9
                FileGet(NF, entete_1(K))
                XRY_Commentaire = XRY_Commentaire & entete_1(K)
            Next K
            XRY_Commentaire = XRY_Commentaire & vbCr
            ' Figure count, followed by a second header integer that is only copied into the
            ' comment text.
            FileGet(NF, NBpolefigure)
            FileGet(NF, I_dummy)
            XRY_Commentaire = XRY_Commentaire & NBpolefigure.ToString & vbCr
            XRY_Commentaire = XRY_Commentaire & I_dummy.ToString & vbCr
            ' Up to nbe_fig_max + 1 = 13 figures fit the 0..12 slots. A count of 0 passes, so the
            ' ReDims below create empty arrays and the figure loop does not run.
            If NBpolefigure < 0 Or NBpolefigure > nbe_fig_max + 1 Then
                Throw New System.IO.InvalidDataException("Unexpected number of pole figures in FP2 file")
            End If
            '
            ReDim tempsCompt(NBpolefigure - 1), Khi_min(NBpolefigure - 1), khi_max(NBpolefigure - 1), pas_Khi(NBpolefigure - 1)
            ReDim Phi_min(NBpolefigure - 1), Phi_max(NBpolefigure - 1), pas_Phi(NBpolefigure - 1)
            ReDim nbe_cour(NBpolefigure - 1), Nbe_cases(NBpolefigure - 1), Vitesse_phi(NBpolefigure - 1), Nbe_donnees(NBpolefigure - 1)
            ReDim tet(NBpolefigure - 1), tet2(NBpolefigure - 1)
            ReDim XRY_Collimateur_Largeur(NBpolefigure - 1), XRY_Collimateur_Hauteur(NBpolefigure - 1)
            ReDim XRY_Fentes_Largeur(NBpolefigure - 1), XRY_Fentes_Hauteur(NBpolefigure - 1)
            ReDim tet2bdf_inf(NBpolefigure - 1), tet2bdf_sup(NBpolefigure - 1)
            ReDim car_hkl(NBpolefigure - 1, 3)
            ' The grids are sized to nbe_cour_max by nbe_cases_max per figure. A figure with more
            ' than 90 rings or 360 cells raises an index error, which lands in the Catch.
            ReDim khi2(NBpolefigure - 1, 90, 360), Phix2(NBpolefigure - 1, 90, 360), bdf_inf2(NBpolefigure - 1, 90, 360), bdf_sup2(NBpolefigure - 1, 90, 360)
            ReDim intensite(NBpolefigure - 1, 90, 360)
            ReDim BDF_Lu(90, 360)
            For IBx = 0 To NBpolefigure - 1
                ' Figures are numbered from 1 in the file. A mismatch only shows a warning, and
                ' reading continues with the same layout.
                FileGet(NF, num_fig)
                If num_fig <> IBx + 1 Then MsgBox("Pb during reading FP2 file")
                FileGet(NF, offset_dat) : FileGet(NF, offset_cal)
                FileGet(NF, offset_bgd) : FileGet(NF, offset_fdp)
                FileGet(NF, num_manip)
                TB_JTEX_Notes = ""
                ' The 80-character sample field is appended to the comment and also replaces
                ' TB_JTEX_Notes, so only the last figure's name remains there.
                For J = 1 To 80
                    FileGet(NF, entete_nom_echantillon(J))
                    TB_JTEX_Notes = TB_JTEX_Notes & entete_nom_echantillon(J)
                    XRY_Commentaire = XRY_Commentaire & entete_nom_echantillon(J)
                Next J
                XRY_Commentaire = XRY_Commentaire & vbCr
                ' Three index characters are read. When the third is a digit it moves to slot 3
                ' and slot 2 becomes ".", so "111" is stored as '1','1','.','1'. When the third is
                ' already ".", slot 3 keeps its ReDim default.
                FileGet(NF, car_hkl(IBx, 0)) : FileGet(NF, car_hkl(IBx, 1)) : FileGet(NF, car_hkl(IBx, 2))
                If car_hkl(IBx, 2) <> "." Then car_hkl(IBx, 3) = car_hkl(IBx, 2) : car_hkl(IBx, 2) = "."
                For K = 0 To 6 : FileGet(NF, entete_1(K)) : Next K
                For J = 1 To 20 : FileGet(NF, date_heure(J)) : Next J
                For J = 1 To 240 : FileGet(NF, entete_commentaire(J)) : Next J
                ' Bragg angle, then 22 characters that are skipped to reach 2-theta.
                FileGet(NF, tet(IBx))
                For LL = 1 To 22 : FileGet(NF, car_seul) : Next LL
                ' Khi_min is read only to keep the position. Below it is replaced by half a step,
                ' so ring centres sit at pas/2, 3pas/2 and so on, whatever start angle the file
                ' states.
                FileGet(NF, tet2(IBx)) : FileGet(NF, Khi_min(IBx))   ' Angle Diff2Theta
                FileGet(NF, khi_max(IBx)) : FileGet(NF, pas_Khi(IBx))  'Angles
                Khi_min(IBx) = pas_Khi(IBx) / 2
                FileGet(NF, Phi_min(IBx)) 'Phi min
                FileGet(NF, Phi_max(IBx)) : FileGet(NF, pas_Phi(IBx))
                FileGet(NF, Vitesse_phi(IBx)) : FileGet(NF, nbe_cour(IBx))
                FileGet(NF, Nbe_cases(IBx)) : FileGet(NF, Nbe_donnees(IBx))
                FileGet(NF, XRY_Collimateur_Largeur(IBx)) : FileGet(NF, XRY_Collimateur_Hauteur(IBx))
                FileGet(NF, XRY_Fentes_Largeur(IBx)) : FileGet(NF, XRY_Fentes_Hauteur(IBx))
                ' Phi speed is appended to the comment text as well as kept per figure.
                XRY_Commentaire = XRY_Commentaire & Vitesse_phi(IBx) & vbCr
                ' 62 characters skipped between the slit sizes and the tube voltage.
                For LL = 1 To 62 : FileGet(NF, car_seul) : Next LL
                FileGet(NF, Haute_tension) 'puissance tube
                FileGet(NF, Courant) 'courant tube
                For LL = 1 To 4 : FileGet(NF, Type_Tube_RX(LL)) : Next LL
                FileGet(NF, Coeff_multi) 'multiplicite
                ' Each background 2-theta is followed by a float that is read and discarded.
                FileGet(NF, tet2bdf_inf(IBx)) : FileGet(NF, Dummy_float) 'Coeff sympa
                FileGet(NF, tet2bdf_sup(IBx)) : FileGet(NF, Dummy_float) 'Coeff sympa
                ' Three runs of skipped characters (20, 50, then 72 around the goniometer type)
                ' bring the position to the start of the intensity block.
                For LL = 1 To 20 : FileGet(NF, car_seul) : Next LL
                For LL = 1 To 50 : FileGet(NF, car_seul) : Next LL
                For LL = 1 To 4 : FileGet(NF, Type_Gonio(LL)) : Next LL
                For LL = 1 To 72 : FileGet(NF, car_seul) : Next LL
                '
                For J = 1 To nbe_cour(IBx)
                    For K = 1 To Nbe_cases(IBx) : FileGet(NF, intensite(IBx, J, K)) : Next K
                Next J
                ' 35 floats after the intensity block are skipped.
                For LL = 1 To 35 : FileGet(NF, Dummy_float) : Next LL
                ' The background block has the same ring-by-cell layout as the intensities.
                ' Without it the scratch block is zeroed, so the previous figure's background does
                ' not carry over.
                If offset_bgd > 0 Then
                    For J = 1 To nbe_cour(IBx)
                        For K = 1 To Nbe_cases(IBx)
                            FileGet(NF, BDF_Lu(J, K))
                        Next K
                    Next J
                Else
                    For J = 1 To nbe_cour(IBx)
                        For K = 1 To Nbe_cases(IBx) : BDF_Lu(J, K) = 0 : Next K
                    Next J
                End If
                ' Cell angles come from the header. With pas_Khi 5 and Phi_min 0 / pas_Phi 5, ring
                ' 3 gets khi 2.5 + 2*5 = 12.5 and cell 4 gets phi 15. Every cell of a ring takes
                ' that ring's first two background values scaled by Coeff_multi, for example 200 /
                ' 4 = 50.
                For J = 1 To nbe_cour(IBx)
                    For K = 1 To Nbe_cases(IBx)
                        khi2(IBx, J, K) = Khi_min(IBx) + (J - 1) * pas_Khi(IBx)
                        Phix2(IBx, J, K) = Phi_min(IBx) + (K - 1) * pas_Phi(IBx)
                        bdf_inf2(IBx, J, K) = BDF_Lu(J, 1) / Coeff_multi
                        bdf_sup2(IBx, J, K) = BDF_Lu(J, 2) / Coeff_multi
                    Next K
                Next J
            Next IBx
        Catch ex As Exception
            MsgBox("An error occured during reading data file : " & Nom_Fichier & vbCr & " Please contact the TORVATRO team.")
        End Try
        FileClose(NF)
    End Sub
    ''' <summary>
    ''' Builds an XIPF from the fields Read_FP2 filled, with one regular-grid experimental
    ''' Pole_Figure per figure. It must follow Read_FP2 on the same instance.
    ''' </summary>
    Public Function Convert_FP2_to_TORVATRO() As XIPF
        Dim CODL As New XIPF
        Try
            Dim ibx As Integer
            Dim POL As Pole_Figure
            CODL.NBpolefigure = NBpolefigure
            With CODL.Lo_Sample
                .Nom = ""
                ' The sample name is rebuilt from characters 1..80 of the last figure's name field
                ' and then trimmed.
                For ibx = 1 To 80
                    .Nom = .Nom & entete_nom_echantillon(ibx)
                Next ibx
                .Nom = Trim(.Nom)
                ' These values are not in the FP2 data, so unit sample geometry, no sample
                ' symmetry and the default cubic phase are set.
                .Coef_Abs = 1 : .Height = 1 : .Width = 1 : .Thickness = 1 : .Rotation_Z = 0
                .Sample_Symmetry = "None"
                With .la_Phase
                    .Set_Phase_to_default_Cubic()
                End With
            End With
            For ibx = 0 To NBpolefigure - 1
                POL = New Pole_Figure
                With POL
                    .Experimental = True : .Normalized = False : .Regular_Grid = True
                    .PF_Type = "EXP"
                    ' Slots 0, 1 and 3 are copied. The "." separator in slot 2 is left to whatever
                    ' the Pole_Figure holds by default.
                    .hkl(0) = car_hkl(ibx, 0).ToString
                    .hkl(1) = car_hkl(ibx, 1).ToString
                    .hkl(3) = car_hkl(ibx, 3).ToString
                    .tet = tet(ibx)
                    .tet2 = tet2(ibx)
                    .Fentes_Largeur = XRY_Fentes_Largeur(ibx)
                    .Fentes_Hauteur = XRY_Fentes_Hauteur(ibx)
                    .Collimateur_Largeur = XRY_Collimateur_Largeur(ibx)
                    .Collimateur_Hauteur = XRY_Collimateur_Hauteur(ibx)
                    ' A scan that starts at Phi 0 (within 0.001) gets code 0; any other start gets
                    ' code 1.
                    If Phi_min(ibx) < 0.001 Then
                        .ICode_Scan = 0
                    Else
                        .ICode_Scan = 1
                    End If
                    .PasKhi = pas_Khi(ibx) : .PasPhi = pas_Phi(ibx)
                    .Nbe_Cour = nbe_cour(ibx) : .Nbe_Cases = Nbe_cases(ibx)
                    ' The target arrays are sized 0..n so that the 1-based ring and cell indices
                    ' used by the reader can be copied unchanged. Row and column 0 stay empty.
                    ReDim .intensite_reg(0 To nbe_cour(ibx), 0 To Nbe_cases(ibx))
                    ReDim .khi_reg(0 To nbe_cour(ibx), 0 To Nbe_cases(ibx))
                    ReDim .Phi_reg(0 To nbe_cour(ibx), 0 To Nbe_cases(ibx))
                    ReDim .bdf_inf_reg(0 To nbe_cour(ibx), 0 To Nbe_cases(ibx))
                    ReDim .bdf_sup_reg(0 To nbe_cour(ibx), 0 To Nbe_cases(ibx))

                    ReDim .Coef_Cor_reg(0 To nbe_cour(ibx), 0 To Nbe_cases(ibx))
                    For jb = 1 To nbe_cour(ibx)
                        For ka = 1 To Nbe_cases(ibx)
                            .khi_reg(jb, ka) = khi2(ibx, jb, ka)
                            .Phi_reg(jb, ka) = Phix2(ibx, jb, ka)
                            .intensite_reg(jb, ka) = intensite(ibx, jb, ka)
                            .bdf_inf_reg(jb, ka) = bdf_inf2(ibx, jb, ka)
                            .bdf_sup_reg(jb, ka) = bdf_sup2(ibx, jb, ka)
                            ' A factor of 1 leaves every cell uncorrected.
                            .Coef_Cor_reg(jb, ka) = 1
                        Next ka
                    Next jb
                End With
                CODL.Les_figure_pole.Add(POL)
            Next ibx
        Catch exception As Exception
            MsgBox("Something went wrong during data conversion, please contact the TORVATRO team.")
        End Try
        Convert_FP2_to_TORVATRO = CODL
    End Function
    '
    'Reading of the Bruker ASCII format
    '
    Public Sub Read_FAS(ByVal Nom_Fichier As String)
        Dim correct_length As Integer
        ' If the pre-scan ends without setting Retour, correct_length stays 0, and the
        ' eight-values-per-group path below is used.
        Call Read_FAS_Lorrania(Nom_Fichier, correct_length)
        '
        If correct_length >= 0 Then
            Dim NF As Integer
            Dim Lo As Integer
            Dim Hi As Integer
            NF = FreeFile()
            Try
                num_fig = -1
                ' The loop body runs once. A successful open leaves with Exit Do, and a failed
                ' open is rethrown to the outer Catch.
                Do While (True)
                    Try
                        FileOpen(NF, Nom_Fichier, OpenMode.Input, OpenAccess.Read)
                        Exit Do
                    Catch ex As Exception
                        Throw
                    End Try
                Loop
                '
                commentaire(1) = LineInput(NF)
                commentaire(2) = LineInput(NF)
                commentaire(3) = LineInput(NF)
                commentaire(5) = LineInput(NF)
                Input(NF, commentaire(4))
                ttt = commentaire(4)
                ' Without padding, a field shorter than four characters makes the indexing below
                ' throw, which is handled by the outer Catch.
                test_caract = Mid$(ttt, 1, 4)
                While True
                    ' A figure starts at a "*Phi" line. A "*Phi" met inside the ring loop triggers
                    ' Continue While, which brings control back here for the next figure. Any
                    ' other non-"*Khi" line fails this test and ends parsing.
                    If (test_caract(0) = "*") And (test_caract(1) = "P") And (test_caract(2) = "h") And (test_caract(3) = "i") Then
                        num_fig = num_fig + 1
                        ' At most 11 figures (0..10) are taken. The counter is put back so that
                        ' NBpolefigure = num_fig + 1 still counts only the stored ones.
                        If (num_fig >= 11) Then
                            num_fig = num_fig - 1
                            Exit While
                        End If
                        ' The Phi step sits in columns 38-43, and the cell count is 360 / step,
                        ' for example 5 gives 72. The Double result is rounded to Integer, and a
                        ' zero step overflows that conversion and lands in the Catch.
                        pasphi(num_fig) = Val(Mid$(ttt, 38, 6))
                        Nbe_cases(num_fig) = 360 / pasphi(num_fig)
                        tempsCompt(num_fig) = Val(Mid$(ttt, 62, 5))
                        ' The next field holds the Miller indices at characters 15-18. The same
                        ' "." normalisation as in Read_FP2 applies.
                        Input(NF, ttt)
                        hkl(num_fig, 0) = Mid$(ttt, 15, 1)
                        hkl(num_fig, 1) = Mid$(ttt, 16, 1)
                        hkl(num_fig, 2) = Mid$(ttt, 17, 1)
                        hkl(num_fig, 3) = Mid$(ttt, 18, 1)
                        If hkl(num_fig, 2) <> "." Then
                            hkl(num_fig, 3) = hkl(num_fig, 2)
                            hkl(num_fig, 2) = "."
                        End If
                        num_cour = 0
                        Do
                            Input(NF, ttt)
                            test_caract = Mid$(ttt, 1, 4).PadRight(4)
                            If (test_caract(0) <> "*") Or (test_caract(1) <> "K") Or (test_caract(2) <> "h") Or (test_caract(3) <> "i") Then
                                Continue While
                            End If
                            num_cour = num_cour + 1
                            ' Khi is the seven characters after "=". Without "=", InStr gives 0
                            ' and the text is read from column 1.
                            Lo = InStr(ttt, "=")
                            khi(num_fig, num_cour) = Val(Mid$(ttt, Lo + 1, 7))
                            Input(NF, Title(7))
                            ' The position of ":" anchors the lower background, 10 characters from
                            ' two after ":", and its 2-theta, 7 characters from eight before. The
                            ' Mid$ text is converted to Single implicitly, so non-numeric text
                            ' throws.
                            Input(NF, ttt)
                            Hi = InStr(ttt, ":")
                            bdf_inf(num_fig, num_cour) = Mid$(ttt, Hi + 2, 10)
                            tet2bdf_inf(num_fig) = Mid$(ttt, Hi - 8, 7)
                            '
                            Input(NF, ttt)
                            Input(NF, ttt)
                            bdf_sup(num_fig, num_cour) = Mid$(ttt, Hi + 2, 10)
                            tet2bdf_sup(num_fig) = Mid$(ttt, Hi - 8, 7)
                            '
                            If correct_length > 8 Then
                                If Nbe_cases(num_fig) - correct_length = 1 Then
                                    For Kcase = 1 To correct_length
                                        Input(NF, intensite(num_fig, num_cour, Kcase))
                                    Next
                                    intensite(num_fig, num_cour, correct_length + 1) = (intensite(num_fig, num_cour, correct_length) + intensite(num_fig, num_cour, 1)) / 2
                                ElseIf Nbe_cases(num_fig) - correct_length = 0 Then
                                    For Kcase = 1 To Nbe_cases(num_fig)
                                        Input(NF, intensite(num_fig, num_cour, Kcase))
                                    Next
                                Else
                                    ' On a count mismatch only a message is shown, and this ring's
                                    ' intensities are left as they were.
                                    MsgBox("Number of data deos not match. ")
                                End If
                            Else
                                ' Values are read eight at a time, so Nbe_cases rounded up to a
                                ' multiple of eight values are consumed. For 72 cells that is nine
                                ' groups.
                                For Kcase = 1 To Nbe_cases(num_fig) Step 8
                                    Input(NF, intensite(num_fig, num_cour, Kcase))
                                    Input(NF, intensite(num_fig, num_cour, Kcase + 1))
                                    Input(NF, intensite(num_fig, num_cour, Kcase + 2))
                                    Input(NF, intensite(num_fig, num_cour, Kcase + 3))
                                    Input(NF, intensite(num_fig, num_cour, Kcase + 4))
                                    Input(NF, intensite(num_fig, num_cour, Kcase + 5))
                                    Input(NF, intensite(num_fig, num_cour, Kcase + 6))
                                    Input(NF, intensite(num_fig, num_cour, Kcase + 7))
                                Next Kcase
                            End If
                            ' Updated after every ring, so the figure's ring count is correct
                            ' whenever the loop leaves.
                            nbe_cour(num_fig) = num_cour
                        Loop While Not EOF(NF)
                    End If
                    Exit While
                End While
                '
                FileClose(NF)
                '
                NBpolefigure = num_fig + 1
                For ifig = 0 To NBpolefigure - 1
                    ' The Khi step is taken from the first two rings, which assumes evenly spaced
                    ' rings.
                    pasKhi(ifig) = khi(ifig, 2) - khi(ifig, 1)
                Next
                '
                For Ibx = 0 To NBpolefigure - 1
                    For J = 1 To nbe_cour(Ibx)
                        For K = 1 To Nbe_cases(Ibx)
                            khi2(Ibx, J, K) = khi(Ibx, J)
                            ' Phi values are cell centres, (K - 1/2) times the step, so a 5-degree
                            ' step gives 2.5, 7.5, and so on. Each cell takes its ring's Khi and
                            ' backgrounds.
                            Phix2(Ibx, J, K) = (K - 1 + 1 / 2) * pasphi(Ibx)
                            bdf_inf2(Ibx, J, K) = bdf_inf(Ibx, J)
                            bdf_sup2(Ibx, J, K) = bdf_sup(Ibx, J)
                        Next K
                    Next J
                Next Ibx
                '
            Catch ex As Exception
                MsgBox("This 'FAS' file could not be properly read, please check the format or contact the TORVATRO team", MsgBoxStyle.Information, "TORVATRO")
                FileClose(NF)
            End Try
        End If
    End Sub
    ''' <summary>
    ''' Pre-scan that checks the four FAS header keywords, the Phi step and the "*Pole figure" line.
    ''' It returns -1 through Retour on any failure. Otherwise Retour ends as the value count of the
    ''' last intensity line seen, which Read_FAS uses to choose its layout. The fields it fills
    ''' along the way are overwritten by Read_FAS.
    ''' </summary>
    Public Sub Read_FAS_Lorrania(ByVal Nom_Fichier As String, ByRef Retour As Integer)
        Dim NF As Integer
        Dim Lo As Integer
        Dim Hi As Integer
        Dim Length As Integer
        Dim UneLigne As String
        NF = FreeFile()
        Try
            num_fig = -1
            Do While (True)
                Try
                    FileOpen(NF, Nom_Fichier, OpenMode.Input, OpenAccess.Read)
                    Exit Do
                Catch ex As Exception
                    Throw
                End Try
            Loop
            '
            commentaire(1) = LineInput(NF)
            ' InStr returns 0 when the keyword is absent, so any position counts as a match.
            If InStr(commentaire(1), "*Dump") <= 0 Then
                MsgBox("Unexpected header ""*Dump of file:"" for FAS file")
                Retour = -1
                FileClose(NF)

                Exit Sub
            End If
            commentaire(2) = LineInput(NF)
            If InStr(commentaire(2), "*Date") <= 0 Then
                MsgBox("Unexpected header ""*Date:"" for FAS file")
                Retour = -1
                FileClose(NF)
                Exit Sub
            End If
            commentaire(3) = LineInput(NF)
            If InStr(commentaire(3), "*Sample") <= 0 Then
                MsgBox("Unexpected header ""*Sample:""  for FAS file")
                Retour = -1
                FileClose(NF)
                Exit Sub
            End If
            commentaire(5) = LineInput(NF)
            If InStr(commentaire(5), "*Reflexion") <= 0 Then
                MsgBox("Unexpected header ""*Reflexion ranges""  for FAS file")
                Retour = -1
                FileClose(NF)
                Exit Sub
            End If
            Input(NF, commentaire(4))
            ttt = commentaire(4)
            test_caract = Mid$(ttt, 1, 4)
            While True
                If (test_caract(0) = "*") And (test_caract(1) = "P") And (test_caract(2) = "h") And (test_caract(3) = "i") Then
                    num_fig = num_fig + 1
                    'Reading the pole figure header
                    pasphi(num_fig) = Val(Mid$(ttt, 38, 6))
                    Nbe_cases(num_fig) = 360 / pasphi(num_fig)
                    ' A step finer than one degree gives more cells than the 360-cell grid holds,
                    ' for example 0.5 gives 720, so the file is rejected before any grid write.
                    If Nbe_cases(num_fig) > nbe_cases_max Then
                        MsgBox("Unexpected number of data, the Phi step may be too small.")
                        Retour = -1
                        FileClose(NF)
                        Exit Sub
                    End If
                    tempsCompt(num_fig) = Val(Mid$(ttt, 62, 5))
                    Input(NF, ttt)
                    If InStr(ttt, "*Pole figure") <= 0 Then
                        MsgBox("Unexpected Miller indices for the pole figure.")
                        Retour = -1
                        FileClose(NF)
                        Exit Sub
                    End If
                    num_cour = 0
                    Do
                        'Reading the line header
                        Input(NF, ttt)
                        test_caract = Mid$(ttt, 1, 4).PadRight(4)
                        ' A line that is not a "*Khi" header goes back to the While test. A "*Phi"
                        ' line there starts another figure, and anything else ends the scan. For
                        ' files with eight values per line, the second intensity line stops the
                        ' scan this way.
                        If InStr(ttt, "*Khi") <= 0 Then Continue While
                        '
                        num_cour = num_cour + 1
                        ' Unlike Read_FAS, this pass reads Khi and the backgrounds from fixed
                        ' columns (10, 44 and 34) rather than from the "=" and ":" positions.
                        khi(num_fig, num_cour) = Val(Mid$(ttt, 10, 5))
                        Input(NF, Title(7))
                        Input(NF, ttt)
                        bdf_inf(num_fig, num_cour) = Mid$(ttt, 44, 10)
                        tet2bdf_inf(num_fig) = Mid$(ttt, 34, 7)
                        Input(NF, ttt)
                        Input(NF, ttt)
                        bdf_sup(num_fig, num_cour) = Mid$(ttt, 44, 10)
                        tet2bdf_sup(num_fig) = Mid$(ttt, 34, 7)
                        ' Reads the next whole line and counts its blank- or tab-separated values.
                        ' For example, 72 values on one line give Retour 72, and 8 give Retour 8,
                        ' which selects the grouped path.
                        ttt = LineInput(NF)
                        Dim tParse() As String
                        tParse = ttt.Split({" "c, ControlChars.Tab}, StringSplitOptions.RemoveEmptyEntries)
                        If tParse.Length > nbe_cases_max Then
                            MsgBox("Unexpected number of data in the FAS file, the Phi step may be too small..")
                            Retour = -1
                            FileClose(NF)
                            Exit Sub
                        End If
                        Retour = tParse.Length
                        nbe_cour(num_fig) = num_cour
                    Loop While Not EOF(NF)
                End If
                Exit While
            End While
            '
            FileClose(NF)
        Catch ex As Exception
            MsgBox("This 'FAS' file could not be properly read, please check the format or contact the TORVATRO team", MsgBoxStyle.Information, "TORVATRO")
            FileClose(NF)
        End Try
    End Sub
    ''' <summary>
    ''' Builds an XIPF from the fields Read_FAS filled. The sample name is the trimmed "*Sample"
    ''' header line. The instrument angles and slit sizes are fixed values because Read_FAS does not
    ''' read them.
    ''' </summary>
    Public Function Convert_FAS_to_TORVATRO() As XIPF
        Dim CODL As New XIPF
        Try
            Dim ibx As Integer
            Dim POL As Pole_Figure
            CODL.NBpolefigure = NBpolefigure
            With CODL.Lo_Sample
                .Nom = Trim(commentaire(3))
                .Coef_Abs = 1 : .Height = 1 : .Width = 1 : .Thickness = 1 : .Rotation_Z = 0
                .Sample_Symmetry = "None"
                With .la_Phase
                    .Set_Phase_to_default_Cubic()
                End With
                For ibx = 0 To NBpolefigure - 1
                    POL = New Pole_Figure
                    With POL
                        .Experimental = True : .Normalized = False : .Regular_Grid = True
                        .PF_Type = "EXP"
                        .hkl(0) = hkl(ibx, 0).ToString
                        .hkl(1) = hkl(ibx, 1).ToString
                        .hkl(3) = hkl(ibx, 3).ToString
                        .tet = 24 : .tet2 = 48 : .Fentes_Largeur = 12 : .Fentes_Hauteur = 10 : .Collimateur_Largeur = 0.8 : .Collimateur_Hauteur = 0.8
                        ' Read_FAS puts the first Phi at half a step, so any step larger than
                        ' 0.002 degrees gives scan code 1 here.
                        If Phix2(ibx, 1, 1) < 0.001 Then
                            .ICode_Scan = 0
                        Else
                            .ICode_Scan = 1
                        End If
                        .PasKhi = pasKhi(ibx) : .PasPhi = pasphi(ibx)
                        .Nbe_Cour = nbe_cour(ibx) : .Nbe_Cases = Nbe_cases(ibx)
                        ReDim .intensite_reg(0 To nbe_cour(ibx), 0 To Nbe_cases(ibx))
                        ReDim .khi_reg(0 To nbe_cour(ibx), 0 To Nbe_cases(ibx))
                        ReDim .Phi_reg(0 To nbe_cour(ibx), 0 To Nbe_cases(ibx))
                        ReDim .bdf_inf_reg(0 To nbe_cour(ibx), 0 To Nbe_cases(ibx))
                        ReDim .bdf_sup_reg(0 To nbe_cour(ibx), 0 To Nbe_cases(ibx))

                        ReDim .Coef_Cor_reg(0 To nbe_cour(ibx), 0 To Nbe_cases(ibx))
                        ' Max_Khi ends as the largest ring Khi found while the grid is copied.
                        .Max_Khi = 0
                        For jb = 1 To nbe_cour(ibx)
                            For ka = 1 To Nbe_cases(ibx)
                                .khi_reg(jb, ka) = khi2(ibx, jb, ka)
                                .Phi_reg(jb, ka) = Phix2(ibx, jb, ka)
                                .intensite_reg(jb, ka) = intensite(ibx, jb, ka)
                                .bdf_inf_reg(jb, ka) = bdf_inf2(ibx, jb, ka)
                                .bdf_sup_reg(jb, ka) = bdf_sup2(ibx, jb, ka)
                                .Coef_Cor_reg(jb, ka) = 1
                                If (.Max_Khi < .khi_reg(jb, ka)) Then .Max_Khi = .khi_reg(jb, ka)
                            Next ka
                        Next jb
                    End With
                    CODL.Les_figure_pole.Add(POL)
                Next ibx
            End With
        Catch exception As Exception
            MsgBox("Something went wrong during data conversion, please contact the TORVATRO team.")
        End Try
        Convert_FAS_to_TORVATRO = CODL
    End Function
    '
    'Reading POL file (Bruker, I think) => used to read ESR data
    '
    Public Sub Read_POL(Nom_Fichiers() As String)
        Dim Nombre_Fichiers As Integer = Nom_Fichiers.GetLength(0)
        Dim NF As Integer, Lo() As String
        Dim ligne_lu() As Single
        Dim UneLigne As String
        Dim num_khi_cour As Integer, num_colonne As Integer, num_case_lu As Integer, num_case As Integer
        Dim found As Boolean
        Dim num_dern_case As Integer, ligne(1000) As String
        Dim souhaite_fichier_problem_imprimer As Boolean
        Dim NBpoints_lu As Integer
        Dim Numfig As Integer
        NBpolefigure = -1
        ' Per-figure limits are sized to the number of files given.
        ReDim Khi_min(Nombre_Fichiers - 1), khi_max(Nombre_Fichiers - 1), pas_Khi(Nombre_Fichiers - 1)
        ReDim Phi_min(Nombre_Fichiers - 1), Phi_max(Nombre_Fichiers - 1), pas_Phi(Nombre_Fichiers - 1)
        For Numfig = 1 To Nombre_Fichiers
            Try
                NF = FreeFile()
                ' A failed open only shows the file name. The EOF test that follows then throws,
                ' and the outer Catch drops that figure.
                Try
                    FileOpen(NF, Nom_Fichiers(Numfig - 1), OpenMode.Input, OpenAccess.Read)
                Catch Exception As Exception
                    MsgBox(Nom_Fichiers(Numfig - 1))
                End Try
                NBpolefigure = NBpolefigure + 1
                num_fig = NBpolefigure
                '
                Nbe_cases(num_fig) = 72
                pasphi(num_fig) = 5
                nbe_cour(num_fig) = 19
                pasKhi(num_fig) = 5
                tempsCompt(num_fig) = 1.0!
                Khi_min(num_fig) = 0
                khi_max(num_fig) = 90
                '
                I = -1
                num_case_lu = -1
                Do While Not (EOF(NF))
                    I = I + 1
                    ' Each line is split on spaces. Values fill the grid in reading order,
                    ' regardless of how many sit on a line.
                    ligne = LineInput(NF).Split({" "c}, StringSplitOptions.RemoveEmptyEntries)
                    For L_i = 1 To ligne.Length
                        num_case_lu = num_case_lu + 1
                        ' The running value index n maps to ring 1 + n \ 72 and cell 1 + n mod 72.
                        ' For example, n = 73 gives ring 2, cell 2.
                        num_khi_cour = 1.0# + Int(num_case_lu / Nbe_cases(num_fig))
                        num_colonne = 1 + (num_case_lu Mod Nbe_cases(num_fig))
                        ' A value that does not parse as Single throws and sends the whole figure
                        ' to the Catch.
                        intensite(num_fig, num_khi_cour, num_colonne) = CType(ligne(L_i - 1), Single)
                    Next
                Loop
                FileClose(NF)
                ' POL files carry no Miller indices, so all four slots are "0".
                hkl(NBpolefigure, 0) = "0"
                hkl(NBpolefigure, 1) = "0"
                hkl(NBpolefigure, 2) = "0"
                hkl(NBpolefigure, 3) = "0"
            Catch ex As Exception
                FileClose(NF)
                hkl(NBpolefigure, 0) = "0"
                hkl(NBpolefigure, 1) = "0"
                hkl(NBpolefigure, 2) = "0"
                hkl(NBpolefigure, 3) = "0"
                ' Releasing the slot lets the next file reuse it. Values already written there
                ' stay until they are overwritten.
                NBpolefigure = NBpolefigure - 1
                MsgBox("The file could not be properly read, please check the format or contact the TORVATRO team", MsgBoxStyle.Information, "TORVATRO")
            End Try
        Next
        ' The bound is inclusive because NBpolefigure is the last index here. Backgrounds are zero
        ' with fixed 2-theta positions 20 and 40, and ring Khi runs 0, 5, ..., 90.
        For ibx = 0 To NBpolefigure
            For jb = 1 To nbe_cour(ibx)
                bdf_inf(ibx, jb) = 0 : bdf_sup(ibx, jb) = 0
                tet2bdf_inf(ibx) = 20 : tet2bdf_sup(ibx) = 40
                khi(ibx, jb) = pasKhi(ibx) * (jb - 1) + Khi_min(ibx)
            Next jb
        Next ibx
        '
        For ibx = 0 To NBpolefigure
            For jb = 1 To nbe_cour(ibx)
                For ka = 1 To Nbe_cases(ibx)
                    khi2(ibx, jb, ka) = khi(ibx, jb)
                    ' Unlike the FAS path, Phi starts at 0 rather than at half a step.
                    Phix2(ibx, jb, ka) = (ka - 1) * pasphi(ibx)
                    bdf_inf2(ibx, jb, ka) = bdf_inf(ibx, jb)
                    bdf_sup2(ibx, jb, ka) = bdf_sup(ibx, jb)
                Next ka
            Next jb
        Next ibx
        Dim x(0) As String
    End Sub
    ''' <summary>
    ''' Builds an XIPF from the Read_POL fields, with figures 0..NBpolefigure. Read_POL does not set
    ''' commentaire(3), so the sample name comes from an earlier read on this instance, or is empty.
    ''' ICode_Scan is not set here.
    ''' </summary>
    Public Function Convert_POL_to_TORVATRO() As XIPF
        Dim CODL2 As New XIPF
        Try
            CODL2.NBpolefigure = NBpolefigure + 1
            Dim ibx As Integer
            With CODL2.Lo_Sample
                .Nom = Trim(commentaire(3))
                .Coef_Abs = 1 : .Height = 1 : .Width = 1 : .Thickness = 1 : .Rotation_Z = 0
                .Sample_Symmetry = "None"
                With .la_Phase
                    .Set_Phase_to_default_Cubic()
                End With
                Dim POL As Pole_Figure
                For ibx = 0 To NBpolefigure
                    POL = New Pole_Figure
                    With POL
                        .Experimental = True : .Normalized = False : .Regular_Grid = True
                        .PF_Type = "EXP"
                        .hkl(0) = hkl(ibx, 0).ToString
                        .hkl(1) = hkl(ibx, 1).ToString
                        .hkl(3) = hkl(ibx, 3).ToString
                        .tet = 24
                        .tet2 = 48
                        .Fentes_Largeur = 12
                        .Fentes_Hauteur = 10
                        .Collimateur_Largeur = 0.8
                        .Collimateur_Hauteur = 0.8
                        .PasKhi = pasKhi(ibx) : .PasPhi = pasphi(ibx)
                        .Nbe_Cour = nbe_cour(ibx) : .Nbe_Cases = Nbe_cases(ibx)
                        ReDim .intensite_reg(0 To nbe_cour(ibx), 0 To Nbe_cases(ibx))
                        ReDim .khi_reg(0 To nbe_cour(ibx), 0 To Nbe_cases(ibx))
                        ReDim .Phi_reg(0 To nbe_cour(ibx), 0 To Nbe_cases(ibx))
                        ReDim .bdf_inf_reg(0 To nbe_cour(ibx), 0 To Nbe_cases(ibx))
                        ReDim .bdf_sup_reg(0 To nbe_cour(ibx), 0 To Nbe_cases(ibx))

                        ReDim .Coef_Cor_reg(0 To nbe_cour(ibx), 0 To Nbe_cases(ibx))
                        For jb = 1 To nbe_cour(ibx)
                            For ka = 1 To Nbe_cases(ibx)
                                .khi_reg(jb, ka) = khi2(ibx, jb, ka)
                                .Phi_reg(jb, ka) = Phix2(ibx, jb, ka)
                                .intensite_reg(jb, ka) = intensite(ibx, jb, ka)
                                .bdf_inf_reg(jb, ka) = bdf_inf2(ibx, jb, ka)
                                .bdf_sup_reg(jb, ka) = bdf_sup2(ibx, jb, ka)
                                .Coef_Cor_reg(jb, ka) = 1
                            Next ka
                        Next jb
                    End With
                    CODL2.Les_figure_pole.Add(POL)
                Next ibx
            End With
        Catch exception As Exception
            MsgBox("Something went wrong during data conversion, please contact the TORVATRO team.")
        End Try
        Convert_POL_to_TORVATRO = CODL2
    End Function
    '
    'Read list data file (Neutron)
    '
    Public Sub read_LST(ByVal Nom_Fichiers() As String)
        Dim NF As System.IO.StreamReader ' As Integer            'file number

        Dim Nb_Fig As Integer = Nom_Fichiers.GetLength(0) 'number of pole figure in file
        Dim nbpo_tot As Integer           'total number of measures  current pole figure
        Dim numfig As Integer
        Dim data_ligne As String          'current line of the data file
        Dim data_colonne(1000) As String  'extracted data hkl, khi, phi, intensity, 
        Dim exemple1 As String

        Dim khi_old As Single
        Dim phi_old As Single
        Dim diff_sin As Single            'difference of sin between two successive measurement
        Dim NBpoints_lu As Integer


        Dim max_nbres As Integer          'used for memory allocation
        Dim i, j, kj As Integer
        max_nbres = 0
        ' Index 0 is unused because figures are numbered from 1.
        ReDim nbpo_crm(Nb_Fig)
        For i = 1 To Nb_Fig
            nbpo_crm(i) = 0
        Next i
        'allocate for memory storage
        ReDim hkl(Nb_Fig, 3)
        ' 300001 points per figure are reserved before the counts are known. The trim at the end
        ' shrinks the point dimension to the largest count.
        ReDim Preserve phi_crm(Nb_Fig, 300000)
        ReDim Preserve khi_crm(Nb_Fig, 300000)
        ReDim Preserve dphi_crm(Nb_Fig, 300000)
        ReDim Preserve dkhi_crm(Nb_Fig, 300000)
        ReDim Preserve Int_crm(Nb_Fig, 300000)
        'Loop on the figures to read

        'reallocate for the right number of data
        ReDim Khi_min(Nb_Fig - 1), khi_max(Nb_Fig - 1), pas_Khi(Nb_Fig - 1)
        ReDim Phi_min(Nb_Fig - 1), Phi_max(Nb_Fig - 1), pas_Phi(Nb_Fig - 1)
        For i = 1 To Nb_Fig
            NF = New System.IO.StreamReader(Nom_Fichiers(i - 1))
            Try
                ' Figure numbers continue from the current NBpolefigure, which this method does
                ' not reset. On a fresh instance the first file becomes figure 1.
                NBpolefigure = NBpolefigure + 1
                j = 0
                Do
                    data_ligne = NF.ReadLine
                    ' ReadLine returns Nothing at end of file, and VB treats Nothing = "" as True,
                    ' so both a blank line and the end of file stop the figure.
                    If data_ligne = "" Then Exit Do

                    data_ligne = Trim(data_ligne)
                    data_colonne = data_ligne.Split({";"c, ControlChars.Tab, " "c}, StringSplitOptions.RemoveEmptyEntries)
                    If data_colonne(0) = "" Then Exit Do
                    '
                    nbpo_crm(NBpolefigure) = nbpo_crm(NBpolefigure) + 1
                    ' The first three fields are Khi, Phi and intensity. Any further fields are
                    ' ignored.
                    khi_crm(NBpolefigure, j) = CSng(data_colonne(0))
                    phi_crm(NBpolefigure, j) = CSng(data_colonne(1))
                    dkhi_crm(NBpolefigure, j) = 5
                    dphi_crm(NBpolefigure, j) = 5
                    Int_crm(NBpolefigure, j) = CSng(data_colonne(2))
                    j = j + 1
                Loop Until j > 10000000
                '
                '
                NF.Close()
                '
                max_nbres = Math.Max(max_nbres, nbpo_crm(NBpolefigure) - 1)
                hkl(NBpolefigure, 1) = "0"
                hkl(NBpolefigure, 2) = "0"
                hkl(NBpolefigure, 3) = "0"
            Catch ex As Exception
                NF.Close()
                ' A local named MsgBox hides the MsgBox function inside this block, so the dialog
                ' object is built and shown instead.
                Dim MsgBox As New MessageBox("The *.LST file could not be properly read, please check the format or contact the TORVATRO team.", False, False, "echec")
                Dim dialog As DialogResult
                dialog = MsgBox.ShowDialog()
            End Try
        Next i
        '
        commentaire(3) = "Data from Neutron Diffraction"
        ' Only the flag is set. The Khi values read above are kept as given.
        Khi_90_crm = 1
        ' The extra arrays are also sized to the same bound, so every *_crm array has a slot for
        ' each point that a converter copies.
        ReDim Preserve phi_crm(Nb_Fig, max_nbres)
        ReDim Preserve khi_crm(Nb_Fig, max_nbres)
        ReDim Preserve dphi_crm(Nb_Fig, max_nbres)
        ReDim Preserve dkhi_crm(Nb_Fig, max_nbres)
        ReDim Preserve Int_crm(Nb_Fig, max_nbres)
        ReDim Preserve FWHM_crm(Nb_Fig, max_nbres)
        ReDim Preserve d2T_crm(Nb_Fig, max_nbres)
        ReDim Preserve FormFact_crm(Nb_Fig, max_nbres)
        ReDim Preserve Dyss_crm(Nb_Fig, max_nbres)
        ReDim Preserve WRP_crm(Nb_Fig, max_nbres)
        ReDim Preserve BkG_crm(Nb_Fig, max_nbres)


    End Sub
    '
    Public Sub read_TXT(ByVal Nom_Fichiers() As String, ByVal Nb_Header() As Integer, ByVal Separateur() As String, ByVal radians_degres As Integer, ByVal Khi_inverse As Integer, ByVal Colonne_phi_crm As Integer, ByVal Colonne_Khi_crm As Integer, ByVal Colonne_intens_crm As Integer)
        '
        Dim Nb_Fig As Integer = Nom_Fichiers.GetLength(0)
        Dim NF As System.IO.StreamReader ' As Integer            'file number
        Dim nbpo_tot As Integer           'total number of measures  current pole figure
        Dim numfig As Integer
        Dim data_ligne As String          'current line of the data file
        Dim data_colonne(1000) As String  'extracted data hkl, khi, phi, intensity,
        Dim max_nbres As Integer          'used for memory allocation
        Dim diff_sin As Single            'difference of sin between two successive measurement
        Dim nbres2 As Integer
        Dim alpha1 As Single
        Dim beta1 As Single
        Dim gamma1 As Single
        Dim alpha2 As Single
        Dim beta2 As Single
        Dim gamma2 As Single
        Dim delta As Single
        Dim Mdelta As Single
        Dim Ndelta As Integer
        Dim NBpoints_lu As Integer
        Dim i, j, kj As Integer
        max_nbres = 0
        ' Allocations mirror read_LST. Here NBpolefigure is reset to 0, so the files become
        ' figures 1..Nb_Fig.
        ReDim hkl(Nb_Fig, 3)
        ReDim nbpo_crm(Nb_Fig)
        'initialize pole figure
        For i = 1 To Nb_Fig
            nbpo_crm(i) = 0
        Next i
        'allocate for memory storage
        ReDim hkl(Nb_Fig, 3)
        ReDim Preserve phi_crm(Nb_Fig, 300000)
        ReDim Preserve khi_crm(Nb_Fig, 300000)
        ReDim Preserve dphi_crm(Nb_Fig, 300000)
        ReDim Preserve dkhi_crm(Nb_Fig, 300000)
        ReDim Preserve Int_crm(Nb_Fig, 300000)
        'Loop on the figures to read
        'reallocate for the right number of data
        ReDim Khi_min(Nb_Fig - 1), khi_max(Nb_Fig - 1), pas_Khi(Nb_Fig - 1)
        ReDim Phi_min(Nb_Fig - 1), Phi_max(Nb_Fig - 1), pas_Phi(Nb_Fig - 1)
        ReDim nbpo_crm(Nb_Fig)
        For i = 1 To Nb_Fig
            nbpo_crm(i) = 0
        Next i
        NBpolefigure = 0
        Dim Mint As Single
        For i = 1 To Nb_Fig
            NF = New System.IO.StreamReader(Nom_Fichiers(i - 1))
            Try
                NBpolefigure = NBpolefigure + 1
                ' Skips Nb_Header(i) lines of this file before the data.
                For j = 0 To Nb_Header(i) - 1
                    data_ligne = NF.ReadLine
                Next j
                ' Lecture des data
                j = 0
                Do
                    data_ligne = NF.ReadLine
                    If data_ligne = "" Then Exit Do
                    '
                    data_ligne = Trim(data_ligne)
                    ' Only the first character of the separator string is used. Empty fields are
                    ' dropped, so repeated separators count as one.
                    data_colonne = data_ligne.Split({CChar(Separateur(i))}, StringSplitOptions.RemoveEmptyEntries)
                    If data_colonne(0) = "" Then Exit Do
                    '
                    nbpo_crm(NBpolefigure) = nbpo_crm(NBpolefigure) + 1
                    ' Widths set here are replaced below by the estimated step. Only the branch
                    ' choice decides whether columns 3 and 4 must exist and parse.
                    If Nb_colonne_crm > 4 Then
                        khi_crm(NBpolefigure, j) = CSng(data_colonne(Colonne_Khi_crm - 1))
                        phi_crm(NBpolefigure, j) = CSng(data_colonne(Colonne_phi_crm - 1))
                        dkhi_crm(NBpolefigure, j) = CSng(data_colonne(2))
                        dphi_crm(NBpolefigure, j) = CSng(data_colonne(3))
                        Int_crm(NBpolefigure, j) = CSng(data_colonne(Colonne_intens_crm - 1))
                    Else
                        khi_crm(NBpolefigure, j) = CSng(data_colonne(Colonne_Khi_crm - 1))
                        phi_crm(NBpolefigure, j) = CSng(data_colonne(Colonne_phi_crm - 1))
                        dkhi_crm(NBpolefigure, j) = 1
                        dphi_crm(NBpolefigure, j) = 1
                        Int_crm(NBpolefigure, j) = CSng(data_colonne(Colonne_intens_crm - 1))
                    End If
                    j = j + 1
                Loop Until j > 1000000
                radians_crm = radians_degres
                If radians_crm = 1 Then
                    For j = 0 To nbpo_crm(NBpolefigure) - 1
                        ' Dividing by rad is the inverse of the khi * rad used for the
                        ' trigonometry below, so the stored angles end up in the same unit as
                        ' non-radian files.
                        khi_crm(NBpolefigure, j) = khi_crm(NBpolefigure, j) / rad
                        phi_crm(NBpolefigure, j) = phi_crm(NBpolefigure, j) / rad
                        dkhi_crm(NBpolefigure, j) = dkhi_crm(NBpolefigure, j) / rad
                        dphi_crm(NBpolefigure, j) = dphi_crm(NBpolefigure, j) / rad
                    Next
                End If
                Khi_90_crm = Khi_inverse
                If Khi_90_crm = 1 Then
                    For j = 0 To nbpo_crm(NBpolefigure) - 1
                        ' For example, a stored Khi of 30 becomes 60.
                        khi_crm(NBpolefigure, j) = 90 - khi_crm(NBpolefigure, j)
                        phi_crm(NBpolefigure, j) = phi_crm(NBpolefigure, j)
                    Next
                Else
                    For j = 0 To nbpo_crm(NBpolefigure) - 1
                        khi_crm(NBpolefigure, j) = khi_crm(NBpolefigure, j)
                        phi_crm(NBpolefigure, j) = phi_crm(NBpolefigure, j)
                    Next
                End If
                Mint = 0
                For j = 0 To nbpo_crm(NBpolefigure) - 1
                    If khi_crm(NBpolefigure, j) > Mint Then Mint = khi_crm(NBpolefigure, j)
                Next
                '
                'Obtain pas_Khi value (should be one single step)
                diff_sin = 0
                Ndelta = 0
                For j = 0 To nbpo_crm(NBpolefigure) - 2
                    alpha1 = Math.Sin(khi_crm(NBpolefigure, j) * rad) * Math.Cos(phi_crm(NBpolefigure, j) * rad)
                    beta1 = Math.Sin(khi_crm(NBpolefigure, j) * rad) * Math.Sin(phi_crm(NBpolefigure, j) * rad)
                    gamma1 = Math.Cos(khi_crm(NBpolefigure, j) * rad)
                    alpha2 = Math.Sin(khi_crm(NBpolefigure, j + 1) * rad) * Math.Cos(phi_crm(NBpolefigure, j + 1) * rad)
                    beta2 = Math.Sin(khi_crm(NBpolefigure, j + 1) * rad) * Math.Sin(phi_crm(NBpolefigure, j + 1) * rad)
                    gamma2 = Math.Cos(khi_crm(NBpolefigure, j + 1) * rad)
                    delta = Math.Acos(alpha1 * alpha2 + beta1 * beta2 + gamma1 * gamma2)
                    If (delta < 10 * rad) Then
                        diff_sin = diff_sin + delta
                        Ndelta = Ndelta + 1
                    End If
                Next j
                ' If no pair is closer than 10 degrees, Ndelta is 0 and the Single division gives
                ' NaN instead of an error.
                diff_sin = diff_sin / Ndelta
                'affecte la variable pas_khi
                For j = 0 To nbpo_crm(NBpolefigure) - 1
                    ' The same mean spacing, converted back from radians, becomes both the Khi and
                    ' Phi width of every point.
                    dkhi_crm(NBpolefigure, j) = diff_sin / rad
                    dphi_crm(NBpolefigure, j) = diff_sin / rad
                Next j
                '
                'Indicate end of reading loop
                NF.Close()
                '
                max_nbres = Math.Max(max_nbres, nbpo_crm(NBpolefigure) - 1)
                hkl(NBpolefigure, 1) = "0"
                hkl(NBpolefigure, 2) = "0"
                hkl(NBpolefigure, 3) = "0"
            Catch ex As Exception
                NF.Close()
                Dim MsgBox As New MessageBox("The *.TXT file could not be properly read, please check the format or contact the TORVATRO team.", False, False, "echec")
                Dim dialog As DialogResult
                dialog = MsgBox.ShowDialog()
            End Try
        Next i
        '
        commentaire(3) = "Data from TXT file"
        ' A unit cube with 90-degree angles is set because text files carry no lattice.
        syma = 1 : symb = 1 : symc = 1 : symal = 90 : symbe = 90 : symga = 90
        ReDim Preserve phi_crm(Nb_Fig, max_nbres)
        ReDim Preserve khi_crm(Nb_Fig, max_nbres)
        ReDim Preserve dphi_crm(Nb_Fig, max_nbres)
        ReDim Preserve dkhi_crm(Nb_Fig, max_nbres)
        ReDim Preserve Int_crm(Nb_Fig, max_nbres)
        ReDim Preserve FWHM_crm(Nb_Fig, max_nbres)
        ReDim Preserve d2T_crm(Nb_Fig, max_nbres)
        ReDim Preserve FormFact_crm(Nb_Fig, max_nbres)
        ReDim Preserve Dyss_crm(Nb_Fig, max_nbres)
        ReDim Preserve WRP_crm(Nb_Fig, max_nbres)
        ReDim Preserve BkG_crm(Nb_Fig, max_nbres)
    End Sub
    '
    'read of the CRM data file (used by Bruker, Siemens for example)
    '
    Public Sub Read_CRM(ByVal Nom_Fichier() As String)
        Dim max_nbres As Integer
        Dim Nb_Fig As Integer
        Dim NF As System.IO.StreamReader ' As Integer            'file number
        Dim nbpo_tot As Integer           'total number of measures  current pole figure
        Dim numfig As Integer
        Dim data_ligne As String          'current line of the data file
        Dim data_colonne(1000) As String  'extracted data hkl, khi, phi, intensity,
        Dim num_colonne As Integer
        Dim exemple1 As String
        Dim khi_old As Single
        Dim phi_old As Single
        Dim diff_sin As Single            'difference of sin between two successive measurement
        Dim NBpoints_lu As Integer
        Dim i, j, kj As Integer

        Nb_Fig = Nom_Fichier.Length
        max_nbres = 0
        For i = 1 To Nb_Fig
            '
            NF = New System.IO.StreamReader(Nom_Fichier(i - 1))
            '
            Try
                'Lecture des data
                NBpolefigure = NBpolefigure + 1
                data_ligne = NF.ReadLine
                '
                data_ligne = NF.ReadLine
                '
                data_ligne = NF.ReadLine
                ' The field count of this line, not of the data lines, chooses between the 10- and
                ' 11-column data layouts below.
                data_colonne = data_ligne.Split(";"c)
                Nb_colonne_crm = data_colonne.Length
                '
                data_ligne = NF.ReadLine
                data_colonne = data_ligne.Split(";"c)
                num_colonne = data_colonne.Length
                '
                'Cas du fichier qui ne mentionne que les indices hkl de la phase principale
                '
                If num_colonne < 4 Then
                    If NBpolefigure > 1 Then
                        For kj = 1 To NBpolefigure - 1
                            If data_colonne(0) = hkl(kj, 1) And data_colonne(1) = hkl(kj, 2) And data_colonne(2) = hkl(kj, 3) Then
                                MsgBox("This pole figure is already loaded", MsgBoxStyle.Information, "TORVATRO")
                                NBpolefigure = NBpolefigure - 1
                                GoTo Fin_Fichier
                            End If
                        Next
                    End If
                    hkl(NBpolefigure, 1) = Trim(data_colonne(0))
                    hkl(NBpolefigure, 2) = Trim(data_colonne(1))
                    hkl(NBpolefigure, 3) = Trim(data_colonne(2))
                Else
                    '
                    'Cas avec indices hkl et leurs poids pour chaque phase
                    '
                    hkl_multi_Nb(NBpolefigure) = num_colonne / 4
                    '
                    For ip = 0 To hkl_multi_Nb(NBpolefigure) - 1
                        hkl_multi(NBpolefigure, ip, 1) = Trim(data_colonne(0 + ip * 4))
                        hkl_multi(NBpolefigure, ip, 2) = Trim(data_colonne(1 + ip * 4))
                        hkl_multi(NBpolefigure, ip, 3) = Trim(data_colonne(2 + ip * 4))
                        hkl_multi_poids(NBpolefigure, ip) = CType(data_colonne(3 + ip * 4), Single)
                    Next ip
                    hkl(NBpolefigure, 1) = Trim(data_colonne(0))
                    hkl(NBpolefigure, 2) = Trim(data_colonne(1))
                    hkl(NBpolefigure, 3) = Trim(data_colonne(2))
                End If
                '
                'Params de symétrie
                '
                data_ligne = NF.ReadLine
                data_colonne = data_ligne.Split(";"c)
                syma = CType(data_colonne(0), Single)
                symb = CType(data_colonne(1), Single)
                symc = CType(data_colonne(2), Single)
                symal = CType(data_colonne(3), Single)
                symbe = CType(data_colonne(4), Single)
                symga = CType(data_colonne(5), Single)
                '
                data_ligne = NF.ReadLine
                ' The declared point count drives the read loop below, and the file must hold at
                ' least that many data lines.
                data_colonne = data_ligne.Split(";"c)
                nbpo_crm(NBpolefigure) = CType(data_colonne(0), Integer)
                tet(NBpolefigure) = CType(data_colonne(1), Single)
                tet2(NBpolefigure) = CType(data_colonne(2), Single)
                ' The arrays grow only when this figure has more points than any earlier one in
                ' this call. ReDim Preserve changes only the point dimension and keeps earlier
                ' figures.
                If max_nbres < (nbpo_crm(NBpolefigure) - 1) Then
                    ReDim Preserve phi_crm(Nb_Fig, nbpo_crm(NBpolefigure) - 1), khi_crm(Nb_Fig, nbpo_crm(NBpolefigure) - 1)
                    ReDim Preserve dphi_crm(Nb_Fig, nbpo_crm(NBpolefigure) - 1), dkhi_crm(Nb_Fig, nbpo_crm(NBpolefigure) - 1)
                    ReDim Preserve FWHM_crm(Nb_Fig, nbpo_crm(NBpolefigure) - 1), Int_crm(Nb_Fig, nbpo_crm(NBpolefigure) - 1)
                    ReDim Preserve d2T_crm(Nb_Fig, nbpo_crm(NBpolefigure) - 1), FormFact_crm(Nb_Fig, nbpo_crm(NBpolefigure) - 1)
                    ReDim Preserve Dyss_crm(Nb_Fig, nbpo_crm(NBpolefigure) - 1), WRP_crm(Nb_Fig, nbpo_crm(NBpolefigure) - 1)
                    ReDim Preserve BkG_crm(Nb_Fig, nbpo_crm(NBpolefigure) - 1)
                End If
                max_nbres = Math.Max(max_nbres, nbpo_crm(NBpolefigure) - 1)
                ' Any other column count reads no data lines, and this figure keeps its declared
                ' count with zero-filled points.
                Select Case Nb_colonne_crm
                    Case 10
                        XRY_Canal_BkG = False
                        For j = 0 To nbpo_crm(NBpolefigure) - 1
                            data_ligne = NF.ReadLine
                            data_colonne = data_ligne.Split(";"c)
                            khi_crm(NBpolefigure, j) = CType(data_colonne(0), Single)
                            phi_crm(NBpolefigure, j) = CType(data_colonne(1), Single)
                            ' Negative Phi values are wrapped, so -90 becomes 270.
                            If phi_crm(NBpolefigure, j) < 0 Then phi_crm(NBpolefigure, j) += 360
                            ' Widths are taken as absolute values with a floor of 0.1, so -0.05
                            ' becomes 0.1. Negative intensities are clipped to 0.
                            dkhi_crm(NBpolefigure, j) = CType(Math.Max(System.Math.Abs(CType(data_colonne(2), Single)), 0.1), Single)
                            dphi_crm(NBpolefigure, j) = CType(Math.Max(System.Math.Abs(CType(data_colonne(3), Single)), 0.1), Single)
                            Int_crm(NBpolefigure, j) = Math.Max(CType(data_colonne(4), Single), 0.0F)
                            FWHM_crm(NBpolefigure, j) = CType(data_colonne(5), Single)
                            d2T_crm(NBpolefigure, j) = CType(data_colonne(6), Single)
                            FormFact_crm(NBpolefigure, j) = CType(data_colonne(7), Single)
                            Dyss_crm(NBpolefigure, j) = CType(data_colonne(8), Single)
                            WRP_crm(NBpolefigure, j) = CType(data_colonne(9), Single)
                        Next
                    Case 11
                        XRY_Canal_BkG = True
                        For j = 0 To nbpo_crm(NBpolefigure) - 1
                            data_ligne = NF.ReadLine
                            data_colonne = data_ligne.Split(";"c)
                            khi_crm(NBpolefigure, j) = CType(data_colonne(0), Single)
                            phi_crm(NBpolefigure, j) = CType(data_colonne(1), Single)
                            If phi_crm(NBpolefigure, j) < 0 Then phi_crm(NBpolefigure, j) += 360
                            dkhi_crm(NBpolefigure, j) = CType(Math.Max(System.Math.Abs(CType(data_colonne(2), Single)), 0.1), Single)
                            dphi_crm(NBpolefigure, j) = CType(Math.Max(System.Math.Abs(CType(data_colonne(3), Single)), 0.1), Single)
                            Int_crm(NBpolefigure, j) = Math.Max(CType(data_colonne(4), Single), 0.0F)
                            FWHM_crm(NBpolefigure, j) = CType(data_colonne(5), Single)
                            d2T_crm(NBpolefigure, j) = CType(data_colonne(6), Single)
                            FormFact_crm(NBpolefigure, j) = CType(data_colonne(7), Single)
                            Dyss_crm(NBpolefigure, j) = CType(data_colonne(8), Single)
                            WRP_crm(NBpolefigure, j) = CType(data_colonne(9), Single)
                            BkG_crm(NBpolefigure, j) = CType(data_colonne(10), Single)
                        Next
                End Select
' The duplicate-figure jump lands here, so the reader is still closed.
Fin_Fichier:
                'Indicate end of reading loop
                NF.Close()
                '
            Catch ex As Exception
                NF.Close()
                MsgBox("The file could not be properly read, please check the format or contact the TORVATRO team", MsgBoxStyle.Information, "TORVATRO")
            End Try
        Next i
        '
    End Sub
    '
    'changement de code
    '
    Public Function Convert_CRM_to_TORVATRO() As XIPF
        Dim CODL2 As New XIPF
        Try
            CODL2.NBpolefigure = NBpolefigure
            With CODL2.Lo_Sample
                .Nom = Trim(commentaire(3))
                .Coef_Abs = 1 : .Height = 1 : .Width = 1 : .Thickness = 1 : .Rotation_Z = 0
                .Sample_Symmetry = "None"
                With .la_Phase
                    .latt_a = syma
                    .Latt_b = symb
                    .latt_c = symc
                    .latt_al = symal
                    .latt_be = symbe
                    .latt_ga = symga
                    .SystemCrist = detectsym(.latt_a, .Latt_b, .latt_c, .latt_al, .latt_be, .latt_ga)
                    Dim point_sym As Integer
                    .space_group_from_Laue(.SystemCrist)
                    .rempli_structure_phase_from_space_groupe(.Spatial_Grp)
                End With
                Dim POL As Pole_Figure
                For ibx = 0 To NBpolefigure - 1
                    POL = New Pole_Figure
                    With POL
                        ' canal BKG
                        ' lecture tel quel
                        .Canal_BKG = XRY_Canal_BkG
                        .Experimental = True
                        .Normalized = False
                        .Regular_Grid = False
                        ' More than one phase marks the figure as "MXP" with its weighted index
                        ' sets. Stored columns 1..3 go to slots 0, 1 and 3.
                        If (hkl_multi_Nb(ibx + 1) > 1) Then
                            .PF_Type = "MXP" : .hkl_multi_Nb = hkl_multi_Nb(ibx + 1)
                            For iph = 0 To hkl_multi_Nb(ibx + 1) - 1
                                .hkl_multi(iph, 0) = hkl_multi(ibx + 1, iph, 1).ToString
                                .hkl_multi(iph, 1) = hkl_multi(ibx + 1, iph, 2).ToString
                                .hkl_multi(iph, 3) = hkl_multi(ibx + 1, iph, 3).ToString
                                .hkl_poids(iph) = hkl_multi_poids(ibx + 1, iph)
                            Next iph
                            .hkl(0) = hkl(ibx + 1, 1).ToString
                            .hkl(1) = hkl(ibx + 1, 2).ToString
                            .hkl(3) = hkl(ibx + 1, 3).ToString
                        Else
                            .PF_Type = "EXP"
                            .hkl(0) = hkl(ibx + 1, 1).ToString
                            .hkl(1) = hkl(ibx + 1, 2).ToString
                            .hkl(3) = hkl(ibx + 1, 3).ToString
                        End If
                        .tet = tet(ibx + 1)
                        .tet2 = tet2(ibx + 1)
                        'Non present dans ces fichiers, mis a defaut
                        .Fentes_Largeur = 12
                        .Fentes_Hauteur = 10
                        .Collimateur_Largeur = 0.8
                        .Collimateur_Hauteur = 0.8
                        '--------
                        .PasKhi = 5
                        .PasPhi = 5
                        ' Detection d'un sampling régulier
                        .Regular_Grid = True
                        Dim Khi_Values(nbpo_crm(ibx + 1) - 1) As Single
                        Dim Phi_Values(nbpo_crm(ibx + 1) - 1) As Single
                        For ic = 0 To nbpo_crm(ibx + 1) - 1
                            Khi_Values(ic) = khi_crm(ibx + 1, ic)
                            Phi_Values(ic) = phi_crm(ibx + 1, ic)
                        Next ic
                        ' Distinct keeps values in first-seen order, and indexing the result walks
                        ' that order. The spacing test therefore follows file order and needs
                        ' every gap to equal the first one exactly.
                        Dim Khi_Unique_values = Khi_Values.Distinct()
                        Dim Phi_Unique_values = Phi_Values.Distinct()
                        Dim Pas_Value As Single
                        Pas_Value = Phi_Unique_values(1) - Phi_Unique_values(0)
                        For ic = 0 To Phi_Unique_values.Count - 2
                            If Phi_Unique_values(ic + 1) - Phi_Unique_values(ic) <> Pas_Value Then
                                .Regular_Grid = False
                                Exit For
                            End If
                        Next ic
                        Pas_Value = Khi_Unique_values(1) - Khi_Unique_values(0)
                        For ic = 0 To Khi_Unique_values.Count - 2
                            If Khi_Unique_values(ic + 1) - Khi_Unique_values(ic) <> Pas_Value Then
                                .Regular_Grid = False
                                Exit For
                            End If
                        Next ic
                        'Test pour distinguer les PF du XRD d'un plan (.5 degre de step) interpole
                        If nbpo_crm(ibx + 1) < 500 Then .Regular_Grid = False
                        '
                        If .Regular_Grid Then
                            .PasKhi = Khi_Unique_values(1) - Khi_Unique_values(0)
                            .PasPhi = Phi_Unique_values(1) - Phi_Unique_values(0)
                            .Nbe_Cour = Khi_Unique_values.Count
                            .Nbe_Cases = Phi_Unique_values.Count
                            Dim indexm As Integer = -1
                            ReDim .Phi_reg(0 To .Nbe_Cour, 0 To .Nbe_Cases)
                            ReDim .khi_reg(0 To .Nbe_Cour, 0 To .Nbe_Cases)
                            ReDim .intensite_reg(0 To .Nbe_Cour, 0 To .Nbe_Cases)
                            ReDim .bdf_inf_reg(0 To .Nbe_Cour, 0 To .Nbe_Cases)
                            ReDim .bdf_sup_reg(0 To .Nbe_Cour, 0 To .Nbe_Cases)
                            ReDim .Coef_Cor_reg(0 To .Nbe_Cour, 0 To .Nbe_Cases)
                            For j1 = 1 To .Nbe_Cour
                                For j2 = 1 To .Nbe_Cases
                                    indexm = indexm + 1
                                    .intensite_reg(j1, j2) = Int_crm(ibx + 1, indexm)
                                    .khi_reg(j1, j2) = (j1 - 1) * .PasKhi
                                    .Phi_reg(j1, j2) = (j2 - 1) * .PasPhi
                                    .bdf_inf_reg(j1, j2) = 0
                                    .bdf_sup_reg(j1, j2) = 0
                                    .Coef_Cor_reg(j1, j2) = 1
                                Next
                            Next
                            ' When Phi runs from 0 to 360 inclusive, the 360 column repeats 0 and
                            ' is dropped from the count. For example, 73 values at 5 degrees give
                            ' 72 cells, while the arrays keep the extra column.
                            If .Phi_reg(1, 1) = 0 And .Phi_reg(1, .Nbe_Cases) = 360 Then
                                .Nbe_Cases = .Nbe_Cases - 1
                            End If
                            .nbpo_crm = 0
                        Else
                            ' Irregular figures keep every point with its widths and extra
                            ' columns. Grid counts are zero, and the point arrays are indexed
                            ' 0..nbpo_crm - 1.
                            .Nbe_Cour = 0
                            .Nbe_Cases = 0
                            .nbpo_crm = nbpo_crm(ibx + 1)
                            ReDim .phi_crm(0 To nbpo_crm(ibx + 1) - 1)
                            ReDim .khi_crm(0 To nbpo_crm(ibx + 1) - 1)
                            ReDim .dphi_crm(0 To nbpo_crm(ibx + 1) - 1)
                            ReDim .dkhi_crm(0 To nbpo_crm(ibx + 1) - 1)
                            ReDim .FWHM_crm(0 To nbpo_crm(ibx + 1) - 1)
                            ReDim .Int_crm(0 To nbpo_crm(ibx + 1) - 1)
                            ReDim .d2T_crm(0 To nbpo_crm(ibx + 1) - 1)
                            ReDim .FormFact_crm(0 To nbpo_crm(ibx + 1) - 1)
                            ReDim .Dyss_crm(0 To nbpo_crm(ibx + 1) - 1)
                            ReDim .WRP_crm(0 To nbpo_crm(ibx + 1) - 1)
                            ReDim .BkG_crm(0 To nbpo_crm(ibx + 1) - 1)
                            For j = 0 To nbpo_crm(ibx + 1) - 1
                                .khi_crm(j) = khi_crm(ibx + 1, j)
                                .phi_crm(j) = phi_crm(ibx + 1, j)
                                .dkhi_crm(j) = dkhi_crm(ibx + 1, j)
                                .dphi_crm(j) = dphi_crm(ibx + 1, j)
                                .Int_crm(j) = Int_crm(ibx + 1, j)
                                .d2T_crm(j) = d2T_crm(ibx + 1, j)
                                .FWHM_crm(j) = FWHM_crm(ibx + 1, j)
                                .FormFact_crm(j) = FormFact_crm(ibx + 1, j)
                                .Dyss_crm(j) = Dyss_crm(ibx + 1, j)
                                .WRP_crm(j) = WRP_crm(ibx + 1, j)
                                .BkG_crm(j) = BkG_crm(ibx + 1, j)
                            Next j
                            ' Max and Min come from LINQ over the copied point arrays.
                            .Intens_Max = .Int_crm.Max()
                            .Intens_Min = .Int_crm.Min()
                            .Max_Khi = .khi_crm.Max()
                        End If
                    End With
                    CODL2.Les_figure_pole.Add(POL)
                Next ibx
            End With
        Catch ex As Exception
            Dim MsgBox As New MessageBox("Something went wrong during data conversion (CRM to TORVATRO), please contact the TORVATRO team.", False, False, "echec")
            Dim dialog As DialogResult
            dialog = MsgBox.ShowDialog()
        End Try
        Convert_CRM_to_TORVATRO = CODL2
    End Function
    ''' <summary>
    ''' Performs the same per-figure grid-or-points construction as Convert_CRM_to_TORVATRO, but
    ''' collects the figures in an EXPF list and sets no sample or phase data.
    ''' </summary>
    Public Function Convert_CRM_to_EXPF() As EXPF
        Dim CODL2 As New EXPF
        Try
            CODL2.Nb_Pole_Fig = NBpolefigure
            CODL2.List_PF = New List(Of Pole_Figure)
            Dim POL As Pole_Figure
            For ibx = 0 To NBpolefigure - 1
                POL = New Pole_Figure
                With POL
                    ' canal BKG
                    ' lecture tel quel
                    .Canal_BKG = XRY_Canal_BkG
                    .Experimental = True
                    .Normalized = False
                    .Regular_Grid = False
                    ' Multi-phase figures copy every weighted index set, while single-phase
                    ' figures copy stored columns 1..3 into slots 0, 1 and 3.
                    If (hkl_multi_Nb(ibx + 1) > 1) Then
                        .PF_Type = "MXP" : .hkl_multi_Nb = hkl_multi_Nb(ibx + 1)
                        For iph = 0 To hkl_multi_Nb(ibx + 1) - 1
                            .hkl_multi(iph, 0) = hkl_multi(ibx + 1, iph, 1).ToString
                            .hkl_multi(iph, 1) = hkl_multi(ibx + 1, iph, 2).ToString
                            .hkl_multi(iph, 3) = hkl_multi(ibx + 1, iph, 3).ToString
                            .hkl_poids(iph) = hkl_multi_poids(ibx + 1, iph)
                        Next iph
                        .hkl(0) = hkl(ibx + 1, 1).ToString
                        .hkl(1) = hkl(ibx + 1, 2).ToString
                        .hkl(3) = hkl(ibx + 1, 3).ToString
                    Else
                        .PF_Type = "EXP"
                        .hkl(0) = hkl(ibx + 1, 1).ToString
                        .hkl(1) = hkl(ibx + 1, 2).ToString
                        .hkl(3) = hkl(ibx + 1, 3).ToString
                    End If
                    .tet = tet(ibx + 1)
                    .tet2 = tet2(ibx + 1)
                    'Non present dans ces fichiers, mis a defaut
                    .Fentes_Largeur = 12
                    .Fentes_Hauteur = 10
                    .Collimateur_Largeur = 0.8
                    .Collimateur_Hauteur = 0.8
                    '--------
                    .PasKhi = 5
                    .PasPhi = 5
                    ' Detection d'un sampling régulier
                    .Regular_Grid = True
                    Dim Khi_Values(nbpo_crm(ibx + 1) - 1) As Single
                    Dim Phi_Values(nbpo_crm(ibx + 1) - 1) As Single
                    For ic = 0 To nbpo_crm(ibx + 1) - 1
                        Khi_Values(ic) = khi_crm(ibx + 1, ic)
                        Phi_Values(ic) = phi_crm(ibx + 1, ic)
                    Next ic
                    Dim Khi_Unique_values = Khi_Values.Distinct()
                    Dim Phi_Unique_values = Phi_Values.Distinct()
                    Dim Pas_Value As Single
                    Pas_Value = Phi_Unique_values(1) - Phi_Unique_values(0)
                    For ic = 0 To Phi_Unique_values.Count - 2
                        If Phi_Unique_values(ic + 1) - Phi_Unique_values(ic) <> Pas_Value Then
                            .Regular_Grid = False
                            Exit For
                        End If
                    Next ic
                    Pas_Value = Khi_Unique_values(1) - Khi_Unique_values(0)
                    For ic = 0 To Khi_Unique_values.Count - 2
                        If Khi_Unique_values(ic + 1) - Khi_Unique_values(ic) <> Pas_Value Then
                            .Regular_Grid = False
                            Exit For
                        End If
                    Next ic
                    'Test pour distinguer les PF du XRD d'un plan (.5 degre de step) interpole
                    If nbpo_crm(ibx + 1) < 500 Then .Regular_Grid = False
                    '
                    If .Regular_Grid Then
                        .PasKhi = Khi_Unique_values(1) - Khi_Unique_values(0)
                        .PasPhi = Phi_Unique_values(1) - Phi_Unique_values(0)
                        .Nbe_Cour = Khi_Unique_values.Count
                        .Nbe_Cases = Phi_Unique_values.Count
                        ' The running index walks the points in file order across rings and cells,
                        ' so the file order must be Khi-major for the cells to line up.
                        Dim indexm As Integer = -1
                        ReDim .Phi_reg(0 To .Nbe_Cour, 0 To .Nbe_Cases)
                        ReDim .khi_reg(0 To .Nbe_Cour, 0 To .Nbe_Cases)
                        ReDim .intensite_reg(0 To .Nbe_Cour, 0 To .Nbe_Cases)
                        ReDim .bdf_inf_reg(0 To .Nbe_Cour, 0 To .Nbe_Cases)
                        ReDim .bdf_sup_reg(0 To .Nbe_Cour, 0 To .Nbe_Cases)
                        ReDim .Coef_Cor_reg(0 To .Nbe_Cour, 0 To .Nbe_Cases)
                        For j1 = 1 To .Nbe_Cour
                            For j2 = 1 To .Nbe_Cases
                                indexm = indexm + 1
                                .intensite_reg(j1, j2) = Int_crm(ibx + 1, indexm)
                                .khi_reg(j1, j2) = (j1 - 1) * .PasKhi
                                .Phi_reg(j1, j2) = (j2 - 1) * .PasPhi
                                .bdf_inf_reg(j1, j2) = 0
                                .bdf_sup_reg(j1, j2) = 0
                                .Coef_Cor_reg(j1, j2) = 1
                            Next
                        Next
                        If .Phi_reg(1, 1) = 0 And .Phi_reg(1, .Nbe_Cases) = 360 Then
                            .Nbe_Cases = .Nbe_Cases - 1
                        End If
                        .nbpo_crm = 0
                    Else
                        ' Point-list figures copy every *_crm column for this figure and record
                        ' the intensity range and the largest Khi.
                        .Nbe_Cour = 0
                        .Nbe_Cases = 0
                        .nbpo_crm = nbpo_crm(ibx + 1)
                        ReDim .phi_crm(0 To nbpo_crm(ibx + 1) - 1)
                        ReDim .khi_crm(0 To nbpo_crm(ibx + 1) - 1)
                        ReDim .dphi_crm(0 To nbpo_crm(ibx + 1) - 1)
                        ReDim .dkhi_crm(0 To nbpo_crm(ibx + 1) - 1)
                        ReDim .FWHM_crm(0 To nbpo_crm(ibx + 1) - 1)
                        ReDim .Int_crm(0 To nbpo_crm(ibx + 1) - 1)
                        ReDim .d2T_crm(0 To nbpo_crm(ibx + 1) - 1)
                        ReDim .FormFact_crm(0 To nbpo_crm(ibx + 1) - 1)
                        ReDim .Dyss_crm(0 To nbpo_crm(ibx + 1) - 1)
                        ReDim .WRP_crm(0 To nbpo_crm(ibx + 1) - 1)
                        ReDim .BkG_crm(0 To nbpo_crm(ibx + 1) - 1)
                        For j = 0 To nbpo_crm(ibx + 1) - 1
                            .khi_crm(j) = khi_crm(ibx + 1, j)
                            .phi_crm(j) = phi_crm(ibx + 1, j)
                            .dkhi_crm(j) = dkhi_crm(ibx + 1, j)
                            .dphi_crm(j) = dphi_crm(ibx + 1, j)
                            .Int_crm(j) = Int_crm(ibx + 1, j)
                            .d2T_crm(j) = d2T_crm(ibx + 1, j)
                            .FWHM_crm(j) = FWHM_crm(ibx + 1, j)
                            .FormFact_crm(j) = FormFact_crm(ibx + 1, j)
                            .Dyss_crm(j) = Dyss_crm(ibx + 1, j)
                            .WRP_crm(j) = WRP_crm(ibx + 1, j)
                            .BkG_crm(j) = BkG_crm(ibx + 1, j)
                        Next j
                        .Intens_Max = .Int_crm.Max()
                        .Intens_Min = .Int_crm.Min()
                        .Max_Khi = .khi_crm.Max()
                    End If
                End With
                CODL2.List_PF.Add(POL)
            Next ibx
        Catch ex As Exception
            Dim MsgBox As New MessageBox("Something went wrong during data conversion (CRM to TORVATRO), please contact the TORVATRO team.", False, False, "echec")
            Dim dialog As DialogResult
            dialog = MsgBox.ShowDialog()
        End Try
        Convert_CRM_to_EXPF = CODL2
    End Function
    Public Sub Read_DT2(ByVal Nom_Fichier As String)

    End Sub

    Public Sub Read_CLM_FW(ByVal Nom_Fichier As String)

    End Sub
End Class
