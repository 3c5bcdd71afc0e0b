' Declares the state of one instance of the partial class: fixed size limits, rotation and
' derivative workspaces, per-grain and per-slip-system arrays, material constants, geometric
' constants and unopened file streams. Array fields are allocated when the instance is created, so
' their sizes follow the limit values current at that moment. Every field is class-level, so
' values persist between method calls on the same instance.
Imports System.IO
Partial Public Class VPSC_Fortran
    ''' <summary>
    ''' Const, so it can size arrays directly. In Visual Basic, a bound of 60 gives indices 0 to 60,
    ''' which is 61 slots per slip-system dimension.
    ''' </summary>
    Const NSYSMAX As Integer = 60
    ''' <summary>
    ''' Not a Const. Arrays below read its value 200 when the instance is built, and changing it
    ''' later does not resize arrays already allocated.
    ''' </summary>
    Private NGMAX As Integer = 200
    Const TINY As Double = 1.0E-20
    Dim lank_max As Integer = 10000
    ''' <summary>
    ''' Sizes both velg and dt, so the two stay the same length. velg holds 10001 × 4 × 4 = 160016
    ''' doubles, about 1.28 MB per instance.
    ''' </summary>
    Dim MAX_NB_INCR As Integer = 10000

    ''' <summary>
    ''' Bounds are inclusive upper limits, so schca is 6 × 61. Index 0 exists even where the code
    ''' counts from 1.
    ''' </summary>
    Private schca(5, NSYSMAX) As Double
    Private vel0(3, 3) As Double
    ''' <summary>
    ''' Each of n4 and ng4 has 5 slots (0 to 4), while n and ng below have 4.
    ''' </summary>
    Private n4(4), ng4(4) As Integer
    Private n(3), ng(3) As Integer
    Private s33(3, 3), e33(3, 3), ed3(3, 3), el(3, 3) As Double
    Private sbar(5) As Double
    Private a(3, 3), c(5, 5) As Double
    Private distor(3, 3) As Double   'velocity gradient 
    Private dnsa(3, NSYSMAX), pp(3, 3), dbsa(3, NSYSMAX) As Double
    Private tk(5, 5) As Double
    Private ddif(5) As Double
    ''' <summary>
    ''' Sized 4 × 4 × 201 from NGMAX, with the grain as the last index.
    ''' </summary>
    Private pse(3, 3, NGMAX) As Double
    Private vec(6) As Double
    Private eqst(NGMAX) As Double
    Private stdevd(5), stdevs(5) As Double
    Private vel(3, 3) As Double
    Private sn(3), sb(3) As Double
    Private st3(3, 3), avshape(3, 3) As Double
    Private indmax(6), gmax(6), gtot(6), gavmod(6), twsh(6) As Double
    Private twf(3, NGMAX) As Double
    Private ktwtag(NGMAX) As Double
    Private gg(3, 3), temp(3, 3) As Double
    Private dphi1(NGMAX) As Double           'dphi = amount of reorientation
    Private dphi(NGMAX), dphi2(NGMAX), wgt(NGMAX) As Double
    ''' <summary>
    ''' The first index is the increment, matching dt's index.
    ''' </summary>
    Private velg(MAX_NB_INCR, 3, 3) As Double
    Private dt(MAX_NB_INCR) As Double
    Private dnga(3, NSYSMAX), dbga(3, NSYSMAX) As Double

    Private deq, nrs As Double
    Private iconsb, ngrain, ntwsys, nsyst As Integer

    Private sch(5, NSYSMAX, NGMAX) As Double
    Private crss(NSYSMAX, NGMAX) As Double
    Private tmod(5, 5, NGMAX) As Double
    'partial derivatives of slip rates with respect to stress and hardening
    Private stry(5, NGMAX), sg(5, NGMAX), dg(5, NGMAX) As Double
    Private gamdot(NSYSMAX, NGMAX), gamma(NGMAX) As Double
    Private sigca(5, NSYSMAX) As Double
    Private ag(3, 3, NGMAX), disgr(3, 3, NGMAX) As Double
    Private fbar(3, 3), tomtot(3, 3), tommis(3, 3) As Double
    Private par(5), dbar(5), s0av(5), dav(5), sav(5) As Double
    Private part(5, 5) As Double
    Private isc As Double    'IF HEXAGONAL SCHMID FACTORS CALCULATION
    Private p, q, r As Double
    Private alpha(3, 3, 5), beta(5, 3, 3) As Double
    Private amu As Double
    Private tident(5, 5) As Double
    Private workav As Double
    Private clust(5, NGMAX) As Double
    Private tau(NSYSMAX, 2) As Double
    Private q1, q2, q3, q4 As Double
    Private nmodes, ntwmod As Integer
    Private nsm(6) As Integer
    Private tausat, h0, ap As Double
    ''' <summary>
    ''' The 42 bounds are fixed numbers, independent of NSYSMAX and NGMAX.
    ''' </summary>
    Private f(6, 42, 42), pqr_inter(3, 42, 42) As Double
    Private pqr(3, NGMAX) As Double
    Private xalfa As Double      'power law constant
    Private itmax As Double
    Private prec As Double
    Private rpw(NGMAX), res(NGMAX), acres(NGMAX) As Double
    Private row0, roc0, row(NGMAX), wrate As Double
    Private roc(NGMAX) As Double
    Private f1, f2, res_bar, alfa As Double
    Private G, b, hm As Double
    Private hn As Double
    Private holt As Double         'Kocks-Mecking high strain laws
    Private alfs As Double
    Private bets As Double
    Private k0, res0, kvol, tdot As Double
    Private tres(NGMAX), f_inf, res1, res2, istep As Double
    Private fw(NGMAX), rotot(NGMAX), ressum(NGMAX), avres, avrate, t0res(NGMAX) As Double
    Private kszi As Double
    Private rowg(NGMAX), rows(NGMAX) As Double

    Private teta(NGMAX) As Double

    'VARIABLES FROM TBCP
    Private gp_cls(5, 5, 14) As Double
    Private stsa(3, 3) As Double

    'VARIABLES FOR TFACT AND TAYLOR FACTOR 
    Private Taylor_Factor(NGMAX), Energy_Map(NGMAX), Omega_1(NGMAX) As Double
    Private Omega_2(NGMAX), Omega_3(NGMAX), Tau_S(NSYSMAX, NGMAX) As Double

    'VARIABLES FOR ACCUMULATED ACTIVITY 
    Private activite_totale As Double
    Private update_interface As Boolean


    ''' <summary>
    ''' Variables for solving interaction equations (flstin and results_class)
    ''' </summary>
    Private jsc As Integer
    Private db(5), sb_int(5) As Double
    Private sc(5, NSYSMAX), tau_int(NSYSMAX, 2) As Double
    Private tinter(5, 5), cor(5) As Double
    Private b_pcys(3, 3) As Double

    Private title As String
    ''' <summary>
    ''' Declared without bounds, so it is Nothing until an array is assigned.
    ''' </summary>
    Private ligne As String
    'DECLARATIONS OF ARRAYS FOR STRING PROCESSING 
    Private words() As String
    Private les_plans(NSYSMAX, 3), les_directions(NSYSMAX, 3) As Integer
    ''' <summary>
    ''' Multiplying radians by deg gives degrees, e.g. (π/2) × deg = 90.
    ''' </summary>
    Private deg As Double = 180 / Math.PI
    ''' <summary>
    ''' Equals 1/sqr2, about 0.7071.
    ''' </summary>
    Private sqrh As Double = Math.Sqrt(0.5)
    Private sqr2 As Double = Math.Sqrt(2)
    Private sqr3 As Double = Math.Sqrt(3)
    Private ihcp As Integer
    Private covera As Double
    Private alen, blen As Double
    Private clen As Double
    Private allen, belen As Double
    Private galen As Double

    'DECLARATION OF ALL VPSC FILES

    Private VPSC_12 As StreamReader
    Private VPSC_29 As StreamReader
    Private VPSC_13 As StreamWriter
    Private VPSC_17 As StreamReader
    Private VPSC_18 As StreamWriter
    Private VPSC_11 As StreamWriter
    Private VPSC_21 As StreamReader
    Private VPSC_23 As StreamWriter
    Private VPSC_24 As StreamReader
    Private VPSC_25 As StreamWriter
    Private VPSC_26 As StreamReader
    Private VPSC_27 As StreamWriter
    Private VPSC_28 As StreamWriter
    Private VPSC_19 As StreamReader
    Private VPSC_20 As StreamReader
    Private VPSC_30 As StreamWriter
End Class
