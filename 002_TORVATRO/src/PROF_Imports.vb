' Declares only fields, and no methods, for a partial Windows Forms form class. It holds integer
' limit constants, public header and result fields that any other code holding the form can read
' or write, and private arrays, column indexes and counters. Because the class is Partial, its
' other parts share these fields at run time. Numeric fields start at zero, Booleans at False, and
' strings and arrays at Nothing until assigned.
Imports LumeneraCameraLib
Imports Accord.Video
Imports Accord.Video.FFMPEG
Imports Accord.Video.DirectShow
Imports System.Drawing.Imaging
Imports System.Windows.Forms.DataVisualization.Charting
Imports Accord.Imaging.Filters
Imports Accord.Imaging
Imports LiveCharts
Imports LiveCharts.Wpf
Imports System.Management
Imports System.Runtime.InteropServices.Marshal
Imports System.Speech.Synthesis
Imports System.Windows.Forms.VisualStyles.VisualStyleElement.Menu

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class PROF_Imports
    Inherits System.Windows.Forms.Form

    'Requise par le Concepteur Windows Form
    Private components As System.ComponentModel.IContainer

    'CONSTANTES UTILISEES POUR LES PROFILS
    Public Const nbe_cour_max As Integer = 90
    ''' <summary>
    ''' Public Const values are fixed at compile time and can be read as PROF_Imports.nbe_case_max
    ''' without a form instance. This means they can serve as array bounds.
    ''' </summary>
    Public Const nbe_case_max As Integer = 361
    Public Const nbe_fig_max As Integer = 12

    'CREATION DES VARIABLES DU HEADER DT2
    Public DT2_Num_Manip As Integer
    Public DT2_Theta_Lu_R4 As Single
    Public DT2_Pas2theta As Single
    Public DT2_2theta_Ini As Single
    Public DT2_2theta_Fin As Single
    Public DT2_Temps_PPas As Single
    Public DT2_Rayon_gonio As Single
    Public DT2_largColl As Single
    Public DT2_hautColl As Single
    Public DT2_kV As Integer
    Public DT2_mA As Integer
    Public Theta_Lu As Double
    ''' <summary>
    ''' Deux_theta is one-dimensional and X_intensTOUT is two-dimensional; neither has bounds, so
    ''' both stay Nothing until a ReDim or assignment allocates them.
    ''' </summary>
    Public Deux_theta() As Single
    Public X_intensTOUT(,) As Single
    Public Nb_Ranges As Integer
    Public Nb_Data_Blocs As Integer
    ''' <summary>
    ''' Nb_Donnees_lu is a Long, unlike the Integer counters beside it, so it can hold counts above
    ''' Integer.MaxValue.
    ''' </summary>
    Public Nb_Donnees_lu As Long

    'Creation des variables de la figure de pole
    Public PRF_khi() As Single
    ''' <summary>
    ''' PRF_khi and PRF_phi are unallocated one-dimensional arrays, Nothing until sized.
    ''' </summary>
    Public PRF_phi() As Single

    'Creation des variables utilises pour la premiere calibration des figes de poles
    Public Degre_Calibration As Integer
    'DECLARATION DES VARIABLES GLOBALES ET LES SOUS ROUTINES DE LA FONCTION_XEC
    Public PBL_osInfo As OperatingSystem
    Public PBL_laversionwindows As String
    Public PBL_lenomdugars As String
    Public PBL_Register As Boolean

    ''' <summary>
    ''' In VB.NET the single As clause applies to both names, so Lmaxpair and Lmaximpair are both
    ''' Integer.
    ''' </summary>
    Public Lmaxpair, Lmaximpair As Integer
    Public data_Lmaxpair As Integer
    Public data_Lmaximpair As Integer
    Public ph_sym_a As Single
    Public ph_sym_b As Single
    Public ph_sym_c As Single
    Public ph_sym_alpha As Single
    Public ph_sym_beta As Single
    Public ph_sym_gamma As Single
    Public XRY_Commentaire As String
    Public XRY_Canal_BkG As Boolean

    '*************************************PROF_IMPORTS************************************************************************

    Dim errhkl As Integer

    Dim leX As Integer
    Dim leY As Integer
    Dim leW As Integer
    Dim leH As Integer

    'DECLARATION DES VARIABLES ET DES SOUS ROUTINES DE LA FONCTION_UXD*******************************
    Public DirNameXray As String
    Public DataFileFullXray As String
    Public FileExtensionXray As String
    Public FileSansExtXray As String

    Private SelectedEXT As String
    Private sline As String
    Private outfilename As String
    Private syma As Single
    Private symb As Single
    Private symc As Single
    Private symal As Single
    Private symbe As Single
    Private symga As Single



    Private notes As String

    Private Header() As String
    Private Texte_Entier() As String

    Private panaflag As Integer

    Private letype As String

    Private filenb As Integer

    ''' <summary>
    ''' These eleven two-dimensional Single arrays are declared without bounds, so each is Nothing
    ''' until given a size.
    ''' </summary>
    Private phi_crm(,) As Single
    Private khi_crm(,) As Single
    Private dphi_crm(,) As Single
    Private dkhi_crm(,) As Single
    Private FWHM_crm(,) As Single
    Private Int_crm(,) As Single
    Private d2T_crm(,) As Single
    Private FormFact_crm(,) As Single
    Private Dyss_crm(,) As Single
    Private WRP_crm(,) As Single
    Private BkG_crm(,) As Single

    Private Nb_colonne_crm As Integer
    Private Colonne_Khi_crm As Integer
    Private Colonne_Phi_crm As Integer
    Private Colonne_Intens_crm As Integer
    Private radians_crm As Integer
    Private Khi_90_crm As Integer
    Private Import_crm_OK As Boolean
    Private err_Import_crm As Integer

    Private Nb_Ligne_Max As Long
    'Pour les fichiers UXD
    Dim uxd_nbranges As Integer
    Dim uxd_nbdonnees_lu As Integer
    ''' <summary>
    ''' uxd_thetastart is a Double while the other theta fields are Single, so arithmetic mixing
    ''' them is carried out in Double.
    ''' </summary>
    Dim uxd_thetastart As Double
    Dim uxd_thetastep As Single
    Dim uxd_Dtheta As Single
    Dim uxd_thetalu As Single
    Private disposedValue As Boolean

End Class
