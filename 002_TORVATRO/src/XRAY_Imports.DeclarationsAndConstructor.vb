' Holds the state of an import form: character buffers for file header fields, calibration
' coefficients, large per-slot grids of intensities and background levels, and per-slot scan
' settings and file paths. These are instance fields, so each form instance keeps its own buffers,
' which its methods share. The constructor builds the controls, and Dispose releases them.
Imports System.Runtime.InteropServices
Imports TORVATRO.XMAX_Imports
Imports System.ComponentModel
Imports TORVATRO.XRAY

Partial Public Class XRAY_Imports
    Inherits System.Windows.Forms.Form

    'Requise par le Concepteur Windows Form

#Region "Declaration des vecteurs ou constantes"
#Region "declaration des vecteurs ou constantes XRD"
    ''' <summary>
    ''' VB array bounds are inclusive, so (9) gives 10 characters, and DT2_Commentaires holds
    ''' nbe_cour_max characters.
    ''' </summary>
    Public DT2_Entete(9) As Char
    Public DT2_Commentaires(nbe_cour_max - 1) As Char
    Public DT2_Datte(9) As Char
    Public DT2_Heure(9) As Char
    Public DT2_Echantillon(239) As Char
    Public DT2_tube(3) As Char
    Public Long_Onde_Moy As Single = 1.540598
    Public Coef_Calibration(12) As Double  'la valeur 11 sert de flag de decodage num ou char
    ''' <summary>
    ''' Read once when the instance is created, not at each use.
    ''' </summary>
    Public PBL_osVersion As OperatingSystem = Environment.OSVersion
    Public phikhiflag As Boolean = False
    'parametres des flags
    Public Creel(45, 45, 46) As Single
    ''' <summary>
    ''' Same 46 x 46 x 47 shape as Creel, one element for each element of Creel.
    ''' </summary>
    Public Cimag(45, 45, 46) As Single
    ''' <summary>
    ''' 99452 elements each; the _R and _I columns share the same indexing.
    ''' </summary>
    Public data_CLMN_R(99451) As Single
    Public data_CLMN_I(99451) As Single
    ''' <summary>
    ''' Thirteen slots (0 to 12), against the 21 slots (0 to 20) of the private per-slot arrays
    ''' below, so copies between them must stay within index 12.
    ''' </summary>
    Public XRY_bdf_inf2(12, 90, 361) As Single
    Public XRY_bdf_sup2(12, 90, 361) As Single
    Public XRY_DEFUCK(12, 90) As Single

    '' Defuck_paramFileLM
    Private words(1000) As String
    Private hkltcf(20, 4) As Integer
    Private hkltcfDF(20, 4) As Integer
    Private nbpftcf As Integer = 0
    Private nbpftcfDF As Integer = 0
    Private Separateur(12) As String
    Private codejtx As Integer = 2
    Private NBpolefigure As Integer = 0
    Private NBpolefigureCR As Integer = 0
    Private hkl(20, 4) As String
    Private tet2(20) As Single, tet(20) As Single, tet2bdf_inf(20) As Single
    Private tet2bdf_sup(20) As Single, pasKhi(20) As Single, pasphi(20) As Single
    Private nbe_cour(20) As Integer
    Private Nbe_cases(20) As Integer, XRY_Collimateur_Hauteur(20) As Single, XRY_Collimateur_Largeur(20) As Single
    Private XRY_Fentes_Hauteur(20) As Single, XRY_Fentes_Largeur(20) As Single
    ''' <summary>
    ''' Each of these 21 x 91 x 362 Single grids holds 691,782 values (about 2.8 MB), allocated when
    ''' the form is created.
    ''' </summary>
    Private khi2(20, 90, 361) As Single, Phix2(20, 90, 361) As Single, intensite(20, 90, 361) As Single
    Private bdf_inf2(20, 90, 361) As Single, bdf_sup2(20, 90, 361) As Single
    Private bdf_inf2read(20, 90, 361) As Single, bdf_sup2read(20, 90, 361) As Single
    Private defuck(20, 90) As Single, defucktcf(20, 90) As Single
    ''Defuck_ParamFile
    Private lestep(20) As Single, lasym(20) As String
    Private pasKhiBG(20) As Single, pasKhiDF(20) As Single
    Private nbe_courBG(20) As Integer, nbe_courDF(20) As Integer
    Private timeperstep(20) As Single, timeperstepBG(20) As Single
    Private Start_Range_header(500) As Integer, End_Range_header(500) As Integer
    Private Start_Range_data(500) As Integer, End_Range_data(500) As Integer
    Private DirNameXrayS(20) As String
    Private DataFileFullXrayS(20) As String
    Private FileExtensionXrayS(20) As String
    Private FileSansExtXrayS(20) As String

    Private nbpo_crm(12) As Integer
    Private Nb_Header(12) As Integer
    Private Nb_ligne(12) As Long
    Private Num_ligne_bloc_start(12) As Long
    Private Num_ligne_bloc_end(12) As Long
    ''' <summary>
    ''' Degrees-to-radians factor, about pi/180; for example 90 * rad is about 1.5708.
    ''' </summary>
    Private rad As Single = 0.017453292F
    Private Lo_XIPF_imported As New XIPF
    Private Lo_EXPF_imported As New EXPF
#End Region
    '-----Lumbda = PIX2M Pour le Detecteur PIXCEL2D

    '----------------------------------------------------------------------------------

    '--------------------------
    Private newpoint As Point = New Point
    Private newsize As Size = New Size
    ''' <summary>
    ''' 462 x 2305 values; XTET has 462 entries, matching the first dimension.
    ''' </summary>
    Private PROF(461, 2304) As Single
    Private XTET(461) As Single
    Private uxd_khi(2303) As Single
    Private uxd_phi(2303) As Single
    Private uxd_anode(1) As Char


#End Region

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form remplace la méthode Dispose pour nettoyer la liste des composants.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Finally makes sure the base form is disposed even if disposing the components throws.
        Try
            ' Components are released only on an explicit Dispose call, not during finalization.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
