' Holds the state of the Texturex_Fortran class as fields, so values persist from one call to the
' next instead of being passed as arguments. Fields marked Public can be reached from any code in
' the same assembly, because the class itself is Friend. Fields declared with Dim are private to
' the class. Every array is declared without bounds, so it holds Nothing until it is sized with
' ReDim, and indexing it before then throws a NullReferenceException.
Imports System.IO

Imports System.Windows.Forms

Imports System.Math
Imports VB = Microsoft.VisualBasic
Imports System.Windows.Forms.DataVisualization.Charting

Imports Accord


Partial Friend Class Texturex_Fortran

    ' --------------   Fichier PC  -----------------


    ' --- Indices de dimension -------

    '   Variables indicatrices de l'etat des C(n,m,l) ---------
    Dim Les_C_sont_lus As Boolean

    Dim Extension As String ' Extension des fichiers de figure de pole (*.FIG)

    Public la_Phase As Structure_Phase

    '   --------------------- Variables du fichier *.BEN --------------------------
    ' --------------------- Parametres de rayon critique ------------------
    Dim csa As Double
    ''' <summary>
    ''' These are Double fields that start at 0.0 until they are assigned. Dividing by one of them
    ''' before it is set gives Infinity or NaN rather than raising an exception, so such results are
    ''' not caught automatically.
    ''' </summary>
    Dim alpha As Double
    Dim bsa As Double
    Dim Phi0 As Double
    Dim XIso As Double
    Dim xKc As Double

    '--------------------- Coefficients de texture ----------------------

    ' ------------------ Parametre de Lissage ----------------------

    ' ---------------  variable discretee des Coefficients de texture --------------
    '---------------  variable discretee des Coefficients de texture
    '                 et variable continue de la fdp imposee -------------
    '---------------  variable discretee des Coefficients de texture
    '                 resultant de la simulation
    '                 et variable continue de la fdp experimentale -------------

    '----------------------  Coefficients de texture --------------------------

    ' -----------------------------------------------------------------------

    '  Tenseur du gradient local de deformation plastique

    ' Pour calculer la forme du spot RX

    Public From_CLM As Integer
    ''' <summary>
    ''' Integer settings and counters start at 0. A loop written as For i = 1 To one of these
    ''' counters runs zero times until the counter is assigned.
    ''' </summary>
    Public From_Points As Integer
    Public Boxing As Integer
    Public Ecriture_Log As Integer
    Public NStep_X As Integer
    Public NStep_Y As Integer
    Public Nb_Phases As Integer
    Public i_phase As Integer
    Public Nb_Phase_i As Integer
    Public nbpfiltre As Integer
    Public Nb_OI_filtre As Integer
    Public NbFigure As Integer
    Public Nbfdpinv As Integer
    Public Nb_Fract_Vol As Integer
    Public Nb_Fract_Vol_Composante As Integer
    Public Nb_Fract_Vol_fibre As Integer
    Public Nb_Figure_Exp As Integer
    Public Nb_Figure_Sup As Integer
    Public Nb_Figure_Lue As Integer
    Public Nb_Iterations As Integer
    Public Grille_Standard As Integer
    Public Nb_Case As Integer
    Public IW_Case As Integer
    Public Nb_Couronne As Integer
    Public IW_Cour As Integer
    Public Num_Prem_Cour_Non_Mes As Integer
    Public Nb_Case_Exp As Integer
    Public Nb_Couronne_Exp As Integer
    Dim ilen As Integer
    Public Code_FDP_ODF As Integer
    Public Nb_OI_Discret As Integer
    Public Code_Discret As Integer
    Public Code_Misorientation As Integer
    Public Code_Convolution As Integer
    Public nb_phi1 As Integer
    Public nb_phi As Integer
    Public nb_phi2 As Integer
    Public Type_Coupe As Integer
    Public nnxx As Integer
    Public nnyy As Integer
    ''' <summary>
    ''' The steps, start angles and limits in this group are Single. Assigning a Double to one of
    ''' them narrows it to single precision, about seven significant digits.
    ''' </summary>
    Public Boxing_Step As Single
    Public Step_X As Single
    Public Step_Y As Single
    Public Pas_Decli_deg As Single
    Public Pas_Azimuth_deg As Single
    Public PASX As Single
    Public PASY As Single
    Public Decli_ini As Single
    Public Azimuth_ini As Single
    Public Azi_maxi As Single
    Public Azi_mini As Single
    Public Khi_maxi As Single
    Public Khi_mini As Single
    ''' <summary>
    ''' The radian steps are separate Double fields and nothing ties them to the degree steps above.
    ''' Setting a 5 degree step therefore leaves its radian field unchanged. The two agree only if
    ''' both are assigned, in this case with 5 * PI / 180 ≈ 0.0873.
    ''' </summary>
    Public Pas_Decli_rad As Double
    Public Pas_Azimuth_rad As Double
    Public Angular_Step As Double
    Public Angular_Step_rad As Double
    Public Isotropic_part As Double
    Public Gauss_Phi0 As Double
    Public Omega_Discret As Double
    Public FFi1_Discret As Double
    Public FFi_Discret As Double
    Public FFi2_Discret As Double
    Public TIndex As Double
    Public Nb_Fibre_Euler As Integer
    ''' <summary>
    ''' Nb_Points_Fibre is an unbounded Integer array, unlike the scalar counters around it, so it
    ''' must be sized before any element is read.
    ''' </summary>
    Public Nb_Points_Fibre() As Integer
    Public Angle_Deso_Max As Single
    Public Phi1_limite As Single
    Public Phi_limite As Single
    Public Phi2_limite As Single
    Public Phi1_Rot_C As Single
    Public Phi_Rot_C As Single
    Public Phi2_Rot_C As Single
    Public Phi1_Conv_ini As Single
    Public Phi1_Conv_fin As Single
    Public Phi1_Conv_pas As Single
    Public Phi0_Conv_ini As Single
    Public Phi0_Conv_fin As Single
    Public Phi0_Conv_pas As Single
    Public Phi2_Conv_ini As Single
    Public Phi2_Conv_fin As Single
    Public Phi2_Conv_pas As Single

    ''' <summary>
    ''' desorientation is the only Single array in this group. The two-dimensional arrays that
    ''' follow hold Double, and La_Sym holds Integer.
    ''' </summary>
    Dim desorientation() As Single
    Dim Theta_D(,) As Double
    Dim Theta_G(,) As Double
    Dim Axe_1D(,) As Double
    Dim Axe_2D(,) As Double
    Dim Axe_3D(,) As Double
    Dim Axe_1G(,) As Double
    Dim Axe_2G(,) As Double
    Dim Axe_3G(,) As Double
    Dim La_Sym(,) As Integer
    Public fgt_Max As Double
    Public fgt_Min As Double
    Public Entropie As Double
    ''' <summary>
    ''' fgt_fibre, fgt and fg_dg are three-dimensional. Only fgt and fg_dg are Public, so outside
    ''' code can read or replace those two but not fgt_fibre.
    ''' </summary>
    Dim fgt_fibre(,,) As Double
    Public fgt(,,) As Double
    Public fg_dg(,,) As Double

    Dim fgt_Sortie(,,) As Double
    Dim fgt_Chapo(,,) As Double
    ''' <summary>
    ''' fgt_Sortie_1D and fgt_Chapo_1D are one-dimensional. Their sizes are independent of
    ''' fgt_Sortie and fgt_Chapo, which are three-dimensional.
    ''' </summary>
    Dim fgt_Sortie_1D() As Double
    Dim fgt_Chapo_1D() As Double
    Dim fgt_Domen(,,) As Double
    Dim TCOS(,) As Double
    Dim TSIN(,) As Double
    Dim PCOS(,) As Double
    Dim PSIN(,) As Double

    ''' <summary>
    ''' These six three-dimensional Double arrays are private. vfpp, declared with them, is the
    ''' Public one.
    ''' </summary>
    Dim pcsnf1(,,) As Double
    Dim pcsfi(,,) As Double
    Dim pcsmf2(,,) As Double
    Dim csnfi1(,,) As Double
    Dim cssfi(,,) As Double
    Dim csmfi2(,,) As Double
    Public vfpp(,,) As Double
    Public Phi1_Phase() As Double
    Public Phi_Phase() As Double
    Public Phi2_Phase() As Double
    Public FI0() As Double
    Public POIDS() As Double
    Dim Phi1() As Double
    Dim Phi() As Double
    Dim Phi2() As Double
    Dim Mad() As Double
    Dim Poids_single() As Double
    Dim Phase() As Double
    Dim BC() As Double
    Dim BS() As Double

    ''' <summary>
    ''' The five experimental arrays and the five reconstructed arrays below are each
    ''' two-dimensional, declared in matching groups of the same rank.
    ''' </summary>
    Public Fdp_Exp(,) As Double
    Public Decli_Exp(,) As Double
    Public Azimuth_Exp(,) As Double
    Public Pas_Decli_Exp(,) As Double
    Public Pas_Azimuth_Exp(,) As Double

    Public Fdp_Rec(,) As Double
    Public Decli_Rec(,) As Double
    Public Azimuth_Rec(,) As Double
    Public Pas_Decli_Rec(,) As Double
    Public Pas_Azimuth_Rec(,) As Double

    Public Fdp_Exp_GR(,,) As Double
    ''' <summary>
    ''' rtp, xtp, xtf and rtf are five-dimensional. The _1_1 variants are three-dimensional and the
    ''' _1D variants one-dimensional, so each rank is a separate array with its own size.
    ''' </summary>
    Dim rtp(,,,,) As Double
    Dim xtp(,,,,) As Double
    Dim xtf(,,,,) As Double
    Dim rtf(,,,,) As Double
    Dim rtp_1_1(,,) As Double
    Dim xtp_1_1(,,) As Double
    Dim xtf_1_1(,,) As Double
    Dim rtf_1_1(,,) As Double
    Dim rtp_1D() As Double
    Dim xtp_1D() As Double
    Dim xtf_1D() As Double
    Dim rtf_1D() As Double

    ''' <summary>
    ''' css1, css2, pcss1 and pcss2 are four-dimensional. The arrays ending in _irreg have ranks of
    ''' three or two.
    ''' </summary>
    Dim css1(,,,) As Double
    Dim css2(,,,) As Double
    Dim pcss1(,,,) As Double
    Dim pcss2(,,,) As Double
    Dim PPLNK_irreg(,,) As Double
    Dim PPL0K_irreg(,) As Double
    Dim PLNK_irreg(,,) As Double
    Dim pp12r As Double

    ''' <summary>
    ''' The Lmaxp fields, lmaxi and lmin are Public Integers, while MulZ and the i1_max, ii_max and
    ''' i2_max bounds are private.
    ''' </summary>
    Public Lmaxp As Integer
    Public Lmaxp_Ini As Integer
    Public Lmaxp_Sup As Integer
    Public lmaxi As Integer
    Public lmin As Integer
    Dim MulZ As Integer
    Dim i1_max As Integer
    Dim ii_max As Integer
    Dim i2_max As Integer
    ''' <summary>
    ''' String fields start as Nothing. Calling an instance member such as Length or Trim on one
    ''' before it is assigned throws a NullReferenceException, whereas the Visual Basic Len and Trim
    ''' functions accept Nothing.
    ''' </summary>
    Public TSym As String
    Public TSymE As String
    Public Symm_Cristal As String
    Public Symm_Echant As String
    '   Noms des fichiers

    Dim Code_Torvatro_File As String
    Dim Code_Torvatro_Debut As String
    Dim Code_Torvatro As String
    Dim Code_Torvatro_toute_la_fin As String

    ''' <summary>
    ''' The file-name fields are private strings. Only path_exe, Nom_Repertoire_data and
    ''' Comment_140_car are Public.
    ''' </summary>
    Dim NomFich_BEN As String
    Dim NomFich_BEN_Simu As String
    Dim NomFich_FDP As String
    Dim NomFich_FGT As String
    Dim NomFich_ODF As String
    Dim NomFich_ODF_ASCII As String
    Dim NomFich_RES As String
    Dim NomFich_TMP As String
    Dim NomFich_TTT As String
    Dim NomFich_CTL As String
    Dim NomFich_CLM_bin As String
    Dim NomFich_CLM_bin_X As String
    Dim NomFich_DIS_bin As String

    Dim NomFich_CLM As String
    Dim NomFich_Misor_bin As String
    Dim NomFich_Theta_bin As String
    Dim NomFich_LOG As String
    Public path_exe As String
    Public Nom_Repertoire_data As String
    Dim NomFich_BEN_grain As String
    Public Comment_140_car As String
    ''' <summary>
    ''' IMP is a StreamWriter, so text written through it is buffered. That text reaches the file
    ''' only when the writer is flushed, closed or disposed.
    ''' </summary>
    Dim IMP As StreamWriter
    Dim Dummy_txt As String

End Class
