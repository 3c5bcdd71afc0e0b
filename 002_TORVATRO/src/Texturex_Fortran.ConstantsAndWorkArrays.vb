' Declares the shared numeric constants, size limits and work arrays used by the other partial
' files of Texturex_Fortran, plus six pairs of fixed tables: asym1 to asym6 hold orthogonal 3x3
' matrices with entries 0, ±1, ±0.5 or ±r3s2, and quat_Cubique to quat_triclin hold unit
' quaternions. Every field is an instance field, so each new object allocates all arrays and runs
' every initializer in declaration order. Arrays use VB inclusive upper bounds, so each dimension
' has one more slot than its bound, which leaves room for indexing from 1. Scalar constants must
' be declared above any array bound or table that reads them. The arrays are not ReadOnly, so any
' member, and for Public ones any caller, can overwrite their contents.
Partial Class Texturex_Fortran

    ''' <summary>
    ''' Instance initializers run top to bottom, so Deux_pi must stay above rad and deg; a ReadOnly
    ''' field read before its initializer has run is still 0.0.
    ''' </summary>
    Private ReadOnly Deux_pi As Double = 2.0 * Math.PI
    ''' <summary>
    ''' Degrees-to-radians factor, about 0.0174533; for example 90 * rad = 1.5708, which is pi/2.
    ''' </summary>
    Private ReadOnly rad As Double = Deux_pi / 360.0

    ''' <summary>
    ''' Reciprocal of rad, about 57.2958, so multiplying pi/2 by deg gives 90.
    ''' </summary>
    Private ReadOnly deg As Double = 360.0 / Deux_pi

    ''' <summary>
    ''' Literal equal to sqrt(pi/2); the next line is sqrt(2*pi), and r2spi below is sqrt(2/pi),
    ''' which is 1/sq_pis2.
    ''' </summary>
    Private ReadOnly sq_pis2 As Double = 1.2533141373155003
    Private ReadOnly sq_2pi As Double = 2.5066282746310007
    Private ReadOnly sq2 As Double = Math.Sqrt(2.0)
    ''' <summary>
    ''' s1q2 equals 1/sqrt(2), the same value as un_sur_RAC2. quat_Cubique and quat_tetra read it,
    ''' so it must stay above them or their entries would become 0.
    ''' </summary>
    Private ReadOnly s1q2 As Double = 0.7071067811865476
    Private ReadOnly sq3 As Double = Math.Sqrt(3.0)
    ''' <summary>
    ''' r3s2 is about 0.8660. Together with 0.5 it gives cos and sin of 30 degrees, and asym2 and
    ''' quat_hexa read it, so it must stay above them.
    ''' </summary>
    Private ReadOnly r3s2 As Double = Math.Sqrt(3.0) / 2.0
    Private ReadOnly un_sur_deux As Double = 0.5
    Private ReadOnly RAC2 As Double = Math.Sqrt(2.0)
    Private ReadOnly un_sur_RAC2 As Double = 0.7071067811865476
    Private ReadOnly r2spi As Double = 0.7978845608028654
    Private ReadOnly one_d As Double = 1.0
    Private ReadOnly two_d As Double = 2.0
    Private ReadOnly zero_d As Double = 0.0
    ''' <summary>
    ''' Numerically equal to one_d minus epsilon (0.999999 = 1 - 0.000001).
    ''' </summary>
    Private ReadOnly allmost_one As Double = 0.999999

    Private ReadOnly one_third_d As Double = 1.0 / 3.0
    Private ReadOnly two_third_d As Double = 2.0 / 3.0
    Private ReadOnly minus_two_third_d As Double = -2.0 / 3.0
    Private ReadOnly epsilon As Double = 0.000001

    Private ReadOnly Nboimax As Integer = 5000000

    ''' <summary>
    ''' VB "/" is floating division, so bounds such as Lmaxm / 2 become 23.0, and Lmaxm / 4 + 1
    ''' becomes 12.5. The implicit conversion to Integer rounds half to even, so BB gets a bound of
    ''' 12.
    ''' </summary>
    Private ReadOnly Lmaxm As Integer = 46
    Private ReadOnly jdimix As Integer = 276
    Private ReadOnly Lminm As Integer = 2

    ''' <summary>
    ''' Fixed integer codes shared by every partial file; being ReadOnly, they can only be set by an
    ''' initializer or a constructor.
    ''' </summary>
    Private ReadOnly Ecriture_Logt As Integer = 1
    Private ReadOnly JDON As Integer = 74
    Private ReadOnly LEC As Integer = 75
    Private ReadOnly IOUT As Integer = 73
    Private ReadOnly JRES As Integer = 72
    Private ReadOnly MT As Integer = 77
    Private ReadOnly JDS As Integer = 78
    Private ReadOnly TMP As Integer = 79

    ''' <summary>
    ''' This limit and the others below must stay above the arrays they size. If a bound were read
    ''' before its initializer ran, it would be 0 and would yield a one-slot dimension.
    ''' </summary>
    Private ReadOnly Nb_Phases_Max As Integer = 20

    Private ReadOnly ifig_max As Integer = 10
    Private ReadOnly Nb_Fract_Vol_max As Integer = 200000
    Private ReadOnly icase_max As Integer = 361
    Private ReadOnly icou_max As Integer = 91

    Private ReadOnly Nb_Niveaux_max As Integer = 12
    Private ReadOnly Nb_Points As Integer = 50

    Private ReadOnly Nb_Iter_Max As Integer = 40

    Private ReadOnly Nb_Cour_irreg_max As Integer = 120

    ''' <summary>
    ''' sym is 21 x 49 x 4 x 4. Its second index reaches 48, the row count of asym1, the largest
    ''' table, so the 3x3 matrices of up to 48 operations fit at indices 1 to 3. nbsym stores how
    ''' many operations are in use for each phase.
    ''' </summary>
    Private sym(Nb_Phases_Max, 48, 3, 3) As Double
    ''' <summary>
    ''' Same 49 operation slots as sym; the last dimension has five slots, which is enough for four
    ''' quaternion components indexed from 0 or from 1.
    ''' </summary>
    Private symquat(Nb_Phases_Max, 48, 4) As Double
    Public nbsym(Nb_Phases_Max) As Integer

    Private CS1(Lmaxm + 1, 2) As Double
    Private CS(2, Lmaxm + 1, 2) As Double
    Private CS2(Lmaxm + 1, 2) As Double

    ''' <summary>
    ''' 47 x 47 x 47 = 103,823 Doubles.
    ''' </summary>
    Private X_Qlmn(Lmaxm, Lmaxm, Lmaxm) As Double
    Private PL(Lmaxm, Lmaxm + 1, Lmaxm + 1, 2) As Double
    Private BB(Lmaxm, 5, Lmaxm / 4 + 1) As Double

    ''' <summary>
    ''' Each of the eight Coef arrays holds 47 x 47 x 48 = 106,032 Doubles, about 0.85 MB each.
    ''' </summary>
    Public Coef_C(Lmaxm, Lmaxm, Lmaxm + 1) As Double
    Public Coef_CI(Lmaxm, Lmaxm, Lmaxm + 1) As Double

    Public Coef_C_Cyclique(Lmaxm, Lmaxm, Lmaxm + 1) As Double
    Public Coef_CI_Cyclique(Lmaxm, Lmaxm, Lmaxm + 1) As Double

    Public Coef_C_Simu(Lmaxm, Lmaxm, Lmaxm + 1) As Double
    Public Coef_CI_Simu(Lmaxm, Lmaxm, Lmaxm + 1) As Double

    Private Coef_C_SP(Lmaxm, Lmaxm, Lmaxm + 1) As Double
    Private Coef_CI_SP(Lmaxm, Lmaxm, Lmaxm + 1) As Double


    ''' <summary>
    ''' Lmaxm / 2 gives 24 slots (0 to 23), and ifig_max gives 11 slots.
    ''' </summary>
    Private XK(Lmaxm / 2, Lmaxm, ifig_max) As Double
    Private XK_i(Lmaxm / 2, Lmaxm, ifig_max) As Double
    ''' <summary>
    ''' XK_IPF and XK_IPF_i are the largest allocations: 24 x 47 x 92 x 362 = 37,566,912 Doubles
    ''' each, about 300 MB, created per instance. Raising Lmaxm, icou_max or icase_max scales this
    ''' product.
    ''' </summary>
    Private XK_IPF(Lmaxm / 2, Lmaxm, icou_max, icase_max) As Double
    Private XK_IPF_i(Lmaxm / 2, Lmaxm, icou_max, icase_max) As Double
    ''' <summary>
    ''' CBETA has the same slot count as FDP's first dimension (icase_max), and CFI and COSBFI match
    ''' its second (icou_max), so one index can address both.
    ''' </summary>
    Private CBETA(icase_max) As Double
    Private CFI(icou_max) As Double
    Private COSBFI(icou_max) As Double
    Private Couleur(Nb_Niveaux_max) As String

    Public Nb_data_Exp(ifig_max) As Integer
    Public Nb_data_Rec(ifig_max) As Integer
    Public IHKL(3, ifig_max) As Integer
    Public hkl_Exp(3, ifig_max) As Integer
    Public hkl_Sup(3, ifig_max) As Integer
    Public hkl_Lu(3, ifig_max) As Integer
    Public Xn_inv(3, ifig_max) As Integer
    Public Num_Prem_Cour(ifig_max) As Integer


    Private MdL(Lmaxm) As Integer
    Public C_bar_reel(Lmaxm) As Double
    Public C_bar_imag(Lmaxm) As Double
    Public FDP_Max(ifig_max) As Double
    Public FDP_Min(ifig_max) As Double
    Public FDP_Exp_Max(ifig_max) As Double
    Public FDP_Exp_Min(ifig_max) As Double
    Public X_Norme(ifig_max) As Double
    Public X_Norme_complete(ifig_max) As Double

    Public Decli_Mini(ifig_max) As Double
    Public Decli_Maxi(ifig_max) As Double
    Public Azimuth_Mini(ifig_max) As Double
    Public Azimuth_Maxi(ifig_max) As Double
    Public Khi_max_Lu(ifig_max) As Double
    Public Error_RP0(ifig_max) As Double
    Public Error_RP1(ifig_max) As Double
    ''' <summary>
    ''' 362 x 92 Singles.
    ''' </summary>
    Public FDP(icase_max, icou_max) As Single
    Public FDP_Weigth(ifig_max) As Single
    ''' <summary>
    ''' 200,001 x 10 Singles, about 8 MB. Type_composante, Miller_Fibre_Direction and Composante_txt
    ''' use the same first-index range.
    ''' </summary>
    Public Composante_Fract_Vol(Nb_Fract_Vol_max, 9) As Single
    Public Type_composante(Nb_Fract_Vol_max) As Char
    Public Miller_Fibre_Direction(Nb_Fract_Vol_max) As Boolean

    Public HIR(ifig_max, 2) As Double
    Public Fdp_Exp_Norme(ifig_max) As Double
    Public Somme_Val_Negative(Nb_Iter_Max) As Double

    Public Poids_Fdp(ifig_max) As Double
    Public PF_Index(ifig_max) As Double
    Public hkl_multi_poids(3, ifig_max) As Double
    Public hkl_multi(3, 3, ifig_max) As Integer
    Public hkl_multi_Nb(ifig_max) As Integer

    ''' <summary>
    ''' 151 slots, indices 0 to 150.
    ''' </summary>
    Private factorielle(150) As Double
    Private racine_fact(150) As Double
    Private Alpha_S(Lmaxm) As Double
    Private PPLLP_irreg(Lmaxm / 2, Lmaxm / 2) As Double
    Private PINT2_irreg(Lmaxm / 2, ifig_max) As Double
    Private GAMAL_irreg(Lmaxm / 2, ifig_max) As Double
    Private xbt1(360) As Double
    Private ttcos(180) As Double
    Private xbt2(180) As Double

    Public FDPMAX(ifig_max) As Double
    Public FDPMIN(ifig_max) As Double

    ''' <summary>
    ''' The row bound is 46 * 46 / 4 + 46 = 529 + 46 = 575, so there are 576 rows by 92 columns;
    ''' PPLNK has the same shape.
    ''' </summary>
    Private PLNK(Lmaxm * Lmaxm / 4 + Lmaxm, icou_max) As Double
    Private PLNK_IPF(Lmaxm, Lmaxm + 1, ifig_max) As Double
    Private plnk_fibre(Lmaxm, Lmaxm + 1) As Double
    Private PPLNK(Lmaxm * Lmaxm / 4 + Lmaxm, icou_max) As Double
    Private PPL0K(Lmaxm / 2, icou_max) As Double
    Private PPLLP(Lmaxm / 2, Lmaxm / 2) As Double
    Private PINT2(Lmaxm / 2) As Double
    Private GAMAL(Lmaxm / 2) As Double
    Private ALFA(Lmaxm / 2, ifig_max) As Double
    Private CRONHI(ifig_max) As Double
    Private DELTA(ifig_max) As Double
    Private RFLNHI(Lmaxm / 2, Lmaxm + 1, ifig_max) As Double
    Private XFLNHI(Lmaxm / 2, Lmaxm + 1, ifig_max) As Double
    Private TIPPLN(Lmaxm / 2, Lmaxm / 2, Lmaxm + 1) As Double

    ''' <summary>
    ''' 24 x 24 x 47 x 11 = 297,792 Doubles.
    ''' </summary>
    Private TIPPLN_irreg(Lmaxm / 2, Lmaxm / 2, Lmaxm + 1, ifig_max) As Double
    Private xneghi(ifig_max) As Double
    Private ml(Lmaxm / 2) As Integer
    Public Composante_txt(Nb_Fract_Vol_max) As String

    Private twoDimensions(,) As Integer = {{0, 1, 2}, {10, 11, 12}}

    ''' <summary>
    ''' 24 matrices with exactly one nonzero entry, ±1, in each row and column; sym_hex below has 12
    ''' such matrices.
    ''' </summary>
    Private sym_cub(,,) As Double = {{{1, 0, 0}, {0, 1, 0}, {0, 0, 1}}, {{-1, 0, 0}, {0, 1, 0}, {0, 0, -1}}, {{-1, 0, 0}, {0, -1, 0}, {0, 0, 1}}, {{1, 0, 0}, {0, -1, 0}, {0, 0, -1}}, {{0, 1, 0}, {0, 0, 1}, {1, 0, 0}}, {{0, -1, 0}, {0, 0, 1}, {1, 0, 0}}, {{0, -1, 0}, {0, 0, -1}, {1, 0, 0}}, {{0, 1, 0}, {0, 0, -1}, {1, 0, 0}}, {{0, 0, 1}, {1, 0, 0}, {0, 1, 0}}, {{0, 0, -1}, {1, 0, 0}, {0, -1, 0}}, {{0, 0, -1}, {-1, 0, 0}, {0, 1, 0}}, {{0, 0, 1}, {-1, 0, 0}, {0, -1, 0}}, {{0, 0, -1}, {0, -1, 0}, {1, 0, 0}}, {{0, 0, 1}, {0, -1, 0}, {1, 0, 0}}, {{0, 0, 1}, {0, 1, 0}, {1, 0, 0}}, {{0, 0, -1}, {0, 1, 0}, {1, 0, 0}}, {{-1, 0, 0}, {0, 0, -1}, {0, -1, 0}}, {{1, 0, 0}, {0, 0, -1}, {0, 1, 0}}, {{1, 0, 0}, {0, 0, 1}, {0, -1, 0}}, {{-1, 0, 0}, {0, 0, 1}, {0, 1, 0}}, {{0, -1, 0}, {-1, 0, 0}, {0, 0, -1}}, {{0, 1, 0}, {-1, 0, 0}, {0, 0, 1}}, {{0, 1, 0}, {1, 0, 0}, {0, 0, -1}}, {{0, -1, 0}, {1, 0, 0}, {0, 0, 1}}}
    Private sym_hex(,,) As Double = {{{1.0, 0.0, 0.0}, {0.0, 1.0, 0.0}, {0.0, 0.0, 1.0}}, {{-1.0, 0.0, 0.0}, {0.0, 1.0, 0.0}, {0.0, 0.0, -1.0}}, {{-1.0, 0.0, 0.0}, {0.0, -1.0, 0.0}, {0.0, 0.0, 1.0}}, {{1.0, 0.0, 0.0}, {0.0, -1.0, 0.0}, {0.0, 0.0, -1.0}}, {{0.0, 1.0, 0.0}, {0.0, 0.0, 1.0}, {1.0, 0.0, 0.0}}, {{0.0, -1.0, 0.0}, {0.0, 0.0, 1.0}, {-1.0, 0.0, 0.0}}, {{0.0, -1.0, 0.0}, {0.0, 0.0, -1.0}, {1.0, 0.0, 0.0}}, {{0.0, 1.0, 0.0}, {0.0, 0.0, -1.0}, {-1.0, 0.0, 0.0}}, {{0.0, 0.0, 1.0}, {1.0, 0.0, 0.0}, {0.0, 1.0, 0.0}}, {{0.0, 0.0, -1.0}, {1.0, 0.0, 0.0}, {0.0, -1.0, 0.0}}, {{0.0, 0.0, -1.0}, {-1.0, 0.0, 0.0}, {0.0, 1.0, 0.0}}, {{0.0, 0.0, 1.0}, {-1.0, 0.0, 0.0}, {0.0, -1.0, 0.0}}}
    ''' <summary>
    ''' 48 matrices. Entry k + 24 is the negative of entry k, so the second half starts with -I.
    ''' </summary>
    Private asym1(,,) As Double = {{{1, 0, 0}, {0, 1, 0}, {0, 0, 1}}, {{-1, 0, 0}, {0, 1, 0}, {0, 0, -1}}, {{-1, 0, 0}, {0, -1, 0}, {0, 0, 1}}, {{1, 0, 0}, {0, -1, 0}, {0, 0, -1}}, {{0, 1, 0}, {0, 0, 1}, {1, 0, 0}}, {{0, -1, 0}, {0, 0, 1}, {-1, 0, 0}}, {{0, -1, 0}, {0, 0, -1}, {1, 0, 0}}, {{0, 1, 0}, {0, 0, -1}, {-1, 0, 0}}, {{0, 0, 1}, {1, 0, 0}, {0, 1, 0}}, {{0, 0, -1}, {1, 0, 0}, {0, -1, 0}}, {{0, 0, -1}, {-1, 0, 0}, {0, 1, 0}}, {{0, 0, 1}, {-1, 0, 0}, {0, -1, 0}}, {{0, 0, -1}, {0, -1, 0}, {-1, 0, 0}}, {{0, 0, 1}, {0, -1, 0}, {1, 0, 0}}, {{0, 0, 1}, {0, 1, 0}, {-1, 0, 0}}, {{0, 0, -1}, {0, 1, 0}, {1, 0, 0}}, {{-1, 0, 0}, {0, 0, -1}, {0, -1, 0}}, {{1, 0, 0}, {0, 0, -1}, {0, 1, 0}}, {{1, 0, 0}, {0, 0, 1}, {0, -1, 0}}, {{-1, 0, 0}, {0, 0, 1}, {0, 1, 0}}, {{0, -1, 0}, {-1, 0, 0}, {0, 0, -1}}, {{0, 1, 0}, {-1, 0, 0}, {0, 0, 1}}, {{0, 1, 0}, {1, 0, 0}, {0, 0, -1}}, {{0, -1, 0}, {1, 0, 0}, {0, 0, 1}}, {{-1, 0, 0}, {0, -1, 0}, {0, 0, -1}}, {{1, 0, 0}, {0, -1, 0}, {0, 0, 1}}, {{1, 0, 0}, {0, 1, 0}, {0, 0, -1}}, {{-1, 0, 0}, {0, 1, 0}, {0, 0, 1}}, {{0, -1, 0}, {0, 0, -1}, {-1, 0, 0}}, {{0, 1, 0}, {0, 0, -1}, {1, 0, 0}}, {{0, 1, 0}, {0, 0, 1}, {-1, 0, 0}}, {{0, -1, 0}, {0, 0, 1}, {1, 0, 0}}, {{0, 0, -1}, {-1, 0, 0}, {0, -1, 0}}, {{0, 0, 1}, {-1, 0, 0}, {0, 1, 0}}, {{0, 0, 1}, {1, 0, 0}, {0, -1, 0}}, {{0, 0, -1}, {1, 0, 0}, {0, 1, 0}}, {{0, 0, 1}, {0, 1, 0}, {1, 0, 0}}, {{0, 0, -1}, {0, 1, 0}, {-1, 0, 0}}, {{0, 0, -1}, {0, -1, 0}, {1, 0, 0}}, {{0, 0, 1}, {0, -1, 0}, {-1, 0, 0}}, {{1, 0, 0}, {0, 0, 1}, {0, 1, 0}}, {{-1, 0, 0}, {0, 0, 1}, {0, -1, 0}}, {{-1, 0, 0}, {0, 0, -1}, {0, 1, 0}}, {{1, 0, 0}, {0, 0, -1}, {0, -1, 0}}, {{0, 1, 0}, {1, 0, 0}, {0, 0, 1}}, {{0, -1, 0}, {1, 0, 0}, {0, 0, -1}}, {{0, -1, 0}, {-1, 0, 0}, {0, 0, 1}}, {{0, 1, 0}, {-1, 0, 0}, {0, 0, -1}}}

    ''' <summary>
    ''' 48 rows. The identity is {1, 0, 0, 0}, so the scalar part comes first. Row k + 24 is the
    ''' negative of row k, and q and -q describe the same rotation, so the first 24 rows are the
    ''' distinct rotations.
    ''' </summary>
    Private quat_Cubique(,) As Double = {{1, 0, 0, 0}, {0, 1, 0, 0}, {0, 0, 1, 0}, {0, 0, 0, 1}, {0.5, 0.5, 0.5, 0.5}, {0.5, -0.5, -0.5, -0.5}, {0.5, 0.5, -0.5, 0.5}, {0.5, -0.5, 0.5, -0.5}, {0.5, -0.5, 0.5, 0.5}, {0.5, 0.5, -0.5, -0.5}, {0.5, -0.5, -0.5, 0.5}, {0.5, 0.5, 0.5, -0.5},
                                         {s1q2, s1q2, 0, 0}, {s1q2, 0, s1q2, 0}, {s1q2, 0, 0, s1q2}, {s1q2, -s1q2, 0, 0}, {s1q2, 0, -s1q2, 0}, {s1q2, 0, 0, -s1q2}, {0, s1q2, s1q2, 0}, {0, -s1q2, s1q2, 0}, {0, 0, s1q2, s1q2}, {0, 0, -s1q2, s1q2}, {0, s1q2, 0, s1q2}, {0, -s1q2, 0, s1q2},
                                         {-1, 0, 0, 0}, {0, -1, 0, 0}, {0, 0, -1, 0}, {0, 0, 0, -1}, {-0.5, -0.5, -0.5, -0.5}, {-0.5, 0.5, 0.5, 0.5}, {-0.5, -0.5, 0.5, -0.5}, {-0.5, 0.5, -0.5, 0.5}, {-0.5, 0.5, -0.5, -0.5}, {-0.5, -0.5, 0.5, 0.5}, {-0.5, 0.5, 0.5, -0.5}, {-0.5, -0.5, -0.5, 0.5},
                                         {-s1q2, -s1q2, 0, 0}, {-s1q2, 0, -s1q2, 0}, {-s1q2, 0, 0, -s1q2}, {-s1q2, s1q2, 0, 0}, {-s1q2, 0, s1q2, 0}, {-s1q2, 0, 0, s1q2}, {0, -s1q2, -s1q2, 0}, {0, s1q2, -s1q2, 0}, {0, 0, -s1q2, -s1q2}, {0, 0, s1q2, -s1q2}, {0, -s1q2, 0, -s1q2}, {0, s1q2, 0, -s1q2}}

    ''' <summary>
    ''' 24 matrices built from 0.5 and r3s2, the cosine and sine of 60 degrees; entry k + 12 is the
    ''' negative of entry k.
    ''' </summary>
    Private asym2(,,) As Double = {{{1, 0, 0}, {0, 1, 0}, {0, 0, 1}}, {{0.5, r3s2, 0}, {-r3s2, 0.5, 0}, {0, 0, 1}}, {{-0.5, r3s2, 0}, {-r3s2, -0.5, 0}, {0, 0, 1}}, {{-1, 0, 0}, {0, -1, 0}, {0, 0, 1}}, {{-0.5, -r3s2, 0}, {r3s2, -0.5, 0}, {0, 0, 1}}, {{0.5, -r3s2, 0}, {r3s2, 0.5, 0}, {0, 0, 1}}, {{-0.5, r3s2, 0}, {r3s2, 0.5, 0}, {0, 0, -1}},
        {{0.5, r3s2, 0}, {r3s2, -0.5, 0}, {0, 0, -1}}, {{1, 0, 0}, {0, -1, 0}, {0, 0, -1}}, {{0.5, -r3s2, 0}, {-r3s2, -0.5, 0}, {0, 0, -1}}, {{-0.5, -r3s2, 0}, {-r3s2, 0.5, 0}, {0, 0, -1}}, {{-1, 0, 0}, {0, 1, 0}, {0, 0, -1}}, {{-1, 0, 0}, {0, -1, 0}, {0, 0, -1}}, {{-0.5, -r3s2, 0}, {r3s2, -0.5, 0}, {0, 0, -1}}, {{0.5, -r3s2, 0}, {r3s2, 0.5, 0}, {0, 0, -1}}, {{1, 0, 0}, {0, 1, 0}, {0, 0, -1}},
        {{0.5, r3s2, 0}, {-r3s2, 0.5, 0}, {0, 0, -1}}, {{-0.5, r3s2, 0}, {-r3s2, -0.5, 0}, {0, 0, -1}}, {{0.5, -r3s2, 0}, {-r3s2, -0.5, 0}, {0, 0, 1}}, {{-0.5, -r3s2, 0}, {-r3s2, 0.5, 0}, {0, 0, 1}}, {{-1, 0, 0}, {0, 1, 0}, {0, 0, 1}}, {{-0.5, r3s2, 0}, {r3s2, 0.5, 0}, {0, 0, 1}}, {{0.5, r3s2, 0}, {r3s2, -0.5, 0}, {0, 0, 1}}, {{1, 0, 0}, {0, -1, 0}, {0, 0, 1}}}
    ''' <summary>
    ''' 24 rows. For example {r3s2, 0, 0, 0.5} is cos 30 and sin 30, a 60-degree turn about the
    ''' fourth-component axis. Row k + 12 is the negative of row k.
    ''' </summary>
    Private quat_hexa(,) As Double = {{1, 0, 0, 0}, {r3s2, 0, 0, 0.5}, {0.5, 0, 0, r3s2}, {0, 0, 0, 1}, {-0.5, 0, 0, r3s2}, {-r3s2, 0, 0, 0.5}, {0, -0.5, r3s2, 0}, {0, -r3s2, 0.5, 0}, {0, 1, 0, 0}, {0, r3s2, 0.5, 0}, {0, 0.5, r3s2, 0}, {0, 0, 1, 0},
                                      {-1, 0, 0, 0}, {-r3s2, 0, 0, -0.5}, {-0.5, 0, 0, -r3s2}, {0, 0, 0, -1}, {0.5, 0, 0, -r3s2}, {r3s2, 0, 0, -0.5}, {0, 0.5, -r3s2, 0}, {0, r3s2, -0.5, 0}, {0, -1, 0, 0}, {0, -r3s2, -0.5, 0}, {0, -0.5, -r3s2, 0}, {0, 0, -1, 0}}

    ''' <summary>
    ''' 16 matrices; entry k + 8 is the negative of entry k.
    ''' </summary>
    Private asym3(,,) As Double = {{{1, 0, 0}, {0, 1, 0}, {0, 0, 1}}, {{-1, 0, 0}, {0, -1, 0}, {0, 0, 1}}, {{0, 1, 0}, {-1, 0, 0}, {0, 0, 1}}, {{0, -1, 0}, {1, 0, 0}, {0, 0, 1}}, {{1, 0, 0}, {0, -1, 0}, {0, 0, -1}}, {{-1, 0, 0}, {0, 1, 0}, {0, 0, -1}}, {{0, 1, 0}, {1, 0, 0}, {0, 0, -1}}, {{0, -1, 0}, {-1, 0, 0}, {0, 0, -1}}, {{-1, 0, 0}, {0, -1, 0}, {0, 0, -1}}, {{1, 0, 0}, {0, 1, 0}, {0, 0, -1}}, {{0, -1, 0}, {1, 0, 0}, {0, 0, -1}},
        {{0, 1, 0}, {-1, 0, 0}, {0, 0, -1}}, {{-1, 0, 0}, {0, 1, 0}, {0, 0, 1}}, {{1, 0, 0}, {0, -1, 0}, {0, 0, 1}}, {{0, -1, 0}, {-1, 0, 0}, {0, 0, 1}}, {{0, 1, 0}, {1, 0, 0}, {0, 0, 1}}}
    ''' <summary>
    ''' 16 rows; the last eight are the negatives of the first eight, except that rows 14 and 15
    ''' negate rows 7 and 6 in swapped order.
    ''' </summary>
    Private quat_tetra(,) As Double = {{1, 0, 0, 0}, {0, 1, 0, 0}, {0, 0, 1, 0}, {0, 0, 0, 1}, {s1q2, 0, 0, s1q2}, {s1q2, 0, 0, -s1q2}, {0, s1q2, s1q2, 0}, {0, s1q2, -s1q2, 0}, {-1, 0, 0, 0}, {0, -1, 0, 0}, {0, 0, -1, 0}, {0, 0, 0, -1},
                                       {-s1q2, 0, 0, -s1q2}, {-s1q2, 0, 0, s1q2}, {0, -s1q2, s1q2, 0}, {0, -s1q2, -s1q2, 0}}

    ''' <summary>
    ''' 8 diagonal matrices; entry k + 4 is the negative of entry k.
    ''' </summary>
    Private asym4(,,) As Double = {{{1, 0, 0}, {0, 1, 0}, {0, 0, 1}}, {{1, 0, 0}, {0, 1, 0}, {0, 0, -1}}, {{1, 0, 0}, {0, -1, 0}, {0, 0, -1}}, {{1, 0, 0}, {0, -1, 0}, {0, 0, 1}}, {{-1, 0, 0}, {0, -1, 0}, {0, 0, -1}}, {{-1, 0, 0}, {0, -1, 0}, {0, 0, 1}}, {{-1, 0, 0}, {0, 1, 0}, {0, 0, 1}}, {{-1, 0, 0}, {0, 1, 0}, {0, 0, -1}}}
    ''' <summary>
    ''' 8 rows; row k + 4 is the negative of row k.
    ''' </summary>
    Private quat_ortho(,) As Double = {{1, 0, 0, 0}, {0, 1, 0, 0}, {0, 0, 1, 0}, {0, 0, 0, 1}, {-1, 0, 0, 0}, {0, -1, 0, 0}, {0, 0, -1, 0}, {0, 0, 0, -1}}

    ''' <summary>
    ''' 4 diagonal matrices; the last two are the negatives of the first two in reverse order.
    ''' </summary>
    Private asym5(,,) As Double = {{{1, 0, 0}, {0, 1, 0}, {0, 0, 1}}, {{1, 0, 0}, {0, 1, 0}, {0, 0, -1}}, {{-1, 0, 0}, {0, -1, 0}, {0, 0, 1}}, {{-1, 0, 0}, {0, -1, 0}, {0, 0, -1}}}
    ''' <summary>
    ''' Rows 2 and 3 negate rows 0 and 1; the nonidentity row is a half turn about the
    ''' fourth-component axis.
    ''' </summary>
    Private quat_mono(,) As Double = {{1, 0, 0, 0}, {0, 0, 0, 1}, {-1, 0, 0, 0}, {0, 0, 0, -1}}

    Private asym6(,,) As Double = {{{1, 0, 0}, {0, 1, 0}, {0, 0, 1}}, {{-1, 0, 0}, {0, -1, 0}, {0, 0, -1}}}
    Private quat_triclin(,) As Double = New Double(1, 3) {{1.0, 0, 0, 0}, {-1, 0, 0, 0}}
End Class
